' Runs a feedback-loop settings window for a device. It plots gain and phase Bode curves for two
' loops, A and B, and keeps its controls in step with the device registers. Load reads the
' registers through RefreshForm and starts a polling timer, and Shown then builds the frequency
' axis, seeds empty curves and binds both charts. On each tick the timer re-reads the selected
' device, enables or disables controls and sets warnings. CheckErrors tags tabs that have errors
' so the DrawItem handler paints them red.
#Region "Imports"

Imports System.Windows.Forms.DataVisualization.Charting
Imports System.ComponentModel
Imports System.Math
Imports System.Runtime.InteropServices

#End Region

Partial Public Class TahoeFeedbackLoop
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' PropertyChanged from whichever MainForm is assigned here is handled below; nothing is
    ''' handled while it is Nothing.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Only a "Tahoe" change reloads the form; every other property name is ignored.
        If e.PropertyName = "Tahoe" Then
            RefreshForm()
        End If

    End Sub

#Region "Form Properties"
    Private Sub TahoeOnOffSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' FormLoaded is set only at the end of Load, so this refresh runs when a hidden form is
        ' shown again, not while Load is still running.
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub

    Private Sub TahoeFeedbackLoop_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        'Create logarithmic log spacing to spread the datapoints on the graph
        Dim intMultiplier As Integer = Log10(fswMin)
        ' Both logs are rounded to Integer, so the sweep starts and ends on whole decades; for
        ' example fswMin 1000 and fswMax 1000000 give 3 and 3, and with 4 points the frequencies
        ' are 10^3, 10^4, 10^5 and 10^6.
        Dim intDivisor As Integer = Log10(fswMax / fswMin)
        Dim intCounter As Integer
        For intCounter = 0 To numOfPoints - 1
            frequencyPoints(intCounter) = 10 ^ (intMultiplier + intCounter * (intDivisor / (numOfPoints - 1)))
        Next

        ' Adds one zero-filled gain array and one phase array for each Bode type value from
        ' BODETYPE_NONE to BODETYPE_ZOUT_NOAVP.
        For intCounter = BODETYPE_NONE To BODETYPE_ZOUT_NOAVP
            Dim singArray(numOfPoints - 1) As Single
            Dim singArray2(numOfPoints - 1) As Single
            For intCounter2 As Integer = 0 To numOfPoints - 1
                singArray(intCounter2) = 0

                singArray2(intCounter2) = 0
            Next intCounter2

            lstLoopAGainPoints.Add(singArray)
            lstLoopAPhasePoints.Add(singArray2)

            ' Loop B receives the same array objects as loop A, so writing an element through
            ' either list changes both; replacing a whole list entry does not.
            lstLoopBGainPoints.Add(singArray)
            lstLoopBPhasePoints.Add(singArray2)
        Next intCounter

        ' Frequency runs on logarithmic X axes, while the primary Y axis spans -50 to 50 in steps
        ' of 10 and the secondary spans -200 to 200 in steps of 40, giving ten intervals on each.
        chtLoopA.ChartAreas(0).AxisX.IsLogarithmic = True
        chtLoopA.ChartAreas(0).AxisX2.IsLogarithmic = True

        chtLoopA.ChartAreas(0).AxisY.Maximum = 50
        chtLoopA.ChartAreas(0).AxisY.Minimum = -50
        chtLoopA.ChartAreas(0).AxisY.Interval = 10
        chtLoopA.ChartAreas(0).AxisY2.Maximum = 200
        chtLoopA.ChartAreas(0).AxisY2.Minimum = -200
        chtLoopA.ChartAreas(0).AxisY2.Interval = 40

        ' Starts both series on the flat zero curves stored for BODETYPE_NONE.
        chtLoopA.Series("Gain").Points.DataBindXY(frequencyPoints, lstLoopAGainPoints(BODETYPE_NONE))
        chtLoopA.Series("Phase").Points.DataBindXY(frequencyPoints, lstLoopAPhasePoints(BODETYPE_NONE))

        chtLoopB.ChartAreas(0).AxisX.IsLogarithmic = True
        chtLoopB.ChartAreas(0).AxisX2.IsLogarithmic = True

        chtLoopB.ChartAreas(0).AxisY.Maximum = 50
        chtLoopB.ChartAreas(0).AxisY.Minimum = -50
        chtLoopB.ChartAreas(0).AxisY.Interval = 10
        chtLoopB.ChartAreas(0).AxisY2.Maximum = 200
        chtLoopB.ChartAreas(0).AxisY2.Minimum = -200
        chtLoopB.ChartAreas(0).AxisY2.Interval = 40

        chtLoopB.Series("Gain").Points.DataBindXY(frequencyPoints, lstLoopBGainPoints(BODETYPE_NONE))
        chtLoopB.Series("Phase").Points.DataBindXY(frequencyPoints, lstLoopBPhasePoints(BODETYPE_NONE))


        'Fix pid errors
        cboLoopAPidScaling.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_PID_NPH_SCALE_STRENGTH)
        ' Runs after the scaling combo has been set from the device register, so the PID update
        ' and redraw see that value.
        UpdateLoopAPidNph()
        RedrawLoopABodeplot()

        cboLoopBPidScaling.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_PID_NPH_SCALE_STRENGTH)
        UpdateLoopBPidNph()
        RedrawLoopBBodeplot()
    End Sub

    Private Sub TahoeFeedbackLoop_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set the Error Provider for incorrect values in the controls
        setIconPadding(Me.ErrorProvider1, Me.ErrorProvider1.ContainerControl.Controls)
        setIconPadding(Me.WarningProvider, Me.ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)

        ' Owner drawing hands tab titles to TabControl_DrawItem, which can colour tabs that hold
        ' errors.
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        tbcLoopA.DrawMode = TabDrawMode.OwnerDrawFixed
        tbcLoopB.DrawMode = TabDrawMode.OwnerDrawFixed

        BuildControlDictionary()

        'Load the current form information
        RefreshForm()

        ' Defaults to the last phase entry and the first plot type for both loops.
        cboLoopASelectedPhase.SelectedIndex = cboLoopASelectedPhase.Items.Count - 1
        cboLoopAPlotType.SelectedIndex = 0
        cboLoopBSelectedPhase.SelectedIndex = cboLoopBSelectedPhase.Items.Count - 1
        cboLoopBPlotType.SelectedIndex = 0

        tmrErrorProvider.Start()
        ' Set last, so visibility-driven refreshes start only once setup is complete.
        FormLoaded = True
    End Sub

    'WS_EX_COMPOSITED
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp = MyBase.CreateParams
            ' Adds WS_EX_COMPOSITED, which makes Windows paint the form and its children
            ' double-buffered and reduces flicker.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Only shutdown, application exit or the owner closing let the close go ahead; any other
        ' close is cancelled, and the form is hidden in all cases so it can be shown again.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If

        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub
#End Region

#Region "Button Handelers"

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub
    'Updates the device registers from the form and notifies other windows
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        UpdateRegisters()

        ' Windows listening for "Tahoe" changes reload their values from the registers just
        ' written.
        frmMain.NotifyPropertyChanged("Tahoe")
    End Sub
    'Reload the form
    Private Sub btnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()

        ' Clears the write button's error icon and restores its caption.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub
#End Region

    'Used to Draw the error profider in the Tab page of the tab control
    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles _
        tbcTopLevel.DrawItem, _
        tbcLoopA.DrawItem, _
        tbcLoopB.DrawItem

        Dim tc As TabControl = DirectCast(sender, TabControl)
        Dim tp As Graphics = e.Graphics
        Dim tf As Font = tc.Font
        Dim tb As New SolidBrush(Color.Black)
        Dim tr As RectangleF = tc.GetTabRect(e.Index)
        If tc.SelectedIndex = e.Index Then
            ' A new Font is created on every draw so the Dispose at the end never releases the
            ' control's own font.
            tf = New Font(tf, FontStyle.Bold)
            tb.Color = Color.Blue
        Else
            tf = New Font(tf, FontStyle.Regular)
        End If
        ' Tag is 1 when CheckErrors found an error on that page; red then overrides the blue used
        ' for the selected tab.
        If tc.TabPages(e.Index).Tag > 0 Then
            tb.Color = Color.Red
        End If
        Dim sf As New StringFormat()
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        tp.DrawString(tc.TabPages(e.Index).Text, tf, tb, tr, sf)
        sf.Dispose()
        tb.Dispose()
        tf.Dispose()
    End Sub

    'Set and clear an error if the value in the textbox is incorrect
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' The timer is stopped while this work runs and restarted at the end, so ticks cannot pile
        ' up and the interval counts from the end of each pass.
        tmrErrorProvider.Stop()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            If Use8BitAddress Then
                ' The 8-bit form shows the stored address doubled, for example 0x2A shown as 0x54,
                ' padded to two hex digits.
                Me.Text = "Feedback Loop - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Feedback Loop - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        ' -1 means no device is selected, so every control is disabled.
        If SelectedDeviceIndex = -1 Then
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = False
            Next

            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() Then
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next

            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)

        ElseIf OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next

            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next

            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If

        ' Repaints the tabs so DrawItem picks up the Tags that CheckErrors just set.
        tbcTopLevel.Refresh()
        tmrErrorProvider.Start()
    End Sub
    ''' <summary>
    ''' Walks the direct controls of each top-level tab and tags each page 0, or 1 if any control on
    ''' it reports an error.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim booHasErrors As Boolean = False
        Dim booTabHasError As Boolean = False
        For Each tab As TabPage In tbcTopLevel.TabPages
            tab.Tag = 0
            For Each contl As Object In tab.Controls
                CheckErrors(contl, booHasErrors, booTabHasError)
                If booTabHasError Then
                    tab.Tag = 1
                End If
                ' The per-control flag is reset after each control, but a tab's Tag stays 1 once
                ' set, and booHasErrors is never reset, so a single error makes the whole result
                ' True.
                booTabHasError = False
            Next
        Next
        Return booHasErrors
    End Function
End Class
