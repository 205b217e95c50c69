' Runs a dialog that shows Bode plots for two feedback loops, A and B, and reads and writes their
' register settings. Load builds the control dictionary, refreshes the fields and primes the combo
' boxes, and only then sets FormLoaded. Shown builds a log-spaced frequency axis, gives every plot
' type zeroed gain and phase arrays, then sets up and binds both charts. After that, a "Sequoia"
' notification from the main form, or the form becoming visible again, refreshes the fields and
' redraws both plots. A user close only hides the form, so the same instance is shown again later.
Partial Public Class SequoiaFeedbackLoop
    Inherits System.Windows.Forms.Form

    <CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Public WithEvents RegisterUpdate As MainForm

    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Only the "Sequoia" property name triggers a refresh, and btnWrite_Click raises this same
        ' name through frmMain after writing the registers.
        If e.PropertyName = "Sequoia" Then
            ' Update settings
            RefreshForm()
            RedrawLoopABodeplot()
            RedrawLoopBBodeplot()

        End If
    End Sub
    Private Sub SequoiaOnOffSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Refresh form each time form shows
        If Me.Visible And FormLoaded Then
            RefreshForm()
            RedrawLoopABodeplot()
            RedrawLoopBBodeplot()

        End If
    End Sub

    Private Sub SequoiaFeedbackLoop_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim logf1 As Double
        Dim logf2 As Double
        Dim i As Integer
        ' Populate frequency seeds
        logf1 = Math.Log10(fswMin)
        ' logf2 is the span in decades, not the log of the upper bound. For example, fswMin = 1e3,
        ' fswMax = 1e6 and numOfPoints = 4 give logf1 = 3 and logf2 = 3, so the points are 1e3,
        ' 1e4, 1e5 and 1e6. The step needs at least two points.
        logf2 = Math.Log10(fswMax / fswMin)
        For i = 0 To numOfPoints - 1
            ' Log distribution in frequency 
            frequencyPoints(i) = 10 ^ (logf1 + i * (logf2 / (numOfPoints - 1)))
        Next
        ' Initialize datapoints
        For LoopType = BODETYPE_NONE To BODETYPE_ZOUT_NOAVP
            ' New arrays are made for each plot type, but the same pair is added to both the loop
            ' A and loop B lists. A and B therefore share those buffers until an entry is
            ' replaced.
            Dim ptsGain(numOfPoints - 1) As Single
            Dim ptsPhase(numOfPoints - 1) As Single
            For i = 0 To numOfPoints - 1
                ptsGain(i) = 0
                ptsPhase(i) = 0
            Next
            ' Entries are appended in plot-type order, and later lookups index these lists by the
            ' type constant.
            lstLoopAGainPoints.Add(ptsGain) ' Gain data point
            lstLoopAPhasePoints.Add(ptsPhase)  ' Phase data point
            lstLoopBGainPoints.Add(ptsGain)
            lstLoopBPhasePoints.Add(ptsPhase)
        Next

        ' Initialize bodeplot
        ' Set plot parameters
        chtLoopA.ChartAreas(0).AxisX.IsLogarithmic = True
        chtLoopA.ChartAreas(0).AxisX2.IsLogarithmic = True
        ' arbitrary start value
        chtLoopA.ChartAreas(0).AxisY.Maximum = 50
        chtLoopA.ChartAreas(0).AxisY.Minimum = -50
        chtLoopA.ChartAreas(0).AxisY.Interval = 10
        ' The secondary Y axis carries phase: ±200 in steps of 40. That gives ten intervals, the
        ' same as the gain axis's ±50 in steps of 10, so the gridlines of both axes line up.
        chtLoopA.ChartAreas(0).AxisY2.Maximum = 200
        chtLoopA.ChartAreas(0).AxisY2.Minimum = -200
        chtLoopA.ChartAreas(0).AxisY2.Interval = 40
        ' Bind data to plot
        chtLoopA.Series("Gain").Points.DataBindXY(frequencyPoints, lstLoopAGainPoints(BODETYPE_NONE))
        ' Both series start on the zeroed BODETYPE_NONE arrays, with frequencyPoints as the X
        ' values.
        chtLoopA.Series("Phase").Points.DataBindXY(frequencyPoints, lstLoopAPhasePoints(BODETYPE_NONE))

        ' Set plot parameters
        chtLoopB.ChartAreas(0).AxisX.IsLogarithmic = True
        chtLoopB.ChartAreas(0).AxisX2.IsLogarithmic = True
        ' arbitrary start value
        chtLoopB.ChartAreas(0).AxisY.Maximum = 50
        chtLoopB.ChartAreas(0).AxisY.Minimum = -50
        chtLoopB.ChartAreas(0).AxisY.Interval = 10
        chtLoopB.ChartAreas(0).AxisY2.Maximum = 200
        chtLoopB.ChartAreas(0).AxisY2.Minimum = -200
        chtLoopB.ChartAreas(0).AxisY2.Interval = 40
        ' Bind data to plot
        chtLoopB.Series("Gain").Points.DataBindXY(frequencyPoints, lstLoopBGainPoints(BODETYPE_NONE))
        chtLoopB.Series("Phase").Points.DataBindXY(frequencyPoints, lstLoopBPhasePoints(BODETYPE_NONE))

        ' Initialize PID Scaling Values to calculate GBW and PM
        cboLoopAPidScaling.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_PID_NPH_SCALE_STRENGTH)
        ' The register value is used directly as the combo index, so it must be a valid item index
        ' or setting SelectedIndex throws. It is set before UpdateLoopAPidNph and the redraw so
        ' both see it.
        UpdateLoopAPidNph()

        RedrawLoopABodeplot()

        ' Initialize PID Scaling Values to calculate GBW and PM
        cboLoopBPidScaling.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_PID_NPH_SCALE_STRENGTH)
        UpdateLoopBPidNph()

        RedrawLoopBBodeplot()

    End Sub
    Private Sub SequoiaFeedbackLoop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Allow error providers to have icon padding.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        ' Both providers pad the icons of the controls held in ErrorProvider1's container.
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)

        'Send the write button error 5 pixels right
        errWriteButton.SetIconPadding(btnWrite, 5)

        ' Make tabs visible
        ' By default, these values "Normal"
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        ' Owner-draw mode makes these tab controls raise DrawItem, which TabControl_DrawItem
        ' handles.
        tbcLoopA.DrawMode = TabDrawMode.OwnerDrawFixed
        tbcLoopB.DrawMode = TabDrawMode.OwnerDrawFixed

        BuildControlDictionary()

        RefreshForm()

        'initialize controls to ensure event to paint boxes

        ' LoopA add last zero element
        cboLoopASelectedPhase.SelectedIndex = cboLoopASelectedPhase.Items.Count - 1

        cboLoopAPlotType.SelectedIndex = 0

        ' LoopB add last zero element
        cboLoopBSelectedPhase.SelectedIndex = cboLoopBSelectedPhase.Items.Count - 1

        cboLoopBPlotType.SelectedIndex = 0

        ' Enable error providers timer
        tmrErrorProvider.Start()

        ' Set last so that the VisibleChanged handler refreshes only after the controls are
        ' populated.
        FormLoaded = True
    End Sub
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim createParams_Renamed As CreateParams = MyBase.CreateParams
            ' WS_EX_COMPOSITED paints the window and its children double-buffered, which reduces
            ' flicker when the charts and owner-drawn tabs repaint.
            createParams_Renamed.ExStyle = createParams_Renamed.ExStyle Or &H2000000 '&H2000000 = WS_EX_COMPOSITED On
            Return createParams_Renamed
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' User and task-manager closes are cancelled. Only Windows shutdown, Application.Exit and
        ' the owner closing let the form actually close, and Hide runs in every case.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso _
            e.CloseReason <> CloseReason.FormOwnerClosing Then

            e.Cancel = True
        End If

        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("Sequoia")
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()

        ' An empty message removes the error icon from the write button.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub


    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem, tbcLoopA.DrawItem, tbcLoopB.DrawItem

        'sender will have a tab control from either the cell group or the settings page
        Dim tc As TabControl = sender
        Dim g As Graphics = e.Graphics
        Dim tp As TabPage = tc.TabPages(e.Index)
        Dim tf As Font = tc.Font
        Dim tb As Brush = Brushes.Black
        Dim tr As RectangleF = tc.GetTabRect(e.Index)
        Dim sf As New StringFormat()

        'Is this the current tab?
        If (tc.SelectedIndex = e.Index) Then
            tf = New Font(tf, FontStyle.Bold)
            tb = Brushes.Blue
        Else
            tf = New Font(tf, FontStyle.Regular)
        End If

        ' A tab whose Tag holds a positive number is drawn red, which overrides the blue of the
        ' selected tab.
        If (tc.TabPages(e.Index).Tag > 0) Then
            tb = Brushes.Red
        End If

        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        g.DrawString(tp.Text, tf, tb, tr, sf)
        ' The font here is always a new instance, so disposing it leaves tc.Font untouched. The
        ' shared Brushes objects are not disposed.
        tf.Dispose()
        sf.Dispose()
    End Sub
End Class
