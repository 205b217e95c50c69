' Drives a settings form that shows and edits a device's register values. Combo-box and spinner
' events recompute the read-only text fields derived from them and add an asterisk to the write
' button's caption to flag unsaved edits. Action_6_4 rebuilds a 16-row address table from the
' address-setting and loop-base selections. RefreshForm and RefreshPsys read stored values through
' GetRegisterValue for the selected group and device and push them into the controls. The Psys
' scale is computed the same way on refresh and on each Psys edit, and most handlers do nothing
' until FormLoaded is set, so filling the form during load does not flag edits.
Imports TahoeGUI.GlobalVariables
Imports TahoeGUI.SierraRegisterModule

Partial Public Class SierraSVID
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the address table whenever the address setting changes. Index 0 hides the grid and
    ''' any other index shows it, and the write button is flagged in every case once the form is
    ''' loaded.
    ''' </summary>
    Private Sub cboSVIDAddressSetting_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSVIDAddressSetting.SelectedIndexChanged
        Dim o1 As ComboBox
        Dim sErrstring As String = ""

        If FormLoaded Then
            o1 = CType(sender, ComboBox)
            ' An index of -1 means nothing is selected, so only the error is shown and the table
            ' is left as it was.
            If o1.SelectedIndex = -1 Then
                sErrstring = "Select a valid item"
            Else
                Action_6_4()
                sErrstring = ""
            End If

            If (o1.SelectedIndex = 0) Then
                dgvSvidAddress.Visible = False
            Else
                dgvSvidAddress.Visible = True
            End If

            ' On a valid selection the empty message is passed, so the control carries no error
            ' text.
            SetError(o1, sErrstring)
            btnWrite.Text = "Write to device*"
        End If
    End Sub


    ''' <summary>
    ''' Fills one row per VR13 resistor label (16 rows, matching the 16 entries of sVR13Value).
    ''' Columns 1 and 2 hold the loop A and loop B address for that row, computed from the
    ''' address-setting index and the loop's base index.
    ''' </summary>
    Private Sub Action_6_4()
        Dim nObetRow As Integer
        ' All three tables are indexed by cboSVIDAddressSetting.SelectedIndex, 0 to 12. Entry 0 is
        ' never used because index 0 falls through to the blank branch. nAddressLength is only
        ' read for indexes 1 to 6, since integer Mod by its zero entries at 7 to 12 would throw.
        Dim nAddressOfset() As Integer = {0, 1, 1, 2, 1, 1, 2, 1, 2, 4, 1, 2, 4}
        Dim nAddressLength() As Integer = {0, 2, 4, 4, 2, 4, 4, 0, 0, 0, 0, 0, 0}
        Dim nIncrementFactor() As Integer = {0, 1, 1, 1, 2, 2, 2, 1, 1, 1, 2, 2, 2}
        Dim objDataGridViewRow As DataGridViewRow
        Dim rowIndex As Integer
        Dim nAddress As Integer
        Dim sVR13Value() As String = {"Open", "38.3KΩ", "29.4KΩ", "22.6KΩ", "17.4KΩ", "13.3KΩ", "10.2KΩ", "7.87KΩ", "6.04KΩ", "4.64KΩ", "3.57KΩ", "2.67KΩ", "2KΩ", "1.47KΩ", "1.07KΩ", "787Ω"}
        Dim objLoopA As Integer = cboLoopAAddressBase.SelectedIndex
        Dim objLoopB As Integer = cboLoopBAddressBase.SelectedIndex

        ' Clearing first keeps the row count at 16 on every rebuild.
        dgvSvidAddress.Rows.Clear()
        For nObetRow = 0 To 15
            rowIndex = dgvSvidAddress.Rows.Add()
            objDataGridViewRow = dgvSvidAddress.Rows(rowIndex)

            objDataGridViewRow.Cells(0).Value = sVR13Value(nObetRow)

            ' A base index of 14 marks the loop as disabled, whatever address setting is chosen.
            If objLoopA = 14 Then
                objDataGridViewRow.Cells(1).Value = "Disabled"
            ElseIf (cboSVIDAddressSetting.SelectedIndex >= 1) And (cboSVIDAddressSetting.SelectedIndex <= 6) Then
                ' Indexes 1 to 6 wrap before scaling. Example with setting 5 (offset 1, length 4,
                ' factor 2), base 1 and row 2: (1 + 2×1) Mod 4 = 3, then ×2 = 6.
                nAddress = (cboLoopAAddressBase.SelectedIndex + nObetRow * nAddressOfset(cboSVIDAddressSetting.SelectedIndex)) Mod nAddressLength(cboSVIDAddressSetting.SelectedIndex)
                nAddress = nAddress * nIncrementFactor(cboSVIDAddressSetting.SelectedIndex)
                objDataGridViewRow.Cells(1).Value = nAddress.ToString
            ElseIf (cboSVIDAddressSetting.SelectedIndex >= 7) And (cboSVIDAddressSetting.SelectedIndex <= 12) Then
                ' Indexes 7 to 12 scale before wrapping, so results stay in 0 to 14. Example with
                ' setting 12 (offset 4, factor 2), base 1 and row 3: (1 + 12) × 2 = 26, and 26 Mod
                ' 15 = 11.
                nAddress = (cboLoopAAddressBase.SelectedIndex + nObetRow * nAddressOfset(cboSVIDAddressSetting.SelectedIndex)) * nIncrementFactor(cboSVIDAddressSetting.SelectedIndex)
                nAddress = nAddress Mod 15
                objDataGridViewRow.Cells(1).Value = nAddress.ToString
            Else
                objDataGridViewRow.Cells(1).Value = ""
            End If

            ' Loop B uses the same formulas with its own base index, so the two columns differ
            ' only by base.
            If objLoopB = 14 Then
                objDataGridViewRow.Cells(2).Value = "Disabled"
            ElseIf (cboSVIDAddressSetting.SelectedIndex >= 1) And (cboSVIDAddressSetting.SelectedIndex <= 6) Then
                nAddress = (cboLoopBAddressBase.SelectedIndex + nObetRow * nAddressOfset(cboSVIDAddressSetting.SelectedIndex)) Mod nAddressLength(cboSVIDAddressSetting.SelectedIndex)
                nAddress = nAddress * nIncrementFactor(cboSVIDAddressSetting.SelectedIndex)
                objDataGridViewRow.Cells(2).Value = nAddress.ToString
            ElseIf (cboSVIDAddressSetting.SelectedIndex >= 7) And (cboSVIDAddressSetting.SelectedIndex <= 12) Then
                nAddress = (cboLoopBAddressBase.SelectedIndex + nObetRow * nAddressOfset(cboSVIDAddressSetting.SelectedIndex)) * nIncrementFactor(cboSVIDAddressSetting.SelectedIndex)
                nAddress = nAddress Mod 15
                objDataGridViewRow.Cells(2).Value = nAddress.ToString
            Else
                objDataGridViewRow.Cells(2).Value = ""
            End If

            dgvSvidAddress.Rows(nObetRow).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next nObetRow
    End Sub


    ''' <summary>
    ''' Shows the high-current (HC) controls only when the selected item's text is "Yes". This
    ''' handler has no FormLoaded guard, so it also runs while the form is being filled.
    ''' </summary>
    Private Sub cboLoopAVR13Support_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopAVR13Support.SelectedIndexChanged
        Dim o1 As ComboBox
        Dim sErrString As String = ""

        o1 = CType(sender, ComboBox)
        If cboLoopAVR13Support.SelectedIndex >= 0 Then
            If cboLoopAVR13Support.SelectedItem.ToString = "Yes" Then
                grpVR13HC.Visible = True
                cboLoopAI2cHcActive.Visible = True
                lblLoopAHcActive.Visible = True
                pnlLoopAEmulatorHC.Visible = True
            Else
                grpVR13HC.Visible = False
                cboLoopAI2cHcActive.Visible = False
                lblLoopAHcActive.Visible = False
                pnlLoopAEmulatorHC.Visible = False
            End If

            SetError(o1, sErrString)
            btnWrite.Text = "Write to device*"
        Else
            ' With no selection the visibility of the HC controls is left unchanged and the write
            ' button is not flagged.
            SetError(o1, "Select a valid item")
        End If
    End Sub

    ''' <summary>
    ''' Fires for both the base spinner and the add spinner, so editing either one refreshes the
    ''' combined figure.
    ''' </summary>
    Private Sub nudLoopAI2cPinAlert_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAI2CPinAlert.ValueChanged, nudLoopAI2CPinAlertAdd.ValueChanged
        Dim o1 As NumericUpDown

        If FormLoaded = True Then
            o1 = CType(sender, NumericUpDown)
            ' VR13 support index 0 shows the base value alone. Any other index shows base plus
            ' add, e.g. 10 + 3 gives "13".
            If Me.cboLoopAVR13Support.SelectedIndex = 0 Then
                txtLoopAI2CActualPinAlert.Text = nudLoopAI2CPinAlert.Value.ToString
            Else
                txtLoopAI2CActualPinAlert.Text = (nudLoopAI2CPinAlert.Value + nudLoopAI2CPinAlertAdd.Value).ToString
            End If
            SetError(o1, "")
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Same base-or-sum rule as the pin alert handler, applied to IccMax.
    ''' </summary>
    Private Sub nudLoopAIccMaxAdd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAICCMax.ValueChanged, nudLoopAIccMaxAdd.ValueChanged
        Dim o1 As NumericUpDown

        If FormLoaded = True Then
            o1 = CType(sender, NumericUpDown)
            If Me.cboLoopAVR13Support.SelectedIndex = 0 Then
                txtLoopAActualIccMax.Text = nudLoopAICCMax.Value.ToString
            Else
                txtLoopAActualIccMax.Text = (nudLoopAICCMax.Value + nudLoopAIccMaxAdd.Value).ToString
            End If
            SetError(o1, "")
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Same base-or-sum rule, applied to PinMax.
    ''' </summary>
    Private Sub nudLoopAPinMaxAdd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAPinMax.ValueChanged, nudLoopAPinMaxAdd.ValueChanged
        Dim o1 As NumericUpDown

        If FormLoaded = True Then
            o1 = CType(sender, NumericUpDown)
            If Me.cboLoopAVR13Support.SelectedIndex = 0 Then
                txtLoopAActualPinMax.Text = nudLoopAPinMax.Value.ToString
            Else
                txtLoopAActualPinMax.Text = (nudLoopAPinMax.Value + nudLoopAPinMaxAdd.Value).ToString
            End If
            ' This mirror gets the add value even when VR13 support is off and the add value is
            ' left out of the actual figure.
            txtPinMaxAdd.Text = nudLoopAPinMaxAdd.Value.ToString
            SetError(o1, "")
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Refills the spinner's edit text when the user leaves it empty. Child control 1 is treated as
    ''' that edit text.
    ''' </summary>
    Private Sub nud_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAPinMax.Leave, nudLoopATolerance.Leave, nudLoopATempMax.Leave, nudLoopAICCMax.Leave, nudLoopASRFast.Leave, nudLoopAI2CVIDOffset.Leave, nudLoopAI2CPinAlert.Leave, nudLoopBPinMax.Leave, nudLoopBTolerance.Leave, nudLoopBTempMax.Leave, nudLoopBICCMax.Leave, nudLoopBSRFast.Leave, nudLoopBI2CPinAlert.Leave, nudLoopBI2CVIDOffset.Leave, nudPinAlert.Leave, nudLoopAI2CIVID3I.Leave, nudLoopAI2CIVID2I.Leave, nudLoopAI2CIVID1I.Leave, nudLoopBI2CIVID3I.Leave, nudLoopBI2CIVID2I.Leave, nudLoopBI2CIVID1I.Leave, nudMiscLotCode.Leave, nudMiscDateCode.Leave, nudPsysCritical.Leave, nudPsysPinGain.Leave, nudLoopAVinFullScale.Leave, nudLoopBVinFullScale.Leave, nudLoopAI2CPinAlertAdd.Leave, nudPinAlertAdd.Leave, nudPsysPinOffset.Leave, nudPsysDeassertion.Leave, nudPsysAssertion.Leave, nudPsysWarning2.Leave, nudPsysWarning1.Leave, nudPsysCounter2.Leave, nudPsysCounter1.Leave
        Dim o1 As NumericUpDown

        o1 = CType(sender, NumericUpDown)

        If o1.Controls(1).Text = "" Then
            ' The pattern has one zero per decimal place, e.g. DecimalPlaces 2 gives "0.00", so a
            ' value of 1.5 shows as "1.50".
            o1.Controls(1).Text = Format(o1.Value, "0.".PadRight(o1.DecimalPlaces + 2, "0"))
        End If
    End Sub

    ''' <summary>
    ''' Shared handler that only flags the write button. Several of these spinners also have their
    ''' own ValueChanged handlers above, and both run.
    ''' </summary>
    Private Sub nud_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAPinMax.ValueChanged, nudLoopATolerance.ValueChanged, nudLoopATempMax.ValueChanged, nudLoopAICCMax.ValueChanged, nudLoopASRFast.ValueChanged, nudLoopAI2CVIDOffset.ValueChanged, nudLoopAI2CPinAlert.ValueChanged, nudLoopBPinMax.ValueChanged, nudLoopBTolerance.ValueChanged, nudLoopBTempMax.ValueChanged, nudLoopBICCMax.ValueChanged, nudLoopBSRFast.ValueChanged, nudLoopBI2CVIDOffset.ValueChanged, nudLoopAI2CIVID3I.ValueChanged, nudLoopAI2CIVID2I.ValueChanged, nudLoopAI2CIVID1I.ValueChanged, nudLoopBI2CIVID3I.ValueChanged, nudLoopBI2CIVID2I.ValueChanged, nudLoopBI2CIVID1I.ValueChanged, nudMiscLotCode.ValueChanged, nudMiscDateCode.ValueChanged, nudPsysPinGain.ValueChanged, nudLoopBVinFullScale.ValueChanged, nudPsysPinOffset.ValueChanged
        Dim o1 As NumericUpDown

        If FormLoaded Then
            o1 = CType(sender, NumericUpDown)
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Keeps loop B's full scale equal to loop A's. Setting B's Value raises B's ValueChanged,
    ''' which nud_ValueChanged handles, and B's Minimum and Maximum must allow A's value or the
    ''' assignment throws.
    ''' </summary>
    Private Sub nudLoopAVinFullScale_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAVinFullScale.ValueChanged
        Dim o1 As NumericUpDown

        If FormLoaded Then
            o1 = CType(sender, NumericUpDown)
            nudLoopBVinFullScale.Value = nudLoopAVinFullScale.Value
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudPinAlert_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudPinAlert.ValueChanged, nudPinAlertAdd.ValueChanged
        If FormLoaded = True Then
            txtActualPinAlert.Text = (nudPinAlert.Value + nudPinAlertAdd.Value).ToString
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the display text for the one Psys spinner that raised the event. The scale is
    ''' computed before the FormLoaded check, so the registers are read even during load.
    ''' </summary>
    Private Sub nudPsys_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPsysCritical.ValueChanged, nudPsysDeassertion.ValueChanged, nudPsysAssertion.ValueChanged, nudPsysWarning2.ValueChanged, nudPsysWarning1.ValueChanged
        Dim FieldName As String
        Dim nLpHcActive As Integer
        Dim nVinFullScaleL, nVinFullScaleH, nPinMax, nPinMaxAdd As Integer
        Dim nPinMaxScale As Single


        ' The scale inputs come from stored register values, not from the loop spinners, so edits
        ' to those spinners have no effect here until the registers are updated.
        nLpHcActive = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_HC_ACTIVE)
        nVinFullScaleL = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.VIN_FULLSCALE_L)
        nVinFullScaleH = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.VIN_FULLSCALE_H)
        nPinMax = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PIN_MAX)
        nPinMaxAdd = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PIN_MAX_ADD)
        ' Source index 0 scales by the 16-bit full-scale register pair times 0.01, e.g. H = 1 and
        ' L = 44 give 300 × 0.01 = 3. Other sources use PinMax×2, plus PinMaxAdd×4 when HC is
        ' active, e.g. 100 and 5 give 220.
        If cboPsysSource.SelectedIndex = 0 Then
            nPinMaxScale = (nVinFullScaleH * 256 + nVinFullScaleL) * 0.01
        Else
            If nLpHcActive = 1 Then
                nPinMaxScale = nPinMax * 2 + nPinMaxAdd * 4
            Else
                nPinMaxScale = nPinMax * 2
            End If
        End If

        If FormLoaded = True Then
            FieldName = CType(sender, NumericUpDown).Name
            If (FieldName = nudPsysCritical.Name) Then
                ' The level is a fraction of 255 times the scale. Example: 128 with a scale of 220
                ' gives about 110.4, shown as "110".
                txtPsysCritical.Text = Format(Convert.ToSingle(nudPsysCritical.Value / 255) * nPinMaxScale, "0")
            ElseIf FieldName = nudPsysWarning1.Name Then
                txtPsysWarning1.Text = Format(Convert.ToSingle(nudPsysWarning1.Value / 255) * nPinMaxScale, "0")
            ElseIf FieldName = nudPsysWarning2.Name Then
                txtPsysWarning2.Text = Format(Convert.ToSingle(nudPsysWarning2.Value / 255) * nPinMaxScale, "0")
            ElseIf FieldName = nudPsysAssertion.Name Then
                ' The 8-character binary string is split into an exponent (first four characters)
                ' and a mantissa (last four). The display is 2 × mantissa × 2^exponent, e.g.
                ' exponent 3 and mantissa 5 give 80.
                Dim ByteString = Int2Bin(nudPsysAssertion.Value, 8)
                Dim nExp, nMant As Integer
                nExp = Bin2Int(ByteString.Substring(0, 4), False)
                nMant = Bin2Int(ByteString.Substring(4, 4), False)
                txtPsysAssertion.Text = Format(2 * (nMant * (2 ^ nExp)), "0")
            ElseIf FieldName = nudPsysDeassertion.Name Then
                Dim ByteString = Int2Bin(nudPsysDeassertion.Value, 8)
                Dim nExp, nMant As Integer
                nExp = Bin2Int(ByteString.Substring(0, 4), False)
                nMant = Bin2Int(ByteString.Substring(4, 4), False)
                txtPsysDeassertion.Text = Format(2 * (nMant * (2 ^ nExp)), "0")
            End If

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Only enables or disables the Psys panel. It has no FormLoaded guard, so the write button is
    ''' flagged even when the box is set during load.
    ''' </summary>
    Private Sub chkPsysEnableWrite_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPsysEnableWrite.CheckedChanged
        If chkPsysEnableWrite.Checked Then
            pnlPsys.Enabled = True
        Else
            pnlPsys.Enabled = False
        End If

        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Loads each Psys register into its spinner and refreshes the derived text next to it. The
    ''' scale is computed exactly as in nudPsys_ValueChanged, so both paths show the same numbers.
    ''' </summary>
    Private Sub RefreshPsys()
        Dim Writeback As Single
        Dim ObjRegister As RegisterClass
        Dim nExp, nMant As Integer
        Dim nLpHcActive As Integer
        Dim nVinFullScaleL, nVinFullScaleH, nPinMax, nPinMaxAdd As Integer
        Dim nPinMaxScale As Single


        nLpHcActive = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_HC_ACTIVE)
        nVinFullScaleL = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.VIN_FULLSCALE_L)
        nVinFullScaleH = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.VIN_FULLSCALE_H)
        nPinMax = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PIN_MAX)
        nPinMaxAdd = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PIN_MAX_ADD)
        If cboPsysSource.SelectedIndex = 0 Then
            nPinMaxScale = (nVinFullScaleH * 256 + nVinFullScaleL) * 0.01
        Else
            If nLpHcActive = 1 Then
                nPinMaxScale = nPinMax * 2 + nPinMaxAdd * 4
            Else
                nPinMaxScale = nPinMax * 2
            End If
        End If


        ObjRegister = Sierra.LP3_PSYS_CR_LVL_H
        ' The stored raw value is converted to the spinner's units as raw × Delta + Offset.
        ' SetValue's result is passed to SetWarning for that spinner.
        Writeback = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ObjRegister) * ObjRegister.Delta + ObjRegister.Offset
        SetWarning(nudPsysCritical, SetValue(nudPsysCritical, Writeback))
        txtPsysCritical.Text = Format(Convert.ToSingle(nudPsysCritical.Value / 255) * nPinMaxScale, "0")

        ObjRegister = Sierra.LP3_PSYS_W1_LVL_H
        Writeback = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ObjRegister) * ObjRegister.Delta + ObjRegister.Offset
        SetWarning(nudPsysWarning1, SetValue(nudPsysWarning1, Writeback))
        txtPsysWarning1.Text = Format(Convert.ToSingle(nudPsysWarning1.Value / 255) * nPinMaxScale, "0")

        ObjRegister = Sierra.LP3_PSYS_W2_LVL_H
        Writeback = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ObjRegister) * ObjRegister.Delta + ObjRegister.Offset
        SetWarning(nudPsysWarning2, SetValue(nudPsysWarning2, Writeback))
        txtPsysWarning2.Text = Format(Convert.ToSingle(nudPsysWarning2.Value / 255) * nPinMaxScale, "0")

        ObjRegister = Sierra.LP3_PSYS_WARN1_CNT
        Writeback = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ObjRegister) * ObjRegister.Delta + ObjRegister.Offset
        SetWarning(nudPsysCounter1, SetValue(nudPsysCounter1, Writeback))
        Dim ByteString = Int2Bin(nudPsysCounter1.Value, 8)
        nExp = Bin2Int(ByteString.Substring(0, 4), False)
        nMant = Bin2Int(ByteString.Substring(4, 4), False)
        ' The counters add half a step before doubling: 2 × (mantissa × 2^exponent +
        ' 2^(exponent−1)). Exponent 3 and mantissa 5 give 2 × (40 + 4) = 88, and exponent 0 with
        ' mantissa 0 gives 1. Within this file these texts are set only here, because no handler
        ' listens to the counter spinners.
        txtPsysCounter1.Text = 2 * ((nMant * (2 ^ nExp)) + (2 ^ (nExp - 1)))

        ObjRegister = Sierra.LP3_PSYS_WARN2_CNT
        Writeback = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ObjRegister) * ObjRegister.Delta + ObjRegister.Offset
        SetWarning(nudPsysCounter2, SetValue(nudPsysCounter2, Writeback))
        Dim ByteString2 = Int2Bin(nudPsysCounter2.Value, 8)
        nExp = Bin2Int(ByteString2.Substring(0, 4), False)
        nMant = Bin2Int(ByteString2.Substring(4, 4), False)
        txtPsysCounter2.Text = 2 * ((nMant * (2 ^ nExp)) + (2 ^ (nExp - 1)))

        ObjRegister = Sierra.LP3_PSYSC_DBC_SET
        Writeback = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ObjRegister) * ObjRegister.Delta + ObjRegister.Offset
        SetWarning(nudPsysAssertion, SetValue(nudPsysAssertion, Writeback))
        Dim ByteString3 = Int2Bin(nudPsysAssertion.Value, 8)
        nExp = Bin2Int(ByteString3.Substring(0, 4), False)
        nMant = Bin2Int(ByteString3.Substring(4, 4), False)
        ' Same exponent and mantissa decoding as the assertion branch of nudPsys_ValueChanged, so
        ' refresh and edit agree.
        txtPsysAssertion.Text = 2 * (nMant * (2 ^ nExp))

        ObjRegister = Sierra.LP3_PSYSC_DBC_CLR
        Writeback = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ObjRegister) * ObjRegister.Delta + ObjRegister.Offset
        SetWarning(nudPsysDeassertion, SetValue(nudPsysDeassertion, Writeback))
        Dim ByteString4 = Int2Bin(nudPsysDeassertion.Value, 8)
        nExp = Bin2Int(ByteString4.Substring(0, 4), False)
        nMant = Bin2Int(ByteString4.Substring(4, 4), False)
        txtPsysDeassertion.Text = 2 * (nMant * (2 ^ nExp))
    End Sub

#Region "Generic form functions"

    ''' <summary>
    ''' Repopulates the whole form for the currently selected device. The form's own group and
    ''' device indexes are copied from GlobalVariables first, because every register read below uses
    ''' them.
    ''' </summary>
    Private Sub RefreshForm()
        Dim nLPH As Integer
        Dim objControl As Control
        Dim tp As TabPage

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex


        If Use8BitAddress Then
            ' In 8-bit mode the title shows the address doubled, e.g. 48 becomes "0x60". In 7-bit
            ' mode it shows the address unchanged, padded to two hex digits.
            Me.Text = "Intel SVID - 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
        Else
            Me.Text = "Intel SVID - 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If

        ' A zero LP1_NPH_MAX hides the loop B tab and disables its base selector. The tab-count
        ' checks make repeated refreshes add or remove the tab only once, and Insert at 1 puts
        ' loop B back right after the first tab.
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX) = 0 Then
            If tbcTopLevel.TabPages.Count = 5 Then
                tbcTopLevel.TabPages.Remove(tabLoopB)           'remove tab from TabControl
                lblLoopBAddressBase.Enabled = False
                cboLoopBAddressBase.Enabled = False
                SetError(cboLoopBAddressBase, "")
            End If
        Else
            If tbcTopLevel.TabPages.Count = 4 Then
                tbcTopLevel.TabPages.Insert(1, tabLoopB)        ' add Loop B tab 
                lblLoopBAddressBase.Enabled = True
                cboLoopBAddressBase.Enabled = True
            End If
        End If

        ' The HC support register decides both the HC emulator panel's visibility and, further
        ' down, whether the add values are summed in.
        nLPH = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_HC_SUPPORT)
        If nLPH = 1 Then
            pnlLoopAEmulatorHC.Visible = True
        Else
            pnlLoopAEmulatorHC.Visible = False
        End If


        ' The emulator checkbox gates the power-state controls. RefreshPowerState runs only when
        ' they are enabled, and when disabled their errors are cleared so nothing stale stays on
        ' screen.
        If chkEnableSVIDEmulatorThroughI2C.Checked Then
            cboPowerState.Enabled = True
            nudPinAlert.Enabled = True
            If nLPH = 0 Then
                nudPinAlertAdd.Enabled = False
            Else
                nudPinAlertAdd.Enabled = True
            End If
            RefreshPowerState()
        Else
            cboPowerState.Enabled = False
            nudPinAlert.Enabled = False
            nudPinAlertAdd.Enabled = False

            SetError(cboPowerState, "")
            SetError(nudPinAlert, "")
        End If

        ' Refreshes each direct child of every tab page. Disabled controls are skipped unless they
        ' are listed in lstAlwaysUpdate.
        For Each tp In tbcTopLevel.TabPages
            For Each objControl In tp.Controls
                If objControl.Enabled Or lstAlwaysUpdate.Contains(objControl) Then
                    RefreshForm(objControl)
                End If
            Next
        Next

        ' Runs after the per-control refresh so the sums use the freshly loaded values. Here the
        ' choice between base and sum follows the HC support register, while the ValueChanged
        ' handlers follow cboLoopAVR13Support's index.
        If nLPH = 0 Then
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
        ' Copies the computed actual PinMax so both fields show the same number.
        txtActualMaxPin.Text = txtLoopAActualPinMax.Text

    End Sub

#End Region

End Class
