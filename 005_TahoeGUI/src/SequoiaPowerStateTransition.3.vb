' Partial form code that links the power-state-transition controls for Loop A and Loop B to
' Sequoia register identifiers, reacts to user edits, and shows or hides parts of the form based
' on register values read through UsbCommandModule. BuildControlDictionary keys each editable
' control by its Name to a register constant. RefreshForm takes the selected group and device from
' GlobalVariables, decides which tabs and controls apply, passes every tab page's child controls
' to the RefreshForm overload, and ends with Note1. Note1 adds or removes each loop's PFM tab,
' using either the PS combo selections or the PFM check boxes depending on that loop's VR14 enable
' register. Every change handler acts only once FormLoaded is true and marks pending edits by
' changing btnWrite's caption; some also set an error icon or turn a coded value into a readable
' figure in a companion text box.
Partial Public Class SequoiaPowerStateTransition
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keys come from each control's Name at run time, so entries follow designer renames. Loop A
    ''' controls map to LP0_ registers and Loop B controls to LP1_ registers. The Loop A phase-drop
    ''' controls map to PD_DROP_THRESH1 through 7 in order. Loop B's drop-to-1, 2 and 3 phase
    ''' controls map to PD_DROP_THRESH7, 6 and 5 in that order.
    ''' </summary>
    Private Sub BuildControlDictionary()
        ' The ignore-set-PS check box is the only CheckBox entry and is added for Loop A only.
        ControlDictionary.Add(chkLoopAIgnoreSetPS.Name, Sequoia.PD_IGNORE_PS)
        ControlDictionary.Add(nudLoopARebalancingTime.Name, Sequoia.LP0_PD_DROP_IBAL_DLY)
        ControlDictionary.Add(cboLoopAAtrPs1.Name, Sequoia.LP0_ATR_PS1_EN)
        ControlDictionary.Add(cboLoopAAtrPs2.Name, Sequoia.LP0_ATR_PS2_EN)
        ControlDictionary.Add(cboLoopAAutoPhasing.Name, Sequoia.LP0_PHSHED_ACT_OTP)
        ControlDictionary.Add(cboLoopAHysteresis.Name, Sequoia.LP0_PD_ADD_HYST)
        ControlDictionary.Add(nudLoopAPhaseDropTo1Phase.Name, Sequoia.PD_DROP_THRESH1)
        ControlDictionary.Add(nudLoopAPhaseDropTo2Phase.Name, Sequoia.PD_DROP_THRESH2)
        ControlDictionary.Add(nudLoopAPhaseDropTo3Phase.Name, Sequoia.PD_DROP_THRESH3)
        ControlDictionary.Add(nudLoopAPhaseDropTo4Phase.Name, Sequoia.PD_DROP_THRESH4)
        ControlDictionary.Add(nudLoopAPhaseDropTo5Phase.Name, Sequoia.PD_DROP_THRESH5)
        ControlDictionary.Add(nudLoopAPhaseDropTo6Phase.Name, Sequoia.PD_DROP_THRESH6)
        ControlDictionary.Add(nudLoopAPhaseDropTo7Phase.Name, Sequoia.PD_DROP_THRESH7)
        ControlDictionary.Add(nudLoopADropDelay.Name, Sequoia.LP0_PD_DROP_DLY)
        ControlDictionary.Add(nudLoopAPhaseAddVerrorThreshold.Name, Sequoia.LP0_PD_EXIT_THR)
        ControlDictionary.Add(nudLoopAVinScaleFactor.Name, Sequoia.LP0_PD_VIN_GAIN)
        ControlDictionary.Add(nudLoopACurrentReadingGainAdjust.Name, Sequoia.LP0_PFM_ILOAD_TRIM)
        ControlDictionary.Add(nudLoopAHiZDelayCompensation.Name, Sequoia.LP0_PFM_TOFF_ADJ)
        ControlDictionary.Add(nudLoopALoadlineInPFM.Name, Sequoia.LP0_DKAVP_PFM)
        ControlDictionary.Add(nudLoopAOffsetVout.Name, Sequoia.LP0_PFM_OFFSET)
        ControlDictionary.Add(nudLoopAKpAVP.Name, Sequoia.LP0_KP_AVP_INDEX_PFM)
        ' The inductor value is entered in a TextBox, not a NumericUpDown or ComboBox, so it is
        ' the free-text entry for each loop.
        ControlDictionary.Add(txtLoopAInductor.Name, Sequoia.LP0_L_DIV_TCLK)
        ControlDictionary.Add(nudLoopACurrentThresholdEnterPFM.Name, Sequoia.LP0_PFM_ENTRY_THRESH)
        ControlDictionary.Add(nudLoopACurrentThresholdExitPFM.Name, Sequoia.LP0_PFM_EXIT_THRESH)
        ControlDictionary.Add(nudLoopAVdropThresholdExitPFM.Name, Sequoia.LP0_PFM_EXIT_THR)
        ControlDictionary.Add(nudLoopAMinHizDurationExitPFM.Name, Sequoia.LP0_PFM_THIZ_THRESH)
        ControlDictionary.Add(nudLoopATonPulseWidth.Name, Sequoia.LP0_PFM_TON_PW)
        ControlDictionary.Add(nudLoopBRebalancingTime.Name, Sequoia.LP1_PD_DROP_IBAL_DLY)
        ControlDictionary.Add(cboLoopBAtrPs1.Name, Sequoia.LP1_ATR_PS1_EN)
        ControlDictionary.Add(cboLoopBAtrPs2.Name, Sequoia.LP1_ATR_PS2_EN)
        ControlDictionary.Add(cboLoopBAutoPhasing.Name, Sequoia.LP1_PHSHED_ACT_OTP)
        ControlDictionary.Add(cboLoopBHysteresis.Name, Sequoia.LP1_PD_ADD_HYST)
        ControlDictionary.Add(nudLoopBPhaseDropTo1Phase.Name, Sequoia.PD_DROP_THRESH7)
        ControlDictionary.Add(nudLoopBPhaseDropTo2Phase.Name, Sequoia.PD_DROP_THRESH6)
        ControlDictionary.Add(nudLoopBPhaseDropTo3Phase.Name, Sequoia.PD_DROP_THRESH5)
        ControlDictionary.Add(nudLoopBDropDelay.Name, Sequoia.LP1_PD_DROP_DLY)
        ControlDictionary.Add(nudLoopBPhaseAddVerrorThreshold.Name, Sequoia.LP1_PD_EXIT_THR)
        ControlDictionary.Add(nudLoopBVinScaleFactor.Name, Sequoia.LP1_PD_VIN_GAIN)
        ControlDictionary.Add(nudLoopBCurrentReadingGainAdjust.Name, Sequoia.LP1_PFM_ILOAD_TRIM)
        ControlDictionary.Add(nudLoopBHiZDelayCompensation.Name, Sequoia.LP1_PFM_TOFF_ADJ)
        ControlDictionary.Add(nudLoopBLoadlineInPFM.Name, Sequoia.LP1_DKAVP_PFM)
        ControlDictionary.Add(nudLoopBOffsetVout.Name, Sequoia.LP1_PFM_OFFSET)
        ControlDictionary.Add(nudLoopBKpAVP.Name, Sequoia.LP1_KP_AVP_INDEX_PFM)
        ControlDictionary.Add(txtLoopBInductor.Name, Sequoia.LP1_L_DIV_TCLK)
        ControlDictionary.Add(nudLoopBCurrentThresholdEnterPFM.Name, Sequoia.LP1_PFM_ENTRY_THRESH)
        ControlDictionary.Add(nudLoopBCurrentThresholdExitPFM.Name, Sequoia.LP1_PFM_EXIT_THRESH)
        ControlDictionary.Add(nudLoopBVdropThresholdExitPFM.Name, Sequoia.LP1_PFM_EXIT_THR)
        ControlDictionary.Add(nudLoopBMinHizDurationExitPFM.Name, Sequoia.LP1_PFM_THIZ_THRESH)
        ControlDictionary.Add(nudLoopBTonPulseWidth.Name, Sequoia.LP1_PFM_TON_PW)

    End Sub

    ''' <summary>
    ''' Shared validator for the ATR PS1/PS2 and auto-phasing combos of both loops; unlike the PS
    ''' combo handlers below, it does not call Note1, because these combos do not affect whether the
    ''' PFM tab is shown.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopAAtrPs2.SelectedIndexChanged, _
                                                                                                       cboLoopAAtrPs1.SelectedIndexChanged, cboLoopBAtrPs2.SelectedIndexChanged, _
                                                                                                       cboLoopBAtrPs1.SelectedIndexChanged, cboLoopAAutoPhasing.SelectedIndexChanged, cboLoopBAutoPhasing.SelectedIndexChanged
        Dim tempCombo As ComboBox
        Dim errstring As String
        errstring = ""
        ' FormLoaded stays false while the form is being filled in, so programmatic selections
        ' made during loading neither raise error icons nor mark the form as changed.
        If FormLoaded Then
            'manipulates error icon
            tempCombo = CType(sender, ComboBox)
            ' SelectedIndex is -1 when no list item is selected, for example after the selection
            ' is cleared. That is the only case treated as invalid.
            If tempCombo.SelectedIndex = -1 Then
                errstring = "Select a valid item"
            Else
                errstring = ""
            End If
            ' Passing an empty string clears any icon set earlier, so a valid choice removes a
            ' previous error.
            SetError(tempCombo, errstring)
            ' The trailing asterisk on the write button is the form's only marker that edits have
            ' not yet been written to the device.
            btnWrite.Text = "Write to device*"

        End If

    End Sub

    ''' <summary>
    ''' Handles Loop A's PS0 to PS3 combos. When VR14 is 0, choosing index 2 in any of them makes
    ''' Note1 insert the Loop A PFM tab, and changing away from index 2 can remove it.
    ''' </summary>
    Private Sub cboLoopAAutoPhasing_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopAPS3PFM.SelectedIndexChanged, cboLoopAPS2AutoPhasing.SelectedIndexChanged, cboLoopAPS1AutoPhasing.SelectedIndexChanged, cboLoopAPS0AutoPhasing.SelectedIndexChanged
        Dim tempCombo As ComboBox
        Dim errstring As String
        errstring = ""
        If FormLoaded Then
            ' Note1 runs before validation so the tab layout tracks the new selection even when
            ' the combo is left empty.
            Note1()

            'manipulates error icon
            tempCombo = CType(sender, ComboBox)
            If tempCombo.SelectedIndex = -1 Then
                errstring = "Select a valid item"
            Else
                errstring = ""
            End If
            SetError(tempCombo, errstring)
            btnWrite.Text = "Write to device*"

        End If

    End Sub

    ''' <summary>
    ''' Loop B counterpart of the PS combo handler; it drives the Loop B PFM tab through Note1 in
    ''' the same way.
    ''' </summary>
    Private Sub cboLoopBAutoPhasing_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBPS3PFM.SelectedIndexChanged, cboLoopBPS2AutoPhasing.SelectedIndexChanged, cboLoopBPS1AutoPhasing.SelectedIndexChanged, cboLoopBPS0AutoPhasing.SelectedIndexChanged
        Dim tempCombo As ComboBox
        Dim errstring As String
        errstring = ""
        If FormLoaded Then
            Note1()

            'manipulates error icon
            tempCombo = CType(sender, ComboBox)
            If tempCombo.SelectedIndex = -1 Then
                errstring = "Select a valid item"
            Else
                errstring = ""
            End If
            SetError(tempCombo, errstring)
            btnWrite.Text = "Write to device*"

        End If

    End Sub

    ''' <summary>
    ''' Only a valid hysteresis selection triggers AdjustLoopAPhaseAdd. An empty selection just
    ''' shows the error icon and leaves the phase-add settings untouched.
    ''' </summary>
    Private Sub cboloopaHysteresis_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopAHysteresis.SelectedIndexChanged
        Dim tempCombo As ComboBox
        Dim errstring As String
        tempCombo = CType(sender, ComboBox)
        errstring = ""
        If FormLoaded Then
            'manipulates error icon
            If tempCombo.SelectedIndex = -1 Then
                errstring = "Select a valid item"
            Else
                AdjustLoopAPhaseAdd()
                errstring = ""
            End If
            SetError(tempCombo, errstring)
            btnWrite.Text = "Write to device*"

        End If

    End Sub

    ''' <summary>
    ''' Loop B version; a valid selection calls AdjustLoopBPhaseAdd.
    ''' </summary>
    Private Sub cboLoopBHysteresis_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBHysteresis.SelectedIndexChanged
        Dim tempCombo As ComboBox
        Dim errstring As String
        tempCombo = CType(sender, ComboBox)
        errstring = ""
        If FormLoaded Then
            'manipulates error icon
            If tempCombo.SelectedIndex = -1 Then
                errstring = "Select a valid item"
            Else
                AdjustLoopBPhaseAdd()
                errstring = ""
            End If
            SetError(tempCombo, errstring)
            btnWrite.Text = "Write to device*"
        End If

    End Sub

    ''' <summary>
    ''' The PFM check boxes decide the PFM tab when a loop's VR14 register is nonzero, so every
    ''' toggle re-runs Note1 for both loops.
    ''' </summary>
    Private Sub chk_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoopBPS0PFM.CheckedChanged, chkLoopAPS3PFM.CheckedChanged, chkLoopAPS2PFM.CheckedChanged, chkLoopAPS1PFM.CheckedChanged, chkLoopAPS0PFM.CheckedChanged, chkLoopBPS3PFM.CheckedChanged, chkLoopBPS2PFM.CheckedChanged, chkLoopBPS1PFM.CheckedChanged
        If Me.FormLoaded Then
            Note1()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' These numeric controls only mark the form as changed. nudLoopADropDelay and
    ''' nudLoopBDropDelay are also handled by nudSpecial_ValueChanged, so each change to them runs
    ''' both handlers.
    ''' </summary>
    Private Sub nud_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAVinScaleFactor.ValueChanged, nudLoopAPhaseAddVerrorThreshold.ValueChanged, _
                                                                                                   nudLoopADropDelay.ValueChanged, nudLoopAKpAVP.ValueChanged, nudLoopAOffsetVout.ValueChanged, _
                                                                                                   nudLoopALoadlineInPFM.ValueChanged, nudLoopAHiZDelayCompensation.ValueChanged, nudLoopACurrentReadingGainAdjust.ValueChanged, _
                                                                                                   nudLoopACurrentThresholdEnterPFM.ValueChanged, nudLoopAMinHizDurationExitPFM.ValueChanged, nudLoopAVdropThresholdExitPFM.ValueChanged, _
                                                                                                   nudLoopACurrentThresholdExitPFM.ValueChanged, nudLoopBVinScaleFactor.ValueChanged, nudLoopBPhaseAddVerrorThreshold.ValueChanged, _
                                                                                                   nudLoopBDropDelay.ValueChanged, nudLoopBMinHizDurationExitPFM.ValueChanged, nudLoopBVdropThresholdExitPFM.ValueChanged, _
                                                                                                   nudLoopBCurrentThresholdExitPFM.ValueChanged, nudLoopBCurrentThresholdEnterPFM.ValueChanged, nudLoopBKpAVP.ValueChanged, _
                                                                                                   nudLoopBOffsetVout.ValueChanged, nudLoopBLoadlineInPFM.ValueChanged, nudLoopBHiZDelayCompensation.ValueChanged, _
                                                                                                   nudLoopBCurrentReadingGainAdjust.ValueChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Decodes the coded pulse-width setting for display: the value divided by 4 is a power-of-two
    ''' exponent and the remainder picks a factor of 6 to 9, scaled by 40.
    ''' </summary>
    Private Sub nudLoopATonPulseWidth_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopATonPulseWidth.ValueChanged
        If FormLoaded Then
            Dim upper As Integer
            Dim lower As Integer
            ' Integer division and Mod split the value, e.g. 9 gives upper 2 and lower 1.
            upper = Convert.ToInt64(nudLoopATonPulseWidth.Value) \ 4
            lower = Convert.ToInt32(nudLoopATonPulseWidth.Value Mod 4)
            ' For 9 this is (6+1)*2^2*40 = 1120; for 0 it is 6*1*40 = 240. The ^ operator returns
            ' a Double, so large exponents show in Double formatting.
            txtLoopATonPulseWidth.Text = ((6 + lower) * 2 ^ upper * 40).ToString()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Same decoding as Loop A, writing to the Loop B text box; 9 again shows 1120.
    ''' </summary>
    Private Sub nudLoopBTonPulseWidth_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopBTonPulseWidth.ValueChanged
        If FormLoaded Then
            Dim upper As Integer
            Dim lower As Integer
            upper = Convert.ToInt64(nudLoopBTonPulseWidth.Value) \ 4
            lower = Convert.ToInt32(nudLoopBTonPulseWidth.Value Mod 4)
            txtLoopBTonPulseWidth.Text = ((6 + lower) * 2 ^ upper * 40).ToString()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Shared by the drop-delay and rebalancing-time controls of both loops. The control's Name
    ''' selects which text box receives the decoded value.
    ''' </summary>
    Private Sub nudSpecial_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopADropDelay.ValueChanged, nudLoopARebalancingTime.ValueChanged, nudLoopBRebalancingTime.ValueChanged, nudLoopBDropDelay.ValueChanged
        'computes actual delay in us
        Dim exponent As Integer
        Dim mantissa As Integer
        Dim TempNud As NumericUpDown
        Dim displayvalue As Integer
        TempNud = CType(sender, NumericUpDown)

        If FormLoaded Then

            Select Case TempNud.Name
                Case nudLoopARebalancingTime.Name
                    displayvalue = Convert.ToInt32(TempNud.Value)
                    ' Codes 0 to 15 are shown as they are, so 10 displays 10.
                    If displayvalue < 16 Then
                        txtLoopARebalancingTime.Text = displayvalue.ToString()
                    Else
                        ' From 16 up, the code splits into an exponent (code \ 16) and a 4-bit
                        ' mantissa. The display is (16+mantissa)*2^(exponent-1): 16 shows 16, 31
                        ' shows 31, 32 shows 32, 33 shows 34 and 37 shows 42, so the steps double
                        ' at each multiple of 16.
                        exponent = displayvalue \ 16
                        mantissa = displayvalue Mod 16
                        txtLoopARebalancingTime.Text = ((16 + mantissa) * 2 ^ (exponent - 1)).ToString()
                    End If
                Case nudLoopADropDelay.Name
                    displayvalue = Convert.ToInt32(TempNud.Value)
                    If displayvalue < 16 Then
                        txtLoopADropDelay.Text = displayvalue.ToString()
                    Else
                        ' Same split as the rebalancing time, written to the Loop A drop-delay
                        ' text box.
                        exponent = displayvalue \ 16
                        mantissa = displayvalue Mod 16
                        txtLoopADropDelay.Text = ((16 + mantissa) * 2 ^ (exponent - 1)).ToString()
                    End If

                Case nudLoopBRebalancingTime.Name
                    displayvalue = Convert.ToInt32(TempNud.Value)
                    If displayvalue < 16 Then
                        txtLoopBRebalancingTime.Text = displayvalue.ToString()
                    Else
                        exponent = displayvalue \ 16
                        mantissa = displayvalue Mod 16
                        txtLoopBRebalancingTime.Text = ((16 + mantissa) * 2 ^ (exponent - 1)).ToString()
                    End If

                Case nudLoopBDropDelay.Name
                    displayvalue = Convert.ToInt32(TempNud.Value)
                    If displayvalue < 16 Then
                        txtLoopBDropDelay.Text = displayvalue.ToString()
                    Else
                        exponent = displayvalue \ 16
                        mantissa = displayvalue Mod 16
                        txtLoopBDropDelay.Text = ((16 + mantissa) * 2 ^ (exponent - 1)).ToString()
                    End If
            End Select
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the layout for whichever device is currently selected. The order matters: tab
    ''' presence is decided first, then control visibility, then per-control refresh, and Note1 runs
    ''' last so it sees the refreshed selections.
    ''' </summary>
    Private Sub RefreshForm()
        ' Copying the global selection into form fields lets Note1 and the handlers read registers
        ' for the same device later without going back to GlobalVariables.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        Dim temp As Integer
        Dim mfr As String
        Dim mfrLoopB As String
        Dim LoopAVR14Enable, LoopBVR14Enable As Integer

        ' The Catch ignores every exception, so a failure part-way keeps the visibility changes
        ' already made and skips the remaining steps, including Note1.
        Try
            ' A device index of -1 means nothing is selected, and the whole refresh is skipped.
            If SelectedDeviceIndex <> -1 Then
                ' In 8-bit mode the caption shows the stored address doubled, e.g. 0x30 becomes
                ' 0x60. PadLeft keeps at least two hex digits, so 5 shows as 05.
                If GlobalVariables.Use8BitAddress Then
                    Me.Text = "Power State Transition - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
                Else
                    Me.Text = "Power State Transition - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
                End If

                ' A zero LP1_NPH_MAX removes the Loop B tab. The page-count checks make both the
                ' removal and the re-insertion safe to repeat on every refresh.
                temp = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX)
                If temp = 0 Then
                    If Me.tbcTopLevel.TabPages.Count = 2 Then
                        Me.tbcTopLevel.TabPages.Remove(Me.tabLoopB)
                    End If
                Else
                    If Me.tbcTopLevel.TabPages.Count = 1 Then
                        ' Index 1 places Loop B right after the first top-level page.
                        Me.tbcTopLevel.TabPages.Insert(1, Me.tabLoopB)
                    End If
                End If

                ' The first two characters of the 16-wide string from Int2Bin decide, when VR14 is
                ' 0, whether the ignore-set-PS check box and the POL group and panel are shown.
                mfr = (UtilityModule.Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_SPARE_CFG5), 16))
                LoopAVR14Enable = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VR14_ENABLE)
                LoopBVR14Enable = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VR14_ENABLE)

                ' With VR14 at 0, the PS0 auto-phasing combo is used and the PFM check boxes are
                ' hidden. Any nonzero value takes the Else branch, while the error clearing
                ' further down tests for exactly 1.
                If LoopAVR14Enable = 0 Then
                    lblLoopAAutoPhasing.Visible = False
                    cboLoopAAutoPhasing.Visible = False
                    chkLoopAPS0PFM.Visible = False
                    chkLoopAPS1PFM.Visible = False
                    chkLoopAPS2PFM.Visible = False
                    chkLoopAPS3PFM.Visible = False
                    chkLoopAIgnoreSetPS.Visible = True
                    cboLoopAPS0AutoPhasing.Visible = True
                    lblLoopAPS0AutoPhasing.Visible = True
                    ' This If can hide the ignore-set-PS check box again right after the line
                    ' above made it visible.
                    If mfr.Substring(0, 2) = "00" Then
                        chkLoopAIgnoreSetPS.Visible = True
                        grpLoopAPOL.Visible = True
                        pnlLoopAPOL.Visible = True
                    Else
                        chkLoopAIgnoreSetPS.Visible = False
                        grpLoopAPOL.Visible = False
                        pnlLoopAPOL.Visible = False
                    End If
                Else
                    lblLoopAAutoPhasing.Visible = True
                    cboLoopAAutoPhasing.Visible = True
                    chkLoopAPS0PFM.Visible = True
                    chkLoopAPS1PFM.Visible = True
                    chkLoopAPS2PFM.Visible = True
                    chkLoopAPS3PFM.Visible = True
                    chkLoopAIgnoreSetPS.Visible = False
                    cboLoopAPS0AutoPhasing.Visible = False
                    lblLoopAPS0AutoPhasing.Visible = False
                    ' In the enabled branch only the POL panel is hidden; grpLoopAPOL keeps
                    ' whatever visibility it already had.
                    pnlLoopAPOL.Visible = False

                End If

                mfrLoopB = (UtilityModule.Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_SPARE_CFG5), 16))
                ' Unlike Loop A, Loop B's ignore-set-PS check box stays visible whenever VR14 is
                ' 0, whatever mfrLoopB holds.
                If LoopBVR14Enable = 0 Then
                    chkLoopBIgnoreSetPS.Visible = True
                    lblLoopBAutoPhasing.Visible = False
                    cboLoopBAutoPhasing.Visible = False
                    chkLoopBPS0PFM.Visible = False
                    chkLoopBPS1PFM.Visible = False
                    chkLoopBPS2PFM.Visible = False
                    chkLoopBPS3PFM.Visible = False
                    cboLoopBPS0AutoPhasing.Visible = True
                    lblLoopBPS0AutoPhasing.Visible = True
                    If mfrLoopB.Substring(0, 2) = "00" Then
                        grpLoopBPOL.Visible = True
                        pnlLoopBPOL.Visible = True
                    Else
                        grpLoopBPOL.Visible = False
                        pnlLoopBPOL.Visible = False
                    End If

                Else

                    chkLoopBIgnoreSetPS.Visible = False
                    lblLoopBAutoPhasing.Visible = True
                    cboLoopBAutoPhasing.Visible = True
                    chkLoopBPS0PFM.Visible = True
                    chkLoopBPS1PFM.Visible = True
                    chkLoopBPS2PFM.Visible = True
                    chkLoopBPS3PFM.Visible = True
                    cboLoopBPS0AutoPhasing.Visible = False
                    lblLoopBPS0AutoPhasing.Visible = False
                    pnlLoopBPOL.Visible = False
                End If

                ' This loop runs after the tab decision, so a removed Loop B page's controls are
                ' not passed to the per-control refresh. Only each page's direct child controls
                ' are passed here.
                For Each tb As TabPage In Me.tbcTopLevel.TabPages
                    For Each c As Control In tb.Controls
                        RefreshForm(c)
                    Next
                Next

                ' Clears error icons on the PS combos when that loop uses check boxes instead, or
                ' when the POL controls are hidden, so no icon remains from an earlier state.
                If LoopAVR14Enable = 1 Then
                    SetError(cboLoopAPS0AutoPhasing, "")
                    SetError(cboLoopAPS1AutoPhasing, "")
                    SetError(cboLoopAPS2AutoPhasing, "")
                    SetError(cboLoopAPS3PFM, "")

                ElseIf mfr.Substring(0, 2) <> "00" Then
                    SetError(cboLoopAPS0AutoPhasing, "")
                    SetError(cboLoopAPS1AutoPhasing, "")
                    SetError(cboLoopAPS2AutoPhasing, "")
                    SetError(cboLoopAPS3PFM, "")
                End If

                ' Same clearing for Loop B, keyed on its own VR14 register and mfrLoopB string.
                If LoopBVR14Enable = 1 Then
                    SetError(cboLoopBPS0AutoPhasing, "")
                    SetError(cboLoopBPS1AutoPhasing, "")
                    SetError(cboLoopBPS2AutoPhasing, "")
                    SetError(cboLoopBPS3PFM, "")
                ElseIf mfrLoopB.Substring(0, 2) <> "00" Then
                    SetError(cboLoopBPS0AutoPhasing, "")
                    SetError(cboLoopBPS1AutoPhasing, "")
                    SetError(cboLoopBPS2AutoPhasing, "")
                    SetError(cboLoopBPS3PFM, "")
                End If
                ' Runs after the per-control refresh so the PFM tab reflects the freshly loaded
                ' selections and check states.
                Note1()
            End If
        Catch ex As Exception
            'do nothing
        End Try

    End Sub

    ''' <summary>
    ''' Reads both VR14 registers again on every call rather than using values from RefreshForm, so
    ''' it can be called directly from change handlers.
    ''' </summary>
    Private Sub Note1()
        Dim LoopAVR14Enable, LoopBVR14Enable As Integer
        LoopAVR14Enable = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VR14_ENABLE)
        LoopBVR14Enable = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VR14_ENABLE)
        If LoopAVR14Enable = 0 Then
            ' Index 2 in any PS combo asks for the PFM tab. Or evaluates all four comparisons, and
            ' an empty combo (-1) counts as not requesting it.
            If Me.cboLoopAPS0AutoPhasing.SelectedIndex = 2 Or _
                Me.cboLoopAPS1AutoPhasing.SelectedIndex = 2 Or _
                Me.cboLoopAPS2AutoPhasing.SelectedIndex = 2 Or _
                Me.cboLoopAPS3PFM.SelectedIndex = 2 Then
                ' A count of 2 means the PFM page is absent; inserting at index 2 makes it the
                ' third page. The count checks stop a second insertion or a failed removal.
                If Me.tbcLoopA.TabPages.Count = 2 Then
                    Me.tbcLoopA.TabPages.Insert(2, Me.tabLoopAPFM)
                End If
            Else
                If Me.tbcLoopA.TabPages.Count = 3 Then
                    Me.tbcLoopA.TabPages.Remove(Me.tabLoopAPFM)
                End If
            End If
        Else
            ' When VR14 is nonzero, any checked PFM box keeps the Loop A PFM tab present, and
            ' unchecking all four removes it.
            If Me.chkLoopAPS0PFM.Checked Or Me.chkLoopAPS1PFM.Checked Or Me.chkLoopAPS2PFM.Checked Or Me.chkLoopAPS3PFM.Checked Then
                If Me.tbcLoopA.TabPages.Count = 2 Then
                    Me.tbcLoopA.TabPages.Insert(2, Me.tabLoopAPFM)
                End If
            Else
                If Me.tbcLoopA.TabPages.Count = 3 Then
                    Me.tbcLoopA.TabPages.Remove(Me.tabLoopAPFM)
                End If
            End If
        End If


        ' Loop B repeats the same rules on tbcLoopB, independent of Loop A's result.
        If LoopBVR14Enable = 0 Then
            If Me.cboLoopBPS0AutoPhasing.SelectedIndex = 2 Or _
                Me.cboLoopBPS1AutoPhasing.SelectedIndex = 2 Or _
                Me.cboLoopBPS2AutoPhasing.SelectedIndex = 2 Or _
                Me.cboLoopBPS3PFM.SelectedIndex = 2 Then
                If Me.tbcLoopB.TabPages.Count = 2 Then
                    Me.tbcLoopB.TabPages.Insert(2, Me.tabLoopBPFM)
                End If
            Else
                If Me.tbcLoopB.TabPages.Count = 3 Then
                    Me.tbcLoopB.TabPages.Remove(Me.tabLoopBPFM)
                End If
            End If
        Else
            ' Any checked Loop B PFM box keeps tabLoopBPFM in tbcLoopB.
            If Me.chkLoopBPS0PFM.Checked Or Me.chkLoopBPS1PFM.Checked Or Me.chkLoopBPS2PFM.Checked Or Me.chkLoopBPS3PFM.Checked Then
                If Me.tbcLoopB.TabPages.Count = 2 Then
                    Me.tbcLoopB.TabPages.Insert(2, Me.tabLoopBPFM)
                End If
            Else
                If Me.tbcLoopB.TabPages.Count = 3 Then
                    Me.tbcLoopB.TabPages.Remove(Me.tabLoopBPFM)
                End If
            End If
        End If
    End Sub

End Class
