' A settings form that turns register values for the selected device into readable voltages,
' currents, counts and addresses, and flags unsaved edits. Action_6_4 builds a 16-row SVID address
' table from the address-setting and loop base combo boxes. RefreshPsys reads PSYS registers
' through GetRegisterValue for SelectedGroupIndex and SelectedDeviceIndex, then loads the numeric
' controls and derived text boxes. The ValueChanged handlers redo the same conversions when the
' user edits a control and add an asterisk to btnWrite's caption. Every handler and RefreshPsys
' does its UI work only while FormLoaded is True, so programmatic setup before that point neither
' converts values nor marks the button.
Partial Public Class SierraBVR14
    Inherits System.Windows.Forms.Form

    ' Track if form is loaded

    ' Active device selected

    ' Active group selected

    ' SVID address setup -- Action 6.4
    Private Sub Action_6_4()
        ' Divider along the SelectedIndex of cboSVIDAddressSetting, from row 1 to row 12
        Dim Divider() As Integer = {0, 1, 1, 2, 1, 1, 2, 1, 2, 4, 1, 2, 4}
        ' Modular along the SelectedIndex of cboSVIDAddressSetting, from row 1 to row 12
        Dim Modular() As Integer = {0, 2, 4, 4, 2, 4, 4, 0, 0, 0, 0, 0, 0}
        ' Multiplier along the SelectedIndex of cboSVIDAddressSetting, from row 1 to row 12
        Dim Multiplier() As Integer = {0, 1, 1, 1, 2, 2, 2, 1, 1, 1, 2, 2, 2}
        ' The Divider, Modular and Multiplier tables above are indexed by
        ' cboSVIDAddressSetting.SelectedIndex. Entry 0 is never used, because index 0 takes the
        ' blank branch below. Indexes 7 to 12 have Modular 0 and use the Mod 15 branch instead.
        Dim i As Integer
        Dim rowIndex As Integer
        Dim row As DataGridViewRow
        Dim AddressValue As Integer
        ' Sixteen labels, one per table row, so row i is labelled ResistanceSetting(i) for i = 0
        ' to 15.
        Dim ResistanceSetting() As String = {"49.9KΩ", "38.3KΩ", "29.4KΩ", "22.6KΩ", _
                                             "17.4KΩ", "13.3KΩ", "10.2KΩ", "7.87KΩ", _
                                             "6.04KΩ", "4.64KΩ", "3.57KΩ", "2.67KΩ", _
                                             "2KΩ", "1.47KΩ", "1.07KΩ", "680Ω"}

        ' Initiate temp variable
        Dim tempAddressBaseA As Integer = cboLoopAAddressBase.SelectedIndex
        ' These copies are used only for the "Disabled" test. The address formulas read the
        ' combo's SelectedIndex again, which gives the same value.
        Dim tempAddressBaseB As Integer = cboLoopBAddressBase.SelectedIndex

        ' Clearing first makes the row added on pass i sit at index i, which the alignment step at
        ' the end of the loop relies on.
        dgvSvidAddress.Rows.Clear()
        ' Populaye DataGriedView
        For i = 0 To 15 Step 1
            ' First column
            rowIndex = dgvSvidAddress.Rows.Add()
            row = dgvSvidAddress.Rows(rowIndex)
            row.Cells(0).Value = ResistanceSetting(i)

            ' Second column
            If tempAddressBaseA = 14 Then
                ' Loop A base index 14 overrides the address setting and marks the whole column
                ' disabled.
                row.Cells(1).Value = "Disabled"
            ElseIf (cboSVIDAddressSetting.SelectedIndex >= 1 And cboSVIDAddressSetting.SelectedIndex <= 6) Then
                ' Index 1 to 6 formula: ((base + i*Divider) Mod Modular) * Multiplier. For setting
                ' 3 (Divider 2, Modular 4, Multiplier 1) with base 1, rows 0, 1 and 2 give 1, 3
                ' and 1, so the values cycle within 0 to 3.
                AddressValue = ((cboLoopAAddressBase.SelectedIndex + i * Divider(cboSVIDAddressSetting.SelectedIndex)) Mod Modular(cboSVIDAddressSetting.SelectedIndex)) * Multiplier(cboSVIDAddressSetting.SelectedIndex)
                row.Cells(1).Value = AddressValue.ToString
            ElseIf (cboSVIDAddressSetting.SelectedIndex >= 7 And cboSVIDAddressSetting.SelectedIndex <= 12) Then
                ' Index 7 to 12 formula: ((base + i*Divider) * Multiplier) Mod 15. For setting 10
                ' (Divider 1, Multiplier 2) with base 3, row 0 gives 6 and row 5 gives 16 Mod 15 =
                ' 1.
                AddressValue = ((cboLoopAAddressBase.SelectedIndex + i * Divider(cboSVIDAddressSetting.SelectedIndex)) * Multiplier(cboSVIDAddressSetting.SelectedIndex)) Mod 15
                row.Cells(1).Value = AddressValue.ToString
            Else
                ' Covers setting index 0, no selection (-1) and anything above 12. This keeps the
                ' lookups inside the arrays and never divides by Modular(0).
                row.Cells(1).Value = ""
            End If

            ' Third column
            If tempAddressBaseB = 14 Then
                row.Cells(2).Value = "Disabled"
            ElseIf (cboSVIDAddressSetting.SelectedIndex >= 1 And cboSVIDAddressSetting.SelectedIndex <= 6) Then
                AddressValue = ((cboLoopBAddressBase.SelectedIndex + i * Divider(cboSVIDAddressSetting.SelectedIndex)) Mod Modular(cboSVIDAddressSetting.SelectedIndex)) * Multiplier(cboSVIDAddressSetting.SelectedIndex)
                row.Cells(2).Value = AddressValue.ToString
            ElseIf (cboSVIDAddressSetting.SelectedIndex >= 7 And cboSVIDAddressSetting.SelectedIndex <= 12) Then
                AddressValue = ((cboLoopBAddressBase.SelectedIndex + i * Divider(cboSVIDAddressSetting.SelectedIndex)) * Multiplier(cboSVIDAddressSetting.SelectedIndex)) Mod 15
                row.Cells(2).Value = AddressValue.ToString
            Else
                row.Cells(2).Value = ""
            End If

            ' Alignment
            dgvSvidAddress.Rows(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Next

    End Sub

    ' Fill 0 to numericupdown textbox when lost focus
    Private Sub nud_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                                          nudPsysIccInMax.Leave, _
                                          nudPsysCapacity.Leave, _
                                          nudPsysMaxPin.Leave, _
                                          nudPsysCritical.Leave, _
                                          nudPsysWarning1.Leave, _
                                          nudPsysWarning2.Leave, _
                                          nudPsysAssertion.Leave, _
                                          nudPsysDeassertion.Leave, _
                                          nudMiscDateCode.Leave, _
                                          nudMiscLotCode.Leave, _
                                          nudLoopBI2CVIDOffset.Leave, _
                                          nudLoopBSRFast.Leave, _
                                          nudLoopBICCMax.Leave, _
                                          nudLoopBTempMax.Leave, _
                                          nudLoopBTolerance.Leave, _
                                          nudLoopBVoutFullScale.Leave, _
                                          nudLoopAI2CVidOffset.Leave, _
                                          nudLoopASRFast.Leave, _
                                          nudLoopAIccMax.Leave, _
                                          nudLoopATempMax.Leave, _
                                          nudLoopATolerance.Leave, _
                                          nudLoopAVoutFullScale.Leave
        ' Shared Leave handler for the listed NumericUpDown controls. It repairs only the
        ' displayed text and leaves Value unchanged.
        Dim o As System.Windows.Forms.NumericUpDown

        Dim i As Integer


        ' Set numericUpdown source
        o = sender

        ' The control's second child holds the typed text. An emptied box is caught here and
        ' refilled.
        If o.Controls(1).Text = "" Then
            ' Convert original value to string and if lost focus
            i = o.DecimalPlaces

            ' The pattern has as many zeros after the point as DecimalPlaces. With DecimalPlaces 2
            ' the pattern is "0.00", so a Value of 1.5 is shown as "1.50".
            o.Controls(1).Text = Format(o.Value, "0.".PadRight(i + 2, "0"))
        End If

    End Sub


    ' Change the global change button color when any number is changed
    Private Sub nud_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                             nudPsysIccInMax.ValueChanged, _
                             nudPsysCapacity.ValueChanged, _
                             nudPsysMaxPin.ValueChanged, _
                             nudMiscDateCode.ValueChanged, _
                             nudMiscLotCode.ValueChanged, _
                             nudLoopBI2CVIDOffset.ValueChanged, _
                             nudLoopBSRFast.ValueChanged, _
                             nudLoopBICCMax.ValueChanged, _
                             nudLoopBTempMax.ValueChanged, _
                             nudLoopBTolerance.ValueChanged, _
                             nudLoopBVoutFullScale.ValueChanged, _
                             nudLoopAI2CVidOffset.ValueChanged, _
                             nudLoopASRFast.ValueChanged, _
                             nudLoopAIccMax.ValueChanged, _
                             nudLoopATempMax.ValueChanged, _
                             nudLoopATolerance.ValueChanged, _
                             nudLoopAMaxVidOffset.ValueChanged, _
                             nudLoopBMaxVidOffset.ValueChanged

        ' Marks pending changes only after loading. Values set during form setup before FormLoaded
        ' becomes True leave the caption alone.
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If

    End Sub


    ' Pysc Critical Level -- 0x40.6C, 0x40.6D, W
    Private Sub nudPsysCritical_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPsysCritical.ValueChanged
        ' Iin Res and resolution calculation and Vin resolition calculation
        Dim IinResolution As Integer = CInt(nudPsysIccInMax.Value / 2 ^ cboPsysIccInResolution.SelectedIndex)
        ' IinResolution divides the IccInMax control by 2 to the power of the resolution index,
        ' then rounds with CInt. For example 64 with index 1 gives 32, and 5 with index 1 gives
        ' 2.5, which CInt rounds to 2. VinResolution multiplies the full-scale control by 100, so
        ' 20.00 becomes 2000.
        Dim VinResolution As Single = nudPsysVinFullScale.Value / 0.01

        ' The resolutions above are computed even before loading. Only the display and caption
        ' updates are gated.
        If FormLoaded Then

            ' Value convertion based on combobox configuration
            Select Case cboPsysSource.SelectedIndex
                ' Pin Calculation
                Case 0
                    ' Source indexes 0 and 3 scale by VinResolution and indexes 1 and 2 by
                    ' IinResolution, always as raw * resolution / 65536. With VinResolution 2000,
                    ' a raw 16384 shows 500.000.
                    txtPsysCritical.Text = Format(Convert.ToSingle(nudPsysCritical.Value * VinResolution / 65536), "0.000")
                    ' Vin Calculation
                Case 1
                    ' With IinResolution 32, a raw 32768 shows 32768 * 32 / 65536 = 16.000. Any
                    ' other source index leaves the text unchanged but still marks the button.
                    txtPsysCritical.Text = Format(nudPsysCritical.Value * IinResolution / 65536, "0.000")
                    ' Iin Calculation
                Case 2
                    txtPsysCritical.Text = Format(nudPsysCritical.Value * IinResolution / 65536, "0.000")
                    ' Vin Calculation
                Case 3
                    txtPsysCritical.Text = Format(Convert.ToSingle(nudPsysCritical.Value * VinResolution / 65536), "0.000")
            End Select

            btnWrite.Text = "Write to device*"
        End If

    End Sub

    ' Pysc Warning Level1 -- 0x40.64, 0x40.65, W
    Private Sub nudPsysWarning1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPsysWarning1.ValueChanged
        ' Iin Res and resolution calculation and Vin resolition calculation
        Dim IinResolution As Integer = CInt(nudPsysIccInMax.Value / 2 ^ cboPsysIccInResolution.SelectedIndex)
        ' Same conversion as the critical level, applied to warning level 1.
        Dim VinResolution As Single = nudPsysVinFullScale.Value / 0.01

        If FormLoaded Then

            ' Value convertion based on combobox configuration
            Select Case cboPsysSource.SelectedIndex
                ' Pin Calculation
                Case 0
                    txtPsysWarning1.Text = Format(Convert.ToSingle(nudPsysWarning1.Value * VinResolution / 65536), "0.000")
                    ' Vin Calculation
                Case 1
                    txtPsysWarning1.Text = Format(nudPsysWarning1.Value * IinResolution / 65536, "0.000")
                    ' Iin Calculation
                Case 2
                    txtPsysWarning1.Text = Format(nudPsysWarning1.Value * IinResolution / 65536, "0.000")
                    ' Vin Calculation
                Case 3
                    txtPsysWarning1.Text = Format(Convert.ToSingle(nudPsysWarning1.Value * VinResolution / 65536), "0.000")
            End Select

            btnWrite.Text = "Write to device*"
        End If
    End Sub


    ' Pysc Warning Level2 -- 0x40.66, 0x40.67, W
    Private Sub nnudPsysWarning2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPsysWarning2.ValueChanged
        ' Iin Res and resolution calculation and Vin resolition calculation
        Dim IinResolution As Integer = CInt(nudPsysIccInMax.Value / 2 ^ cboPsysIccInResolution.SelectedIndex)
        ' Same conversion as the critical level, applied to warning level 2.
        Dim VinResolution As Single = nudPsysVinFullScale.Value / 0.01

        If FormLoaded Then
            ' Value convertion based on combobox configuration
            Select Case cboPsysSource.SelectedIndex
                ' Pin Calculation
                Case 0
                    txtPsysWarning2.Text = Format(Convert.ToSingle(nudPsysWarning2.Value * VinResolution / 65536), "0.000")
                    ' Vin Calculation
                Case 1
                    txtPsysWarning2.Text = Format(nudPsysWarning2.Value * IinResolution / 65536, "0.000")
                    ' Iin Calculation
                Case 2
                    txtPsysWarning2.Text = Format(nudPsysWarning2.Value * IinResolution / 65536, "0.000")
                    ' Vin Calculation
                Case 3
                    txtPsysWarning2.Text = Format(Convert.ToSingle(nudPsysWarning2.Value * VinResolution / 65536), "0.000")
            End Select

            btnWrite.Text = "Write to device*"
        End If

    End Sub

    ' Pysc Assertion -- LP3_PSYSC_DBC_SET, R
    Private Sub nudPsysAsssertion_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPsysAssertion.ValueChanged
        ' Decodes an 8-bit code: the first four characters of its binary string are a multiplier
        ' and the last four an exponent.
        Dim binValue As String
        Dim tempMant As Integer
        Dim tempMult As Integer

        If FormLoaded Then

            ' Convert decimal to 8 bit binary string
            binValue = Int2Bin(nudPsysAssertion.Value, 8)

            ' Value conversion based on formula
            tempMant = Bin2Int(binValue.Substring(4, 4))
            tempMult = Bin2Int(binValue.Substring(0, 4))

            ' Result is 2 * multiplier * 2^exponent. For the string "00110101" that is 2 * 3 * 32
            ' = 192, and a multiplier of 0 always gives 0.
            txtPsysAssertion.Text = 2 * tempMult * (2 ^ tempMant)
            btnWrite.Text = "Write to device*"
        End If

    End Sub

    ' Pysc Deassertion -- LP3_PSYSC_DBC_CLR, R
    Private Sub nudPsysdeAsssertion_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPsysDeassertion.ValueChanged
        ' Same decoding as the assertion handler, applied to the deassertion code.
        Dim binValue As String
        Dim tempMant As Integer
        Dim tempMult As Integer

        If FormLoaded Then

            ' Convert decimal to 8 bit binary string
            binValue = Int2Bin(nudPsysDeassertion.Value, 8)

            ' Value conversion based on formula
            tempMant = Bin2Int(binValue.Substring(4, 4))
            tempMult = Bin2Int(binValue.Substring(0, 4))

            txtPsysDeassertion.Text = 2 * tempMult * (2 ^ tempMant)
            btnWrite.Text = "Write to device*"
        End If

    End Sub

    ' Loop A Vin FUll Scale -- 0x40.0E, 0x40.0F, W,  Loop B Vin FUll Scale -- 0x40.8E, 0x40.8F, W
    Private Sub nudLoopAVinFullScale_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAVoutFullScale.ValueChanged
        ' Loop A's full-scale value is mirrored into loop B. The variable o is assigned but not
        ' read afterwards.
        Dim o As System.Windows.Forms.NumericUpDown

        If FormLoaded Then
            o = sender
            ' Setting loop B's Value raises loop B's own ValueChanged handlers, which also mark
            ' btnWrite.
            nudLoopBVoutFullScale.Value = nudLoopAVoutFullScale.Value
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    ''' <summary>
    ''' Only marks the button. The PSYS level texts that depend on this value are not recomputed
    ''' here.
    ''' </summary>
    Private Sub nudPsysVinFullScale_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPsysVinFullScale.ValueChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ' PSYS source change
    Private Sub cboPsysSource_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPsysSource.SelectedIndexChanged
        If FormLoaded Then
            ' The source selection decides whether levels are shown in volts or amps, so the
            ' registers are re-read and every PSYS display is rebuilt.
            RefreshPsys()
            ' An empty message is passed to SetError for the source combo after the refresh.
            Call SetError(cboPsysSource, "")
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' The telemetry source combos only flag a pending write. They do not trigger a refresh.
    ''' </summary>
    Private Sub cboPsysTelemetrySource_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPsysPin.SelectedIndexChanged, cboPsysIin.SelectedIndexChanged, cboPsysVin.SelectedIndexChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the PSYS page from the selected device's registers. Each assignment to a numeric
    ''' control's Value also raises that control's ValueChanged handler. The text boxes are set
    ''' after the Value, so the formula here is what stays on screen.
    ''' </summary>
    Private Sub RefreshPsys()
        Dim intValue As Integer
        Dim intValueL As Integer
        Dim tempMant As Integer
        Dim tempMult As Integer
        Dim intCounter As Single
        Dim IccInMax As Integer
        Dim VinFullScaleH As Integer
        Dim VinFullScaleL As Integer
        Dim VinFullScale As Single

        ' Each level is stored as a high and a low byte register, which are read separately and
        ' combined below.
        intValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP3_PSYS_CR_LVL_H)
        intValueL = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP3_PSYS_CR_LVL_L)
        Dim intValue1 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP3_PSYS_W1_LVL_H)
        Dim intValueL1 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP3_PSYS_W1_LVL_L)
        Dim intValue2 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP3_PSYS_W2_LVL_H)
        Dim intValueL2 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP3_PSYS_W2_LVL_L)
        VinFullScaleH = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.VIN_FULLSCALE_H)
        VinFullScaleL = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.VIN_FULLSCALE_L)
        IccInMax = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.ICC_IN_MAX)

        ' High byte * 256 + low byte. For example, H = 7 and L = 208 give 2000.
        VinFullScale = VinFullScaleH * 256 + VinFullScaleL


        ' All register reads above happen regardless of FormLoaded. Only the control updates below
        ' are gated.
        If FormLoaded Then

            ' Only index 0 is shown in volts here. Every other index, including 3, takes the amps
            ' branch.
            If cboPsysSource.SelectedIndex = 0 Then

                lblCriticalUnit.Text = "V"
                lblWarning1Unit.Text = "V"
                lblWarning2Unit.Text = "V"

                ' A NumericUpDown raises an exception if the combined 16-bit value lies outside
                ' its Minimum to Maximum range. The text is raw * VinFullScale / 65536, using the
                ' register value directly.
                nudPsysCritical.Value = intValue * 256 + intValueL
                txtPsysCritical.Text = Format(Convert.ToSingle(nudPsysCritical.Value * VinFullScale / 65536), "0.000")

                nudPsysWarning1.Value = intValue1 * 256 + intValueL1
                txtPsysWarning1.Text = Format(Convert.ToSingle(nudPsysWarning1.Value * VinFullScale / 65536), "0.000")

                nudPsysWarning2.Value = intValue2 * 256 + intValueL2
                txtPsysWarning2.Text = Format(Convert.ToSingle(nudPsysWarning2.Value * VinFullScale / 65536), "0.000")


            Else

                ' The current path scales by the raw ICC_IN_MAX register value. It does not use
                ' the IccInMax control or the resolution combo that the ValueChanged handlers use.
                lblCriticalUnit.Text = "A"
                lblWarning1Unit.Text = "A"
                lblWarning2Unit.Text = "A"

                nudPsysCritical.Value = intValue * 256 + intValueL
                ' For example, IccInMax 64 and a raw 32768 show 32.000.
                txtPsysCritical.Text = Format(nudPsysCritical.Value * IccInMax / 65536, "0.000")

                nudPsysWarning1.Value = intValue1 * 256 + intValueL1
                txtPsysWarning1.Text = Format(nudPsysWarning1.Value * IccInMax / 65536, "0.000")

                nudPsysWarning2.Value = intValue2 * 256 + intValueL2
                txtPsysWarning2.Text = Format(nudPsysWarning2.Value * IccInMax / 65536, "0.000")
            End If

            ' Stores the register count divided by 100. A combined value of 2000 shows 20.00,
            ' which the level handlers later multiply back by 100.
            nudPsysVinFullScale.Value = VinFullScale * 0.01


            ' Hex without a leading zero is padded to two digits, so 10 shows "0A". Values above
            ' 255 would keep all their digits.
            txtPsysExtCapacity.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP3_VIDOMAX_H_CAPA)).PadLeft(2, "0")
            txtPsysHighPwr.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP3_HIGH_PWR)).PadLeft(2, "0")
            txtPsysExpAccuracy.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP3_EXP_ACCURACY)).PadLeft(2, "0")
            txtPsysPwrStateSup.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP3_PWRSTATE_SUP)).PadLeft(2, "0")


            ' Calculate Counter 1's HEX and DEC
            intCounter = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP3_PSYS_WARN1_CNT)
            txtPsysCounter1Hex.Text = Hex(intCounter).PadLeft(2, "0")

            ' Convert the read back register value to decimal and do the calculation
            Dim strTemp = Int2Bin(intCounter, 8)
            tempMant = Bin2Int(strTemp.Substring(4, 4))
            tempMult = Bin2Int(strTemp.Substring(0, 4))
            ' Counter formula: 2 * (multiplier * 2^exponent + 2^(exponent-1)). For "00110101" this
            ' is 2 * (96 + 16) = 224. An exponent of 0 adds 0.5, so multiplier 1 gives 3.
            txtPsysCounter1.Text = 2 * (tempMult * (2 ^ tempMant) + 2 ^ (tempMant - 1))

            ' Calculate Counter 2's HEX and DEC
            intCounter = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP3_PSYS_WARN2_CNT)
            txtPsysCounter2Hex.Text = Hex(intCounter).PadLeft(2, "0")
            ' Convert the read back register value to decimal and do the calculation
            strTemp = Int2Bin(intCounter, 8)
            tempMant = Bin2Int(strTemp.Substring(4, 4))
            tempMult = Bin2Int(strTemp.Substring(0, 4))
            txtPsysCounter2.Text = 2 * (tempMult * (2 ^ tempMant) + 2 ^ (tempMant - 1))

            ' Pysc Assertion
            intCounter = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP3_PSYSC_DBC_SET)

            ' The display below is computed from the control's Value after SetValue, not from the
            ' raw register. The text therefore reflects whatever SetValue left in the control.
            SetWarning(nudPsysAssertion, SetValue(nudPsysAssertion, intCounter))
            ' Convert the read back register value to decimal and do the calculation
            strTemp = Int2Bin((nudPsysAssertion.Value), 8)
            tempMant = Bin2Int(strTemp.Substring(4, 4))
            tempMult = Bin2Int(strTemp.Substring(0, 4))
            ' Assertion and deassertion use 2 * multiplier * 2^exponent, without the half-step
            ' term used for the counters. This matches their ValueChanged handlers.
            txtPsysAssertion.Text = 2 * (tempMult * (2 ^ tempMant))


            ' Pysc Deassertion
            intCounter = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP3_PSYSC_DBC_CLR)

            ' Same sequence for deassertion. SetValue's result goes to SetWarning, and the text is
            ' recomputed from the control's resulting Value.
            SetWarning(nudPsysDeassertion, SetValue(nudPsysDeassertion, intCounter))

            ' Convert the read back register value to decimal and do the calculation
            strTemp = Int2Bin((nudPsysDeassertion.Value), 8)
            tempMant = Bin2Int(strTemp.Substring(4, 4))
            tempMult = Bin2Int(strTemp.Substring(0, 4))
            txtPsysDeassertion.Text = 2 * (tempMult * (2 ^ tempMant))

        End If

    End Sub
End Class
