' Loads one device's output settings into this form and keeps the threshold fields consistent with
' each other. RefreshForm reads the selected device's registers through GetRegisterValue, then
' rebuilds the VID table lists for both loops. It also shows or enables the Vboot, VID table and
' slew-rate controls from three mode values, works out the Vout text, and sets the OCP threshold
' limits and values. After loading the OCP values it calls the two check methods, which keep the
' average and warning thresholds within 30 below the instantaneous one. The checkbox handlers add
' an asterisk to the Write button once FormLoaded is true, and a refresh that completes removes it
' again.
Option Strict Off
Partial Public Class SierraBOutputSettings
    Inherits System.Windows.Forms.Form

    Private Sub CheckLoopAOcpSettingError()
        ' Average threshold must lie in the window from Inst-30 to Inst. With Inst = 100, 65 gets
        ' "value must be > 70", 105 gets "value must be < 100", and any value from 70 to 100
        ' passes, the two bounds included.
        If nudLoopAAvgOcpThr.Value < nudLoopAInstOcpThr.Value - 30 Then
            SetError(nudLoopAAvgOcpThr, "value must be > " & CStr(nudLoopAInstOcpThr.Value - 30))
        ElseIf nudLoopAAvgOcpThr.Value > nudLoopAInstOcpThr.Value Then
            SetError(nudLoopAAvgOcpThr, "value must be < " & CStr(nudLoopAInstOcpThr.Value))
        Else
            SetError(nudLoopAAvgOcpThr, "")
        End If

        ' The warning threshold is held to the same Inst-30 to Inst window, measured from the same
        ' instantaneous threshold as the average.
        If nudLoopAOcWarningThr.Value < nudLoopAInstOcpThr.Value - 30 Then
            SetError(nudLoopAOcWarningThr, "value must be > " & CStr(nudLoopAInstOcpThr.Value - 30))
        ElseIf nudLoopAOcWarningThr.Value > nudLoopAInstOcpThr.Value Then
            SetError(nudLoopAOcWarningThr, "value must be < " & CStr(nudLoopAInstOcpThr.Value))
        Else
            SetError(nudLoopAOcWarningThr, "")
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the Loop A check, measured against the Loop B instantaneous threshold.
    ''' </summary>
    Private Sub CheckLoopBOcpSettingError()
        If nudLoopBAvgOcpThr.Value < nudLoopBInstOcpThr.Value - 30 Then
            SetError(nudLoopBAvgOcpThr, "value must be > " & CStr(nudLoopBInstOcpThr.Value - 30))
        ElseIf nudLoopBAvgOcpThr.Value > nudLoopBInstOcpThr.Value Then
            SetError(nudLoopBAvgOcpThr, "value must be < " & CStr(nudLoopBInstOcpThr.Value))
        Else
            SetError(nudLoopBAvgOcpThr, "")
        End If

        If nudLoopBOcWarningThr.Value < nudLoopBInstOcpThr.Value - 30 Then
            SetError(nudLoopBOcWarningThr, "value must be > " & CStr(nudLoopBInstOcpThr.Value - 30))
        ElseIf nudLoopBOcWarningThr.Value > nudLoopBInstOcpThr.Value Then
            SetError(nudLoopBOcWarningThr, "value must be < " & CStr(nudLoopBInstOcpThr.Value))
        Else
            SetError(nudLoopBOcWarningThr, "")
        End If
    End Sub

    ''' <summary>
    ''' Marks unwritten edits on the Write button. The FormLoaded guard means checkbox changes made
    ''' while it is false leave the caption alone, and RefreshForm puts back the unmarked text when
    ''' it completes.
    ''' </summary>
    Private Sub chk_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkLoopANclThr.CheckedChanged, chkLoopBNclThr.CheckedChanged, _
                                            chkLoopAFixedOuvpThr.CheckedChanged, chkLoopAFixedOovpThr.CheckedChanged, _
                                            chkLoopBFixedOuvpThr.CheckedChanged, chkLoopBFixedOovpThr.CheckedChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub


    ''' <summary>
    ''' Same marking for the Loop A tracking checkboxes, with the same FormLoaded guard.
    ''' </summary>
    Private Sub chkLoopATracking_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
                                        chkLoopATrackingOuvpThr.CheckedChanged, chkLoopATrackingOovpThr.CheckedChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Same marking for the Loop B tracking checkboxes.
    ''' </summary>
    Private Sub chkLoopBTracking_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
                                        chkLoopBTrackingOuvpThr.CheckedChanged, chkLoopBTrackingOovpThr.CheckedChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Reloads every control from the device's register values. The caption is reset to the
    ''' unmarked text only when the whole refresh completes, because any exception jumps past that
    ''' reset; the exception's message is then marked on the Refresh button until a refresh completes.
    ''' </summary>
    Private Sub RefreshForm()
        ' Copies the global selection into the form's own fields before any register is read, so
        ' the whole refresh works on one device.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        Try
            ' With no device selected this leaves through the Try, so the caption reset at the end
            ' is skipped and both buttons keep their previous text and error.
            If SelectedDeviceIndex = -1 Then Exit Sub

            ' The 8-bit form is the stored address doubled. For example 0x30 shows as 0x60.
            ' PadLeft keeps at least two hex digits, so 0x5 shows as "05".
            If GlobalVariables.Use8BitAddress Then
                Me.Text = "Output Settings - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Output Settings - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If

            ' A zero LP1_NPH_MAX removes the Loop B tab. The page-count tests let repeated
            ' refreshes remove or re-insert the tab only once, and Insert at index 1 puts it back
            ' after the first page.
            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX) = 0 Then
                If tbcTopLevel.TabPages.Count = 2 Then
                    tbcTopLevel.TabPages.Remove(tabLoopB)
                End If
            Else
                If tbcTopLevel.TabPages.Count = 1 Then
                    tbcTopLevel.TabPages.Insert(1, tabLoopB)
                End If
            End If

            '---basic device and table information---
            Dim SVI2_ENABLED As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SVI2_ENABLE_CFG)
            Dim PWM_VID_ENABLED As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PWM_VID_EN)
            ' The first two characters of this 16-character string choose the VID table mode
            ' below.
            Dim Loop_Puc_Cfg_rd As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_SPARE_CFG5), 16)
            Dim LoopAVidTable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VID_TABLE)
            Dim LoopBVidTable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VID_TABLE)
            '00:PWM Vid is enable
            '01:VR Fast is enabled and PWM Vid is disabled
            '1X:VR Fast is disable
            Dim PWM_VR_Fast As String = Loop_Puc_Cfg_rd.Substring(0, 2)

            '-----refreshing Vid table----
            cboLoopAVidTable.Items.Clear()
            ' Both lists are cleared first so that repeated refreshes do not add their entries
            ' again.
            cboLoopBVidTable.Items.Clear()
            ' In mode "00" with SVI2 and PWM VID both 1, the list has three entries and the
            ' register value is shifted down by one. In every other "00" case it has four entries
            ' and the value is used directly.
            If PWM_VR_Fast = "00" Then
                If SVI2_ENABLED = 1 And PWM_VID_ENABLED = 1 Then
                    cboLoopAVidTable.Items.Add("5mV")
                    cboLoopAVidTable.Items.Add("6.25mV")
                    cboLoopAVidTable.Items.Add("10mV- (0.2~2.74V)")

                    cboLoopBVidTable.Items.Add("5mV")
                    cboLoopBVidTable.Items.Add("6.25mV")
                    cboLoopBVidTable.Items.Add("10mV- (0.2~2.74V)")

                    ' Register 1 selects "5mV" at index 0. Register 0 gives -1, which leaves
                    ' nothing selected. A value beyond the list raises an out-of-range exception,
                    ' which the Catch reports on the Refresh button.
                    cboLoopAVidTable.SelectedIndex = LoopAVidTable - 1
                    ' The error is raised only for an enabled combo. Its Enabled state is set
                    ' further down this method, so here it still holds the value from the previous
                    ' refresh.
                    If cboLoopAVidTable.SelectedIndex = -1 Then
                        If cboLoopAVidTable.Enabled = True Then
                            SetError(cboLoopAVidTable, "Select a valid item")
                        End If
                    Else
                        SetError(cboLoopAVidTable, "")
                    End If

                    cboLoopBVidTable.SelectedIndex = LoopBVidTable - 1
                    If cboLoopBVidTable.SelectedIndex = -1 Then
                        If cboLoopBVidTable.Enabled = True Then
                            SetError(cboLoopBVidTable, "Select a valid item")
                        End If
                    Else
                        SetError(cboLoopBVidTable, "")
                    End If
                Else
                    ' An extra first entry takes index 0, so register 0 selects "10mV-
                    ' (0.5V~2.55V)" and register 1 selects "5mV" without any shift.
                    cboLoopAVidTable.Items.Add("10mV- (0.5V~2.55V)")
                    cboLoopAVidTable.Items.Add("5mV")
                    cboLoopAVidTable.Items.Add("6.25mV")
                    cboLoopAVidTable.Items.Add("10mV- (0.2~2.74V)")


                    cboLoopBVidTable.Items.Add("10mV- (0.5V~2.55V)")
                    cboLoopBVidTable.Items.Add("5mV")
                    cboLoopBVidTable.Items.Add("6.25mV")
                    cboLoopBVidTable.Items.Add("10mV- (0.2~2.74V)")


                    ' Register values map straight to indexes here: 0 to 3 select an entry, and a
                    ' negative or larger value throws into the Catch.
                    cboLoopAVidTable.SelectedIndex = LoopAVidTable
                    If cboLoopAVidTable.SelectedIndex = -1 Then
                        If cboLoopAVidTable.Enabled = True Then
                            SetError(cboLoopAVidTable, "Select a valid item")
                        End If
                    Else
                        SetError(cboLoopAVidTable, "")
                    End If

                    cboLoopBVidTable.SelectedIndex = LoopBVidTable
                    If cboLoopBVidTable.SelectedIndex = -1 Then
                        If cboLoopBVidTable.Enabled = True Then
                            SetError(cboLoopBVidTable, "Select a valid item")
                        End If
                    Else
                        SetError(cboLoopBVidTable, "")
                    End If
                End If

            Else
                ' Outside mode "00" the three-entry list and the shift by one are used whatever
                ' SVI2 and PWM VID hold.
                cboLoopAVidTable.Items.Add("5mV")
                cboLoopAVidTable.Items.Add("6.25mV")
                cboLoopAVidTable.Items.Add("10mV- (0.2~2.74V)")


                cboLoopBVidTable.Items.Add("5mV")
                cboLoopBVidTable.Items.Add("6.25mV")
                cboLoopBVidTable.Items.Add("10mV- (0.2~2.74V)")


                cboLoopAVidTable.SelectedIndex = LoopAVidTable - 1
                If cboLoopAVidTable.SelectedIndex = -1 Then
                    If cboLoopAVidTable.Enabled = True Then
                        SetError(cboLoopAVidTable, "Select a valid item")
                    End If
                Else
                    SetError(cboLoopAVidTable, "")
                End If
                cboLoopBVidTable.SelectedIndex = LoopBVidTable - 1
                If cboLoopBVidTable.SelectedIndex = -1 Then
                    If cboLoopBVidTable.Enabled = True Then
                        SetError(cboLoopBVidTable, "Select a valid item")
                    End If
                Else
                    SetError(cboLoopBVidTable, "")
                End If
            End If

            '---Loop A/B VR Fast Enable---
            '00:PWM Vid is enable
            '01:VR Fast is enabled and PWM Vid is disabled
            '1X:VR Fast is disable
            PopulateVoutComboBox(cboLoopAVboot, LoopAVidTable)
            PopulateVoutComboBox(cboLoopBVboot, LoopBVidTable)

            ' Loop A states. SVI2 and PWM VID both on: VID table and Vboot enabled. SVI2 on, PWM
            ' VID off: Vboot hidden and all disabled. SVI2 off: Vboot shown but disabled. Outside
            ' mode "00": everything is shown and enabled.
            If PWM_VR_Fast = "00" Then

                If SVI2_ENABLED = 1 And PWM_VID_ENABLED = 1 Then
                    pnlLoopAVidTable.Enabled = True
                    pnlLoopAVboot.Visible = True
                    pnlLoopAVboot.Enabled = True

                    cboLoopAVidTable.Enabled = True
                    lblLoopAVIDTable.Enabled = True
                    lblLoopAVboot.Visible = True
                    cboLoopAVboot.Visible = True
                    cboLoopAVboot.Enabled = True

                ElseIf SVI2_ENABLED = 1 And PWM_VID_ENABLED = 0 Then
                    pnlLoopAVidTable.Enabled = False
                    pnlLoopAVboot.Visible = False
                    pnlLoopAVboot.Enabled = False

                    cboLoopAVidTable.Enabled = False
                    lblLoopAVIDTable.Enabled = False
                    lblLoopAVboot.Visible = False
                    cboLoopAVboot.Visible = False
                    cboLoopAVboot.Enabled = False

                Else
                    pnlLoopAVidTable.Enabled = False
                    pnlLoopAVboot.Visible = True
                    pnlLoopAVboot.Enabled = False

                    cboLoopAVidTable.Enabled = False
                    lblLoopAVIDTable.Enabled = False
                    lblLoopAVboot.Visible = True
                    cboLoopAVboot.Visible = True
                    cboLoopAVboot.Enabled = False
                End If
            Else
                pnlLoopAVidTable.Enabled = True
                pnlLoopAVboot.Visible = True
                pnlLoopAVboot.Enabled = True

                cboLoopAVidTable.Enabled = True
                lblLoopAVIDTable.Enabled = True
                lblLoopAVboot.Visible = True
                cboLoopAVboot.Visible = True
                cboLoopAVboot.Enabled = True

            End If


            ' Loop B uses the same states as Loop A, except when SVI2 and PWM VID are both on.
            ' Then its VID table panel, combo and label are disabled, while Vboot stays enabled.
            If PWM_VR_Fast = "00" Then
                If SVI2_ENABLED = 1 And PWM_VID_ENABLED = 1 Then
                    pnlLoopBVidTable.Enabled = False
                    pnlLoopBVboot.Visible = True
                    pnlLoopBVboot.Enabled = True

                    cboLoopBVidTable.Enabled = False
                    lblLoopBVIDTable.Enabled = False
                    lblLoopBVboot.Visible = True
                    cboLoopBVboot.Visible = True
                    cboLoopBVboot.Enabled = True

                ElseIf SVI2_ENABLED = 1 And PWM_VID_ENABLED = 0 Then
                    pnlLoopBVidTable.Enabled = False
                    pnlLoopBVboot.Visible = False
                    pnlLoopBVboot.Enabled = False

                    cboLoopBVidTable.Enabled = False
                    lblLoopBVIDTable.Enabled = False
                    lblLoopBVboot.Visible = False
                    cboLoopBVboot.Visible = False
                    cboLoopBVboot.Enabled = False

                Else
                    pnlLoopBVidTable.Enabled = False
                    pnlLoopBVboot.Visible = True
                    pnlLoopBVboot.Enabled = False

                    cboLoopBVidTable.Enabled = False
                    lblLoopBVIDTable.Enabled = False
                    lblLoopBVboot.Visible = True
                    cboLoopBVboot.Visible = True
                    cboLoopBVboot.Enabled = False
                End If
            Else
                pnlLoopBVidTable.Enabled = True
                pnlLoopBVboot.Visible = True
                pnlLoopBVboot.Enabled = True

                cboLoopBVidTable.Enabled = True
                lblLoopBVIDTable.Enabled = True
                lblLoopBVboot.Visible = True
                cboLoopBVboot.Visible = True
                cboLoopBVboot.Enabled = True


            End If

            '---Loop A/B Slew Rate Control---
            'PWM_VR_FAST
            If PWM_VR_Fast = "00" And SVI2_ENABLED = 0 Then
                grpLoopASlewRate.Visible = False
                grpLoopBSlewRate.Visible = False
            Else
                grpLoopASlewRate.Visible = True
                grpLoopBSlewRate.Visible = True
            End If

            '---Loop A/B Output Voltage Control---
            'LPX_Manual_Vid_Type 0:Offset,VidCode,FSW=1000KHz/1.9MHz,1.9MHz
            '                    1:VidCode(8bits),0,FSW=1000KHz/1.9MHz,500kHz
            '                    1:Vcore=00 is invalid(should be modified to 0V)
            '                      Vcore value==>typical control(default),1A/uS,4A/uS

            Dim LoopAManualVidType As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_MANUAL_VID_TYPE)
            Dim LoopBManualVidType As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_MANUAL_VID_TYPE)

            ' A register value outside a NumericUpDown's Minimum and Maximum raises an
            ' out-of-range exception here, and the Catch reports it.
            nudLoopAOffset.Value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_OFFSET_I2C)

            nudLoopAVidCode.Value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VID_SETTING_I2C)

            nudLoopBOffset.Value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_OFFSET_I2C)

            nudLoopBVidCode.Value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VID_SETTING_I2C)
            '---V Out calculation---
            Dim LoopAVidTableStepSize As Single
            Dim LoopAVidTableOffsetResult As Single
            ' Step size is set by the table register. Table 1 is 5 mV and table 2 is 6.25 mV.
            ' Table 0, table 3 and any other value use 10 mV.
            Select Case LoopAVidTable
                Case 1
                    LoopAVidTableStepSize = 0.005
                Case 2
                    LoopAVidTableStepSize = 0.00625
                Case Else
                    LoopAVidTableStepSize = 0.01
            End Select

            ' For manual VID type 0, Vout is the signed offset times the step, plus a per-table
            ' base, plus the code times the step. Example, table 1: offset 250 gives -6 × 0.005 =
            ' -0.030, and code 100 gives 0.245 + 0.500, so the box shows "0.715".
            If LoopAManualVidType = 0 Then
                lblLoopAOffset.Enabled = True
                nudLoopAOffset.Enabled = True
                lblLoopAOffset.Text = "High Byte (Offset)"
                lblLoopAVidCode.Text = "Low Byte (VID Code)"
                lblLoopAVout.Text = "Vout = "

                ' A VID code of 0 shows "0" whatever the offset holds.
                If nudLoopAVidCode.Value = 0 Then
                    txtLoopAVout.Text = "0"
                Else
                    ' The offset byte is read as two's complement: 127 stays +127, 128 becomes
                    ' -128, and 200 becomes -56.
                    If nudLoopAOffset.Value > 127 Then
                        LoopAVidTableOffsetResult = CSng(nudLoopAOffset.Value - 256) * LoopAVidTableStepSize
                    Else
                        LoopAVidTableOffsetResult = CSng(nudLoopAOffset.Value) * LoopAVidTableStepSize
                    End If

                    ' A table value outside 0 to 3 matches no Case, so the Vout box keeps the text
                    ' from the previous refresh.
                    Select Case LoopAVidTable
                        Case 0
                            '0.49 is because of SVI1 spec 1.6 Offset voltage is added from 0.49V-1.3V
                            txtLoopAVout.Text = Format(LoopAVidTableOffsetResult + 0.49 + CSng(nudLoopAVidCode.Value) * LoopAVidTableStepSize, "0.000")
                        Case 1
                            txtLoopAVout.Text = Format(LoopAVidTableOffsetResult + 0.245 + CSng(nudLoopAVidCode.Value) * LoopAVidTableStepSize, "0.000")
                        Case 2
                            ' With SVI2 on and PWM VID off, table 2 counts down from 248. Code 8
                            ' gives 240 × 0.00625 = 1.500, plus the offset.
                            If SVI2_ENABLED = 1 And PWM_VID_ENABLED = 0 Then
                                txtLoopAVout.Text = Format(LoopAVidTableOffsetResult + CSng(248 - nudLoopAVidCode.Value) * LoopAVidTableStepSize, "0.000")
                            Else
                                txtLoopAVout.Text = Format(LoopAVidTableOffsetResult + CSng(nudLoopAVidCode.Value) * LoopAVidTableStepSize, "0.000")
                            End If
                        Case 3
                            txtLoopAVout.Text = Format(LoopAVidTableOffsetResult + 0.19 + CSng(nudLoopAVidCode.Value) * LoopAVidTableStepSize, "0.000")
                    End Select
                End If
            Else
                ' For any nonzero manual VID type, the offset field stays loaded but disabled. The
                ' box then shows only the signed offset times the step: offset 255 on table 1
                ' shows "-0.005".
                lblLoopAOffset.Enabled = False
                nudLoopAOffset.Enabled = False

                lblLoopAOffset.Text = "High Byte"
                lblLoopAVidCode.Text = "Low Byte (Offset)"
                lblLoopAVout.Text = "Offset"

                If nudLoopAOffset.Value > 127 Then
                    LoopAVidTableOffsetResult = CSng(nudLoopAOffset.Value - 256) * LoopAVidTableStepSize
                Else
                    LoopAVidTableOffsetResult = CSng(nudLoopAOffset.Value) * LoopAVidTableStepSize
                End If
                txtLoopAVout.Text = Format(LoopAVidTableOffsetResult, "0.000")
            End If

            '---Loop B Output Voltage Control---
            'LPX_Manual_Vid_Type 0:Offset,VidCode,FSW=1000KHz/1.9MHz,1.9MHz
            '                    1:VidCode(8bits),0,FSW=1000KHz/1.9MHz,500kHz
            '                    1:Vcore=00 is invalid(should be modified to 0V)
            '                      Vcore value==>typical control(default),1A/uS,4A/uS

            '---V Out calculation---

            Dim LoopBVidTableStepSize As Single
            ' Loop B repeats the Loop A step-size and Vout calculation, using its own LP1
            ' registers.
            Dim LoopBVidTableOffsetResult As Single
            Select Case LoopBVidTable
                Case 1
                    LoopBVidTableStepSize = 0.005
                Case 2
                    LoopBVidTableStepSize = 0.00625
                Case Else
                    LoopBVidTableStepSize = 0.01
            End Select

            If LoopBManualVidType = 0 Then
                lblLoopBOffset.Enabled = True
                nudLoopBOffset.Enabled = True
                lblLoopBOffset.Text = "High Byte (Offset)"
                lblLoopBVidCode.Text = "Low Byte (VID Code)"
                lblLoopBVout.Text = "Vout = "
                If nudLoopBVidCode.Value = 0 Then
                    txtLoopBVout.Text = "0"
                Else
                    If nudLoopBOffset.Value > 127 Then
                        LoopBVidTableOffsetResult = CSng(nudLoopBOffset.Value - 256) * LoopBVidTableStepSize
                    Else
                        LoopBVidTableOffsetResult = CSng(nudLoopBOffset.Value) * LoopBVidTableStepSize
                    End If
                    Select Case LoopBVidTable
                        Case 0
                            txtLoopBVout.Text = Format(LoopBVidTableOffsetResult + 0.49 + CSng(nudLoopBVidCode.Value) * LoopBVidTableStepSize, "0.000")
                        Case 1
                            txtLoopBVout.Text = Format(LoopBVidTableOffsetResult + 0.245 + CSng(nudLoopBVidCode.Value) * LoopBVidTableStepSize, "0.000")
                        Case 2
                            If SVI2_ENABLED = 1 And PWM_VID_ENABLED = 0 Then
                                ' Same count-down from 248 as Loop A, using Loop B's code and
                                ' step.
                                txtLoopBVout.Text = Format(LoopBVidTableOffsetResult + CSng(248 - nudLoopBVidCode.Value) * LoopBVidTableStepSize, "0.000")
                            Else
                                txtLoopBVout.Text = Format(LoopBVidTableOffsetResult + CSng(nudLoopBVidCode.Value) * LoopBVidTableStepSize, "0.000")
                            End If
                        Case 3
                            txtLoopBVout.Text = Format(LoopBVidTableOffsetResult + 0.19 + CSng(nudLoopBVidCode.Value) * LoopBVidTableStepSize, "0.000")
                    End Select
                End If
            Else
                lblLoopBOffset.Enabled = False
                nudLoopBOffset.Enabled = False
                lblLoopBOffset.Text = "High Byte"
                lblLoopBVidCode.Text = "Low Byte (Offset)"
                lblLoopBVout.Text = "Offset"
                ' As with Loop A, the offset value 128 through 255 counts as negative before
                ' scaling.
                If nudLoopBOffset.Value > 127 Then
                    LoopBVidTableOffsetResult = CSng(nudLoopBOffset.Value - 256) * LoopBVidTableStepSize
                Else
                    LoopBVidTableOffsetResult = CSng(nudLoopBOffset.Value) * LoopBVidTableStepSize
                End If
                txtLoopBVout.Text = Format(LoopBVidTableOffsetResult, "0.000")
            End If

            '---Populate and validate OCP numeric up/downs. Note, the peak-peak OCP needs special care---
            '---Inst_Ocp_thr_cg = int(1023/ Nph) with max of 255

            '---Loop A---
            Dim LoopANpolar As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_NPH_MAX)
            ' The instantaneous limit is floor(1023 / Nph), capped at 255. Nph 6 gives 170, and
            ' Nph 2 gives 511, which is capped to 255. A zero Nph keeps 255 and skips the
            ' division.
            Dim LoopAOcpINsteradMax As Integer = 255
            If LoopANpolar <> 0 Then
                LoopAOcpINsteradMax = CInt(Math.Floor(1023 / LoopANpolar))
            End If

            If LoopAOcpINsteradMax < 255 Then
                ' Maximum is set before the value is loaded, so the new limit applies to the
                ' register value written next.
                nudLoopAInstOcpThr.Maximum = LoopAOcpINsteradMax
            Else
                nudLoopAInstOcpThr.Maximum = 255
            End If

            ' The instantaneous value is loaded before the other two thresholds because both their
            ' Minimums and their values are derived from it.
            SetWarning(nudLoopAInstOcpThr, SetValue(nudLoopAInstOcpThr, CSng(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_OCP_IPH_FSW_PS0_AUTO))))

            ' Minimum is Inst-30, floored at 0. Inst 100 gives 70, and Inst 20 gives 0.
            nudLoopAAvgOcpThr.Minimum = Math.Max(0, nudLoopAInstOcpThr.Value - 30)   'enforce relationship between average and instantaneous thresholds
            nudLoopAOcWarningThr.Minimum = Math.Max(0, nudLoopAInstOcpThr.Value - 30)   'enforce relationship between warning and instantaneous thresholds

            ' The average threshold is Inst minus twice the delta register. Inst 100 with delta 10
            ' gives 80. Any delta above 15 gives less than the Minimum just set, and that value is
            ' still passed to SetValue unchanged.
            SetWarning(nudLoopAAvgOcpThr, SetValue(nudLoopAAvgOcpThr, CSng(nudLoopAInstOcpThr.Value - GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_OCP_IPH_AVG_DELTA_PS0_AUTO) * 2)))

            ' The warning threshold is derived the same way from its own delta register.
            SetWarning(nudLoopAOcWarningThr, SetValue(nudLoopAOcWarningThr, CSng(nudLoopAInstOcpThr.Value - GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_OCP_IPH_WARN_DELTA_PS0_AUTO) * 2)))

            ' The window is checked only after all three Loop A thresholds hold their new values.
            Call CheckLoopAOcpSettingError()


            '---Loop B---
            Dim LoopBNpolar As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX)

            ' Loop B uses the same floor(1023 / Nph) limit with the 255 cap, taking Nph from
            ' LP1_NPH_MAX.
            Dim LoopBOcpINsteradMax As Integer = 255
            If LoopBNpolar <> 0 Then
                LoopBOcpINsteradMax = CInt(Math.Floor(1023 / LoopBNpolar))
            End If

            If LoopBOcpINsteradMax < 255 Then
                nudLoopBInstOcpThr.Maximum = LoopBOcpINsteradMax
            Else
                nudLoopBInstOcpThr.Maximum = 255
            End If

            SetWarning(nudLoopBInstOcpThr, SetValue(nudLoopBInstOcpThr, CSng(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_OCP_IPH_FSW_PS0_AUTO))))

            ' These minimums hold the Loop B average and warning thresholds to at most 30 below
            ' the Loop B instantaneous value just loaded.
            nudLoopBAvgOcpThr.Minimum = Math.Max(0, nudLoopBInstOcpThr.Value - 30)   'enforce relationship between average and instantaneous thresholds
            nudLoopBOcWarningThr.Minimum = Math.Max(0, nudLoopBInstOcpThr.Value - 30)   'enforce relationship between warning and instantaneous thresholds

            ' Loop B average and warning thresholds are Inst minus twice their delta registers,
            ' the same as Loop A.
            SetWarning(nudLoopBAvgOcpThr, SetValue(nudLoopBAvgOcpThr, CSng(nudLoopBInstOcpThr.Value - GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_OCP_IPH_AVG_DELTA_PS0_AUTO) * 2)))

            SetWarning(nudLoopBOcWarningThr, SetValue(nudLoopBOcWarningThr, CSng(nudLoopBInstOcpThr.Value - GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_OCP_IPH_WARN_DELTA_PS0_AUTO) * 2)))

            Call CheckLoopBOcpSettingError()

            ' The per-control overload is called for each direct child of each tab page now in the
            ' collection. When the Loop B tab has been removed above, its controls are not
            ' visited.
            For Each TP As TabPage In tbcTopLevel.TabPages
                For Each ctl As Control In TP.Controls
                    Call RefreshForm(ctl)
                Next
            Next
            btnWrite.Text = "Write to device"
            SetError(btnRefresh, "")
        Catch ex As Exception
            SetError(btnRefresh, ex.Message)
        End Try
    End Sub
End Class
