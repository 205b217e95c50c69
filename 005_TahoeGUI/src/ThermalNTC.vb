' Draws a temperature-versus-voltage chart for NTC thermistor networks into a bitmap shown in
' picLoop1Thermal, and keeps the window alive by hiding it when the user closes it.
' DrawThermal1Outline creates a fresh bitmap and its Graphics, stores both in fields, and draws
' the frame, grid and labels. DrawThermal1CHiL and DrawThermal1Curve then draw their curves onto
' that same Graphics, so they must run after it. The Shown handler runs this sequence once. Any
' change to the numeric inputs disposes the old bitmap and Graphics and runs the same three calls
' again.
Imports System.Drawing.Drawing2D

Public Class ThermalNTC
    ''' <summary>
    ''' Graphics on bmpLoop1Thermal, created in DrawThermal1Outline and shared by every curve
    ''' method; it is Nothing until the outline has run once.
    ''' </summary>
    Dim gLoop1Thermal As Graphics
    Dim bmpLoop1Thermal As Bitmap

    ''' <summary>
    ''' Set only in the Shown handler, so ValueChanged events raised while the designer sets the
    ''' initial control values are ignored, since no bitmap exists to dispose or draw on yet.
    ''' </summary>
    Dim FormLoaded As Boolean
    ''' <summary>
    ''' Any close other than Windows shutdown, Application.Exit or the owner form closing is
    ''' cancelled, and the form is hidden in every case, so it can be shown again with its inputs
    ''' kept.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If Not e.CloseReason = CloseReason.WindowsShutDown _
        AndAlso Not e.CloseReason = CloseReason.ApplicationExitCall _
        AndAlso Not e.CloseReason = CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub
    Private Sub ThermalNTC_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Runs when the form is first shown, once the PictureBox has its final size, which the bitmap
    ''' and all layout values are computed from.
    ''' </summary>
    Private Sub FormMain_Loaded(sender As Object, e As System.EventArgs) Handles Me.Shown
        FormLoaded = True

        Call DrawThermal1Outline()
        Call DrawThermal1CHiL()
        Call DrawThermal1Curve()
    End Sub


    ''' <summary>
    ''' Shared by all seven numeric inputs; each change rebuilds the whole chart from scratch rather
    ''' than drawing over the old curves.
    ''' </summary>
    Private Sub nud1ThermalBeta_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudChilBeta.ValueChanged, nudChilNTC.ValueChanged, nudChilFixed.ValueChanged, nudThermalSeries.ValueChanged, nudThermalNTC.ValueChanged, nudThermalFixed.ValueChanged, nudThermalBeta.ValueChanged
        If FormLoaded Then
            ' Release the previous Graphics and bitmap, since DrawThermal1Outline replaces them
            ' with a new bitmap and a Graphics on it.
            gLoop1Thermal.Dispose()
            ' The PictureBox is detached from the bitmap before the bitmap is disposed, so it
            ' never tries to paint a disposed image.
            picLoop1Thermal.Image = Nothing
            bmpLoop1Thermal.Dispose()

            ' The outline must come first because it creates the bitmap and Graphics that the two
            ' curve methods draw on.
            Call DrawThermal1Outline()
            Call DrawThermal1CHiL()
            Call DrawThermal1Curve()
        End If
    End Sub

    ''' <summary>
    ''' Draws a red line whose values rise linearly from 0.6 by 0.008 per sample, using the same
    ''' layout and clipping as the thermistor curves.
    ''' </summary>
    Private Sub DrawIR3555TsenCurve()
        Dim I As Integer

        Const NumberofIR As Integer = 130
        Dim IR(NumberofIR) As Single

        Const IRMulti = 0.008
        Const IROffset = 0.6

        If FormLoaded Then

            Try
                For I = 0 To NumberofIR
                    ' IR(0) = 0.6 and IR(130) = 0.6 + 1.04 = 1.64; only values below 1 land inside
                    ' the plot, so only about the first 50 samples show.
                    IR(I) = IROffset + IRMulti * I
                Next

                Dim TopGraphYMargin As Single = 35
                Dim RightGraphXMargin As Single = 15
                Dim BottomGraphYMargin As Single = 35
                Dim LeftGraphXMargin As Single = 20

                'Set the resolution and location of the information (Y axis)
                Dim VoltYMeasurment As Single
                ' Plot height is the picture height less the 20-pixel top margin and the 35-pixel
                ' bottom margin; for a 255-pixel picture this is 200.
                VoltYMeasurment = picLoop1Thermal.Height - LeftGraphXMargin - BottomGraphYMargin

                Dim VoltXMeasurment As Single
                ' Horizontal step per sample spans the width between the 35-pixel left edge and
                ' the 15-pixel right edge; a 700-pixel picture gives (700 - 50) / 130 = 5 pixels.
                VoltXMeasurment = (picLoop1Thermal.Width - TopGraphYMargin - RightGraphXMargin) / NumberofIR

                Dim VoltMultiplication As Single
                ' A value v maps to Y = (1 - v) * plot height + 20, so v = 0 sits on the bottom
                ' border and v = 1 on the top border; with a 200-pixel plot, v = 0.5 gives Y =
                ' 120.
                VoltMultiplication = VoltYMeasurment

                Dim VoltOffset As Single
                VoltOffset = LeftGraphXMargin

                Dim VoltOnLine1Current, VoltOnLine1Next As Single

                'Graph Location (X axis)
                Dim VoltXLine1 As Single
                Dim VoltXLine2 As Single

                VoltXLine1 = TopGraphYMargin
                VoltXLine2 = VoltXLine1 + VoltXMeasurment

                'Graph Line location (Y axis)
                VoltOnLine1Current = (1 - IR(0)) * VoltMultiplication + VoltOffset
                VoltOnLine1Next = (1 - IR(1)) * VoltMultiplication + VoltOffset

                Dim IR3555nTSenPoints As New GraphicsPath

                ' A segment is added only when both ends lie strictly between the top and bottom
                ' borders; any segment touching or crossing a border is dropped, leaving a gap
                ' rather than clipping it.
                If (VoltOnLine1Current > VoltOffset And VoltOnLine1Next > VoltOffset) Then
                    If (VoltOnLine1Current < picLoop1Thermal.Height - BottomGraphYMargin And VoltOnLine1Next < picLoop1Thermal.Height - BottomGraphYMargin) Then
                        IR3555nTSenPoints.AddLine(VoltXLine1, VoltOnLine1Current, VoltXLine2, VoltOnLine1Next)
                    End If
                End If

                ' Walks the remaining samples as a sliding pair, reusing the previous end point as
                ' the next start so each Y is computed once.
                For I = 1 To NumberofIR - 1
                    VoltXLine1 = VoltXLine2
                    VoltXLine2 = VoltXLine1 + VoltXMeasurment
                    VoltOnLine1Current = VoltOnLine1Next
                    VoltOnLine1Next = (1 - IR(I + 1)) * VoltMultiplication + VoltOffset

                    If (VoltOnLine1Current > VoltOffset And VoltOnLine1Next > VoltOffset) Then
                        If (VoltOnLine1Current < picLoop1Thermal.Height - BottomGraphYMargin And VoltOnLine1Next < picLoop1Thermal.Height - BottomGraphYMargin) Then
                            IR3555nTSenPoints.AddLine(VoltXLine1, VoltOnLine1Current, VoltXLine2, VoltOnLine1Next)
                        End If
                    End If
                Next

                'Thermal Pen And Draw
                Dim Pen3555ntsen As New Pen(Color.Red, 2)

                ' Draws onto the shared bitmap, then reassigns the Image so the PictureBox shows
                ' the updated bitmap.
                gLoop1Thermal.DrawPath(Pen3555ntsen, IR3555nTSenPoints)

                picLoop1Thermal.Image = bmpLoop1Thermal

                Pen3555ntsen.Dispose()

            Catch ex As Exception
                Throw ex

            End Try

        End If
    End Sub

    ''' <summary>
    ''' Plots, in green, the voltage of the NTC in parallel with a fixed resistor plus a series
    ''' resistor, for temperatures 5 to 135 degrees C in one-degree steps, matching the X-axis
    ''' labels.
    ''' </summary>
    Private Sub DrawThermal1Curve()
        Dim ThermalTemp As Single
        Dim NumberofTerm As Integer = 130
        Dim ThermalTerm(NumberofTerm) As Single
        Dim ThermalVolt(NumberofTerm) As Single

        If FormLoaded Then
            Try
                Dim I As Integer

                For I = 0 To NumberofTerm
                    ThermalTemp = nudThermalNTC.Value * Math.Exp((nudThermalBeta.Value / (I + 273 + 5)) - (nudThermalBeta.Value / (25 + 273)))
                    ' Parallel combination of the NTC and the fixed resistor, R*F/(R+F); with
                    ' equal values it halves, for example 10000 and 10000 give 5000.
                    ThermalTerm(I) = ThermalTemp * nudThermalFixed.Value / (ThermalTemp + nudThermalFixed.Value)
                    ' The series resistor is added after the parallel stage, and the sum is scaled
                    ' by 0.1 into the value plotted against the 0.0 to 1.0 axis.
                    ThermalVolt(I) = (ThermalTerm(I) + nudThermalSeries.Value) * 0.1
                Next

                Dim TopGraphYMargin As Single = 35
                Dim RightGraphXMargin As Single = 15
                Dim BottomGraphYMargin As Single = 35
                Dim LeftGraphXMargin As Single = 20

                'Set the resolution and location of the information (Y axis)
                Dim VoltYMeasurment As Single
                ' Layout values are recomputed here rather than shared, so they must be kept in
                ' step with DrawThermal1Outline by hand.
                VoltYMeasurment = picLoop1Thermal.Height - LeftGraphXMargin - BottomGraphYMargin

                Dim VoltXMeasurment As Single
                VoltXMeasurment = (picLoop1Thermal.Width - TopGraphYMargin - RightGraphXMargin) / NumberofTerm

                Dim VoltMultiplication As Single
                VoltMultiplication = VoltYMeasurment

                Dim VoltOffset As Single
                VoltOffset = LeftGraphXMargin

                Dim VoltOnLine1Current, VoltOnLine1Next As Single

                'Graph Location (X axis)
                Dim VoltXLine1 As Single
                Dim VoltXLine2 As Single

                VoltXLine1 = TopGraphYMargin
                VoltXLine2 = VoltXLine1 + VoltXMeasurment

                'Graph Line location (Y axis)
                VoltOnLine1Current = (1 - ThermalVolt(0)) * VoltMultiplication + VoltOffset
                VoltOnLine1Next = (1 - ThermalVolt(1)) * VoltMultiplication + VoltOffset

                Dim pointsVolt As New GraphicsPath

                ' Same rule as the other curves: only segments with both ends strictly inside the
                ' plot are kept, so out-of-range values leave gaps.
                If (VoltOnLine1Current > VoltOffset And VoltOnLine1Next > VoltOffset) Then
                    If (VoltOnLine1Current < picLoop1Thermal.Height - BottomGraphYMargin And VoltOnLine1Next < picLoop1Thermal.Height - BottomGraphYMargin) Then
                        pointsVolt.AddLine(VoltXLine1, VoltOnLine1Current, VoltXLine2, VoltOnLine1Next)
                    End If

                End If

                ' Sample I + 1 becomes the new end point; the loop ends at NumberofTerm - 1 so I +
                ' 1 reaches the last array index, 130.
                For I = 1 To NumberofTerm - 1
                    VoltXLine1 = VoltXLine2
                    VoltXLine2 = VoltXLine1 + VoltXMeasurment
                    VoltOnLine1Current = VoltOnLine1Next
                    VoltOnLine1Next = (1 - ThermalVolt(I + 1)) * VoltMultiplication + VoltOffset
                    If (VoltOnLine1Current > VoltOffset And VoltOnLine1Next > VoltOffset) Then
                        If (VoltOnLine1Current < picLoop1Thermal.Height - BottomGraphYMargin And VoltOnLine1Next < picLoop1Thermal.Height - BottomGraphYMargin) Then
                            pointsVolt.AddLine(VoltXLine1, VoltOnLine1Current, VoltXLine2, VoltOnLine1Next)
                        End If

                    End If
                Next

                'Thermal Pen And Draw
                Dim PenThermal As New Pen(Color.Green, 2)
                ' Drawn after the magenta curve in the Shown and ValueChanged handlers, so it lies
                ' on top where the two overlap.
                gLoop1Thermal.DrawPath(PenThermal, pointsVolt)
                picLoop1Thermal.Image = bmpLoop1Thermal

                PenThermal.Dispose()

            Catch ex As Exception
                Throw ex

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Plots, in magenta, the same beta-model NTC in parallel with a fixed resistor, using its own
    ''' three inputs and no series resistor.
    ''' </summary>
    Private Sub DrawThermal1CHiL()
        Dim ThermalTemp As Single
        Dim NumberofTerm As Integer = 130
        Dim ThermalTerm(NumberofTerm) As Single
        Dim ThermalVolt(NumberofTerm) As Single

        If FormLoaded Then
            Try
                Dim I As Integer

                For I = 0 To NumberofTerm
                    ThermalTemp = nudChilNTC.Value * Math.Exp((nudChilBeta.Value / (I + 273 + 5)) - (nudChilBeta.Value / (25 + 273)))
                    ThermalTerm(I) = ThermalTemp * nudChilFixed.Value / (ThermalTemp + nudChilFixed.Value)
                    ' With no series term, the scaled parallel value is plotted directly.
                    ThermalVolt(I) = ThermalTerm(I) * 0.1
                Next

                Dim TopGraphYMargin As Single = 35
                Dim RightGraphXMargin As Single = 15
                Dim BottomGraphYMargin As Single = 35
                Dim LeftGraphXMargin As Single = 20

                'Set the resolution and location of the information (Y axis)
                Dim VoltYMeasurment As Single
                VoltYMeasurment = picLoop1Thermal.Height - LeftGraphXMargin - BottomGraphYMargin

                Dim VoltXMeasurment As Single
                VoltXMeasurment = (picLoop1Thermal.Width - TopGraphYMargin - RightGraphXMargin) / NumberofTerm

                Dim VoltMultiplication As Single
                VoltMultiplication = VoltYMeasurment

                Dim VoltOffset As Single
                VoltOffset = LeftGraphXMargin

                Dim VoltOnLine1Current, VoltOnLine1Next As Single

                'Graph Location (X axis)
                Dim VoltXLine1 As Single
                Dim VoltXLine2 As Single

                VoltXLine1 = TopGraphYMargin
                VoltXLine2 = VoltXLine1 + VoltXMeasurment

                'Graph Line location (Y axis)
                VoltOnLine1Current = (1 - ThermalVolt(0)) * VoltMultiplication + VoltOffset
                VoltOnLine1Next = (1 - ThermalVolt(1)) * VoltMultiplication + VoltOffset

                Dim pointsVolt As New GraphicsPath

                If (VoltOnLine1Current > VoltOffset And VoltOnLine1Next > VoltOffset) Then
                    If (VoltOnLine1Current < picLoop1Thermal.Height - BottomGraphYMargin And VoltOnLine1Next < picLoop1Thermal.Height - BottomGraphYMargin) Then
                        pointsVolt.AddLine(VoltXLine1, VoltOnLine1Current, VoltXLine2, VoltOnLine1Next)
                    End If

                End If

                For I = 1 To NumberofTerm - 1
                    VoltXLine1 = VoltXLine2
                    VoltXLine2 = VoltXLine1 + VoltXMeasurment
                    VoltOnLine1Current = VoltOnLine1Next
                    VoltOnLine1Next = (1 - ThermalVolt(I + 1)) * VoltMultiplication + VoltOffset
                    If (VoltOnLine1Current > VoltOffset And VoltOnLine1Next > VoltOffset) Then
                        If (VoltOnLine1Current < picLoop1Thermal.Height - BottomGraphYMargin And VoltOnLine1Next < picLoop1Thermal.Height - BottomGraphYMargin) Then
                            pointsVolt.AddLine(VoltXLine1, VoltOnLine1Current, VoltXLine2, VoltOnLine1Next)
                        End If

                    End If
                Next

                'Thermal Pen And Draw
                Dim PenThermal As New Pen(Color.Magenta, 2)
                gLoop1Thermal.DrawPath(PenThermal, pointsVolt)
                picLoop1Thermal.Image = bmpLoop1Thermal

                PenThermal.Dispose()

            Catch ex As Exception
                Throw ex

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Creates the shared bitmap and Graphics and draws the frame, voltage and temperature labels,
    ''' and grid that both curves are drawn over.
    ''' </summary>
    Sub DrawThermal1Outline()
        Dim TopGraphYMargin As Single = 35
        Dim RightGraphXMargin As Single = 15
        Dim BottomGraphYMargin As Single = 35
        Dim LeftGraphXMargin As Single = 20


        Dim dashPattern() As Single = {3, 3}

        ' Create a new pen.
        Dim dashedPen As Pen = New Pen(Color.DimGray, 1)

        ' Set the DashPattern property of the Pen.
        dashedPen.DashStyle = DashStyle.Custom
        dashedPen.DashPattern = dashPattern

        Dim penBlack As New Pen(Color.Black, 1)
        Dim penGray As New Pen(Color.DarkGray, 1)

        Dim GraphWidth, GraphHeight, HorizLineXInterval, GraphLineEndX, VoltLabelY, XMeasurment As Single
        Dim GraphWidthIntervals As Integer


        'Font and Format.
        Dim FontGraphSmall As New Font("Microsoft Sans Serif", 7, FontStyle.Regular)
        Dim FontGraph As New Font("Microsoft Sans Serif", 9, FontStyle.Bold)

        Dim HorizLineStartX As Single
        Dim VertLineXStart As Single

        Const GraphNumLabels = 13 'Number of Vertical lines to label - 1.

        Dim stringFormat As New StringFormat()
        stringFormat.Alignment = StringAlignment.Center
        stringFormat.LineAlignment = StringAlignment.Center

        Using gControl As Graphics = picLoop1Thermal.CreateGraphics
            ' A temporary Graphics from the control is used only to give the bitmap the screen's
            ' resolution, and is disposed at once.
            bmpLoop1Thermal = New Bitmap(picLoop1Thermal.Width, picLoop1Thermal.Height, gControl)
        End Using
        ' Kept in a field for the curve methods; the ValueChanged handler disposes it before this
        ' method replaces it.
        gLoop1Thermal = Graphics.FromImage(bmpLoop1Thermal)

        ' The frame spans X from 35 to width - 15 and Y from 20 to height - 35, the same bounds
        ' the curve methods map their values into.
        gLoop1Thermal.Clear(Color.White)

        'Draw Lines for graph.
        gLoop1Thermal.DrawLine(penBlack, TopGraphYMargin, LeftGraphXMargin, picLoop1Thermal.Width - RightGraphXMargin, LeftGraphXMargin)
        gLoop1Thermal.DrawLine(penBlack, TopGraphYMargin, picLoop1Thermal.Height - BottomGraphYMargin, picLoop1Thermal.Width - RightGraphXMargin, picLoop1Thermal.Height - BottomGraphYMargin)

        gLoop1Thermal.DrawLine(penBlack, TopGraphYMargin, picLoop1Thermal.Height - BottomGraphYMargin, TopGraphYMargin, LeftGraphXMargin)
        gLoop1Thermal.DrawLine(penBlack, picLoop1Thermal.Width - RightGraphXMargin, LeftGraphXMargin, picLoop1Thermal.Width - RightGraphXMargin, picLoop1Thermal.Height - BottomGraphYMargin)

        ' For a 255 by 700 picture, the plot area is 200 high and 650 wide.
        GraphHeight = (picLoop1Thermal.Height - (BottomGraphYMargin + LeftGraphXMargin))
        GraphWidth = (picLoop1Thermal.Width - (TopGraphYMargin + RightGraphXMargin))

        HorizLineXInterval = GraphWidth / GraphNumLabels

        Dim TenVoltMeasurment As Integer
        TenVoltMeasurment = 10

        ' One tenth of the plot height per 0.1 of voltage; 20 pixels in the 200-pixel example.
        VoltLabelY = GraphHeight / TenVoltMeasurment

        'Lable Thermal Sensor Voltage
        GraphLineEndX = picLoop1Thermal.Height - BottomGraphYMargin

        Dim VoltageSenSerialCount As Integer
        ' Labels 0.0 to 1.0 up the left side, starting at the bottom border and moving up one
        ' tenth each time; the label is raised 6 pixels to centre it on its level.
        For VoltageSenSerialCount = 0 To TenVoltMeasurment
            gLoop1Thermal.DrawString(Format(VoltageSenSerialCount * 0.1, "0.0"), FontGraphSmall, Brushes.Black, 8, Math.Round(GraphLineEndX - 6))
            GraphLineEndX -= VoltLabelY
        Next

        gLoop1Thermal.DrawString("Thermal Sensor Voltage", FontGraph, Brushes.Black, TopGraphYMargin + GraphWidth / 2 - 80, 3)


        ' The width is split into 13 columns of 10 degrees; 650 / 13 = 50 pixels in the example.
        XMeasurment = GraphWidth / GraphNumLabels

        'Horiz (Volt) Grid lines.
        HorizLineStartX = XMeasurment + TopGraphYMargin
        ' Gray vertical grid lines go only on the inner column boundaries, since the frame already
        ' draws both outer edges.
        For GraphWidthIntervals = 1 To GraphNumLabels - 1
            gLoop1Thermal.DrawLine(penGray, HorizLineStartX, picLoop1Thermal.Height - BottomGraphYMargin, HorizLineStartX, LeftGraphXMargin)
            HorizLineStartX += XMeasurment
        Next

        'Label Temperature
        VertLineXStart = TopGraphYMargin - 7
        GraphLineEndX = picLoop1Thermal.Height - BottomGraphYMargin + 5
        ' Temperature labels 5, 15 and so on up to 135 go at each column boundary, moved 7 pixels
        ' left to sit roughly centred under the line.
        For GraphWidthIntervals = 0 To GraphNumLabels
            gLoop1Thermal.DrawString(10 * GraphWidthIntervals + 5, FontGraphSmall, Brushes.Black, VertLineXStart, GraphLineEndX)
            VertLineXStart += HorizLineXInterval
        Next

        'Lable Temperature
        gLoop1Thermal.DrawString("Temperature deg C", FontGraphSmall, Brushes.Black, TopGraphYMargin + CInt(GraphWidth / 2) - 40, GraphLineEndX + 12)  'lable deg C


        'Horiz (Temp) Grid lines.
        Dim VertThermalStartLine As Point
        Dim VertThermalEndLine As Point

        Dim GraphStart As Point
        ' Dashed lines are inset 3 pixels from each side border so they don't merge with the
        ' frame.
        GraphStart = New Point(TopGraphYMargin + 3, picLoop1Thermal.Height - BottomGraphYMargin)

        Dim GraphEnd As Point
        GraphEnd = New Point(picLoop1Thermal.Width - RightGraphXMargin - 3, picLoop1Thermal.Height - BottomGraphYMargin)

        GraphLineEndX = GraphStart.Y - VoltLabelY

        VertThermalStartLine = New Point(GraphStart.X, GraphLineEndX)
        VertThermalEndLine = New Point(GraphEnd.X, GraphLineEndX)

        ' Each pass draws one dashed line and then moves both end points up by one voltage step.
        For GraphWidthIntervals = 1 To GraphNumLabels - 1
            gLoop1Thermal.DrawLine(dashedPen, VertThermalStartLine, VertThermalEndLine)
            GraphLineEndX -= VoltLabelY
            VertThermalStartLine.Y = GraphLineEndX
            VertThermalEndLine.Y = GraphLineEndX
        Next

        ' Showing the bitmap now makes the empty chart visible even if a later curve method fails.
        picLoop1Thermal.Image = bmpLoop1Thermal


        ' Pens, fonts and the format are disposed here, but the bitmap and gLoop1Thermal stay
        ' alive for the curve methods.
        dashedPen.Dispose()
        penBlack.Dispose()
        penGray.Dispose()
        FontGraphSmall.Dispose()
        FontGraph.Dispose()
        stringFormat.Dispose()

    End Sub

End Class
