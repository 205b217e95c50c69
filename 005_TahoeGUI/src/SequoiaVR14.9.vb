' Mirrors a selected device's register values onto a VR14 configuration form. RefreshForm reads
' from the device chosen by the global group and device indices. It maps combinations of register
' bits to combo-box choices for two loops and the PSYS source, and scales the IccInMax and PinMax
' spin boxes by their scale registers. It then shows or hides the Loop B tab by that loop's
' maximum phase count and refreshes the controls on every tab. CopyLoopAtoLoopB carries Loop A's
' chosen settings into Loop B's text fields.
Imports TahoeGUI.SequoiaRegisterModule
Imports TahoeGUI.TahoeRegisterModule
Imports TahoeGUI.UsbCommandModule
Imports TahoeGUI.UtilityModule
Imports TahoeGUI.ConfigModule

Partial Public Class SequoiaVR14
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing when the selected device index is -1. Any exception raised inside is swallowed,
    ''' so a failure part-way leaves the remaining controls unrefreshed and shows no error.
    ''' </summary>
    Private Sub RefreshForm()

        ' The global selection is copied first because every GetRegisterValue call below reads
        ' with these two indices.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        Try

            If SelectedDeviceIndex <> -1 Then

                ' In 8-bit mode the stored address is doubled (shifted left one bit), so a stored
                ' 0x30 is shown as "0x60". PadLeft keeps two hex digits, so 0x5 is shown as
                ' "0x05".
                If Use8BitAddress = True Then
                    Me.Text = "Intel VR14 - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
                Else
                    Me.Text = "Intel VR14 - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
                End If

                Dim VR14ENA_LP0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VR14_ENABLE)
                Dim HI_PREC_EN_LP0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_HI_PRECISION_EN)
                Dim HC_SUPPORT_LP0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_HC_SUPPORT)
                Dim VR_RDY_MODE_SEL_LP0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.VR_RDY_MODE_SEL)
                Dim PD_IGNORE_PS As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PD_IGNORE_PS)

                ' Each of the four SVID modes is one exact combination of the five bits. For
                ' example, enable 1, high precision 1, HC 0, ready mode 0 and ignore-PS 1 selects
                ' item 0. Any other combination clears the selection and flags an error on the
                ' parent container.
                If VR14ENA_LP0 = 1 And HI_PREC_EN_LP0 = 1 And HC_SUPPORT_LP0 = 0 And VR_RDY_MODE_SEL_LP0 = 0 And PD_IGNORE_PS = 1 Then
                    cboLoopASvidSupport.SelectedIndex = 0
                ElseIf VR14ENA_LP0 = 0 And HI_PREC_EN_LP0 = 1 And HC_SUPPORT_LP0 = 1 And VR_RDY_MODE_SEL_LP0 = 0 And PD_IGNORE_PS = 1 Then
                    cboLoopASvidSupport.SelectedIndex = 1
                ElseIf VR14ENA_LP0 = 0 And HI_PREC_EN_LP0 = 1 And HC_SUPPORT_LP0 = 0 And VR_RDY_MODE_SEL_LP0 = 0 And PD_IGNORE_PS = 1 Then
                    cboLoopASvidSupport.SelectedIndex = 2
                ElseIf VR14ENA_LP0 = 0 And HI_PREC_EN_LP0 = 1 And HC_SUPPORT_LP0 = 0 And VR_RDY_MODE_SEL_LP0 = 1 And PD_IGNORE_PS = 0 Then
                    cboLoopASvidSupport.SelectedIndex = 3
                Else
                    cboLoopASvidSupport.SelectedIndex = -1
                    SetError(cboLoopASvidSupport.Parent, "Select a valid item")
                End If

                Table_60_21()

                Dim VR14ENA_LP1 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VR14_ENABLE)
                Dim HI_PREC_EN_LP1 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_HI_PRECISION_EN)
                Dim HC_SUPPORT_LP1 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_HC_SUPPORT)

                ' Loop B uses its own enable, precision and HC bits. It tests them together with
                ' the ready-mode value and the PD_IGNORE_PS value already read for Loop A.
                If VR14ENA_LP1 = 1 And HI_PREC_EN_LP1 = 1 And HC_SUPPORT_LP1 = 0 And VR_RDY_MODE_SEL_LP0 = 0 And PD_IGNORE_PS = 1 Then
                    cboLoopBSvidSupport.SelectedIndex = 0
                ElseIf VR14ENA_LP1 = 0 And HI_PREC_EN_LP1 = 1 And HC_SUPPORT_LP1 = 1 And VR_RDY_MODE_SEL_LP0 = 0 And PD_IGNORE_PS = 1 Then
                    cboLoopBSvidSupport.SelectedIndex = 1
                ElseIf VR14ENA_LP1 = 0 And HI_PREC_EN_LP1 = 1 And HC_SUPPORT_LP1 = 0 And VR_RDY_MODE_SEL_LP0 = 0 And PD_IGNORE_PS = 1 Then
                    cboLoopBSvidSupport.SelectedIndex = 2
                ElseIf VR14ENA_LP1 = 0 And HI_PREC_EN_LP1 = 1 And HC_SUPPORT_LP1 = 0 And VR_RDY_MODE_SEL_LP0 = 1 And PD_IGNORE_PS = 0 Then
                    cboLoopBSvidSupport.SelectedIndex = 3
                Else
                    cboLoopBSvidSupport.SelectedIndex = -1
                    SetError(cboLoopBSvidSupport.Parent, "Select a valid item")
                End If

                Table_60_1_21()

                Dim loop_b_phase As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX)

                ' A Loop B maximum phase count of zero hides its tab. The page-count checks (4
                ' pages with Loop B, 3 without) ensure the tab is removed or reinserted at index 1
                ' only once, so repeated refreshes neither duplicate nor drop the page.
                If loop_b_phase = 0 Then
                    If tbcTopLevel.TabPages.Count = 4 Then
                        'remove loop b
                        tbcTopLevel.TabPages.Remove(tabLoopB)
                        lblLoopBAddressBase.Enabled = False
                        cboLoopBAddressBase.Enabled = False
                        ' Clears any error left on the address base control once it is disabled
                        ' along with the hidden loop.
                        SetError(cboLoopBAddressBase.Parent, "")
                    End If
                Else
                    If tbcTopLevel.TabPages.Count = 3 Then
                        tbcTopLevel.TabPages.Insert(1, tabLoopB)
                        lblLoopBAddressBase.Enabled = True
                        cboLoopBAddressBase.Enabled = True
                    End If
                End If

                RefreshForm_LoopAWorkPoint()
                RefreshForm_LoopBWorkPoint()
                RefreshForm_LoopAI2CWorkPoint()
                RefreshForm_LoopBI2CWorkPoint()

                ' Substring(6, 2) keeps only the last two of the eight characters produced by
                ' Int2Bin, so only that part of the scale register chooses the case below.
                Dim IccInMaxScale As Integer = Bin2Int(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ICCIN_MAX_SCALE), 8).Substring(6, 2), False)
                Dim ICCINMAX As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ICC_IN_MAX)

                ' Scales 1 and 2 multiply the raw count by 2 and 4 and widen the maximum to match
                ' (255*2=510, 255*4=1020). For example, raw 100 at scale 2 shows 400 with a step
                ' of 4. Any other scale shows the raw value with a step of 1, up to 255.
                Select Case IccInMaxScale
                    Case 1
                        nudPsysIccInMax.Increment = 2
                        nudPsysIccInMax.Maximum = 510
                        SetValue(nudPsysIccInMax, ICCINMAX * 2)
                        txtBoxIccInMaxResolution.Text = "2"
                    Case 2
                        nudPsysIccInMax.Increment = 4
                        nudPsysIccInMax.Maximum = 1020
                        SetValue(nudPsysIccInMax, ICCINMAX * 4)
                        txtBoxIccInMaxResolution.Text = "4"
                    Case Else
                        nudPsysIccInMax.Increment = 1
                        nudPsysIccInMax.Maximum = 255
                        SetValue(nudPsysIccInMax, ICCINMAX)
                        txtBoxIccInMaxResolution.Text = "1"
                End Select

                ' pin_max resolution
                Dim PIN_MAX As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_MAX)
                Dim PIN_MAX_SCALE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_MAX_SCALE)
                ' Here the scale register is shown directly as the resolution and acts as the
                ' multiplier itself.
                txtBoxPwrInMaxRes.Text = PIN_MAX_SCALE.ToString

                ' Scale 16 is handled exactly like 8. For example, raw 50 at scale 4 shows 200.
                ' Any scale not listed leaves the spin box and its text as the previous refresh
                ' set them.
                Select Case PIN_MAX_SCALE
                    Case 2
                        nudPsysMaxPin.Increment = 2
                        nudPsysMaxPin.Maximum = 510
                        SetValue(nudPsysMaxPin, PIN_MAX * 2)
                        txtPsysMaxPin.Text = CStr(PIN_MAX * 2)
                    Case 4
                        nudPsysMaxPin.Increment = 4
                        nudPsysMaxPin.Maximum = 1020
                        SetValue(nudPsysMaxPin, PIN_MAX * 4)
                        txtPsysMaxPin.Text = CStr(PIN_MAX * 4)
                    Case 8, 16   ' same as case 8, so can reply on collapsing he previous case.
                        nudPsysMaxPin.Increment = 8
                        nudPsysMaxPin.Maximum = 2040
                        SetValue(nudPsysMaxPin, PIN_MAX * 8)
                        txtPsysMaxPin.Text = CStr(PIN_MAX * 8)
                End Select

                ' Determine PSYS source
                Dim LP3_PSYS_2P0_SRC_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_2P0_SRC_SEL)
                Dim LP3_VR14ENA As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_VR14_ENABLE)
                Dim LP3_PSYS_INPUT_IS_ISYS As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_INPUT_IS_ISYS)
                Dim PSYS_ENABLE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_ENABLE)

                ' Source select 1 and 3, each with ISYS input and PSYS enabled, map to items 0 and
                ' 1. PSYS disabled maps to item 2 whatever the other bits are. Every other
                ' combination is flagged as invalid.
                If LP3_PSYS_2P0_SRC_SEL = 1 And LP3_PSYS_INPUT_IS_ISYS = 1 And PSYS_ENABLE = 1 Then
                    cboPsysSource.SelectedIndex = 0
                ElseIf LP3_PSYS_2P0_SRC_SEL = 3 And LP3_PSYS_INPUT_IS_ISYS = 1 And PSYS_ENABLE = 1 Then
                    cboPsysSource.SelectedIndex = 1
                ElseIf PSYS_ENABLE = 0 Then
                    cboPsysSource.SelectedIndex = 2
                Else
                    cboPsysSource.SelectedIndex = -1
                    SetError(cboPsysSource.Parent, "Select a valid item")
                End If

                ' A control is passed to the per-control RefreshForm overload only when it is
                ' enabled or listed in lstAlwaysUpdate. Because Loop B's tab may have been removed
                ' above, its controls are skipped in that case.
                For Each tabLoop As TabPage In tbcTopLevel.TabPages
                    For Each ctl As Control In tabLoop.Controls
                        If (ctl.Enabled Or lstAlwaysUpdate.Contains(ctl)) Then
                            RefreshForm(ctl)
                        End If
                    Next
                Next

                ' Loop B's IccMax alert text mirrors Loop A's selected item. With no selection, it
                ' keeps its previous text.
                If cboLoopAIccMaxAlert.SelectedIndex <> -1 Then
                    txtLoopBIccMaxAlert.Text = cboLoopAIccMaxAlert.SelectedItem.ToString
                End If

                RefreshPsys()

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Each Loop A combo is copied as text only when it has a selection, so an unselected combo
    ''' leaves the matching Loop B text unchanged. The checkbox and the two text fields are always
    ''' copied.
    ''' </summary>
    Private Sub CopyLoopAtoLoopB()

        If cboLoopAVidDacHigh.SelectedIndex <> -1 Then
            txtLoopBVidDacHigh.Text = cboLoopAVidDacHigh.SelectedItem.ToString
        End If
        If cboLoopAAlertAtVboot.SelectedIndex <> -1 Then
            txtLoopBAlertAtVboot.Text = cboLoopAAlertAtVboot.SelectedItem.ToString
        End If
        If cboLoopAPs4VrReady.SelectedIndex <> -1 Then
            txtLoopBPs4VrReady.Text = cboLoopAPs4VrReady.SelectedItem.ToString
        End If
        chkLoopBTestVbootEnable.Checked = chkLoopATestVbootEnable.Checked
        If cboLoopAIccMaxAlert.SelectedIndex <> -1 Then
            txtLoopBIccMaxAlert.Text = cboLoopAIccMaxAlert.SelectedItem.ToString
        End If
        txtLoopBPinMaxResolution.Text = txtLoopAPinMaxResolution.Text
        txtLoopBProductID.Text = txtLoopAProductID.Text

    End Sub


End Class
