' Keeps the device-settings form's numeric inputs consistent with one another and with the cached
' registers of the selected device, and turns raw register codes into derived values for display.
' The change handlers act only once FormLoaded is set. Each one updates its linked fields and puts
' an asterisk on the write button so that pending edits show. RefreshPsys and RefreshForm read
' registers through GetRegisterValue for the current SelectedGroupIndex and SelectedDeviceIndex,
' load them into controls through SetValue, SetWarning and the per-control RefreshForm overload,
' and then recompute the totals, scaled power levels and exponent/mantissa counts. Loop B's
' pin-max fields are always copied from loop A's, so loop A is the only place they are edited.
Partial Public Class SierraBSVID
    Inherits System.Windows.Forms.Form

    'list of all controls to always update

#Region "Helper Function"
    ''' <summary>
    ''' Serves both the pin-max base control and its add-on control. When the base changes, it first
    ''' adjusts the spin step. It then rebuilds the actual total and mirrors the values into the
    ''' loop B and summary text boxes. Any exception is caught and discarded, so a failure partway
    ''' through leaves some of these fields unchanged.
    ''' </summary>
    Private Sub nudLoopAPinMaxAdd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAPinMax.ValueChanged, nudLoopAPinMaxAdd.ValueChanged
        Dim nud As NumericUpDown
        Try
            If FormLoaded Then
                nud = CType(sender, NumericUpDown)

                ' Only the base control's step depends on its own value; a change to the add-on
                ' control leaves the step alone.
                If nud.Name = "nudLoopAPinMax" Then
                    ' The step widens with magnitude: 300 steps by 2, 800 steps by 4 and 1500
                    ' steps by 8. Anything above 2040 falls back to 2.
                    If nudLoopAPinMax.Value <= 510 Then
                        nudLoopAPinMax.Increment = 2
                    ElseIf nudLoopAPinMax.Value <= 1020 Then
                        nudLoopAPinMax.Increment = 4
                    ElseIf nudLoopAPinMax.Value <= 2040 Then
                        nudLoopAPinMax.Increment = 8
                    Else
                        nudLoopAPinMax.Increment = 2
                    End If
                End If
                ' Combo index 0 shows the base value alone; any other index shows base plus
                ' add-on, for example 600 + 40 = 640. RefreshForm makes this choice from the
                ' LP0_HC_SUPPORT register instead of this combo.
                If cboLoopAVr13HcSupport.SelectedIndex = 0 Then
                    txtLoopAActualPinMax.Text = nudLoopAPinMax.Value.ToString
                Else
                    txtLoopAActualPinMax.Text = (nudLoopAPinMax.Value + nudLoopAPinMaxAdd.Value).ToString
                End If
                ' The loop B base is overwritten every time, even on a single-loop device.
                txtLoopBPinMax.Text = nudLoopAPinMax.Value.ToString
                ' A nonzero LP1_NPH_MAX register is taken to mean a second loop exists. Only then
                ' are loop B's add-on and actual total copied from loop A.
                If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX) > 0 Then '2 loop device
                    txtLoopBPinMaxAdd.Text = nudLoopAPinMaxAdd.Value.ToString
                    txtLoopBActualPinMax.Text = txtLoopAActualPinMax.Text
                End If
                txtPinMaxAdd.Text = nudLoopAPinMaxAdd.Value.ToString

                ' Clears any error marker left on whichever control raised the event.
                SetError(nud, "")
                btnWrite.Text = "Write to device*"
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' No Handles clause attaches this to any control, and the body is empty. Loop B's add-on is
    ''' always taken from loop A's value in the method above and in RefreshForm.
    ''' </summary>
    Private Sub nudloopBPinMaxAdd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'not used, always use loop A value instead
    End Sub

    ''' <summary>
    ''' Runs on Leave for every listed control. If the user blanked the text part, it writes the
    ''' current Value back into it so the display matches what the control holds.
    ''' </summary>
    Private Sub nud_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAVinFullScale.Leave, nudLoopBVinFullScale.Leave, nudLoopAPinMax.Leave, _
                                                                      nudLoopAICCMax.Leave, nudLoopAI2CPinAlert.Leave, nudLoopBIccMax.Leave, nudLoopAI2CPinAlertAdd.Leave, _
                                                                        nudPinAlertAdd.Leave, nudPsysDeassertion.Leave, _
                                                                      nudPsysAssertion.Leave, nudPsysWarning2.Leave, nudPsysWarning1.Leave, nudPsysCounter2.Leave, _
                                                                        nudPsysCounter1.Leave, nudLoopATolerance.Leave, nudLoopATempMax.Leave, nudLoopASRFast.Leave, _
                                                                        nudLoopBTolerance.Leave, nudLoopBTempMax.Leave, nudLoopBSRFast.Leave, nudLoopBPinAlert.Leave, _
                                                                        nudLoopBI2CVIDOffset.Leave, nudLoopAI2CVIDOffset.Leave, nudLoopAI2CIVID3I.Leave, nudLoopAI2CIVID2I.Leave, _
                                                                        nudLoopAI2CIVID1I.Leave, nudLoopBI2CIVID3I.Leave, nudLoopBI2CIVID2I.Leave, nudLoopBI2CIVID1I.Leave, _
                                                                        nudPinAlert.Leave, nudPsysCritical.Leave, nudPsysPinGain.Leave, nudPsysPinOffset.Leave, nudMiscDateCode.Leave, nudMiscLotCode.Leave

        Dim nud As NumericUpDown = CType(sender, NumericUpDown)
        ' Child index 1 of a NumericUpDown is taken here as its editable text box. An empty string
        ' means the user cleared it without entering a number.
        If nud.Controls(1).Text = "" Then
            ' The format pattern is "0." padded with zeros to DecimalPlaces + 2 characters. With 2
            ' decimal places it becomes "0.00", so a value of 1.5 is shown as 1.50.
            nud.Controls(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"c))
        End If

    End Sub   'nud_Leave

    ''' <summary>
    ''' Shared handler whose only effect is to mark the form as having unwritten edits. The base
    ''' pin-max control is also handled by nudLoopAPinMaxAdd_ValueChanged, so both handlers run on
    ''' each of its changes.
    ''' </summary>
    Private Sub nud_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAPinMax.ValueChanged, nudLoopAICCMax.ValueChanged, nudLoopAI2CPinAlert.ValueChanged, nudLoopBIccMax.ValueChanged, nudLoopASRFast.ValueChanged, nudLoopBSRFast.ValueChanged, nudLoopBPinAlert.ValueChanged, _
                                                                     nudLoopATolerance.ValueChanged, nudLoopBTolerance.ValueChanged, nudLoopATempMax.ValueChanged, _
                                                                     nudLoopBTempMax.ValueChanged, nudLoopBI2CVIDOffset.ValueChanged, nudLoopAI2CIVID3I.ValueChanged, _
                                                                     nudLoopAI2CIVID2I.ValueChanged, nudLoopAI2CIVID1I.ValueChanged, nudLoopBI2CIVID3I.ValueChanged, _
                                                                     nudLoopBI2CIVID2I.ValueChanged, nudLoopBI2CIVID1I.ValueChanged, nudLoopAI2CVIDOffset.ValueChanged, _
                                                                     nudPsysPinGain.ValueChanged, nudPsysPinOffset.ValueChanged, nudMiscDateCode.ValueChanged, nudMiscLotCode.ValueChanged, _
                                                                     nudLoopBVinFullScale.ValueChanged, nudLoopACapability.ValueChanged, nudLoopBCapability.ValueChanged

        If FormLoaded Then
            Dim nud As NumericUpDown
            nud = CType(sender, NumericUpDown)

            btnWrite.Text = "Write to device*"
        End If
    End Sub   'nud_ValueChanged

    ''' <summary>
    ''' Copies loop A's full-scale value into loop B. Setting loop B's Value raises its own
    ''' ValueChanged, which nud_ValueChanged also handles. The assignment throws if A's value lies
    ''' outside B's Minimum/Maximum, and nothing here catches that.
    ''' </summary>
    Private Sub nudLoopAVinFullScale_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAVinFullScale.ValueChanged
        Dim nud As NumericUpDown
        If FormLoaded Then
            nud = CType(sender, NumericUpDown)
            nudLoopBVinFullScale.Value = nudLoopAVinFullScale.Value
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Shows base plus add-on whenever either one changes, for example 100 + 20 = 120.
    ''' </summary>
    Private Sub nudPinAlert_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPinAlert.ValueChanged, nudPinAlertAdd.ValueChanged
        If FormLoaded Then
            txtActualPinAlert.Text = (nudPinAlert.Value + nudPinAlertAdd.Value).ToString
            btnWrite.Text = "Write to device*"
        End If

    End Sub

    ''' <summary>
    ''' Converts the edited PSYS level or debounce code into a displayed value. The full-scale basis
    ''' is rebuilt from the cached registers, not from the on-screen controls, so unwritten edits to
    ''' pin max or input full scale do not change it.
    ''' </summary>
    Private Sub nudPsys_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPsysCritical.ValueChanged, nudPsysWarning1.ValueChanged, nudPsysWarning2.ValueChanged, nudPsysAssertion.ValueChanged _
                                                                                                , nudPsysDeassertion.ValueChanged
        'calculate FS PSYS
        Dim _sFsPsys As Single
        ' These register reads run before the FormLoaded check, so they happen on every event,
        ' including ones raised during load.
        Dim iEnableHC As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_HC_ACTIVE)
        Dim iVinFS_L As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.VIN_FULLSCALE_L)
        Dim iVinFS_H As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.VIN_FULLSCALE_H)
        Dim iPinMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIN_MAX)
        Dim iPinMaxAdd As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIN_MAX_ADD)

        'calculate cboPsysSource (0:Pin --> Psys, 1:Vin, Iin --> Psys)
        If cboPsysSource.SelectedIndex = 1 Then
            ' High and low bytes are combined and scaled by 0.01. For example, H = 1 and L = 44
            ' give 256 + 44 = 300, which becomes 3.0.
            _sFsPsys = CSng(iVinFS_H * 256 + iVinFS_L) * 0.01
        ElseIf iEnableHC = 1 Then
            ' With HC active, the add-on counts double the base weight: PinMax 100 with add-on 10
            ' gives 200 + 40 = 240.
            _sFsPsys = iPinMax * 2 + iPinMaxAdd * 4
        Else
            ' Without HC, PinMax 100 gives 200.
            _sFsPsys = iPinMax * 2
        End If

        If FormLoaded Then
            ' The sender's name selects which single text box is recomputed. The two counter
            ' controls are not routed here and are refreshed only by RefreshPsys.
            Select Case CType(sender, NumericUpDown).Name
                Case nudPsysCritical.Name
                    ' An 8-bit level is taken as a fraction of full scale: 128 / 255 × 240 ≈
                    ' 120.47, which is shown as 120.
                    txtPsysCritical.Text = Format(Convert.ToSingle((nudPsysCritical.Value / 255) * _sFsPsys), "0")
                Case nudPsysWarning1.Name
                    txtPsysWarning1.Text = Format(Convert.ToSingle((nudPsysWarning1.Value / 255) * _sFsPsys), "0")
                Case nudPsysWarning2.Name
                    txtPsysWarning2.Text = Format(Convert.ToSingle((nudPsysWarning2.Value / 255) * _sFsPsys), "0")
                Case nudPsysAssertion.Name
                    ' The 8-character binary string is split so that the first four characters
                    ' give the exponent and the last four the mantissa. For "00110101", exponent 3
                    ' and mantissa 5 give 2 × 5 × 2^3 = 80.
                    Dim strBin As String = Int2Bin(Convert.ToInt32(nudPsysAssertion.Value), 8)
                    Dim iExpPsys As Integer = Bin2Int(strBin.Substring(0, 4), False)
                    Dim iMantPsys As Integer = Bin2Int(strBin.Substring(4, 4), False)
                    txtPsysAssertion.Text = Format((2 * (iMantPsys * 2 ^ iExpPsys)), "0")
                ' Decodes the same way as the assertion threshold.
                Case nudPsysDeassertion.Name
                    Dim strBin As String = Int2Bin(Convert.ToInt32(nudPsysDeassertion.Value), 8)
                    Dim iExpPsys As Integer = Bin2Int(strBin.Substring(0, 4), False)
                    Dim iMantPsys As Integer = Bin2Int(strBin.Substring(4, 4), False)
                    txtPsysDeassertion.Text = Format((2 * (iMantPsys * 2 ^ iExpPsys)), "0")
            End Select
            btnWrite.Text = "Write to device*"
        End If
    End Sub


    ''' <summary>
    ''' Enables or disables the whole PSYS panel to match the checkbox. Unlike the other handlers,
    ''' it marks pending edits without checking FormLoaded.
    ''' </summary>
    Private Sub chkPsysEnableWrite_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPsysEnableWrite.CheckedChanged
        If chkPsysEnableWrite.Checked Then
            pnlPsys.Enabled = True
        Else
            pnlPsys.Enabled = False
        End If
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Loads every PSYS control from the cached registers, then recomputes each derived text box
    ''' from the control's resulting Value. It uses the same full-scale rules as
    ''' nudPsys_ValueChanged.
    ''' </summary>
    Private Sub RefreshPsys()
        'calculate FS PSYS
        Dim _sFsPsys, _sRegValue As Single
        Dim iExp As Integer
        Dim iMant As Integer
        Dim iEnableHC As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_HC_ACTIVE)
        Dim iVinFS_L As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.VIN_FULLSCALE_L)
        Dim iVinFS_H As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.VIN_FULLSCALE_H)
        Dim iPinMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIN_MAX)
        Dim iPinMaxAdd As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIN_MAX_ADD)

        'calculate cboPsysSource (0:Pin --> Psys, 1:Vin, Iin --> Psys)
        If cboPsysSource.SelectedIndex = 1 Then
            _sFsPsys = CSng(iVinFS_H * 256 + iVinFS_L) * 0.01
        ElseIf iEnableHC = 1 Then
            _sFsPsys = iPinMax * 2 + iPinMaxAdd * 4
        Else
            _sFsPsys = iPinMax * 2
        End If

        'Critical
        With SierraB.LP3_PSYS_CR_LVL_H
            ' The raw register is converted to control units with the register descriptor's Delta
            ' and Offset: raw × Delta + Offset.
            _sRegValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP3_PSYS_CR_LVL_H) * .Delta + .Offset
        End With
        ' SetValue loads the control, and its result is passed to SetWarning for that same
        ' control.
        SetWarning(nudPsysCritical, SetValue(nudPsysCritical, _sRegValue))
        ' The displayed power is computed from the control's Value after SetValue, not from the
        ' raw register.
        txtPsysCritical.Text = Format(Convert.ToSingle((nudPsysCritical.Value / 255) * _sFsPsys), "0")

        'Warning 1
        With SierraB.LP3_PSYS_W1_LVL_H
            _sRegValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP3_PSYS_W1_LVL_H) * .Delta + .Offset
        End With
        ' Same load and scaling as the critical level.
        SetWarning(nudPsysWarning1, SetValue(nudPsysWarning1, _sRegValue))
        txtPsysWarning1.Text = Format(Convert.ToSingle((nudPsysWarning1.Value / 255) * _sFsPsys), "0")


        'Warning 2
        With SierraB.LP3_PSYS_W2_LVL_H
            _sRegValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP3_PSYS_W2_LVL_H) * .Delta + .Offset
        End With
        ' Same load and scaling as the critical level.
        SetWarning(nudPsysWarning2, SetValue(nudPsysWarning2, _sRegValue))
        txtPsysWarning2.Text = Format(Convert.ToSingle((nudPsysWarning2.Value / 255) * _sFsPsys), "0")


        'warning 1 count
        With SierraB.LP3_PSYS_WARN1_CNT
            _sRegValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP3_PSYS_WARN1_CNT) * .Delta + .Offset
        End With
        ' The counters use the exponent/mantissa split but add a half-step term, unlike the
        ' debounce thresholds.
        SetWarning(nudPsysCounter1, SetValue(nudPsysCounter1, _sRegValue))
        'calculate the output
        Dim strBin As String = UtilityModule.Int2Bin(Convert.ToInt32(nudPsysCounter1.Value), 8)
        iExp = Bin2Int(strBin.Substring(0, 4), False)
        iMant = Bin2Int(strBin.Substring(4, 4), False)
        ' 2 × (mant × 2^exp + 2^(exp − 1)). For exponent 3 and mantissa 5 this is 2 × (40 + 4) =
        ' 88. When the exponent is 0, the half-step is 0.5, so mantissa 2 gives 5. The Double
        ' result is converted implicitly into the Text property.
        txtPsysCounter1.Text = 2 * (iMant * 2 ^ iExp + 2 ^ (iExp - 1))


        'warning 2 count
        With SierraB.LP3_PSYS_WARN2_CNT
            _sRegValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP3_PSYS_WARN2_CNT) * .Delta + .Offset
        End With
        ' Decoded exactly like the first counter.
        SetWarning(nudPsysCounter2, SetValue(nudPsysCounter2, _sRegValue))
        'calculate the output
        strBin = UtilityModule.Int2Bin(Convert.ToInt32(nudPsysCounter2.Value), 8)
        iExp = Bin2Int(strBin.Substring(0, 4), False)
        iMant = Bin2Int(strBin.Substring(4, 4), False)
        txtPsysCounter2.Text = 2 * (iMant * 2 ^ iExp + 2 ^ (iExp - 1))

        'AssertionThdrshld
        With SierraB.LP3_PSYSC_DBC_SET
            _sRegValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP3_PSYSC_DBC_SET) * .Delta + .Offset
        End With
        ' The debounce thresholds omit the half-step, so code 0x35 shows 80 here where a counter
        ' would show 88.
        SetWarning(nudPsysAssertion, SetValue(nudPsysAssertion, _sRegValue))
        'calculate the output
        strBin = UtilityModule.Int2Bin(Convert.ToInt32(nudPsysAssertion.Value), 8)
        iExp = Bin2Int(strBin.Substring(0, 4), False)
        iMant = Bin2Int(strBin.Substring(4, 4), False)
        txtPsysAssertion.Text = (2 * (iMant * 2 ^ iExp))

        'DeassertionThdrshld
        With SierraB.LP3_PSYSC_DBC_CLR
            _sRegValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP3_PSYSC_DBC_CLR) * .Delta + .Offset
        End With
        ' Decoded the same way as the assertion threshold.
        SetWarning(nudPsysDeassertion, SetValue(nudPsysDeassertion, _sRegValue))
        'calculate the output
        strBin = UtilityModule.Int2Bin(Convert.ToInt32(nudPsysDeassertion.Value), 8)
        iExp = Bin2Int(strBin.Substring(0, 4), False)
        iMant = Bin2Int(strBin.Substring(4, 4), False)
        txtPsysDeassertion.Text = (2 * (iMant * 2 ^ iExp))
    End Sub

    ''' <summary>
    ''' Rebuilds the whole form for the globally selected device: the title, whether the loop B tab
    ''' is present, panel and control enabling, per-control values, the sensor address combos and
    ''' the summed "actual" text boxes. Any exception is caught and discarded.
    ''' </summary>
    Private Sub RefreshForm()
        Dim iEnableHC As Integer
        ' Copies the global selection into the form's own fields, which every GetRegisterValue
        ' call in this form then uses.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        Dim iXV_SPS_ADDR1, iXV_SPS_ADDR2, iXV_SPS_ADDR3 As Integer
        Try
            ' An index of -1 means no device is selected, and the form is left untouched.
            If SelectedDeviceIndex <> -1 Then
                If GlobalVariables.Use8BitAddress Then
                    ' In 8-bit mode the title shows the address shifted left by one bit. Address
                    ' 0x20 shows as 0x40. PadLeft keeps at least two hex digits, so 0x5 shows as
                    ' 05.
                    Me.Text = "Intel SVID - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
                Else
                    Me.Text = "Intel SVID - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
                End If
                'if no loop B
                If UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX) = 0 Then
                    ' The tab count guards against removing the tab twice on repeated refreshes: 5
                    ' means it is still present.
                    If tbcTopLevel.TabPages.Count = 5 Then
                        tbcTopLevel.TabPages.Remove(tabLoopB)
                        lblLoopBAddressBase.Enabled = False
                        cboLoopBAddressBase.Enabled = False
                        SetError(cboLoopBAddressBase, "")

                    End If
                Else
                    ' A count of 4 means loop B was removed earlier. It is reinserted at index 1
                    ' so the tab order matches the original layout.
                    If tbcTopLevel.TabPages.Count = 4 Then

                        tbcTopLevel.TabPages.Insert(1, tabLoopB) 'need to insert in the 1st place just in case indices are same as they should be
                        lblLoopBAddressBase.Enabled = True
                        cboLoopBAddressBase.Enabled = True

                    End If
                End If
                ' HC support decides whether loop A's HC emulator panel shows. It also decides
                ' whether add-on values are summed further down.
                iEnableHC = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_HC_SUPPORT)
                If iEnableHC = 1 Then
                    pnlLoopAEmulatorHC.Visible = True
                Else
                    pnlLoopAEmulatorHC.Visible = False
                End If
                ' These controls are usable only while emulation over I2C is checked. The PIN
                ' alert add-on additionally needs HC support.
                If chkEnableSVIDEmulatorThroughI2C.Checked Then
                    cboPowerState.Enabled = True
                    nudPinAlert.Enabled = True
                    If iEnableHC = 0 Then
                        nudPinAlertAdd.Enabled = False
                    Else
                        nudPinAlertAdd.Enabled = True
                    End If

                    ' The power state is refreshed only when its combo is enabled.
                    RefreshPowerState()
                Else
                    cboPowerState.Enabled = False
                    nudPinAlert.Enabled = False
                    nudPinAlertAdd.Enabled = False
                    SetError(cboPowerState, "")
                    SetError(nudPinAlert, "")
                End If



                ' Only direct children of each tab page are passed to the per-control refresh. A
                ' child is refreshed when it is enabled or listed in lstAlwaysUpdate, so disabled
                ' children outside that list keep their previous values.
                For Each _tabItem As TabPage In tbcTopLevel.TabPages
                    For Each _controlItem As Control In _tabItem.Controls
                        If _controlItem.Enabled Or lstAlwaysUpdate.Contains(_controlItem) Then
                            RefreshForm(_controlItem)
                        End If
                    Next
                Next


                'XV_SPS_ADDR1, XV_SPS_ADDR2, and XV_SPS_ADDR3
                iXV_SPS_ADDR1 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_SPS_ADDR1)
                ' Each of the three address registers is expected to hold 0 to 15.
                iXV_SPS_ADDR2 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_SPS_ADDR2)
                iXV_SPS_ADDR3 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_SPS_ADDR3)
                ' Register values 0 to 15 select the combo item with the same index. Any other
                ' value clears the selection and flags the combo with an error.
                Select Case iXV_SPS_ADDR1
                    Case 0 : cboInputPowerSensorSVIDAddressOpt1.SelectedIndex = 0
                    Case 1 : cboInputPowerSensorSVIDAddressOpt1.SelectedIndex = 1
                    Case 2 : cboInputPowerSensorSVIDAddressOpt1.SelectedIndex = 2
                    Case 3 : cboInputPowerSensorSVIDAddressOpt1.SelectedIndex = 3
                    Case 4 : cboInputPowerSensorSVIDAddressOpt1.SelectedIndex = 4
                    Case 5 : cboInputPowerSensorSVIDAddressOpt1.SelectedIndex = 5
                    Case 6 : cboInputPowerSensorSVIDAddressOpt1.SelectedIndex = 6
                    Case 7 : cboInputPowerSensorSVIDAddressOpt1.SelectedIndex = 7
                    Case 8 : cboInputPowerSensorSVIDAddressOpt1.SelectedIndex = 8
                    Case 9 : cboInputPowerSensorSVIDAddressOpt1.SelectedIndex = 9
                    Case 10 : cboInputPowerSensorSVIDAddressOpt1.SelectedIndex = 10
                    Case 11 : cboInputPowerSensorSVIDAddressOpt1.SelectedIndex = 11
                    Case 12 : cboInputPowerSensorSVIDAddressOpt1.SelectedIndex = 12
                    Case 13 : cboInputPowerSensorSVIDAddressOpt1.SelectedIndex = 13
                    Case 14 : cboInputPowerSensorSVIDAddressOpt1.SelectedIndex = 14
                    Case 15 : cboInputPowerSensorSVIDAddressOpt1.SelectedIndex = 15
                    Case Else
                        cboInputPowerSensorSVIDAddressOpt1.SelectedIndex = -1 ' invalid value
                        SetError(cboInputPowerSensorSVIDAddressOpt1, "Select a valid item")
                End Select

                Select Case iXV_SPS_ADDR2
                    Case 0 : cboInputPowerSensorSVIDAddressOpt2.SelectedIndex = 0
                    Case 1 : cboInputPowerSensorSVIDAddressOpt2.SelectedIndex = 1
                    Case 2 : cboInputPowerSensorSVIDAddressOpt2.SelectedIndex = 2
                    Case 3 : cboInputPowerSensorSVIDAddressOpt2.SelectedIndex = 3
                    Case 4 : cboInputPowerSensorSVIDAddressOpt2.SelectedIndex = 4
                    Case 5 : cboInputPowerSensorSVIDAddressOpt2.SelectedIndex = 5
                    Case 6 : cboInputPowerSensorSVIDAddressOpt2.SelectedIndex = 6
                    Case 7 : cboInputPowerSensorSVIDAddressOpt2.SelectedIndex = 7
                    Case 8 : cboInputPowerSensorSVIDAddressOpt2.SelectedIndex = 8
                    Case 9 : cboInputPowerSensorSVIDAddressOpt2.SelectedIndex = 9
                    Case 10 : cboInputPowerSensorSVIDAddressOpt2.SelectedIndex = 10
                    Case 11 : cboInputPowerSensorSVIDAddressOpt2.SelectedIndex = 11
                    Case 12 : cboInputPowerSensorSVIDAddressOpt2.SelectedIndex = 12
                    Case 13 : cboInputPowerSensorSVIDAddressOpt2.SelectedIndex = 13
                    Case 14 : cboInputPowerSensorSVIDAddressOpt2.SelectedIndex = 14
                    Case 15 : cboInputPowerSensorSVIDAddressOpt2.SelectedIndex = 15
                    Case Else
                        cboInputPowerSensorSVIDAddressOpt2.SelectedIndex = -1 ' invalid value
                        SetError(cboInputPowerSensorSVIDAddressOpt2, "Select a valid item")
                End Select

                Select Case iXV_SPS_ADDR3
                    Case 0 : cboInputPowerSensorSVIDAddressOpt3.SelectedIndex = 0
                    Case 1 : cboInputPowerSensorSVIDAddressOpt3.SelectedIndex = 1
                    Case 2 : cboInputPowerSensorSVIDAddressOpt3.SelectedIndex = 2
                    Case 3 : cboInputPowerSensorSVIDAddressOpt3.SelectedIndex = 3
                    Case 4 : cboInputPowerSensorSVIDAddressOpt3.SelectedIndex = 4
                    Case 5 : cboInputPowerSensorSVIDAddressOpt3.SelectedIndex = 5
                    Case 6 : cboInputPowerSensorSVIDAddressOpt3.SelectedIndex = 6
                    Case 7 : cboInputPowerSensorSVIDAddressOpt3.SelectedIndex = 7
                    Case 8 : cboInputPowerSensorSVIDAddressOpt3.SelectedIndex = 8
                    Case 9 : cboInputPowerSensorSVIDAddressOpt3.SelectedIndex = 9
                    Case 10 : cboInputPowerSensorSVIDAddressOpt3.SelectedIndex = 10
                    Case 11 : cboInputPowerSensorSVIDAddressOpt3.SelectedIndex = 11
                    Case 12 : cboInputPowerSensorSVIDAddressOpt3.SelectedIndex = 12
                    Case 13 : cboInputPowerSensorSVIDAddressOpt3.SelectedIndex = 13
                    Case 14 : cboInputPowerSensorSVIDAddressOpt3.SelectedIndex = 14
                    Case 15 : cboInputPowerSensorSVIDAddressOpt3.SelectedIndex = 15
                    Case Else
                        cboInputPowerSensorSVIDAddressOpt3.SelectedIndex = -1 ' invalid value
                        SetError(cboInputPowerSensorSVIDAddressOpt3, "Select a valid item")
                End Select

                ' The rail group is enabled only when index 13 is selected in at least one of the
                ' three address combos.
                If cboInputPowerSensorSVIDAddressOpt1.SelectedIndex = 13 Or _
                    cboInputPowerSensorSVIDAddressOpt2.SelectedIndex = 13 Or _
                    cboInputPowerSensorSVIDAddressOpt3.SelectedIndex = 13 Then
                    grpInputPowerSensorRail.Enabled = True
                Else
                    grpInputPowerSensorRail.Enabled = False
                End If


                ' The enable rules from above are applied again after the per-control refresh, so
                ' these states are what the form is left with.
                If chkEnableSVIDEmulatorThroughI2C.Checked Then
                    cboPowerState.Enabled = True
                    nudPinAlert.Enabled = True
                    If iEnableHC = 1 Then
                        nudPinAlertAdd.Enabled = True
                    Else
                        nudPinAlertAdd.Enabled = False
                    End If
                Else
                    cboPowerState.Enabled = False
                    nudPinAlert.Enabled = False
                    nudPinAlertAdd.Enabled = False
                    SetError(cboPowerState, "")
                    SetError(nudPinAlert, "")
                End If

                ' Without HC support the actual fields show the base values. With HC support they
                ' show base plus add-on, for example ICC max 80 + 20 = 100.
                If iEnableHC = 0 Then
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

                ' Loop B's ICC total depends on its own HC support register, independently of loop
                ' A's.
                If UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_HC_SUPPORT) = 0 Then
                    cboLoopBVr13HcSupport.Text = nudLoopBIccMax.Value.ToString
                    txtLoopBActualIccMax.Text = nudLoopBIccMax.Value.ToString
                Else
                    cboLoopBVr13HcSupport.Text = (nudLoopBIccMax.Value + nudLoopBIccMaxAdd.Value).ToString
                    txtLoopBActualIccMax.Text = (nudLoopBIccMax.Value + nudLoopBIccMaxAdd.Value).ToString
                End If

                ' Loop B's pin max, add-on and actual total are always copied from loop A, and the
                ' summary fields repeat loop A's actual total.
                txtLoopBPinMax.Text = nudLoopAPinMax.Value
                txtLoopBPinMaxAdd.Text = nudLoopAPinMaxAdd.Value.ToString
                txtLoopBActualPinMax.Text = txtLoopAActualPinMax.Text
                txtPinMaxAdd.Text = nudLoopAPinMaxAdd.Value.ToString
                txtActualMaxPin.Text = txtLoopAActualPinMax.Text
            End If
        Catch ex As Exception

        End Try

    End Sub   'RefreshForm

#End Region

End Class
