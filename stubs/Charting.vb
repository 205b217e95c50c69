' Stand-in for the chart control of System.Windows.Forms.DataVisualization.Charting under Mono.
' Mono's Chart throws NotImplementedException from BeginInit, EndInit, ChartAreas.Add and
' Series.Add, so the feedback loop pages (Bode plots) can't be built. This one holds only the
' members the pages set: chart areas with their four axes, titles and named series of X/Y points,
' and draws each series as a line over its area, on a logarithmic X axis where the axis says so,
' against the primary or secondary Y axis. The types in this assembly take the place of the
' framework's.

Option Strict Off
Option Explicit On

Imports System.Collections
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Enum ChartDashStyle
        NotSet
        Dash
        DashDot
        DashDotDot
        Dot
        Solid
    End Enum

    Public Enum AxisEnabled
        Auto
        [True]
        [False]
    End Enum

    Public Enum AxisType
        Primary
        Secondary
    End Enum

    Public Enum ChartValueType
        Auto
        [Double]
        [Single]
        Int32
        Int64
        UInt32
        UInt64
        [String]
        DateTime
        [Date]
        Time
        DateTimeOffset
    End Enum

    Public Enum SeriesChartType
        Point
        FastPoint
        Bubble
        Line
        Spline
        StepLine
        FastLine
    End Enum

    Public Enum DateTimeIntervalType
        Auto
        Number
        Years
        Months
        Weeks
        Days
        Hours
        Minutes
        Seconds
        Milliseconds
        NotSet
    End Enum

    Public Class LabelStyle
        Public Property Font As Font
    End Class

    Public Class Grid
        Public Property Enabled As Boolean = True
        Public Property Interval As Double
        Public Property IntervalType As DateTimeIntervalType
        Public Property LineDashStyle As ChartDashStyle = ChartDashStyle.Solid
    End Class

    Public Class Axis
        Public Property Enabled As AxisEnabled
        Public Property IsLabelAutoFit As Boolean = True
        Public Property IsLogarithmic As Boolean
        Public Property LabelStyle As New LabelStyle
        Public Property MajorGrid As New Grid
        Public Property MinorGrid As New Grid With {.Enabled = False}
        Public Property Maximum As Double = Double.NaN
        Public Property Minimum As Double = Double.NaN
        Public Property Interval As Double
        Public Property Title As String = ""
        Public Property TitleFont As Font
        Public Property TitleForeColor As Color = Color.Black
        Public Property LineDashStyle As ChartDashStyle = ChartDashStyle.Solid

        ''' <summary>Where a value falls between Minimum (0) and Maximum (1), on a log scale where the axis is logarithmic.</summary>
        Friend Function Fraction(value As Double) As Double
            If IsLogarithmic Then
                If value <= 0 OrElse Minimum <= 0 Then Return Double.NaN
                Return (Math.Log10(value) - Math.Log10(Minimum)) / (Math.Log10(Maximum) - Math.Log10(Minimum))
            End If
            Return (value - Minimum) / (Maximum - Minimum)
        End Function
    End Class

    Public Class ChartArea
        Public Property Name As String = ""
        Public Property AxisX As New Axis
        Public Property AxisX2 As New Axis
        Public Property AxisY As New Axis
        Public Property AxisY2 As New Axis
        Public Property BorderDashStyle As ChartDashStyle
        Public Property BorderWidth As Integer = 1
    End Class

    Public Class Title
        Public Property Font As Font
        Public Property Name As String = ""
        Public Property Text As String = ""
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Public Function AddXY(xValue As Object, ParamArray yValue() As Object) As Integer
            Add(New DataPoint With {.XValue = CDbl(xValue), .YValues = yValue.Select(Function(y) CDbl(y)).ToArray()})
            Return Count - 1
        End Function

        Public Sub DataBindXY(xValue As IEnumerable, ParamArray yValues() As IEnumerable)
            Clear()
            Dim ys = yValues(0).Cast(Of Object)().ToList()
            Dim i As Integer = 0
            For Each x In xValue
                AddXY(x, ys(i))
                i += 1
            Next
        End Sub
    End Class

    Public Class Series
        Public Property Name As String = ""
        Public Property BorderColor As Color
        Public Property BorderWidth As Integer = 1
        Public Property ChartArea As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Line
        Public Property Color As Color = Color.Blue
        Public Property XValueType As ChartValueType
        Public Property YValueType As ChartValueType
        Public Property YAxisType As AxisType
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    Public Class ChartAreaCollection
        Inherits Collection(Of ChartArea)
    End Class

    Public Class TitleCollection
        Inherits Collection(Of Title)
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)

        Default Public Overloads ReadOnly Property Item(name As String) As Series
            Get
                Return Me.First(Function(s) s.Name = name)
            End Get
        End Property
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public Property BorderlineColor As Color
        Public Property BorderlineDashStyle As ChartDashStyle
        Public Property SuppressExceptions As Boolean
        Public ReadOnly Property ChartAreas As New ChartAreaCollection
        Public ReadOnly Property Titles As New TitleCollection
        Public ReadOnly Property Series As New SeriesCollection

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            Dim top As Integer = 4
            For Each t In Titles
                Dim f = If(t.Font, Font)
                g.DrawString(t.Text, f, Brushes.Black, (Width - g.MeasureString(t.Text, f).Width) / 2, top)
                top += f.Height + 2
            Next
            Dim plot As New Rectangle(50, top + 4, Math.Max(Width - 100, 1), Math.Max(Height - top - 34, 1))
            g.DrawRectangle(Pens.Black, plot)
            If BorderlineDashStyle <> ChartDashStyle.NotSet Then g.DrawRectangle(New Pen(BorderlineColor), 0, 0, Width - 1, Height - 1)
            For Each area In ChartAreas
                For Each s In Series.Where(Function(x) x.ChartArea = area.Name OrElse x.ChartArea = "")
                    Dim yAxis = If(s.YAxisType = AxisType.Secondary, area.AxisY2, area.AxisY)
                    Dim points As New List(Of PointF)
                    For Each p In s.Points
                        Dim fx = area.AxisX.Fraction(p.XValue)
                        Dim fy = yAxis.Fraction(p.YValues(0))
                        If Not (Double.IsNaN(fx) OrElse Double.IsNaN(fy) OrElse Double.IsInfinity(fx) OrElse Double.IsInfinity(fy)) Then
                            points.Add(New PointF(CSng(plot.Left + Math.Min(Math.Max(fx, 0), 1) * plot.Width), CSng(plot.Bottom - Math.Min(Math.Max(fy, 0), 1) * plot.Height)))
                        End If
                    Next
                    If points.Count > 1 Then g.DrawLines(New Pen(s.Color, s.BorderWidth), points.ToArray())
                Next
            Next
        End Sub
    End Class

End Namespace
