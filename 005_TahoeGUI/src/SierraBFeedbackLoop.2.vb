Imports System.Math
Imports TahoeGUI.SierraBRegisterModule.SierraB
Imports TahoeGUI.SierraBRegisterModule
Imports System.ComponentModel
Partial Public Class SierraBFeedbackLoop
    Inherits System.Windows.Forms.Form

    Public WithEvents RegisterUpdate As MainForm = MainModule.frmMain

    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged

        ' When the sender tells us our registers have changed...
        If e.PropertyName = "SierraB" Then

            ' Re-read them into the form!
            RefreshForm()

        End If
    End Sub

    ''' <summary>
    ''' FormLoaded is set only at the end of Load, so no refresh runs while the form is still being
    ''' built.
    ''' </summary>
    Private Sub SierraBOnOffSettings_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged

        ' If we've become visible...
        If Visible And FormLoaded Then

            ' Reload the now-stale FCCM information!
            RefreshForm()

        End If

    End Sub

    Private Sub SierraBFeedbackLoop_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Dim StartMagnitude As Integer, StepsPerMagnitude As Integer
        Dim PointValue As Integer

        ' CInt rounds to the nearest whole number, so the sweep starts on a whole decade. A fswMin
        ' that is not a power of ten moves to the nearest one.
        StartMagnitude = CInt(Log10(fswMin))
        ' This counts the decades swept, not the points. A ratio of 1000 gives 3.
        StepsPerMagnitude = CInt(Log10(fswMax / fswMin))

        ' Set up a logarithmically spread graph for us
        For PointValue = 0 To numOfPoints - 1
            ' Points are spread evenly in log10 from 10^StartMagnitude to 10^(StartMagnitude +
            ' StepsPerMagnitude). With fswMin = 1000, fswMax = 1000000 and numOfPoints = 301,
            ' point 150 lands at 10^4.5, about 31623.
            frequencyPoints(PointValue) = 10 ^ (StartMagnitude + (PointValue * (StepsPerMagnitude / (numOfPoints - 1))))
        Next

        ' Ready the lists
        For BodeType = BODETYPE_NONE To BODETYPE_ZOUT_NOAVP

            ' The arrays start zeroed so the charts can be bound before any plot has been
            ' calculated.
            Dim ThisGainPointList As Single()
            Dim ThisPhasePointList As Single()

            ReDim ThisGainPointList(numOfPoints - 1)
            ReDim ThisPhasePointList(numOfPoints - 1)

            For index = 0 To numOfPoints - 1
                ThisGainPointList(index) = 0
                ThisPhasePointList(index) = 0
            Next

            lstLoopAGainPoints.Add(ThisGainPointList)
            lstLoopAPhasePoints.Add(ThisPhasePointList)

            lstLoopBGainPoints.Add(ThisGainPointList)
            lstLoopBPhasePoints.Add(ThisPhasePointList)

        Next

        With chtLoopA.ChartAreas(0)
            .AxisX.IsLogarithmic = True
            .AxisX2.IsLogarithmic = True
            ' Gain uses the primary Y axis at ±50 in steps of 10. Phase uses the secondary axis at
            ' ±200 in steps of 40.
            .AxisY.Maximum = 50
            .AxisY.Minimum = -50
            .AxisY.Interval = 10
            .AxisY2.Maximum = 200
            .AxisY2.Minimum = -200
            .AxisY2.Interval = 40
        End With

        ' Binding to the BODETYPE_NONE lists shows flat zero traces until a redraw replaces them.
        chtLoopA.Series("Gain").Points.DataBindXY(frequencyPoints, lstLoopAGainPoints(BODETYPE_NONE))
        chtLoopA.Series("Phase").Points.DataBindXY(frequencyPoints, lstLoopAPhasePoints(BODETYPE_NONE))

        With chtLoopB.ChartAreas(0)
            .AxisX.IsLogarithmic = True
            .AxisX2.IsLogarithmic = True
            .AxisY.Maximum = 50
            .AxisY.Minimum = -50
            .AxisY.Interval = 10
            .AxisY2.Maximum = 200
            .AxisY2.Minimum = -200
            .AxisY2.Interval = 40
        End With

        chtLoopB.Series("Gain").Points.DataBindXY(frequencyPoints, lstLoopBGainPoints(BODETYPE_NONE))
        chtLoopB.Series("Phase").Points.DataBindXY(frequencyPoints, lstLoopBPhasePoints(BODETYPE_NONE))

        ' The register value is used as an index, so it must be below the item count or the
        ' assignment throws. It is loaded before UpdateLoopAPidNph and the redraw run.
        cboLoopAPidScaling.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PID_NPH_SCALE_STRENGTH)

        UpdateLoopAPidNph()

        RedrawLoopABodeplot()

        cboLoopBPidScaling.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PID_NPH_SCALE_STRENGTH)

        UpdateLoopBPidNph()

        RedrawLoopBBodeplot()

    End Sub

    Private Sub SierraBFeedbackLoop_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Determine and set the error provider icon padding
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)

        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)

        errWriteButton.SetIconPadding(btnWrite, 5)

        ' Owner drawing hands the tab titles to TabControl_DrawItem, which adds the bold, blue and
        ' red styling.
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        tbcLoopA.DrawMode = TabDrawMode.OwnerDrawFixed
        tbcLoopB.DrawMode = TabDrawMode.OwnerDrawFixed

        ' The dictionary is built before RefreshForm reads the registers into the form.
        BuildControlDictionary()

        ' Read the current register values from the form and use those to set the comboboxes
        RefreshForm()

        ' Defaults to the last phase entry and the first plot type.
        cboLoopASelectedPhase.SelectedIndex = cboLoopASelectedPhase.Items.Count - 1
        cboLoopAPlotType.SelectedIndex = 0

        cboLoopBSelectedPhase.SelectedIndex = cboLoopBSelectedPhase.Items.Count - 1
        cboLoopBPlotType.SelectedIndex = 0

        ' Started only after the first refresh. From then on each tick re-evaluates errors and
        ' button states.
        tmrErrorProvider.Start()

        FormLoaded = True
    End Sub


    ''' This code comes from the following MSDN post:
    '''    'social.msdn.microsoft.com/Forums/windows/en-US/49be73de-cb06-40c6-9c07-6e138fd4e26f/windows-forms-control-is-not-getting-double-buffered?forum=winforms'
    '''    It basically fixed the UI update flicker!
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = (cp.ExStyle Or &H2000000)
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)

        ' If the "real reason" we're closing isn't windows shutdown...
        If Not (e.CloseReason = Windows.Forms.CloseReason.WindowsShutDown Or e.CloseReason = CloseReason.ApplicationExitCall Or e.CloseReason = CloseReason.FormOwnerClosing) Then

            ' ...then just hide the window!
            e.Cancel = True

        End If

        ' The base call runs after Cancel is set, so FormClosing handlers see the final decision.
        MyBase.OnFormClosing(e)

        ' Hide the window!
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(sender As Object, e As EventArgs) Handles btnWrite.Click
        ' Registers are updated before the notification so listeners read the new values.
        UpdateRegisters()

        ' Let the world know that the register values have been changed!
        frmMain.NotifyPropertyChanged("SierraB")
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        RefreshForm()

        ' Make the errWriteButton error text disappear!
        errWriteButton.SetError(btnWrite, "")

        ' Restores the Write button's default caption.
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub TabControl_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem, tbcLoopA.DrawItem, tbcLoopB.DrawItem

        Dim _tabControl As TabControl = DirectCast(sender, TabControl)
        Dim g As Graphics = e.Graphics
        Dim font As Font = _tabControl.Font
        Dim brush As New SolidBrush(Color.Black)

        Dim recf As RectangleF = CType(_tabControl.GetTabRect(e.Index), RectangleF)

        ' Make the selected tab bold
        If _tabControl.SelectedIndex = e.Index Then
            font = New Font(font, FontStyle.Bold)
            brush.Dispose()
            brush = New SolidBrush(Color.Blue)
        Else
            font = New Font(font, FontStyle.Regular)
        End If

        ' Color the tabpage red if it has any errors
        If _tabControl.TabPages(e.Index).Tag > 0 Then
            brush.Dispose()
            brush = New SolidBrush(Color.Red)
        End If

        Dim sf As New StringFormat()
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        g.DrawString(_tabControl.TabPages(e.Index).Text, font, brush, recf, sf)

        sf.Dispose()
        brush.Dispose()
        font.Dispose()

    End Sub

    Private Sub tmrErrorProvider_Tick(sender As Object, e As EventArgs) Handles tmrErrorProvider.Tick
        ' The timer is stopped for the pass and restarted at the end, so the interval counts from
        ' the end of each check.
        tmrErrorProvider.Stop()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' Change the form title to reflect what device we're operating on right now!
        If SelectedDeviceIndex <> -1 Then
            If GlobalVariables.Use8BitAddress Then
                ' The 8-bit form is the stored address doubled, so 0x2A shows as 0x54. PadLeft
                ' keeps at least two hex digits.
                Me.Text = "Feedback Loop - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Feedback Loop - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        ' First, clear all warnings
        If SelectedDeviceIndex = -1 Then

            ' Disable all form elements
            For Each Control As Control In Me.Controls
                Control.Enabled = False
            Next

            ' Don't let them change the write button OR the refresh button
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        Else

            ' If we're in online mode, and the board is responding properly '
            If CheckErrors() Then

                ' Enable all form elements
                For Each Control As Control In Me.Controls
                    Control.Enabled = True
                Next

                ' Disable the write button
                btnWrite.Enabled = False

                ' ...but enable the refresh button.
                SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")

                btnRefresh.Enabled = True

                SetWarning(btnRefresh, Nothing)
            ElseIf GlobalVariables.OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then

                ' Enable all form elements
                For Each Control As Control In Me.Controls
                    Control.Enabled = True
                Next

                ' Don't allow them to write to the board if it can't be talked to
                btnWrite.Enabled = False
                SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

                btnRefresh.Enabled = False
                SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            Else

                ' Enable all form elements
                For Each Control As Control In Me.Controls
                    Control.Enabled = True
                Next

                ' Otherwise, clear all warnings'
                SetWarning(btnWrite, Nothing)
                SetWarning(btnRefresh, Nothing)
            End If
        End If

        ' Repaints the top-level tabs so the Tag values just set show as red or normal titles.
        tbcTopLevel.Refresh()
        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Checks the entire form for errors
    ''' </summary>
    ''' <returns>True if errors exist, False otherwise</returns>
    ''' <remarks></remarks>
    Private Function CheckErrors() As Boolean
        ' anyErrors is never reset inside the loops, so one error anywhere makes the whole result
        ' True.
        Dim anyErrors As Boolean = False
        Dim controlHasErrors As Boolean = False

        ' First, set the tag property for every tab to 0 (used later to track if any controls on that tab have errors)
        For Each tabpage As TabPage In tbcTopLevel.TabPages
            ' Each pass resets every tab, so a tab turns normal again as soon as its last error is
            ' corrected.
            tabpage.Tag = 0
            For Each con As Control In tabpage.Controls
                CheckErrors(con, anyErrors, controlHasErrors)

                ' If this control had errors, set this tab's tag value so the tab will know it has errors (the tab will be red)
                If controlHasErrors Then
                    tabpage.Tag = 1

                End If
                ' Reset the flag to false so it can be used in the next iteration
                controlHasErrors = False
            Next
        Next

        Return anyErrors
    End Function


End Class
