' Shows and edits the power-limit (Psys) settings of the SVID device form, and refreshes the whole
' form for the selected device. RefreshPsys reads the threshold, counter and debounce registers of
' the selected group and device. It scales each raw value by its register's Delta and Offset,
' loads it into a numeric control and derives display text from it. nudPsys_ValueChanged
' recomputes that text when the user edits a control, but only after FormLoaded is set. Both
' compute the full-scale Psys value in the same way, so a change to that formula must be made in
' both places. RefreshForm copies the selected indices from GlobalVariables, and every
' GetRegisterValue call here reads with those indices.
Partial Public Class SequoiaSVID
    Inherits System.Windows.Forms.Form

    Private Sub nudPsys_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles nudPsysCritical.ValueChanged, nudPsysWarning1.ValueChanged, nudPsysWarning2.ValueChanged, _
            nudPsysDeassertion.ValueChanged, nudPsysAssertion.ValueChanged
        ' The full-scale value is recomputed from the registers on every edit, so a threshold's
        ' text always follows the current source selection and register contents.
        Dim psysHC, VinVal, Vinh, PinVal, PinVal2 As Integer
        Dim PsysMax As Single

        psysHC = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_HC_ACTIVE)
        VinVal = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.VIN_FULLSCALE_L)
        Vinh = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.VIN_FULLSCALE_H)
        PinVal = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.PIN_MAX)
        PinVal2 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.PIN_MAX_ADD)

        ' Source 0 scales a 16-bit input-voltage full scale by 0.01. For example, high byte 1 and
        ' low byte 244 give (256+244)*0.01 = 5. Any other source uses the PIN_MAX register
        ' doubled, plus four times PIN_MAX_ADD when the HC mode is active. For example, 100 and 10
        ' give 200+40 = 240.
        If (cboPsysSource.SelectedIndex = 0) Then
            PsysMax = CSng(((Vinh * 256) + VinVal) * 0.01)
        Else
            If (psysHC = 1) Then
                PsysMax = (PinVal * 2) + (PinVal2 * 4)
            Else
                PsysMax = PinVal * 2
            End If
        End If

        ' This skips the update while the form is still loading, when the controls raise
        ' ValueChanged as their initial values are set.
        If (FormLoaded) Then
            Select Case DirectCast(sender, NumericUpDown).Name
                Case nudPsysCritical.Name
                    ' Thresholds are fractions of 255 of the full scale. For example, 128 with a
                    ' full scale of 240 gives 128/255*240 = 120.47, which is shown as "120".
                    txtPsysCritical.Text = Format(CSng(nudPsysCritical.Value / 255) * PsysMax, "0")
                Case nudPsysWarning1.Name
                    txtPsysWarning1.Text = Format(CSng(nudPsysWarning1.Value / 255) * PsysMax, "0")
                Case nudPsysWarning2.Name
                    txtPsysWarning2.Text = Format(CSng(nudPsysWarning2.Value / 255) * PsysMax, "0")
                Case nudPsysAssertion.Name
                    ' The 8-bit value is split into two 4-bit fields. The first four characters of
                    ' the binary string are the exponent and the last four are the mantissa, and
                    ' the time is 2*Mant*2^EXP. For example, exponent 3 and mantissa 5 give 2*5*8
                    ' = 80.
                    Dim binval As String = Int2Bin(CInt(nudPsysAssertion.Value), 8)
                    Dim EXP As Integer = Bin2Int(binval.Substring(0, 4), False)
                    Dim Mant As Integer = Bin2Int(binval.Substring(4, 4), False)
                    txtPsysAssertion.Text = Format(2 * (Mant * (2 ^ EXP)), "0")
                Case nudPsysDeassertion.Name
                    Dim binval As String = Int2Bin(CInt(nudPsysDeassertion.Value), 8)
                    Dim EXP As Integer = Bin2Int(binval.Substring(0, 4), False)
                    Dim Mant As Integer = Bin2Int(binval.Substring(4, 4), False)
                    txtPsysDeassertion.Text = Format(2 * (Mant * (2 ^ EXP)), "0")
            End Select
            ' The asterisk marks the form as having changes that have not yet been written to the
            ' device.
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub chkPsysEnableWrite_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPsysEnableWrite.CheckedChanged
        ' The panel of Psys controls is editable only while this box is checked.
        If (chkPsysEnableWrite.Checked) Then
            pnlPsys.Enabled = True
        Else
            pnlPsys.Enabled = False
        End If
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub RefreshPsys()
        Dim psysHC, VinVal, Vinh, PinVal, PinVal2, EXP, Mant As Integer
        Dim PsysMax As Single
        psysHC = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_HC_ACTIVE)
        VinVal = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.VIN_FULLSCALE_L)
        Vinh = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.VIN_FULLSCALE_H)
        PinVal = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.PIN_MAX)
        PinVal2 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.PIN_MAX_ADD)


        ' This is the same full-scale computation as in nudPsys_ValueChanged. The text shown at
        ' refresh and the text shown after an edit agree only while the two copies match.
        If (cboPsysSource.SelectedIndex = 0) Then
            PsysMax = CSng(((Vinh * 256) + VinVal) * 0.01)
        Else
            If (psysHC = 1) Then
                PsysMax = (PinVal * 2) + (PinVal2 * 4)
            Else
                PsysMax = PinVal * 2
            End If
        End If

        Dim PsysCR As RegisterClass = SequoiaRegisterModule.Sequoia.LP3_PSYS_CR_LVL_H
        ' Each raw register value is converted as raw*Delta+Offset before it is loaded into its
        ' control. The displayed text is then derived from the control's Value, not from val, so
        ' it reflects what the control actually holds after SetValue.
        Dim val As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, PsysCR) * PsysCR.Delta + PsysCR.Offset
        SetWarning(nudPsysCritical, SetValue(nudPsysCritical, val))

        txtPsysCritical.Text = Format(CSng(nudPsysCritical.Value / 255) * PsysMax, "0")

        Dim PsysW1 As RegisterClass = SequoiaRegisterModule.Sequoia.LP3_PSYS_W1_LVL_H
        val = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, PsysW1) * PsysW1.Delta + PsysW1.Offset
        SetWarning(txtPsysWarning1, SetValue(nudPsysWarning1, val))

        txtPsysWarning1.Text = Format(CSng(nudPsysWarning1.Value / 255) * PsysMax, "0")

        Dim PsysW2 As RegisterClass = SequoiaRegisterModule.Sequoia.LP3_PSYS_W2_LVL_H
        val = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, PsysW2) * PsysW2.Delta + PsysW2.Offset
        SetWarning(txtPsysWarning2, SetValue(nudPsysWarning2, val))

        txtPsysWarning2.Text = Format(CSng(nudPsysWarning2.Value / 255) * PsysMax, "0")

        Dim P1 As RegisterClass = SequoiaRegisterModule.Sequoia.LP3_PSYS_WARN1_CNT
        val = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, P1) * P1.Delta + P1.Offset
        SetWarning(nudPsysCounter1, SetValue(nudPsysCounter1, val))
        Dim binval As String = Int2Bin(CInt(nudPsysCounter1.Value), 8)
        EXP = Bin2Int(binval.Substring(0, 4), False)
        Mant = Bin2Int(binval.Substring(4, 4), False)
        ' The warning counters add half a step to the debounce formula: 2*(Mant*2^EXP +
        ' 2^(EXP-1)). For example, exponent 3 and mantissa 5 give 2*(40+4) = 88. With exponent 0
        ' the result is 2*Mant+1.
        txtPsysCounter1.Text = CStr(2 * (Mant * (2 ^ EXP) + (2 ^ (EXP - 1))))

        Dim P2 As RegisterClass = SequoiaRegisterModule.Sequoia.LP3_PSYS_WARN2_CNT
        val = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, P2) * P2.Delta + P2.Offset
        SetWarning(nudPsysCounter2, SetValue(nudPsysCounter2, val))

        binval = Int2Bin(CInt(nudPsysCounter2.Value), 8)
        EXP = Bin2Int(binval.Substring(0, 4), False)
        Mant = Bin2Int(binval.Substring(4, 4), False)
        txtPsysCounter2.Text = CStr(2 * (Mant * (2 ^ EXP) + (2 ^ (EXP - 1))))

        Dim MAX_set As RegisterClass = SequoiaRegisterModule.Sequoia.LP3_PSYSC_DBC_SET
        val = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MAX_set) * MAX_set.Delta + MAX_set.Offset
        SetWarning(nudPsysAssertion, SetValue(nudPsysAssertion, val))

        ' Assertion and deassertion use the same nibble formula as the edit handler, without the
        ' half step. CStr is used here instead of Format.
        binval = Int2Bin(CInt(nudPsysAssertion.Value), 8)
        EXP = Bin2Int(binval.Substring(0, 4), False)
        Mant = Bin2Int(binval.Substring(4, 4), False)
        txtPsysAssertion.Text = CStr(2 * (Mant * (2 ^ EXP)))

        Dim MAX_clr As RegisterClass = SequoiaRegisterModule.Sequoia.LP3_PSYSC_DBC_CLR
        val = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MAX_clr) * MAX_clr.Delta + MAX_clr.Offset
        SetWarning(nudPsysDeassertion, SetValue(nudPsysDeassertion, val))

        binval = Int2Bin(CInt(nudPsysDeassertion.Value), 8)
        EXP = Bin2Int(binval.Substring(0, 4), False)
        Mant = Bin2Int(binval.Substring(4, 4), False)
        txtPsysDeassertion.Text = CStr(2 * (Mant * (2 ^ EXP)))

    End Sub

    Private Sub RefreshForm()

        ' The form keeps its own copy of the selection, and every GetRegisterValue call in this
        ' class uses it, so the copy must be taken before any register is read.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' In 8-bit address mode the title shows the stored address doubled. For example, 0x40 is
        ' shown as 0x80. PadLeft keeps at least two hex digits.
        If GlobalVariables.Use8BitAddress Then
            Text = "Intel SVID - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
        Else
            Text = "Intel SVID - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
        End If

        ' The two loop tabs are taken out on each refresh, so the loop below never visits their
        ' controls. Their numeric values are still read further down to build the totals.
        tbcTopLevel.TabPages.Remove(tabLoopA)
        tbcTopLevel.TabPages.Remove(tabLoopB)


        Dim LPZ_HC_present As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_HC_SUPPORT)
        If LPZ_HC_present = 1 Then
            pnlLoopAEmulatorHC.Visible = True
        Else
            pnlLoopAEmulatorHC.Visible = False
        End If

        ' The power-state and Pin-alert controls are usable only when emulation through I2C is on.
        ' The additional alert field also needs HC support.
        If chkEnableSVIDEmulatorThroughI2C.Checked Then
            cboPowerState.Enabled = True
            nudPinAlert.Enabled = True
            If LPZ_HC_present = 0 Then
                nudPinAlertAdd.Enabled = False
            Else
                nudPinAlertAdd.Enabled = True
            End If
            RefreshPowerState()
        Else
            cboPowerState.Enabled = False
            nudPinAlert.Enabled = False
            nudPinAlertAdd.Enabled = False
            ' The error markers are cleared so that stale validation errors do not remain on
            ' controls that are now disabled.
            SetError(cboPowerState, "")
            SetError(nudPinAlert, "")
        End If

        ' Only the direct children of each tab page are refreshed, and only those that are enabled
        ' or listed in lstAlwaysUpdate.
        For Each tb As TabPage In tbcTopLevel.TabPages
            For Each C As Control In tb.Controls
                If C.Enabled Or lstAlwaysUpdate.Contains(C) Then
                    RefreshForm(C)
                End If
            Next
        Next

        ' When HC support is present, each "actual" value is the base plus its additional part.
        ' For example, a Pin max of 100 plus an add of 20 shows 120. Without HC support the
        ' additional parts are ignored.
        If LPZ_HC_present = 0 Then
            txtLoopAI2CActualPinAlert.Text = nudLoopAI2CPinAlert.Value.ToString
            txtLoopAActualIccMax.Text = nudLoopAICCMax.Value.ToString
            txtLoopAActualPinMax.Text = nudLoopAPinMax.Value.ToString
            txtActualPinAlert.Text = nudPinAlert.Value.ToString
        Else
            txtLoopAI2CActualPinAlert.Text = (nudLoopAI2CPinAlert.Value + nudLoopAI2CPinAlertAdd.Value).ToString
            txtLoopAActualIccMax.Text = (nudLoopAICCMax.Value + nudLoopAIccMaxAdd.Value).ToString
            txtLoopAActualPinMax.Text = (nudLoopAPinMax.Value + nudLoopAPinMaxAdd.Value).ToString
            txtActualPinAlert.Text = (nudPinAlert.Value + nudPinAlertAdd.Value).ToString
        End If
        txtPinMaxAdd.Text = nudLoopAPinMaxAdd.Value.ToString
        txtActualMaxPin.Text = txtLoopAActualPinMax.Text
    End Sub

End Class
