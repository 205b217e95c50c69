' Edits the power-state transition settings of the selected SierraB device on a form with a Loop A
' tab and a Loop B tab. BuildControlDictionary ties each editable control's Name to a SierraB
' register identifier. RefreshForm reads registers to set the title, show or hide the Loop B tab,
' and pick which controls each loop shows, then refreshes the controls on each page and finishes
' with Note1. Note1 adds or removes each loop's PFM tab from the current selections. The change
' handlers run their work only once FormLoaded is True; they validate the input, update the
' derived readouts, and set the asterisk on btnWrite.
Option Explicit On

Imports System.Math

Partial Public Class SierraBPowerStateTransition
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps each control's Name to a SierraB register identifier, so the control Name is the lookup
    ''' key. Renaming a control in the designer changes its key. Loop A and Loop B register
    ''' identifiers differ by their LP0_ or LP1_ prefix.
    ''' </summary>
    Private Sub BuildControlDictionary()
        'Loop A
        ControlDictionary.Add(chkLoopAIgnoreSetPS.Name, SierraB.PD_IGNORE_PS)
        ControlDictionary.Add(nudLoopARebalancingTime.Name, SierraB.LP0_PD_DROP_IBAL_DLY)
        ControlDictionary.Add(cboLoopAAtrPs1.Name, SierraB.LP0_ATR_PS1_EN)
        ControlDictionary.Add(cboLoopAAtrPs2.Name, SierraB.LP0_ATR_PS2_EN)
        ControlDictionary.Add(cboLoopAAutoPhasing.Name, SierraB.LP0_PHSHED_ACT_OTP)
        ControlDictionary.Add(cboLoopAHysteresis.Name, SierraB.LP0_PD_ADD_HYST)
        ControlDictionary.Add(nudLoopAPhaseDropTo1Phase.Name, SierraB.PD_DROP_THRESH1)
        ControlDictionary.Add(nudLoopAPhaseDropTo2Phase.Name, SierraB.PD_DROP_THRESH2)
        ControlDictionary.Add(nudLoopAPhaseDropTo3Phase.Name, SierraB.PD_DROP_THRESH3)
        ControlDictionary.Add(nudLoopAPhaseDropTo4Phase.Name, SierraB.PD_DROP_THRESH4)
        ControlDictionary.Add(nudLoopAPhaseDropTo5Phase.Name, SierraB.PD_DROP_THRESH5)
        ControlDictionary.Add(nudLoopAPhaseDropTo6Phase.Name, SierraB.PD_DROP_THRESH6)
        ControlDictionary.Add(nudLoopAPhaseDropTo7Phase.Name, SierraB.PD_DROP_THRESH7)
        ControlDictionary.Add(nudLoopADropDelay.Name, SierraB.LP0_PD_DROP_DLY)
        ControlDictionary.Add(nudLoopAPhaseAddVerrorThreshold.Name, SierraB.LP0_PD_EXIT_THR)
        ControlDictionary.Add(nudLoopAVinScaleFactor.Name, SierraB.LP0_PD_VIN_GAIN)
        ControlDictionary.Add(nudLoopACurrentReadingGainAdjust.Name, SierraB.LP0_PFM_ILOAD_TRIM)
        ControlDictionary.Add(nudLoopAHiZDelayCompensation.Name, SierraB.LP0_PFM_TOFF_ADJ)
        ControlDictionary.Add(nudLoopALoadlineInPFM.Name, SierraB.LP0_DKAVP_PFM)
        ControlDictionary.Add(nudLoopAOffsetVout.Name, SierraB.LP0_PFM_OFFSET)
        ControlDictionary.Add(nudLoopAKpAVP.Name, SierraB.LP0_KP_AVP_INDEX_PFM)
        ControlDictionary.Add(txtLoopAInductor.Name, SierraB.LP0_L_DIV_TCLK)
        ControlDictionary.Add(nudLoopACurrentThresholdEnterPFM.Name, SierraB.LP0_PFM_ENTRY_THRESH)
        ControlDictionary.Add(nudLoopACurrentThresholdExitPFM.Name, SierraB.LP0_PFM_EXIT_THRESH)
        ControlDictionary.Add(nudLoopAVdropThresholdExitPFM.Name, SierraB.LP0_PFM_EXIT_THR)
        ControlDictionary.Add(nudLoopAMinHizDurationExitPFM.Name, SierraB.LP0_PFM_THIZ_THRESH)
        ControlDictionary.Add(nudLoopATonPulseWidth.Name, SierraB.LP0_PFM_TON_PW)

        'Loop B
        ControlDictionary.Add(nudLoopBRebalancingTime.Name, SierraB.LP1_PD_DROP_IBAL_DLY)
        ControlDictionary.Add(cboLoopBAtrPs1.Name, SierraB.LP1_ATR_PS1_EN)
        ControlDictionary.Add(cboLoopBAtrPs2.Name, SierraB.LP1_ATR_PS2_EN)
        ControlDictionary.Add(cboLoopBAutoPhasing.Name, SierraB.LP1_PHSHED_ACT_OTP)
        ControlDictionary.Add(cboLoopBHysteresis.Name, SierraB.LP1_PD_ADD_HYST)
        ControlDictionary.Add(nudLoopBPhaseDropTo1Phase.Name, SierraB.PD_DROP_THRESH7)
        ControlDictionary.Add(nudLoopBPhaseDropTo2Phase.Name, SierraB.PD_DROP_THRESH6)
        ControlDictionary.Add(nudLoopBPhaseDropTo3Phase.Name, SierraB.PD_DROP_THRESH5)
        ControlDictionary.Add(nudLoopBDropDelay.Name, SierraB.LP1_PD_DROP_DLY)
        ControlDictionary.Add(nudLoopBPhaseAddVerrorThreshold.Name, SierraB.LP1_PD_EXIT_THR)
        ControlDictionary.Add(nudLoopBVinScaleFactor.Name, SierraB.LP1_PD_VIN_GAIN)
        ControlDictionary.Add(nudLoopBCurrentReadingGainAdjust.Name, SierraB.LP1_PFM_ILOAD_TRIM)
        ControlDictionary.Add(nudLoopBHiZDelayCompensation.Name, SierraB.LP1_PFM_TOFF_ADJ)
        ControlDictionary.Add(nudLoopBLoadlineInPFM.Name, SierraB.LP1_DKAVP_PFM)
        ControlDictionary.Add(nudLoopBOffsetVout.Name, SierraB.LP1_PFM_OFFSET)
        ControlDictionary.Add(nudLoopBKpAVP.Name, SierraB.LP1_KP_AVP_INDEX_PFM)
        ControlDictionary.Add(txtLoopBInductor.Name, SierraB.LP1_L_DIV_TCLK)
        ControlDictionary.Add(nudLoopBCurrentThresholdEnterPFM.Name, SierraB.LP1_PFM_ENTRY_THRESH)
        ControlDictionary.Add(nudLoopBCurrentThresholdExitPFM.Name, SierraB.LP1_PFM_EXIT_THRESH)
        ControlDictionary.Add(nudLoopBVdropThresholdExitPFM.Name, SierraB.LP1_PFM_EXIT_THR)
        ControlDictionary.Add(nudLoopBMinHizDurationExitPFM.Name, SierraB.LP1_PFM_THIZ_THRESH)
        ControlDictionary.Add(nudLoopBTonPulseWidth.Name, SierraB.LP1_PFM_TON_PW)
    End Sub

    ''' <summary>
    ''' Shared handler for the ATR and auto-phasing combo boxes of both loops. A SelectedIndex of -1
    ''' means nothing is selected, so an error is placed on that combo. Any other index clears the
    ''' error.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopAAtrPs2.SelectedIndexChanged, cboLoopAAtrPs1.SelectedIndexChanged, cboLoopBAtrPs2.SelectedIndexChanged, cboLoopBAtrPs1.SelectedIndexChanged, cboLoopAAutoPhasing.SelectedIndexChanged, cboLoopBAutoPhasing.SelectedIndexChanged
        Dim cbo As ComboBox
        Dim ErrorMsg As String = ""

        ' Stops events raised while the form fills its controls from setting an error or the
        ' asterisk on btnWrite.
        If FormLoaded = True Then
            cbo = CType(sender, ComboBox)
            If (cbo.SelectedIndex = -1) Then
                ErrorMsg = "Select a valid item"
            Else
                ErrorMsg = ""
            End If

            SetError(cbo, ErrorMsg)

            ' The asterisk on btnWrite marks that the form holds edits not yet written to the
            ' device.
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Loop A per-state combos (PS0 to PS2 auto-phasing and PS3 PFM). Note1 runs before validation
    ''' because selecting index 2 in any of them adds the Loop A PFM tab.
    ''' </summary>
    Private Sub cboLoopAAutoPhasing_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopAPS3PFM.SelectedIndexChanged, cboLoopAPS2AutoPhasing.SelectedIndexChanged, cboLoopAPS1AutoPhasing.SelectedIndexChanged, cboLoopAPS0AutoPhasing.SelectedIndexChanged
        Dim cbo As ComboBox
        Dim ErrorMsg As String = ""

        If FormLoaded = True Then
            ' Note1 acts on the current SelectedIndex, even when it is -1, before the error state
            ' is set.
            Note1()
            cbo = CType(sender, ComboBox)
            If (cbo.SelectedIndex = -1) Then
                ErrorMsg = "Select a valid item"
            Else
                ErrorMsg = ""
            End If

            SetError(cbo, ErrorMsg)

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Loop B counterpart of the Loop A per-state handler; Note1 adds or removes the Loop B PFM
    ''' tab.
    ''' </summary>
    Private Sub cboLoopBAutoPhasing_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBPS3PFM.SelectedIndexChanged, cboLoopBPS2AutoPhasing.SelectedIndexChanged, cboLoopBPS1AutoPhasing.SelectedIndexChanged, cboLoopBPS0AutoPhasing.SelectedIndexChanged
        Dim cbo As ComboBox
        Dim ErrorMsg As String = ""

        If FormLoaded = True Then
            Note1()
            cbo = CType(sender, ComboBox)
            If (cbo.SelectedIndex = -1) Then
                ErrorMsg = "Select a valid item"
            Else
                ErrorMsg = ""
            End If

            SetError(cbo, ErrorMsg)

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Hysteresis combo for Loop A. On a valid selection it calls AdjustLoopAPhaseAdd before
    ''' clearing the error; with no selection it calls nothing.
    ''' </summary>
    Private Sub cboloopaHysteresis_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopAHysteresis.SelectedIndexChanged
        ' The cast happens before the FormLoaded check, so it runs even for events raised during
        ' loading.
        Dim cbo As ComboBox = CType(sender, ComboBox)
        Dim ErrorMsg As String = ""

        If FormLoaded = True Then
            If (cbo.SelectedIndex = -1) Then
                ErrorMsg = "Select a valid item"
            Else
                AdjustLoopAPhaseAdd()
                ErrorMsg = ""
            End If

            SetError(cbo, ErrorMsg)

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Loop B counterpart of the hysteresis handler; it calls AdjustLoopBPhaseAdd on a valid
    ''' selection.
    ''' </summary>
    Private Sub cboLoopBHysteresis_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBHysteresis.SelectedIndexChanged
        Dim cbo As ComboBox = CType(sender, ComboBox)
        Dim ErrorMsg As String = ""

        If FormLoaded = True Then
            If (cbo.SelectedIndex = -1) Then
                ErrorMsg = "Select a valid item"
            Else
                AdjustLoopBPhaseAdd()
                ErrorMsg = ""
            End If

            SetError(cbo, ErrorMsg)

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' PFM check boxes for PS0 to PS3 on both loops. A check box always holds a valid state, so no
    ''' error is set. Note1 runs to add or remove the PFM tab after each toggle.
    ''' </summary>
    Private Sub chk_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoopAPS3PFM.CheckedChanged, chkLoopAPS2PFM.CheckedChanged, chkLoopAPS1PFM.CheckedChanged, chkLoopAPS0PFM.CheckedChanged, chkLoopBPS3PFM.CheckedChanged, chkLoopBPS2PFM.CheckedChanged, chkLoopBPS1PFM.CheckedChanged, chkLoopBPS0PFM.CheckedChanged
        If FormLoaded = True Then
            Note1()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Numeric fields with no derived readout only mark the form as changed. The DropDelay fields
    ''' are also handled by nudSpecial_ValueChanged, so both handlers run for them.
    ''' </summary>
    Private Sub nud_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAVinScaleFactor.ValueChanged, nudLoopAPhaseAddVerrorThreshold.ValueChanged, nudLoopADropDelay.ValueChanged, nudLoopAKpAVP.ValueChanged, nudLoopAOffsetVout.ValueChanged, nudLoopALoadlineInPFM.ValueChanged, nudLoopAHiZDelayCompensation.ValueChanged, nudLoopACurrentReadingGainAdjust.ValueChanged, nudLoopACurrentThresholdEnterPFM.ValueChanged, nudLoopAMinHizDurationExitPFM.ValueChanged, nudLoopAVdropThresholdExitPFM.ValueChanged, nudLoopACurrentThresholdExitPFM.ValueChanged, nudLoopBVinScaleFactor.ValueChanged, nudLoopBPhaseAddVerrorThreshold.ValueChanged, nudLoopBDropDelay.ValueChanged, nudLoopBMinHizDurationExitPFM.ValueChanged, nudLoopBVdropThresholdExitPFM.ValueChanged, nudLoopBCurrentThresholdExitPFM.ValueChanged, nudLoopBCurrentThresholdEnterPFM.ValueChanged, nudLoopBKpAVP.ValueChanged, nudLoopBOffsetVout.ValueChanged, nudLoopBLoadlineInPFM.ValueChanged, nudLoopBHiZDelayCompensation.ValueChanged, nudLoopBCurrentReadingGainAdjust.ValueChanged
        If FormLoaded = True Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Converts the Loop A pulse-width code to a time shown in txtLoopATonPulseWidth. The code is
    ''' split into an exponent (code \ 4) and a 2-bit mantissa (code Mod 4). The time is (6 +
    ''' mantissa) * 2^exponent * 40. Example: code 9 gives exponent 2 and mantissa 1, so (6 + 1) * 4
    ''' * 40 = 1120.
    ''' </summary>
    Private Sub nudLoopATonPulseWidth_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopATonPulseWidth.ValueChanged
        Dim PulseWidthExp As Integer
        Dim PulseWidthMantissa As Integer
        Dim PulseWidthTime As Double

        If FormLoaded = True Then
            ' Integer division by 4 keeps only the exponent bits. Codes 0 to 3 share exponent 0
            ' and give 240, 280, 320 and 360.
            PulseWidthExp = Convert.ToInt64(nudLoopATonPulseWidth.Value) \ 4
            PulseWidthMantissa = Convert.ToInt32(nudLoopATonPulseWidth.Value Mod 4)
            ' The ^ operator returns a Double, so PulseWidthTime is a Double and ToString may show
            ' a decimal form for large exponents.
            PulseWidthTime = (6 + PulseWidthMantissa) * (2 ^ PulseWidthExp) * 40
            txtLoopATonPulseWidth.Text = PulseWidthTime.ToString

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Same decoding as Loop A, shown in txtLoopBTonPulseWidth. Example: code 4 gives exponent 1
    ''' and mantissa 0, so 6 * 2 * 40 = 480.
    ''' </summary>
    Private Sub nudLoopBTonPulseWidth_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopBTonPulseWidth.ValueChanged
        Dim PulseWidthExp As Integer
        Dim PulseWidthMantissa As Integer
        Dim PulseWidthTime As Double

        If FormLoaded = True Then
            PulseWidthExp = Convert.ToInt64(nudLoopBTonPulseWidth.Value) \ 4
            PulseWidthMantissa = Convert.ToInt32(nudLoopBTonPulseWidth.Value Mod 4)
            PulseWidthTime = (6 + PulseWidthMantissa) * (2 ^ PulseWidthExp) * 40
            txtLoopBTonPulseWidth.Text = PulseWidthTime.ToString

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Decodes the rebalancing-time and drop-delay codes of both loops into readouts. Codes below
    ''' 16 show as they are. From 16 upward, N \ 16 is an exponent and N Mod 16 a mantissa, so the
    ''' value is (16 + mantissa) * 2^(exponent - 1).
    ''' </summary>
    Private Sub nudSpecial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopADropDelay.ValueChanged, nudLoopBDropDelay.ValueChanged, nudLoopARebalancingTime.ValueChanged, nudLoopBRebalancingTime.ValueChanged
        Dim nud As NumericUpDown

        ' The sender is cast before the FormLoaded check. Only the four controls listed in Handles
        ' reach this handler.
        nud = CType(sender, NumericUpDown)

        If FormLoaded = True Then
            Dim N As Integer
            Dim N1 As Integer
            Dim N2 As Integer

            ' The Select Case picks the readout text box by comparing the sender's Name with each
            ' control's Name.
            Select Case nud.Name
                Case nudLoopARebalancingTime.Name
                    N = Convert.ToInt32(nud.Value)
                    ' Codes 0 to 15 are linear. The formula then continues without a jump: N=16
                    ' gives 16 * 2^0 = 16, and N=31 gives 31.
                    If N < 16 Then
                        txtLoopARebalancingTime.Text = N.ToString
                    Else
                        ' Each block of 16 codes doubles the step size. Example: N=37 gives N1=2
                        ' and N2=5, so (16 + 5) * 2^1 = 42; N=32 gives 16 * 2 = 32.
                        N1 = N \ 16
                        N2 = N Mod 16
                        txtLoopARebalancingTime.Text = ((16 + N2) * (2 ^ (N1 - 1))).ToString
                    End If
                Case nudLoopADropDelay.Name
                    N = Convert.ToInt32(nud.Value)
                    If N < 16 Then
                        txtLoopADropDelay.Text = N.ToString
                    Else
                        N1 = N \ 16
                        N2 = N Mod 16
                        txtLoopADropDelay.Text = ((16 + N2) * (2 ^ (N1 - 1))).ToString
                    End If
                Case nudLoopBRebalancingTime.Name
                    N = Convert.ToInt32(nud.Value)
                    If N < 16 Then
                        txtLoopBRebalancingTime.Text = N.ToString
                    Else
                        N1 = N \ 16
                        N2 = N Mod 16
                        txtLoopBRebalancingTime.Text = ((16 + N2) * (2 ^ (N1 - 1))).ToString
                    End If
                Case nudLoopBDropDelay.Name
                    N = Convert.ToInt32(nud.Value)
                    If N < 16 Then
                        txtLoopBDropDelay.Text = N.ToString
                    Else
                        N1 = N \ 16
                        N2 = N Mod 16
                        txtLoopBDropDelay.Text = ((16 + N2) * (2 ^ (N1 - 1))).ToString
                    End If
            End Select

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Reloads the form for the device currently selected in GlobalVariables. It copies the
    ''' selected indices first, because every later register read depends on them.
    ''' </summary>
    Private Sub RefreshForm()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        Try
            ' A device index of -1 leaves the form as it is.
            If SelectedDeviceIndex <> -1 Then
                'form title has the i2c address
                If Use8BitAddress = True Then
                    ' In 8-bit mode the address is doubled (the 7-bit address shifted left one
                    ' bit) before hex formatting. Example: i2cAddress 0x30 shows as 0x60. PadLeft
                    ' keeps at least two hex digits.
                    Me.Text = "Power State Transition - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
                Else
                    Me.Text = "Power State Transition - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
                End If

                ' Loop B is shown only when LP1_NPH_MAX is not zero. The page-count tests make the
                ' Remove and Insert run only when the tab is actually present or absent. This
                ' keeps Loop B at index 1 when the form is refreshed again.
                If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX) = 0 Then
                    If tbcTopLevel.TabPages.Count = 2 Then tbcTopLevel.TabPages.Remove(tabLoopB)
                Else
                    If tbcTopLevel.TabPages.Count = 1 Then tbcTopLevel.TabPages.Insert(1, tabLoopB)
                End If

                ' The register value is turned into a 16-character string. Substring(0, 2) later
                ' reads its two leftmost characters.
                Dim LP0_SPARE_CFG5 As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_SPARE_CFG5), 16)
                Dim LoopAVR14 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VR14_ENABLE)
                Dim LoopBVR14 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VR14_ENABLE)


                ' A VR14 value of 1 shows the auto-phasing combo and the per-state PFM check
                ' boxes. Any other value shows the PS0 auto-phasing combo and hides those PFM
                ' check boxes.
                If (LoopAVR14 = 1) Then 'SVID mode
                    lblLoopAAutoPhasing.Visible = True
                    cboLoopAAutoPhasing.Visible = True
                    chkLoopAPS0PFM.Visible = True
                    chkLoopAPS1PFM.Visible = True
                    chkLoopAPS2PFM.Visible = True
                    chkLoopAPS3PFM.Visible = True
                    ' chkLoopAIgnoreSetPS maps to PD_IGNORE_PS in BuildControlDictionary. In this
                    ' branch it is hidden.
                    chkLoopAIgnoreSetPS.Visible = False

                    cboLoopAPS0AutoPhasing.Visible = False
                    lblLoopAPS0AutoPhasing.Visible = False
                    pnlLoopAPOL.Visible = False
                Else
                    lblLoopAAutoPhasing.Visible = False
                    cboLoopAAutoPhasing.Visible = False
                    chkLoopAPS0PFM.Visible = False
                    chkLoopAPS1PFM.Visible = False
                    chkLoopAPS2PFM.Visible = False
                    chkLoopAPS3PFM.Visible = False
                    ' This True is overridden just below, so outside VR14 mode the Loop A
                    ' IgnoreSetPS check box is shown only when the leading two characters are
                    ' "00".
                    chkLoopAIgnoreSetPS.Visible = True
                    cboLoopAPS0AutoPhasing.Visible = True
                    lblLoopAPS0AutoPhasing.Visible = True
                    ' The POL group and panel appear only when the leading two characters of the
                    ' LP0_SPARE_CFG5 string are "00".
                    If LP0_SPARE_CFG5.Substring(0, 2) = "00" Then
                        chkLoopAIgnoreSetPS.Visible = True
                        grpLoopAPOL.Visible = True
                        pnlLoopAPOL.Visible = True
                    Else
                        chkLoopAIgnoreSetPS.Visible = False
                        grpLoopAPOL.Visible = False
                        pnlLoopAPOL.Visible = False
                    End If
                End If

                ' The same visibility rules applied to Loop B using the LP1 registers. Outside
                ' VR14 mode, chkLoopBIgnoreSetPS is shown whatever LP1_SPARE_CFG5 holds.
                Dim LP1_SPARE_CFG5 As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_SPARE_CFG5), 16)
                If (LoopBVR14 = 1) Then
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
                Else
                    chkLoopBIgnoreSetPS.Visible = True
                    lblLoopBAutoPhasing.Visible = False
                    cboLoopBAutoPhasing.Visible = False
                    chkLoopBPS0PFM.Visible = False
                    chkLoopBPS1PFM.Visible = False
                    chkLoopBPS2PFM.Visible = False
                    chkLoopBPS3PFM.Visible = False

                    cboLoopBPS0AutoPhasing.Visible = True
                    lblLoopBPS0AutoPhasing.Visible = True
                    If LP1_SPARE_CFG5.Substring(0, 2) = "00" Then
                        grpLoopBPOL.Visible = True
                        pnlLoopBPOL.Visible = True
                    Else
                        grpLoopBPOL.Visible = False
                        pnlLoopBPOL.Visible = False
                    End If
                End If

                'refresh the controls on every tab page
                For Each Page As TabPage In tbcTopLevel.TabPages
                    ' Only the direct children of each page still in tbcTopLevel are passed to the
                    ' RefreshForm(Control) overload. A removed Loop B tab is skipped.
                    For Each Ctrl As Control In Page.Controls
                        RefreshForm(Ctrl)
                    Next
                Next

                ' In both branches that clear these errors, pnlLoopAPOL has been hidden above. The
                ' per-state combos then get no error left from earlier input. When the POL panel
                ' is visible, their error state is left as it is.
                If LoopAVR14 = 1 Then
                    SetError(cboLoopAPS0AutoPhasing, "")
                    SetError(cboLoopAPS1AutoPhasing, "")
                    SetError(cboLoopAPS2AutoPhasing, "")
                    SetError(cboLoopAPS3PFM, "")
                Else
                    If LP0_SPARE_CFG5.Substring(0, 2) <> "00" Then
                        SetError(cboLoopAPS0AutoPhasing, "")
                        SetError(cboLoopAPS1AutoPhasing, "")
                        SetError(cboLoopAPS2AutoPhasing, "")
                        SetError(cboLoopAPS3PFM, "")
                    End If
                End If

                ' Loop B uses the same rule: errors are cleared whenever pnlLoopBPOL has been
                ' hidden.
                If LoopBVR14 = 1 Then
                    SetError(cboLoopBPS0AutoPhasing, "")
                    SetError(cboLoopBPS1AutoPhasing, "")
                    SetError(cboLoopBPS2AutoPhasing, "")
                    SetError(cboLoopBPS3PFM, "")
                Else
                    If LP1_SPARE_CFG5.Substring(0, 2) <> "00" Then
                        SetError(cboLoopBPS0AutoPhasing, "")
                        SetError(cboLoopBPS1AutoPhasing, "")
                        SetError(cboLoopBPS2AutoPhasing, "")
                        SetError(cboLoopBPS3PFM, "")
                    End If
                End If

                ' Note1 runs last so the PFM tabs reflect the selections just loaded into the
                ' controls.
                Note1()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows or hides each loop's PFM tab at index 2 of its inner tab control. It reads the VR14
    ''' register again on every call, because the change handlers call it outside RefreshForm.
    ''' </summary>
    Private Sub Note1()
        Dim LoopAVR14 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VR14_ENABLE)
        Dim LoopBVR14 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VR14_ENABLE)

        ' Outside VR14 mode, the PFM tab is wanted when any per-state combo has index 2 selected.
        ' In VR14 mode it is wanted when any PFM check box is checked.
        If LoopAVR14 = 0 Then
            If (cboLoopAPS0AutoPhasing.SelectedIndex = 2) Or
                (cboLoopAPS1AutoPhasing.SelectedIndex = 2) Or
                (cboLoopAPS2AutoPhasing.SelectedIndex = 2) Or
                (cboLoopAPS3PFM.SelectedIndex = 2) Then
                ' Insert runs only when exactly two pages exist and Remove only when three exist.
                ' Repeated calls therefore never add the tab twice or remove a page that is not
                ' there.
                If tbcLoopA.TabPages.Count = 2 Then tbcLoopA.TabPages.Insert(2, tabLoopAPFM)
            Else
                If tbcLoopA.TabPages.Count = 3 Then tbcLoopA.TabPages.Remove(tabLoopAPFM)
            End If
        Else
            If (chkLoopAPS0PFM.Checked = True) Or
                (chkLoopAPS1PFM.Checked = True) Or
                (chkLoopAPS2PFM.Checked = True) Or
                (chkLoopAPS3PFM.Checked = True) Then
                If tbcLoopA.TabPages.Count = 2 Then tbcLoopA.TabPages.Insert(2, tabLoopAPFM)
            Else
                If tbcLoopA.TabPages.Count = 3 Then tbcLoopA.TabPages.Remove(tabLoopAPFM)
            End If
        End If


        ' Loop B follows the same rules with its own VR14 register, combos, check boxes and PFM
        ' tab.
        If LoopBVR14 = 0 Then
            If (cboLoopBPS0AutoPhasing.SelectedIndex = 2) Or
                (cboLoopBPS1AutoPhasing.SelectedIndex = 2) Or
                (cboLoopBPS2AutoPhasing.SelectedIndex = 2) Or
                (cboLoopBPS3PFM.SelectedIndex = 2) Then
                If tbcLoopB.TabPages.Count = 2 Then tbcLoopB.TabPages.Insert(2, tabLoopBPFM)
            Else
                If tbcLoopB.TabPages.Count = 3 Then tbcLoopB.TabPages.Remove(tabLoopBPFM)
            End If
        Else
            If (chkLoopBPS0PFM.Checked = True) Or
                (chkLoopBPS1PFM.Checked = True) Or
                (chkLoopBPS2PFM.Checked = True) Or
                (chkLoopBPS3PFM.Checked = True) Then
                If tbcLoopB.TabPages.Count = 2 Then tbcLoopB.TabPages.Insert(2, tabLoopBPFM)
            Else
                If tbcLoopB.TabPages.Count = 3 Then tbcLoopB.TabPages.Remove(tabLoopBPFM)
            End If
        End If
    End Sub
End Class
