' Stand-in for the chart control of System.Windows.Forms.DataVisualization.Charting under Mono.
' Mono's own Chart throws NotImplementedException from BeginInit, ChartAreas and Series, so no
' page with a chart (the Feedback Loop pages' Bode plots) can be made. These types, in this
' assembly, take the place of the framework's Chart, ChartArea, Axis, Series, DataPoint and Title
' with the members the pages use; the enumerations stay the framework's. The chart draws each
' series as a line in its area, against the primary or secondary Y axis, over a linear or
' logarithmic X axis.

Option Strict Off
Option Explicit On

Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    ''' <summary>A collection whose items can also be found by name.</summary>
    Public Class NamedItems(Of T)
        Inherits Collection(Of T)

        Friend Owner As Control

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                Return Me.First(Function(i) CallByName(i, "Name", CallType.Get) = name)
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            If TypeOf item Is Series Then DirectCast(CObj(item), Series).Points.Owner = Owner
            Owner?.Invalidate()
        End Sub
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New NamedItems(Of ChartArea)
        Public ReadOnly Property Series As New NamedItems(Of Series)
        Public ReadOnly Property Titles As New NamedItems(Of Title)
        Public Property SuppressExceptions As Boolean
        Public Property BorderlineDashStyle As ChartDashStyle
        Public Property BorderlineColor As Color

        Public Sub New()
            ChartAreas.Owner = Me
            Series.Owner = Me
            Titles.Owner = Me
            DoubleBuffered = True
            BackColor = Color.White
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim top As Integer = 4
            For Each t In Titles
                e.Graphics.DrawString(t.Text, If(t.Font, Font), Brushes.Black, 4, top)
                top += 18
            Next
            ' No axis labels, grid lines or axis titles are drawn here, while the framework's
            ' Chart draws them from the Axis, Grid and LabelStyle settings.
            Dim plot As New Rectangle(40, top + 4, Width - 80, Height - top - 30)
            If ChartAreas.Count = 0 OrElse plot.Width < 10 OrElse plot.Height < 10 Then Return
            e.Graphics.DrawRectangle(Pens.Gray, plot)
            ' Only the first area is drawn and every series goes into it as a line, whatever its
            ' ChartArea or ChartType; the framework's Chart places each series in its named area
            ' and draws it by its chart type.
            Dim area = ChartAreas(0)
            For Each s In Series
                Dim yAxis = If(s.YAxisType = AxisType.Secondary, area.AxisY2, area.AxisY)
                Dim points = s.Points.Where(Function(p) area.AxisX.Fraction(p.XValue) >= 0 AndAlso Not Double.IsNaN(yAxis.Fraction(p.YValues(0)))).
                    Select(Function(p) New PointF(CSng(plot.Left + plot.Width * area.AxisX.Fraction(p.XValue)),
                                                  CSng(plot.Bottom - plot.Height * Math.Min(1, Math.Max(0, yAxis.Fraction(p.YValues(0))))))).ToArray()
                If points.Length > 1 Then
                    Using pen As New Pen(s.Color, Math.Max(1, s.BorderWidth))
                        e.Graphics.DrawLines(pen, points)
                    End Using
                End If
            Next
        End Sub
    End Class

    Public Class ChartArea
        Public Property Name As String
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisX2 As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property AxisY2 As New Axis
        Public Property BorderDashStyle As ChartDashStyle
        Public Property BorderWidth As Integer

        Public Sub New()
        End Sub

        Public Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class Axis
        Public Property Enabled As AxisEnabled
        Public Property IsLabelAutoFit As Boolean = True
        Public Property IsLogarithmic As Boolean
        ''' <summary>
        ''' An unset (NaN) Minimum or Maximum makes Fraction return NaN, so nothing is plotted on
        ''' this axis, unlike the framework, which scales an unset bound from the data.
        ''' </summary>
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
        Public Property Interval As Double
        Public Property LineDashStyle As ChartDashStyle
        Public Property Title As String = ""
        Public Property TitleFont As Font
        Public Property TitleForeColor As Color
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MinorGrid As New Grid

        ''' <summary>Where the value lies between Minimum and Maximum (0 to 1), on a log scale where set; NaN without a range.</summary>
        Friend Function Fraction(value As Double) As Double
            If Double.IsNaN(Minimum) OrElse Double.IsNaN(Maximum) OrElse Maximum <= Minimum Then Return Double.NaN
            If IsLogarithmic Then
                If value <= 0 OrElse Minimum <= 0 Then Return Double.NaN
                Return (Math.Log10(value) - Math.Log10(Minimum)) / (Math.Log10(Maximum) - Math.Log10(Minimum))
            End If
            Return (value - Minimum) / (Maximum - Minimum)
        End Function
    End Class

    Public Class LabelStyle
        Public Property Font As Font
    End Class

    Public Class Grid
        Public Property Enabled As Boolean = True
        Public Property Interval As Double
        Public Property IntervalType As DateTimeIntervalType
        Public Property LineDashStyle As ChartDashStyle
    End Class

    Public Class Series
        Public Property Name As String
        Public Property ChartArea As String
        Public Property ChartType As SeriesChartType
        ''' <summary>
        ''' Blue by default here; the framework leaves Color empty and gives each series a colour
        ''' from the chart's palette.
        ''' </summary>
        Public Property Color As Color = Color.Blue
        Public Property BorderColor As Color
        Public Property BorderWidth As Integer = 1
        Public Property XValueType As ChartValueType
        Public Property YValueType As ChartValueType
        Public Property YAxisType As AxisType
        Public ReadOnly Property Points As New DataPointCollection

        Public Sub New()
        End Sub

        Public Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Friend Owner As Control

        Public Function AddXY(xValue As Object, ParamArray yValue() As Object) As Integer
            Add(New DataPoint With {.XValue = CDbl(xValue), .YValues = yValue.Select(Function(y) CDbl(y)).ToArray()})
            Return Count - 1
        End Function

        ''' <summary>Replaces the points with one per X value, paired with the Y values at the same index.</summary>
        Public Sub DataBindXY(xValue As IEnumerable, ParamArray yValues() As IEnumerable)
            Clear()
            Dim ys = yValues.Select(Function(list) list.Cast(Of Object)().ToArray()).ToArray()
            Dim index As Integer = 0
            For Each x In xValue
                AddXY(x, ys.Select(Function(list) list(index)).ToArray())
                index += 1
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As DataPoint)
            MyBase.InsertItem(index, item)
            Owner?.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Owner?.Invalidate()
        End Sub
    End Class

    Public Class Title
        Public Property Name As String
        Public Property Text As String = ""
        Public Property Font As Font

        Public Sub New()
        End Sub

        Public Sub New(text As String)
            Me.Text = text
        End Sub
    End Class

End Namespace
