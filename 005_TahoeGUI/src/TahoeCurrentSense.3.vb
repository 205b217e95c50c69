' Form for viewing and editing the current-sense settings of the device selected in
' GlobalVariables, with one tab per control loop. RefreshForm reads that device's registers and
' stored board values, removes or restores the Loop B tab, shows one offset row per active phase
' and fills the sense-type and power-stage combo boxes. Edit handlers act only once FormLoaded is
' True: they validate the gain, run the matching Action routines, copy Loop A's shared values into
' the Loop B text boxes and add an asterisk to the write button. ControlDictionary maps control
' names to register definitions, and the helpers at the top manage the error and warning icons.
Partial Public Class TahoeCurrentSense
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keyed by control Name rather than by the control itself. Two controls may map to one
    ''' register, so a lookup by register is not unique.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' While False, every value-changed handler below returns without marking the form dirty or
    ''' running any Action routine, so values loaded into the controls are not treated as user
    ''' edits.
    ''' </summary>
    Private FormLoaded As Boolean = False

    ''' <summary>
    ''' Walks the control tree depth-first so that controls inside panels and tab pages also get
    ''' their icon placed 5 pixels to the right of the control, centred vertically.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each ctl As Control In controls
            Provider.SetIconPadding(ctl, 5)
            Provider.SetIconAlignment(ctl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctl.Controls)
        Next
    End Sub
    ''' <summary>
    ''' Collects every non-empty error text from the provider, parent before children, into the
    ''' caller's list. Controls with no error return an empty string, so they add nothing.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, _
                                           ByVal controls As Control.ControlCollection, _
                                           ByVal errors As List(Of String))
        Dim error_string As String
        For Each ctl As Control In controls
            error_string = provider.GetError(ctl)
            If error_string.Length > 0 Then errors.Add(error_string)
            ErrorProviderErrorsList(provider, ctl.Controls, errors)
        Next
    End Sub

    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub
    ''' <summary>
    ''' Uses WarningProvider, a second provider separate from ErrorProvider1, so warnings and errors
    ''' can show different icons on the same control.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(sender, warningString)
    End Sub

    ''' <summary>
    ''' Copies of the global selection, refreshed at the start of RefreshForm. Every register read
    ''' and Board lookup in that method uses them.
    ''' </summary>
    Dim SelectedDeviceIndex As Integer = 0
    Dim SelectedGroupIndex As Integer = 0

    Public WithEvents RegisterUpdate As MainForm = frmMain

    ''' <summary>
    ''' LoopNumber is the tab index to show first. The default 0 opens the first tab.
    ''' </summary>
    Public Sub New(Optional ByVal LoopNumber As Integer = 0)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SetTopLevelTab(LoopNumber)
    End Sub
    Public Sub SetTopLevelTab(ByVal LoopNumber As Integer)
        tbcTopLevel.SelectedIndex = LoopNumber
    End Sub

    ''' <summary>
    ''' Dictionary.Add throws on a duplicate key, so this may run only once per form instance. Both
    ''' the Loop A condition and gain controls and the Loop B text boxes map to the same DR_NL_KNEE
    ''' and DR_NL_GAIN registers, which is why the Loop A handlers below copy those values into Loop
    ''' B.
    ''' </summary>
    Private Sub BuildControlDictionary()
        'Loop A
        ControlDictionary.Add(cboLoopACurrentSenseType.Name, Tahoe.LP0_DCR_MODE)
        ControlDictionary.Add(cboLoopAPowerStage.Name, Tahoe.LP0_TRAVELER)
        ControlDictionary.Add(nudLoopAIsenGainTC.Name, Tahoe.LP0_DCR_TCOMP)
        ControlDictionary.Add(nudLoopAPh1IOffset.Name, Tahoe.CH1_IOFFSET)
        ControlDictionary.Add(nudLoopAPh2IOffset.Name, Tahoe.CH2_IOFFSET)
        ControlDictionary.Add(nudLoopAPh3IOffset.Name, Tahoe.CH3_IOFFSET)
        ControlDictionary.Add(nudLoopAPh4IOffset.Name, Tahoe.CH4_IOFFSET)
        ControlDictionary.Add(nudLoopAPh5IOffset.Name, Tahoe.CH5_IOFFSET)
        ControlDictionary.Add(nudLoopAPh6IOffset.Name, Tahoe.CH6_IOFFSET)
        ControlDictionary.Add(nudLoopAPh7IOffset.Name, Tahoe.CH7_IOFFSET)
        ControlDictionary.Add(nudLoopAPh8IOffset.Name, Tahoe.CH8_IOFFSET)
        ControlDictionary.Add(nudLoopACondition.Name, Tahoe.DR_NL_KNEE)
        ControlDictionary.Add(nudLoopAGainAdjust.Name, Tahoe.DR_NL_GAIN)

        'Loop B
        ControlDictionary.Add(cboLoopBCurrentSenseType.Name, Tahoe.LP1_DCR_MODE)
        ControlDictionary.Add(cboLoopBPowerStage.Name, Tahoe.LP1_TRAVELER)
        ControlDictionary.Add(nudLoopBIsenGainTC.Name, Tahoe.LP1_DCR_TCOMP)
        ControlDictionary.Add(nudLoopBPh1IOffset.Name, Tahoe.CH8_IOFFSET) 'Ch4 Actually
        ControlDictionary.Add(nudLoopBPh3IOffset.Name, Tahoe.CH6_IOFFSET) 'Ch2 Actually
        ControlDictionary.Add(nudLoopBPh4IOffset.Name, Tahoe.CH5_IOFFSET) 'Ch1 Actually
        ControlDictionary.Add(txtLoopBCondition.Name, Tahoe.DR_NL_KNEE)
        ControlDictionary.Add(txtLoopBGainAdjust.Name, Tahoe.DR_NL_GAIN)

    End Sub

    ''' <summary>
    ''' Shared handler for offset and gain fields that need no recalculation. It only adds the
    ''' asterisk that marks unsaved changes.
    ''' </summary>
    Private Sub nud_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAPh1IOffset.ValueChanged, nudLoopAPh2IOffset.ValueChanged, nudLoopAPh3IOffset.ValueChanged, nudLoopAPh4IOffset.ValueChanged, nudLoopAPh5IOffset.ValueChanged, nudLoopAPh6IOffset.ValueChanged, nudLoopAPh7IOffset.ValueChanged, nudLoopAPh8IOffset.ValueChanged, nudLoopBIsenGain.ValueChanged, nudLoopBIsenGainTC.ValueChanged, nudLoopBPh1IOffset.ValueChanged, nudLoopBPh2IOffset.ValueChanged, nudLoopBPh3IOffset.ValueChanged, nudLoopBPh4IOffset.ValueChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' A gain of 0 is rejected with an error icon, and no recalculation or dirty mark follows. Any
    ''' other value clears the icon, since an empty string removes it, then runs Action_26_11 before
    ''' Action_26_5.
    ''' </summary>
    Private Sub nudLoopAIsenGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAIsenGain.ValueChanged
        If FormLoaded Then
            If nudLoopAIsenGain.Value = 0 Then
                SetError(nudLoopAIsenGain, "Set Isen Gain > 0")
            Else
                SetError(nudLoopAIsenGain, "")
                Action_26_11()
                Action_26_5()
                btnWrite.Text = "Write to device*"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loop B version of the gain check, calling the Action_26_1_ routines in the same order as
    ''' Loop A.
    ''' </summary>
    Private Sub nudLoopBIsenGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBIsenGain.ValueChanged
        If FormLoaded Then
            If nudLoopBIsenGain.Value = 0 Then
                SetError(nudLoopBIsenGain, "Set Isen Gain > 0")
            Else
                SetError(nudLoopBIsenGain, "")
                Action_26_1_11()
                Action_26_1_5()
                btnWrite.Text = "Write to device*"
            End If
        End If
    End Sub
    ''' <summary>
    ''' A change to the temperature-coefficient field runs only the _5 routine for its loop, not the
    ''' _11 one.
    ''' </summary>
    Private Sub nudnudLoopAIsenGainTC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAIsenGainTC.ValueChanged
        If FormLoaded Then
            Action_26_5()
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    Private Sub nudnudLoopBIsenGainTC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBIsenGainTC.ValueChanged
        If FormLoaded Then
            Action_26_1_5()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' When the user clears the text and leaves the control, the value shown would stay blank.
    ''' Controls.Item(1) is the text part of the NumericUpDown, and it is refilled from Value with
    ''' the control's precision.
    ''' </summary>
    Private Sub nud_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAPh1IOffset.Leave, nudLoopAPh2IOffset.Leave, nudLoopAPh3IOffset.Leave, nudLoopAPh4IOffset.Leave, nudLoopAPh5IOffset.Leave, nudLoopAPh6IOffset.Leave, nudLoopAPh7IOffset.Leave, nudLoopAPh8IOffset.Leave, nudLoopAIsenGain.Leave, nudLoopBPh4IOffset.Leave, nudLoopAIsenGainTC.Leave, nudLoopBPh1IOffset.Leave, nudLoopBPh2IOffset.Leave, nudLoopBPh3IOffset.Leave, nudLoopBIsenGain.Leave, nudLoopBIsenGainTC.Leave
        Dim nud As NumericUpDown = CType(sender, NumericUpDown)

        'The following line will format the text back into the nud when the text portion is empty and focus is lost
        If nud.Controls.Item(1).Text = "" Then nud.Controls.Item(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"c))

    End Sub

    ''' <summary>
    ''' Loop B has no editor of its own for this shared value, so its read-only text box repeats
    ''' Loop A's.
    ''' </summary>
    Private Sub nud_LoopA_Condition_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudLoopACondition.ValueChanged
        If FormLoaded Then
            txtLoopBCondition.Text = nudLoopACondition.Value.ToString
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nud_LoopA_GainAdjust_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudLoopAGainAdjust.ValueChanged
        If FormLoaded Then
            txtLoopBGainAdjust.Text = nudLoopAGainAdjust.Value.ToString
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Toggling the Rc option for a loop reruns its _7 and then its _11 routine.
    ''' </summary>
    Private Sub chkLoopAUseRc_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkLoopAUseRc.CheckedChanged
        If FormLoaded Then
            Action_26_7()
            Action_26_11()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub chkLoopBUseRc_CheckedChanged_1(ByVal sender As Object, ByVal e As EventArgs) Handles chkLoopBUseRc.CheckedChanged
        If FormLoaded Then
            Action_26_1_7()
            Action_26_1_11()
            btnWrite.Text = "Write to device*"
        End If

    End Sub

    ''' <summary>
    ''' Loads the whole form for the currently selected device and ends with the write button
    ''' unmarked, because the controls now match the device.
    ''' </summary>
    Private Sub RefreshForm()
        Dim NumberOfActiveLoopAPhases As Integer
        Dim NumberOfActiveLoopBPhases As Integer
        Dim LoopACurrentSenseType As Integer
        Dim LoopBCurrentSenseType As Integer
        Dim LoopAPowerStage As Integer
        Dim LoopBPowerStage As Integer
        Dim AutoCalEn As Integer
        Dim i As Integer

        Dim nudLoopA(7) As NumericUpDown
        Dim nudLoopB(3) As NumericUpDown
        Dim lblLoopAOffset(7) As Label
        Dim lblLoopBOffset(3) As Label
        Dim lblLoopAUnit(7) As Label
        Dim lblLoopBUnit(3) As Label

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        NumberOfActiveLoopAPhases = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_NPH_MAX)
        NumberOfActiveLoopBPhases = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX)

        If GlobalVariables.Use8BitAddress Then
            ' With 8-bit addressing the 7-bit address is shown doubled. For example, 0x2A is shown
            ' as 0x54. Hex output is padded to two digits, so 0x5 is shown as 0x05.
            Me.Text = "Current Sense - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
        Else
            Me.Text = "Current Sense - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
        End If

        ' A device with no Loop B phases loses the Loop B tab. The tab count tells whether it is
        ' currently present, and the tab is reinserted at index 1 when phases return.
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX) = 0 Then
            If tbcTopLevel.TabPages.Count = 2 Then tbcTopLevel.TabPages.Remove(tabLoopB)

        Else
            If tbcTopLevel.TabPages.Count = 1 Then tbcTopLevel.TabPages.Insert(1, tabLoopB)

        End If

        chkLoopAUseRc.Checked = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAUseRc
        SetValue(nudLoopARb, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopARb)
        SetValue(nudLoopARc, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopARc)
        cboLoopACb.SelectedIndex = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopACb
        SetValue(nudLoopAMismatch, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMismatch)

        chkLoopBUseRc.Checked = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBUseRc
        SetValue(nudLoopBRb, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBRb)
        SetValue(nudLoopBRc, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBRc)
        cboLoopBCb.SelectedIndex = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBCb
        SetValue(nudLoopBMismatch, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMismatch)

        ' The stored Loop A Rc is kept only while the Rc option is checked. Otherwise it is stored
        ' as 0.
        If chkLoopAUseRc.Checked Then
            GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopARc = CSng(nudLoopARc.Value)
        Else
            GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopARc = 0
        End If

        nudLoopA(0) = nudLoopAPh1IOffset
        nudLoopA(1) = nudLoopAPh2IOffset
        nudLoopA(2) = nudLoopAPh3IOffset
        nudLoopA(3) = nudLoopAPh4IOffset
        nudLoopA(4) = nudLoopAPh5IOffset
        nudLoopA(5) = nudLoopAPh6IOffset
        nudLoopA(6) = nudLoopAPh7IOffset
        nudLoopA(7) = nudLoopAPh8IOffset
        ' The first N phase rows are shown and the rest hidden. For example, 3 active phases show
        ' indices 0 to 2 and hide 3 to 7. With 0 phases the first loop does not run and all rows
        ' are hidden.
        For i = 1 To NumberOfActiveLoopAPhases
            nudLoopA(i - 1).Visible = True
        Next
        For i = NumberOfActiveLoopAPhases + 1 To 8
            nudLoopA(i - 1).Visible = False
        Next

        lblLoopAOffset(0) = lblLoopAPh1Offset
        lblLoopAOffset(1) = lblLoopAPh2Offset
        lblLoopAOffset(2) = lblLoopAPh3Offset
        lblLoopAOffset(3) = lblLoopAPh4Offset
        lblLoopAOffset(4) = lblLoopAPh5Offset
        lblLoopAOffset(5) = lblLoopAPh6Offset
        lblLoopAOffset(6) = lblLoopAPh7Offset
        lblLoopAOffset(7) = lblLoopAPh8Offset
        For i = 1 To NumberOfActiveLoopAPhases
            lblLoopAOffset(i - 1).Visible = True
        Next
        For i = NumberOfActiveLoopAPhases + 1 To 8
            lblLoopAOffset(i - 1).Visible = False
        Next

        lblLoopAUnit(0) = lblLoopAPh1Unit
        lblLoopAUnit(1) = lblLoopAPh2Unit
        lblLoopAUnit(2) = lblLoopAPh3Unit
        lblLoopAUnit(3) = lblLoopAPh4Unit
        lblLoopAUnit(4) = lblLoopAPh5Unit
        lblLoopAUnit(5) = lblLoopAPh6Unit
        lblLoopAUnit(6) = lblLoopAPh7Unit
        lblLoopAUnit(7) = lblLoopAPh8Unit
        For i = 1 To NumberOfActiveLoopAPhases
            lblLoopAUnit(i - 1).Visible = True
        Next
        For i = NumberOfActiveLoopAPhases + 1 To 8
            lblLoopAUnit(i - 1).Visible = False
        Next

        nudLoopB(0) = nudLoopBPh1IOffset
        nudLoopB(1) = nudLoopBPh2IOffset
        nudLoopB(2) = nudLoopBPh3IOffset
        nudLoopB(3) = nudLoopBPh4IOffset
        ' Loop B has four rows, so the hide loop stops at 4.
        For i = 1 To NumberOfActiveLoopBPhases
            nudLoopB(i - 1).Visible = True
        Next
        For i = NumberOfActiveLoopBPhases + 1 To 4
            nudLoopB(i - 1).Visible = False
        Next

        lblLoopBOffset(0) = lblLoopBPh1Offset
        lblLoopBOffset(1) = lblLoopBPh2Offset
        lblLoopBOffset(2) = lblLoopBPh3Offset
        lblLoopBOffset(3) = lblLoopBPh4Offset
        For i = 1 To NumberOfActiveLoopBPhases
            lblLoopBOffset(i - 1).Visible = True
        Next
        For i = NumberOfActiveLoopBPhases + 1 To 4
            lblLoopBOffset(i - 1).Visible = False
        Next

        lblLoopBUnit(0) = lblLoopBPh1Unit
        lblLoopBUnit(1) = lblLoopBPh2Unit
        lblLoopBUnit(2) = lblLoopBPh3Unit
        lblLoopBUnit(3) = lblLoopBPh4Unit
        For i = 1 To NumberOfActiveLoopBPhases
            lblLoopBUnit(i - 1).Visible = True
        Next
        For i = NumberOfActiveLoopBPhases + 1 To 4
            lblLoopBUnit(i - 1).Visible = False
        Next

        LoopACurrentSenseType = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_DCR_MODE)
        LoopBCurrentSenseType = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_DCR_MODE)
        LoopAPowerStage = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_TRAVELER)
        LoopBPowerStage = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_TRAVELER)
        AutoCalEn = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.AUTO_CAL_EN)

        ' The combo index is inverted relative to the register value: DCR_MODE 1 with
        ' auto-calibration on selects index 0, and DCR_MODE 0 with auto-calibration off selects
        ' index 1. The power-stage list is rebuilt to match the selected mode. Any other
        ' combination, including the two loops differing, clears both loops' selections and
        ' power-stage lists, removes the Loop A circuit picture and flags the Loop A combo.
        If LoopACurrentSenseType = 1 And LoopBCurrentSenseType = 1 And AutoCalEn = 1 Then
            cboLoopACurrentSenseType.SelectedIndex = 0
            cboLoopAPowerStage.Items.Clear()
            cboLoopAPowerStage.Items.Add("N/A (DCR)")
            cboLoopAPowerStage.Items.Add("N/A (Sense Resistor)")
            cboLoopBCurrentSenseType.SelectedIndex = 0
            cboLoopBPowerStage.Items.Clear()
            cboLoopBPowerStage.Items.Add("N/A (DCR)")
            cboLoopBPowerStage.Items.Add("N/A (Sense Resistor)")
        ElseIf LoopACurrentSenseType = 0 And LoopBCurrentSenseType = 0 And AutoCalEn = 0 Then
            cboLoopACurrentSenseType.SelectedIndex = 1
            cboLoopAPowerStage.Items.Clear()
            cboLoopAPowerStage.Items.Add("Traveler/Voyager")
            cboLoopAPowerStage.Items.Add("Big Rock")
            cboLoopBCurrentSenseType.SelectedIndex = 1
            cboLoopBPowerStage.Items.Clear()
            cboLoopBPowerStage.Items.Add("Traveler/Voyager")
            cboLoopBPowerStage.Items.Add("Big Rock")
        Else
            cboLoopACurrentSenseType.SelectedIndex = -1
            cboLoopBCurrentSenseType.SelectedIndex = -1
            cboLoopAPowerStage.Items.Clear()
            cboLoopBPowerStage.Items.Clear()
            picLoopACurrentSenseCircuit.Image = Nothing
            SetError(cboLoopACurrentSenseType, "Please select a valid value.")
        End If

        ' Hands each top-level control on each tab page to the RefreshForm overload that takes a
        ' control. A removed Loop B tab is not in TabPages, so its controls are skipped.
        For Each tp As TabPage In tbcTopLevel.TabPages
            For Each ctrl As Control In tp.Controls
                RefreshForm(ctrl)
            Next
        Next


        ' Reruns the per-loop routines after the controls are filled, since the edit handlers that
        ' would normally run them do nothing until FormLoaded is set.
        Action_26_5()
        Action_26_6()  'Sub setup current sense loop A mode
        Action_26_1_5()
        Action_26_1_6()  'Sub setup current sense loop B mode
        ' Copies Loop A's shared condition and gain values into the Loop B text boxes, the same
        ' way the Loop A value-changed handlers do.
        txtLoopBCondition.Text = nudLoopACondition.Value.ToString
        txtLoopBGainAdjust.Text = nudLoopAGainAdjust.Value.ToString

        btnWrite.Text = "Write to device"

    End Sub

End Class
