Imports System.Math
''' <summary>
''' Two charts, the voltage band around the load line and the current-measurement error against
''' load, redrawn from the input controls on every paint.
''' </summary>
Public Class TOB
    Inherits System.Windows.Forms.Form

    Public LoopNumber As Integer

    Private LLTobMax As String = "0.000 mV"
    Private Points() As System.Drawing.Point

#Region "Buttons"

    Private Sub PidGuiForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Only this button calls SaveSettings.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        'Save settings of the user interface for the selected device
        SaveSettings()
        'close the form
        Me.Close()
    End Sub

#End Region

#Region "Form Settings"


    'Save form
    Private Sub SaveSettings()

        ' Writes to whichever device selectedGroupIndex and selectedDeviceIndex point at on close.
        ' Application mode and market segment are not stored.
        Board.Group(selectedGroupIndex).Device(selectedDeviceIndex).TOBnudPhaseCurrent = nudPhaseCurrent.Value
        Board.Group(selectedGroupIndex).Device(selectedDeviceIndex).TOBnudOCP = nudOCP.Value
        Board.Group(selectedGroupIndex).Device(selectedDeviceIndex).TOBnudAdcGainError = nudAdcGainError.Value
        Board.Group(selectedGroupIndex).Device(selectedDeviceIndex).TOBnudNtcTol = nudNtcTol.Value
        Board.Group(selectedGroupIndex).Device(selectedDeviceIndex).TOBnudIsenseOffset = nudIsenseOffset.Value
        Board.Group(selectedGroupIndex).Device(selectedDeviceIndex).TOBnudDcrLotTol = nudDcrLotTol.Value
        Board.Group(selectedGroupIndex).Device(selectedDeviceIndex).TOBnudVID = nudVID.Value
        Board.Group(selectedGroupIndex).Device(selectedDeviceIndex).TOBnudLoadline = nudLoadline.Value
        Board.Group(selectedGroupIndex).Device(selectedDeviceIndex).TOBnudNphase = nudNphase.Value
        Board.Group(selectedGroupIndex).Device(selectedDeviceIndex).TOBnudTchange = nudTchange.Value
        Board.Group(selectedGroupIndex).Device(selectedDeviceIndex).TOBnudRipple = nudRipple.Value
        Board.Group(selectedGroupIndex).Device(selectedDeviceIndex).TOBnudDCR = nudDCR.Value
        Board.Group(selectedGroupIndex).Device(selectedDeviceIndex).TOBnudIoutMax = nudIoutMax.Value
        Board.Group(selectedGroupIndex).Device(selectedDeviceIndex).TOBnudTmismatch = nudTmismatch.Value
        Board.Group(selectedGroupIndex).Device(selectedDeviceIndex).TOBnudDcrUnitTol = nudDcrUnitTol.Value
        Board.Group(selectedGroupIndex).Device(selectedDeviceIndex).TOBcboDevicePersonality = cboDevicePersonality.SelectedIndex

    End Sub

    'Restores the form
    Private Sub TobClass_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboDevicePersonality.SelectedIndex = 0
        RestoreSettings()
        cboMarketSegment.SelectedIndex = 1
        ' Not stored per device, so every load starts in "VR 12.5".
        cboAppMode.SelectedIndex = 1
    End Sub

    'RestoreSettings of the form. Reads the stored settings of the selected device
    Private Sub RestoreSettings()

        ' Assigning a Value outside a control's Minimum to Maximum throws; the fields after it
        ' keep their current values and only the personality is reset to index 0.
        Try
            nudPhaseCurrent.Value = Board.Group(selectedGroupIndex).Device(selectedDeviceIndex).TOBnudPhaseCurrent
            nudOCP.Value = Board.Group(selectedGroupIndex).Device(selectedDeviceIndex).TOBnudOCP
            nudAdcGainError.Value = Board.Group(selectedGroupIndex).Device(selectedDeviceIndex).TOBnudAdcGainError
            nudNtcTol.Value = Board.Group(selectedGroupIndex).Device(selectedDeviceIndex).TOBnudNtcTol
            nudIsenseOffset.Value = Board.Group(selectedGroupIndex).Device(selectedDeviceIndex).TOBnudIsenseOffset
            nudDcrLotTol.Value = Board.Group(selectedGroupIndex).Device(selectedDeviceIndex).TOBnudDcrLotTol
            nudVID.Value = Board.Group(selectedGroupIndex).Device(selectedDeviceIndex).TOBnudVID
            nudLoadline.Value = Board.Group(selectedGroupIndex).Device(selectedDeviceIndex).TOBnudLoadline
            nudNphase.Value = Board.Group(selectedGroupIndex).Device(selectedDeviceIndex).TOBnudNphase
            nudTchange.Value = Board.Group(selectedGroupIndex).Device(selectedDeviceIndex).TOBnudTchange
            nudRipple.Value = Board.Group(selectedGroupIndex).Device(selectedDeviceIndex).TOBnudRipple
            nudDCR.Value = Board.Group(selectedGroupIndex).Device(selectedDeviceIndex).TOBnudDCR
            nudIoutMax.Value = Board.Group(selectedGroupIndex).Device(selectedDeviceIndex).TOBnudIoutMax
            nudTmismatch.Value = Board.Group(selectedGroupIndex).Device(selectedDeviceIndex).TOBnudTmismatch
            nudDcrUnitTol.Value = Board.Group(selectedGroupIndex).Device(selectedDeviceIndex).TOBnudDcrUnitTol
            cboDevicePersonality.SelectedIndex = Board.Group(selectedGroupIndex).Device(selectedDeviceIndex).TOBcboDevicePersonality

        Catch ex As Exception
            cboDevicePersonality.SelectedIndex = 0
        End Try


    End Sub

#End Region

#Region "Plot SVI Spec"

    ''' <summary>
    ''' The Paint handlers read the controls at paint time, so any repaint also shows the current
    ''' inputs.
    ''' </summary>
    Private Sub btnPlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlot.Click

        picTOB.Invalidate()
        picImon.Invalidate()

    End Sub

#End Region

#Region "TOB Page"

    ' Paint the outline STD area
    Private Sub picTOB_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picTOB.Paint

        MyBase.OnPaint(e)

        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        ' Draw the outline of Std Area
        DrawTobOutline(e.Graphics)

        ' Draw the Std Area curve
        DrawTobCurve(e.Graphics)

    End Sub

    ''' <summary>
    ''' Draws the frame, axes and the two red load lines. The margins 35, 15, 35 and 20 must match
    ''' DrawTobCurve, which maps into the same area.
    ''' </summary>
    Sub DrawTobOutline(ByVal gTOB As Graphics)

        Dim StartXCord As Single = 35                           ' Start X coordinate of the Left vertical line
        Dim EndRightXCord As Single = 15                        ' Start X coordinate of the Right vertical line 
        Dim StartBottomYCord As Single = 35                     ' Start Y coordinate of the Topm horizontal line
        Dim EndTopYCord As Single = 20                          ' End Y coordinate of the top horizontal line
        Dim WidthPix As Single, HeightPix As Single             ' Width and Height of the rectange in pixels
        Dim GraphAreaWidth As Single, GraphAreaHeight As Single  ' Height of the TOB region

        Dim Dash() As Single = {3.0F, 3.0F}
        Dim PenDarkGray As New Pen(Color.DimGray, 1)
        PenDarkGray.DashStyle = Drawing2D.DashStyle.Custom
        PenDarkGray.DashPattern = Dash

        Dim PenBlack As New Pen(Color.Black, 1)
        Dim PenDarkGray2 As New Pen(Color.DarkGray, 1)
        Dim YincHight As Single, XincHight As Single, YAxpos As Single, XAxpos As Single
        Dim LeftMargin As Single, BottomMargin As Single
        Dim FontAxis As New Font("Microsoft Sans Serif", 7, FontStyle.Regular)
        Dim XincWidth As Single
        ' 10 A per grid column, 15 at 150 A; the Minimum of 10 keeps this at least 1.
        ' Convert.ToInt32 rounds half to even, so 155 A gives 16.
        Dim GridNumApplied As Integer = Convert.ToInt32(nudIoutMax.Value / 10)
        Dim sf As New StringFormat
        ' Volts: LANLETRA 0.02, Intel VR 12.0 0.015, other Intel modes 0.022. With no personality
        ' selected both tests fail and it stays 0.
        Dim vOffsetFactor As Single  ' 0.022

        If cboDevicePersonality.SelectedItem = "LANLETRA" Then
            vOffsetFactor = 0.02
        End If
        If cboDevicePersonality.SelectedItem = "Intel" Then
            If cboAppMode.SelectedItem = "VR 12.0" Then
                vOffsetFactor = 0.015
            Else
                vOffsetFactor = 0.022
            End If
        End If
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        'White
        gTOB.Clear(Color.White)

        ' Draw Top Line
        gTOB.DrawLine(PenBlack, StartXCord, EndTopYCord, picTOB.Width - EndRightXCord, EndTopYCord)
        ' Draw Bottom Line
        gTOB.DrawLine(PenBlack, StartXCord, picTOB.Height - StartBottomYCord, picTOB.Width - EndRightXCord, picTOB.Height - StartBottomYCord)
        ' Draw Left line
        gTOB.DrawLine(PenBlack, StartXCord, picTOB.Height - StartBottomYCord, StartXCord, EndTopYCord)
        ' Draw Right Line
        gTOB.DrawLine(PenBlack, picTOB.Width - EndRightXCord, EndTopYCord, picTOB.Width - EndRightXCord, picTOB.Height - StartBottomYCord)

        ' Draw mv for loadline
        HeightPix = picTOB.Height - (StartBottomYCord + EndTopYCord)
        WidthPix = picTOB.Width - (StartXCord + EndRightXCord)
        GraphAreaHeight = HeightPix
        GraphAreaWidth = WidthPix
        XincHight = GraphAreaWidth / GridNumApplied
        Dim Vcc1 As Single, VccMin As Single
        Dim Iout1 As Single

        ' Scale top and bottom in volts. Defaults (VID 1.000, Intel VR 12.5, 0.8 mΩ, 150 A): Vcc1
        ' = 1.032, VccMin = 1.000 − 0.022 − 0.01 − 0.12 = 0.848.
        Vcc1 = Convert.ToSingle(nudVID.Value) + vOffsetFactor + 0.01  'vOffsetFactor is a VR specific factor for excluding VID offset from the CPU before(+) and after(-) loadline 10x rule of thumb 
        VccMin = Convert.ToSingle(nudVID.Value) - vOffsetFactor - 0.01 - (nudLoadline.Value * nudIoutMax.Value * 0.001)

        ' 10 mV steps, rounded on the Integer assignment: 0.184 / 0.01 gives 18. The span is never
        ' under 20 mV, so this is at least 2.
        Dim mVCyc As Integer = ((Vcc1 - VccMin) / 0.01)
        YincHight = HeightPix / mVCyc
        YAxpos = picTOB.Height - StartBottomYCord 'x value for using in the loop to draw the Y-axis title
        For c As Integer = 0 To mVCyc Step 2

            ' Label c is VccMin + c × 10 mV, drawn c steps above the bottom frame.
            gTOB.DrawString(Format(VccMin + (c * 0.01), "0.000"), FontAxis, Brushes.Black, 5, CInt(YAxpos - 6)) 'Y Axis values 
            YAxpos = YAxpos - (YincHight * 2)  ' for every row calculating the new y axis position to draw the next title

        Next

        ' Draw vertical line
        XincWidth = GraphAreaWidth / GridNumApplied
        XAxpos = StartXCord + XincWidth
        For cnt As Integer = 1 To GridNumApplied - 1
            gTOB.DrawLine(PenDarkGray2, XAxpos, picTOB.Height - StartBottomYCord, XAxpos, EndTopYCord)
            XAxpos = XAxpos + XincWidth
        Next


        LeftMargin = StartXCord - 7
        YAxpos = picTOB.Height - StartBottomYCord + 5

        ' Draw X Axis caption " A"
        For x As Integer = 0 To GridNumApplied
            gTOB.DrawString((x * 10), FontAxis, Brushes.Black, LeftMargin, YAxpos)
            LeftMargin = LeftMargin + XincHight

        Next

        gTOB.DrawString("Output Current (A)", FontAxis, Brushes.Black, StartXCord + CInt(GraphAreaWidth / 2) - 40, YAxpos + 12)

        Dim startpoint As System.Drawing.Point = New System.Drawing.Point(StartXCord, picTOB.Height - StartBottomYCord)
        Dim endpoint As System.Drawing.Point = New System.Drawing.Point(picTOB.Width - EndRightXCord, picTOB.Height - StartBottomYCord)
        YAxpos = startpoint.Y - YincHight * 2
        Dim startpt As System.Drawing.Point = New System.Drawing.Point(startpoint.X, CInt(YAxpos))
        Dim endpt As System.Drawing.Point = New System.Drawing.Point(endpoint.X, CInt(YAxpos))
        ' One dashed line per 20 mV between the frame lines: 18 steps give 8 lines, 19 give
        ' Ceiling(8.5) = 9.
        For vinc As Integer = 1 To Ceiling((mVCyc / 2) - 1)  'make vitical dash line from 0 to 7 is 8 mv
            gTOB.DrawLine(PenDarkGray, startpt, endpt)
            YAxpos = YAxpos - (YincHight * 2)
            startpt.Y = CInt(YAxpos)
            endpt.Y = CInt(YAxpos)
        Next


        'draw the load line for voltage
        Dim penload As New Pen(Color.Red, 2)
        penload.DashStyle = Drawing2D.DashStyle.Dash
        Dim yCord1, yCord2 As Single
        ' The upper red line starts at VID + vOffsetFactor, 282 × 0.01 / 0.184 ≈ 15 px below the
        ' top; yCord2 is the full-load droop, 282 × 0.12 / 0.184 ≈ 184 px.
        yCord1 = GraphAreaHeight * (Vcc1 - Convert.ToSingle(nudVID.Value) - vOffsetFactor) / (Vcc1 - VccMin)

        yCord2 = GraphAreaHeight * (nudIoutMax.Value * nudLoadline.Value * 0.001) / (Vcc1 - VccMin)

        startpt.Y = CInt(EndTopYCord + yCord1)
        endpt.Y = startpt.Y + yCord2
        gTOB.DrawLine(penload, startpt, endpt)

        ' From here vOffsetFactor holds pixels, not volts; the second line starts 2 ×
        ' vOffsetFactor lower, at VID − vOffsetFactor.
        vOffsetFactor = GraphAreaHeight * vOffsetFactor / (Vcc1 - VccMin)
        startpt.Y = CInt(EndTopYCord + yCord1 + vOffsetFactor * 2)
        endpt.Y = startpt.Y + yCord2
        gTOB.DrawLine(penload, startpt, endpt)

        PenDarkGray.Dispose()
        PenBlack.Dispose()
        PenDarkGray2.Dispose()
        FontAxis.Dispose()
        sf.Dispose()
        penload.Dispose()

    End Sub

    ' Draw the Std Area curve
    Private Sub DrawTobCurve(ByVal gTOB As Graphics)
        Points = New System.Drawing.Point(Convert.ToInt32(nudIoutMax.Value) * 2 + 1) {}

        ' 1 Iout
        Dim I As Integer
        Dim PhaseCnt As Single, OcpCnt As Single

        ' 2 Pripple @ 15A
        Dim vDcrOffset As Double = 0.00036 * nudLoadline.Value / nudDCR.Value
        ' max offset is 0.36 mv
        ' 3 DCR:
        Dim DcrT0 As Double = nudDCR.Value

        Dim DcrTmis As Double, DcrTol As Double
        Dim DcrUnitTol As Double = nudDcrUnitTol.Value * 0.01
        Dim DcrLotTol As Double = nudDcrLotTol.Value

        ' 4 Imon error
        Dim IsenseOffsetTol As Double = nudIsenseOffset.Value * 0.01
        Dim ImonError As Double, IntMismatchPwrStgMathErr As Double

        ' 5 TOB
        Dim TOB As Single, Iest0 As Single
        Dim yCord1 As Single, yCord2 As Single

        ' 6 control
        Dim vOffsetFactor As Single

        ' Draw Vccym and GraphAreaHeight
        Dim HeightPix As Single, WidthPix As Single
        ' X and Y starting coordinates and the dimensions of the rectangle
        Dim StartXCord As Single = 35                           ' Start X coordinate of the Left vertical line
        Dim EndRightXCord As Single = 15                        ' Start X coordinate of the Right vertical line
        Dim StartBottomYCord As Single = 35                     ' Start Y coordinate of the Topm horizontal line
        Dim EndTopYCord As Single = 20                          ' End Y coordinate of the top horizontal line
        Dim GraphAreaHeight As Single, GraphAreaWidth As Single  ' Height of the TOB region
        GraphAreaHeight = picTOB.Height - (StartBottomYCord + EndTopYCord)
        GraphAreaWidth = picTOB.Width - (StartXCord + EndRightXCord)


        ' Same selection as in DrawTobOutline; keep the two in step.
        If cboDevicePersonality.SelectedItem = "LANLETRA" Then ' set the offset factor based on the device and mode
            vOffsetFactor = 0.02
        End If
        If cboDevicePersonality.SelectedItem = "Intel" Then
            If cboAppMode.SelectedItem = "VR 12.0" Then
                vOffsetFactor = 0.015
            Else
                vOffsetFactor = 0.022
            End If
        End If

        Dim VccMax As Single, VccMin As Single
        Dim Iout As Double
        Dim Vnll As Single
        ' Must match Vcc1 and VccMin in DrawTobOutline, or the band no longer lines up with the
        ' voltage labels and red load lines.
        VccMax = Convert.ToSingle(nudVID.Value) + vOffsetFactor + 0.01   ' vOffsetFactor is a VR specific number for exclusion the part of the offset
        VccMin = Convert.ToSingle(nudVID.Value) - vOffsetFactor - 0.01 - (nudLoadline.Value * nudIoutMax.Value * 0.001)

        Vnll = GraphAreaHeight * (VccMax - Convert.ToSingle(nudVID.Value) - vOffsetFactor) / (VccMax - VccMin)
        ' Pixels per volt: 282 / 0.184 ≈ 1533 with the defaults.
        Vnll = GraphAreaHeight / (VccMax - VccMin)
        ' Pixels per ampere: 420 / 150 = 2.8 with the defaults.
        Dim XScaleFactor As Single = GraphAreaWidth / Convert.ToSingle(nudIoutMax.Value)
        ' Holds nudTchange, used in DcrTmis; nudNtcTol is read separately inside the loop.
        Dim NtcTol As Single = Convert.ToSingle(nudTchange.Value)
        '==================================================
        ' Drawing plate curve.
        For I = 0 To Convert.ToInt32(nudIoutMax.Value)

            If nudPhaseCurrent.Value <> 0 Then
                ' x >= Floor(x) always holds, so this branch always adds one: with a 30 A
                ' threshold, 0 to 29 A counts 1 phase and 30 A counts 2, capped at nudNphase.
                If I / nudPhaseCurrent.Value >= Math.Floor(I / nudPhaseCurrent.Value) Then
                    PhaseCnt = Math.Floor(I / nudPhaseCurrent.Value) + 1
                Else
                    PhaseCnt = Math.Floor(I / nudPhaseCurrent.Value)
                End If

                If PhaseCnt > Convert.ToSingle(nudNphase.Value) Then PhaseCnt = Convert.ToSingle(nudNphase.Value)

            Else
                PhaseCnt = Convert.ToSingle(nudNphase.Value)
            End If
            Iout = I * 0.001 * nudLoadline.Value ' this focres must be counted separatly afterearched
            ' ^ binds tighter than /, so this is 0.01 / Nphase², not (0.01 / Nphase)²; with 4
            ' phases, Sqrt(0.0001 + 0.000625) ≈ 0.02693.
            ImonError = (Sqrt(1E-04 + (0.01 / (Convert.ToDouble(nudNphase.Value)) ^ 2))) '1E-2 represents the accuracy of monitoring for 2 channels in a page 
            ' Root-sum-square of the NTC tolerance fraction, ImonError and the unit DCR tolerance
            ' shared over the active phases. Defaults with 4 phases: Sqrt(0.0001 + 0.000725 +
            ' 0.0175²) ≈ 0.03363.
            IntMismatchPwrStgMathErr = Sqrt(((((Convert.ToDouble(nudNtcTol.Value)) * 0.01) ^ 2) + (ImonError ^ 2) + (DcrUnitTol / PhaseCnt) ^ 2)) 'that 3 mW added as internal mismatch power stage math error
            ' In mV, matching TOB. Defaults: 0.00385 × 80 × 0.03363 × 1000 × 0.05 ≈ 0.518.
            DcrTmis = 3850.0E-06 * NtcTol * IntMismatchPwrStgMathErr * 1000 * Convert.ToDouble(nudTmismatch.Value) * 0.01
            ' for adding the DCR Temp Mismatch as part of VID_REF^DC
            TOB = (Sqrt(((IntMismatchPwrStgMathErr * Iout) ^ 2) + ((Convert.ToDouble(nudVID.Value) * IsenseOffsetTol) ^ 2) + (vDcrOffset ^ 2))) * 1000 + (Convert.ToDouble(nudRipple.Value)) + DcrTmis
            ' TOB just above is in mV, hence the 0.001 scaling below. At 150 A with the defaults
            ' it is 5.159 + 4 + 0.518 ≈ 9.68 mV.
            Iest0 = (I * nudLoadline.Value) * 0.001
            ' Pixel row of VID − Iest0 + TOB, the band's upper edge: y = top + (VccMax − V) ×
            ' Vnll, so higher voltages sit nearer the top. yCord2 is the lower edge at VID − Iest0
            ' − TOB.
            yCord1 = EndTopYCord + Math.Round((VccMax - Convert.ToSingle(nudVID.Value) - TOB * 0.001 + Iest0) * Vnll)
            yCord2 = EndTopYCord + Math.Round((VccMax - Convert.ToSingle(nudVID.Value) + TOB * 0.001 + Iest0) * Vnll)
            Dim DebugiNum As Integer = I

            ' The end columns move 3 px right at 0 A and 2 px left at IoutMax, off the frame
            ' lines; both edges share the same X at every I.
            If DebugiNum = 0 Then

                Points(0).Y = CInt(yCord1)
                Points(Convert.ToInt32(nudIoutMax.Value * 2 + 1)).Y = CInt(yCord2)
                Points(0).X = CInt(StartXCord + Math.Round(XScaleFactor * I) + 3)
                Points(Convert.ToInt32(nudIoutMax.Value * 2 + 1)).X = Points(0).X

            ElseIf DebugiNum = Convert.ToInt32(nudIoutMax.Value) Then
                Points(I).Y = CInt(yCord1)
                Points(Convert.ToInt32(nudIoutMax.Value * 2 + 1 - I)).Y = CInt(yCord2)

                Points(I).X = CInt(StartXCord + Math.Round(XScaleFactor * I) - 2)
                Points(Convert.ToInt32(nudIoutMax.Value * 2 + 1 - I)).X = Points(I).X


            Else
                Points(I).Y = CInt(yCord1)
                Points(Convert.ToInt32(nudIoutMax.Value * 2 + 1 - I)).Y = CInt(yCord2)
                Points(I).X = CInt(StartXCord + Math.Round(XScaleFactor * I))
                Points(Convert.ToInt32(nudIoutMax.Value * 2 + 1 - I)).X = Points(I).X

            End If
        Next I

        ' TOB still holds the last pass, I = IoutMax, about "9.677 mV" with the defaults;
        ' the chart title below reads LLTobMax.
        LLTobMax = Format(TOB, "#0.000") & " mV" ' Display the Max Tob value on the  load line
        Using FontTitle As New Font("Microsoft Sans Serif", 9, FontStyle.Bold)
            gTOB.DrawString("Load Line TOB Max : " + LLTobMax, FontTitle, Brushes.Black, 150, 3) ' Display TOB Max on the top of the chart
        End Using
        Dim Pen1 As New Pen(Color.Green, 2)
        Dim Hb1 As Drawing2D.HatchBrush = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.Percent50, Color.YellowGreen, Color.Transparent)

        gTOB.DrawPolygon(Pen1, Points)
        gTOB.FillPolygon(Hb1, Points)
        Pen1.Dispose()
        Hb1.Dispose()

    End Sub

    ' Paint the IMON chart
    Private Sub picIMON_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picImon.Paint
        MyBase.OnPaint(e)

        ' Draw the outline of Std Area
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        DrawImonOutline(e.Graphics)

        ' Draw the Std Area curve

        DrawImonCurve(e.Graphics)

    End Sub


    ''' <summary>
    ''' Same margins as DrawImonCurve; the axis runs 0 to 40 % in 5 % steps, matching the 0.4 full
    ''' scale there.
    ''' </summary>
    Public Sub DrawImonOutline(ByVal gIMON As Graphics)

        Dim StartXCord As Single = 35                           ' Start X coordinate of the Left vertical line
        Dim EndRightXCord As Single = 15                        ' Start X coordinate of the Right vertical line 
        Dim StartBottomYCord As Single = 35                     ' Start Y coordinate of the Topm horizontal line
        Dim EndTopYCord As Single = 20                          ' End Y coordinate of the top horizontal line
        Dim WidthPix As Single, HeightPix As Single             ' Width and Height of the Imon region in pixels
        Dim GraphAreaWidth As Single, GraphAreaHeight As Single  ' Height of the Imon region

        Dim Dash() As Single = {3.0F, 3.0F}
        Dim PenDarkGray As New Pen(Color.DimGray, 1)
        PenDarkGray.DashStyle = Drawing2D.DashStyle.Custom
        PenDarkGray.DashPattern = Dash

        Dim PenBlack As New Pen(Color.Black, 1)
        Dim PenDarkGray2 As New Pen(Color.DarkGray, 1)
        Dim YincHight As Single, XincHight As Single, YAxpos As Single, XAxpos As Single
        Dim LeftMargin As Single, BottomMargin As Single
        Dim FontAxis As New Font("Microsoft Sans Serif", 7, FontStyle.Regular)
        Dim FontTitle As New Font("Microsoft Sans Serif", 9, FontStyle.Bold)
        Dim XincWidth As Single
        Dim GridNumApplied As Integer = Convert.ToInt32(nudIoutMax.Value / 10)
        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        'White
        gIMON.Clear(Color.White)

        ' Draw Top Line
        gIMON.DrawLine(PenBlack, StartXCord, EndTopYCord, picImon.Width - EndRightXCord, EndTopYCord)
        ' Draw Bottom Line
        gIMON.DrawLine(PenBlack, StartXCord, picImon.Height - StartBottomYCord, picImon.Width - EndRightXCord, picImon.Height - StartBottomYCord)
        ' Draw Left line
        gIMON.DrawLine(PenBlack, StartXCord, picImon.Height - StartBottomYCord, StartXCord, EndTopYCord)
        ' Draw Right Line
        gIMON.DrawLine(PenBlack, picImon.Width - EndRightXCord, EndTopYCord, picImon.Width - EndRightXCord, picImon.Height - StartBottomYCord)
        ' Draw mv for loadline
        HeightPix = picImon.Height - (StartBottomYCord + EndTopYCord)
        WidthPix = picImon.Width - (StartXCord + EndRightXCord)
        GraphAreaHeight = HeightPix
        GraphAreaWidth = WidthPix
        XincHight = GraphAreaWidth / GridNumApplied
        Dim PercentNum As Integer = 8, YIncPercent As Single
        YIncPercent = HeightPix / PercentNum  '8 is the nubers of % values at the yscale

        YAxpos = picImon.Height - StartBottomYCord 'x value for using in the loop to draw the Y-axis title

        For c As Integer = 0 To PercentNum  'draw the y-axis titles with 5% increment

            gIMON.DrawString((c * 5).ToString() + "%", FontAxis, Brushes.Black, 8, CInt(YAxpos - 6)) 'Y Axis values 

            YAxpos = YAxpos - (YIncPercent) ' for every row calculating the new y axis position to draw the next title


        Next
        gIMON.DrawString("Current Measurement TOB", FontTitle, Brushes.Black, StartXCord + GraphAreaWidth / 2 - 80, 3) 'Title for Ctrl

        ' Draw vertical line
        XincWidth = GraphAreaWidth / GridNumApplied
        XAxpos = StartXCord + XincWidth
        For cnt As Integer = 1 To GridNumApplied - 1
            gIMON.DrawLine(PenDarkGray2, XAxpos, picImon.Height - StartBottomYCord, XAxpos, EndTopYCord)
            XAxpos = XAxpos + XincWidth
        Next


        LeftMargin = StartXCord - 7
        YAxpos = picImon.Height - StartBottomYCord + 5

        ' Draw X Axis caption " A"
        For x As Integer = 0 To GridNumApplied
            gIMON.DrawString((x * 10), FontAxis, Brushes.Black, LeftMargin, YAxpos)
            LeftMargin = LeftMargin + XincHight

        Next

        gIMON.DrawString("Output Current (A)", FontAxis, Brushes.Black, StartXCord + CInt(GraphAreaWidth / 2) - 40, YAxpos + 12)
        Dim startpoint As System.Drawing.Point = New System.Drawing.Point(StartXCord + 3, picImon.Height - StartBottomYCord)
        Dim endpoint As System.Drawing.Point = New System.Drawing.Point(picImon.Width - EndRightXCord - 3, picImon.Height - StartBottomYCord)
        YAxpos = startpoint.Y - YIncPercent
        Dim startpt As System.Drawing.Point = New System.Drawing.Point(startpoint.X, CInt(YAxpos))
        Dim endpt As System.Drawing.Point = New System.Drawing.Point(endpoint.X, CInt(YAxpos))
        For vinc As Integer = 1 To 7
            gIMON.DrawLine(PenDarkGray, startpt, endpt)

            YAxpos = YAxpos - (YIncPercent)
            startpt.Y = CInt(YAxpos)
            endpt.Y = CInt(YAxpos)
        Next

        PenDarkGray.Dispose()
        PenBlack.Dispose()
        PenDarkGray2.Dispose()
        FontAxis.Dispose()
        FontTitle.Dispose()
        sf.Dispose()

    End Sub

    ' Plot the IMON shape
    Private Sub DrawImonCurve(ByVal gIMON As Graphics)

        ' 1 Iout:
        Dim I As Integer
        Dim PhaseCnt As Single
        ' 2 D
        Dim vDcrOffset As Double = 0.00036 * nudLoadline.Value / nudDCR.Value
        Dim DcrT0 As Double = nudDCR.Value

        Dim DcrTmis As Double
        Dim DcrUnitTol As Double = nudDcrUnitTol.Value * 0.01
        Dim DcrLotTol As Double = nudDcrLotTol.Value

        ' 4 Imon error
        Dim IsenseOffsetTol As Double = nudIsenseOffset.Value
        Dim ImonError As Double


        ' 5 TOB
        Dim TOB As Single, Imon As Single, Imon0 As Single, Iest0 As Single
        Dim ImonGainError As Single
        ' 6 control
        Dim Vcc1 As Double
        Dim pair As Point()
        Dim CurrThresHigh, CurrThresLow As Single
        Dim IoutAr, IoutCompAr As Double
        Dim IoutNew As Single
        ' Draw Vccym and GraphAreaHeight
        Dim HeightPix As Single, WidthPix As Single
        ' X and Y starting coordinates and the dimensions of the region
        Dim StartXCord As Single = 35                           ' Start X coordinate of the Left vertical line
        Dim EndRightXCord As Single = 15                        ' Start X coordinate of the Right vertical line
        Dim StartBottomYCord As Single = 35                     ' Start Y coordinate of the Topm horizontal line
        Dim EndTopYCord As Single = 20                          ' End Y coordinate of the top horizontal line
        Dim GraphAreaHeight As Single, GraphAreaWidth As Single  ' Height of the IMON region

        GraphAreaHeight = picImon.Height - (StartBottomYCord + EndTopYCord)
        GraphAreaWidth = picImon.Width - (StartXCord + EndRightXCord)

        Dim Iout As Double, Pin As Single


        'draw part 2
        Dim XScaleFactor As Single = GraphAreaWidth / Convert.ToSingle(nudIoutMax.Value)
        ' Pixels per unit fraction with full height at 0.4: 282 / 0.4 = 705, about 7 px per
        ' percent.
        Dim YScaleFactor As Single = GraphAreaHeight / 0.4
        Dim Tj As Single
        Dim IsenseOffset As Double
        Dim DroopError As Double
        Dim VoutUnfm As Double
        Dim PDI As Double
        Dim DiPin_DT As Double
        Dim IntMismatchPwrStgMathErr As Double
        Dim PDNM_DT As Double
        Dim FBtimesIERR As Single
        Dim IntGainError As Single
        Dim loadline As Single
        Dim IoutCalc As Single
        Dim DillRef_DT As Single
        Dim K As Single
        Dim Y4 As Single
        Dim Y3 As Single

        '==================================================
        ' Drawing plate curve.

        Dim pathIMON As New Drawing2D.GraphicsPath
        Dim PenLineGreen As New Pen(Color.Green, 2)
        YScaleFactor = GraphAreaHeight / 0.4
        XScaleFactor = GraphAreaWidth / Convert.ToSingle(nudIoutMax.Value)
        Dim RstepFactor As Single = Convert.ToSingle(nudTchange.Value / (nudIoutMax.Value - 1))
        Dim Lbegin As Integer = Math.Floor(Convert.ToDouble(nudIoutMax.Value) * 0.1)

        For I = Lbegin To Convert.ToInt32(nudIoutMax.Value)
            If nudPhaseCurrent.Value <> 0 Then
                ' The test is strict here, so an exact multiple is not rounded up: with a 30 A
                ' threshold, 30 A counts 1 phase, one fewer than the TOB chart uses at that
                ' current.
                If I / nudPhaseCurrent.Value > Math.Floor(I / nudPhaseCurrent.Value) Then
                    PhaseCnt = Math.Floor(I / nudPhaseCurrent.Value) + 1
                Else
                    PhaseCnt = Math.Floor(I / nudPhaseCurrent.Value)
                End If

                If PhaseCnt > Convert.ToSingle(nudNphase.Value) Then PhaseCnt = Convert.ToSingle(nudNphase.Value)
            Else
                PhaseCnt = Convert.ToSingle(nudNphase.Value)
            End If
            Dim phIoutI As Single
            ' Volts across the load line at the per-phase OCP times the active phases: 45 A × 4 ×
            ' 0.8 mΩ × 0.001 = 0.144.
            phIoutI = (Convert.ToSingle(nudOCP.Value) * PhaseCnt * Convert.ToSingle(nudLoadline.Value)) * 0.001
            ' The thresholds add up from 0 on each step: 0.144 V passes the first two and gives
            ' 0.75; below 0.0736 V all four apply and give 2.5. At 0.5 V and over none applies, so
            ' the term below is unbounded and the bounds test leaves that step's segment out.
            IsenseOffset = 0
            If phIoutI < 0.5 Then
                IsenseOffset = 0.25 ' Less than one power stage
            End If
            If phIoutI < 0.1472 Then
                IsenseOffset += 0.5 ' One Power Stage vs Two Power stages
            End If
            If phIoutI < 0.0982 Then
                IsenseOffset += 0.75 ' One Power Stage vs Three Power stages
            End If
            If phIoutI < 0.0736 Then
                IsenseOffset += 1 ' One Power Stage vs Four Power stages
            End If
            ' Turns the summed factor into amps as 0.001 / (0.006 × LL × sum); with 0.8 mΩ and a
            ' sum of 0.75 this is ≈ 0.278, so with a 1 % ADC error at 150 A IntGainError =
            ' Sqrt(1.5² + 0.278²) ≈ 1.526.
            IsenseOffset = 1 * 0.001 / ((6 * nudLoadline.Value * 0.001) * IsenseOffset) ' for the calculation and explanation of this term please refer to the Telluride lite  equations.
            ' 5 TOB
            Iout = I * 0.001 * nudLoadline.Value ' this focres must be counted separatly afterearched

            ImonError = Math.Sqrt(1E-04 + (0.01 / (Convert.ToDouble(nudNphase.Value)) ^ 2)) '1E-2 represents the accuracy of monitoring for 2 channels in a page
            ' that 3 mW added as internal mismatch power stage math error
            IntMismatchPwrStgMathErr = Sqrt(((((Convert.ToDouble(nudNtcTol.Value)) * 0.01) ^ 2) + (ImonError ^ 2) + (DcrUnitTol / PhaseCnt) ^ 2))
            ' Same term as in the TOB chart with the temperature taken as RstepFactor × I; about
            ' 0.521 mV at 150 A with the defaults.
            DcrTmis = 3850.0E-06 * (RstepFactor * I) * IntMismatchPwrStgMathErr * 1000 * Convert.ToDouble(nudTmismatch.Value) * 0.01 ' adding the DCR Temp Mismatch as part of VID_REF^DC
            ' In mV, like the TOB chart's value but without the ripple and the VID ×
            ' IsenseOffsetTol terms.
            TOB = (Sqrt(((IntMismatchPwrStgMathErr * Iout) ^ 2) + (vDcrOffset ^ 2))) * 1000 + DcrTmis
            ' this is calculations from telluride lite with newly ADC gain error and IsenseOffset error 
            IntGainError = Sqrt(((nudAdcGainError.Value * 0.01 * I) ^ 2) + (IsenseOffset ^ 2))
            ImonGainError = CSng(Sqrt(((TOB / nudLoadline.Value) ^ 2) + (IntGainError ^ 2))) / I
            ' Drawing graph.
            If I = nudIoutMax.Value Then
                ' Y3 and Y4 are the x positions of I − 1 and I; the last segment stops 2 px short
                ' of the right frame.
                Y3 = StartXCord + (I - 1) * XScaleFactor
                Y4 = StartXCord + I * XScaleFactor - 2
            Else
                Y3 = StartXCord + (I - 1) * XScaleFactor
                Y4 = StartXCord + I * XScaleFactor

            End If

            ' Imon holds the previous step's ImonGainError and starts at 0, which maps onto the
            ' bottom frame line, so the strict bounds test normally drops the first segment.
            Dim Por1y As Single = (0.4 - Imon) * YScaleFactor + EndTopYCord
            Dim Por2y As Single = (0.4 - ImonGainError) * YScaleFactor + EndTopYCord
            ' Segments with an end at or past the top or bottom frame (0 %, or 40 % and over) are
            ' left out, not clipped; GraphicsPath.AddLine then joins the next kept segment to the
            ' last one with a straight connector.
            If Por1y > EndTopYCord And Por2y > EndTopYCord And Por1y < picImon.Height - StartBottomYCord And Por2y < picImon.Height - StartBottomYCord Then

                pathIMON.AddLine(Y3, Por1y, Y4, Por2y)

            End If

            Imon = ImonGainError
        Next
        gIMON.DrawPath(PenLineGreen, pathIMON)
        PenLineGreen.Dispose()
        pathIMON.Dispose()

    End Sub

#End Region


End Class
