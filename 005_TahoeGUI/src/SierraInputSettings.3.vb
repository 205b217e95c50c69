' Loads one device's input-related register values into the settings controls and writes the
' edited controls back to the device. RefreshForm() reads the group and device indexes from
' GlobalVariables, fills the title and the sense-resistor boxes from the Board model, then walks
' every tab page and hands each control to the recursive RefreshForm(control). That overload finds
' each control's register through ControlDictionary or a fixed register and converts the raw value
' for display. Several combo boxes decode combinations of registers into a single selection and
' enable or disable related groups. UpdateRegisters() stores the resistor values in the Board
' model, gathers registers from every control into one list and sends it with a single
' WriteRegisterList call, reporting the outcome on the Write button.
Partial Public Class SierraInputSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Entry point for a full refresh. The indexes are copied into the form's fields first because
    ''' the recursive overload and UpdateRegisters both address the device through
    ''' SelectedGroupIndex and SelectedDeviceIndex.
    ''' </summary>
    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        ' In 8-bit mode the stored address is doubled for display. For example, a 7-bit address of
        ' 0x40 shows as "0x80". PadLeft keeps at least two hex digits, so 0x5 shows as "0x05".
        If Use8BitAddress = True Then
            Text = "Input Settings - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
        Else
            Text = "Input Settings - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If
        ' A stored resistor value of zero is treated as unset, and the box shows a default
        ' instead. R1 boxes fall back to 100 and R2 boxes to 10. These four boxes are skipped
        ' later in the recursive pass, so this is the only place they are filled.
        If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VinSenseR1 = 0 Then
            SetValue(nudVinSenseR1, 100)
        Else
            SetValue(nudVinSenseR1, Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VinSenseR1)
        End If
        If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VinSenseR2 = 0 Then
            SetValue(nudVinSenseR2, 10)
        Else
            SetValue(nudVinSenseR2, Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VinSenseR2)
        End If
        If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VauxSenseR1 = 0 Then
            SetValue(nudVauxSenseR1, 100)
        Else
            SetValue(nudVauxSenseR1, Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VauxSenseR1)
        End If
        If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VauxSenseR2 = 0 Then
            SetValue(nudVauxSenseR2, 10)
        Else
            SetValue(nudVauxSenseR2, Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VauxSenseR2)
        End If

        ' Visibility is first chosen by part number. The register check further down assigns the
        ' same property again, so its result is what the form ends up showing.
        If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE10280" Or Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE10250" Then
            chkLoopBUseVDDQAsInput.Visible = True
        Else
            chkLoopBUseVDDQAsInput.Visible = False
        End If

        Dim VID_CTRL As Integer
        Dim PWMVID_EN As Integer
        Dim VID8Pin As String

        ' Reads three registers that decide the VDDQ checkbox. SVI2_ENABLE_CFG and PWM_VID_EN are
        ' used as whole values.
        VID_CTRL = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.SVI2_ENABLE_CFG)
        PWMVID_EN = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.PWM_VID_EN)
        ' LP0_SPARE_CFG5 is turned into Int2Bin text of width 16, and only its first two
        ' characters are kept for the test below.
        VID8Pin = UtilityModule.Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_SPARE_CFG5), 16)
        VID8Pin = VID8Pin.Substring(0, 2)
        ' The checkbox is shown only when all three sources read zero, that is VID_CTRL = 0,
        ' PWMVID_EN = 0 and the two characters equal "00". Any nonzero value hides it.
        If VID_CTRL = 0 And PWMVID_EN = 0 And VID8Pin = "00" Then
            chkLoopBUseVDDQAsInput.Visible = True
        Else
            chkLoopBUseVDDQAsInput.Visible = False
        End If

        ' Only the direct children of each tab page are passed on. Nested TabControls, GroupBoxes
        ' and Panels are descended by the overload itself.
        For Each tbpControl As TabPage In tbcTopLevel.TabPages
            For Each controlItem As Control In tbpControl.Controls
                RefreshForm(controlItem)
            Next
        Next

        ' Called last, after every control already holds its register-derived value.
        UpdateVinOVP()

    End Sub

    ''' <summary>
    ''' Recursive worker for one control. Containers recurse into their children. Checkboxes,
    ''' numeric boxes and combo boxes are loaded from the selected device's registers. Buttons,
    ''' picture boxes and text boxes are left unchanged.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim sr As RegisterClass
        Dim udTemp As NumericUpDown
        Dim cboTemp As ComboBox

        ' The match is on the exact runtime type. A control whose type derives from one of these
        ' classes matches no case and is left untouched.
        Select Case controlItem.GetType
            Case GetType(TabControl)
                For Each tbpControl As TabPage In CType(controlItem, TabControl).TabPages
                    For Each tbpItem As Control In tbpControl.Controls
                        RefreshForm(tbpItem)
                    Next
                Next
            Case GetType(GroupBox)
                For Each box As Control In CType(controlItem, GroupBox).Controls
                    RefreshForm(box)
                Next
            Case GetType(Panel)
                For Each box As Control In CType(controlItem, Panel).Controls
                    RefreshForm(box)
                Next
            Case GetType(Button), GetType(PictureBox)

            Case GetType(CheckBox)
                ' The register is looked up by the control's Name. Int2Bln turns the raw register
                ' value into the checked state.
                sr = ControlDictionary.Item(controlItem.Name)
                CType(controlItem, CheckBox).Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, sr))
            Case GetType(NumericUpDown)
                Select Case controlItem.Name
                    Case nudVinUVP.Name
                        sr = SierraRegisterModule.Sierra.LPD_VIN_IUVP_THR
                        udTemp = nudVinUVP
                        ' The UVP value shown is the raw register value times the register's
                        ' Delta. No offset is added and no clamping is applied here.
                        SetValue(udTemp, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, sr) * sr.Delta)

                    Case nudVinOVP.Name
                        udTemp = nudVinOVP
                        sr = SierraRegisterModule.Sierra.LPD_VIN_IOVP_THR
                        ' Single precision is used so the scaled value can be compared against the
                        ' control's Minimum and Maximum before it is assigned.
                        Dim value As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, sr) * sr.Delta

                        ' Any warning from an earlier refresh is cleared first, so a stale message
                        ' does not survive when the value is now in range.
                        SetWarning(udTemp, "")
                        ' An out-of-range register value is clamped to the nearest limit and a
                        ' warning asks the user to write. For example, a raw value whose scaled
                        ' result exceeds Maximum shows Maximum, and pressing Write then sends the
                        ' clamped value.
                        If value < udTemp.Minimum Then
                            SetValue(udTemp, udTemp.Minimum)
                            SetWarning(udTemp, "Register value is below minimum (" & udTemp.Minimum & "). Please press Write to update the register.")
                        ElseIf value > udTemp.Maximum Then
                            SetValue(udTemp, udTemp.Maximum)
                            SetWarning(udTemp, "Register value is above maximum (" & udTemp.Maximum & "). Please press Write to update the register.")
                        Else
                            SetValue(udTemp, value)
                            SetWarning(udTemp, "")
                        End If

                    ' Gain boxes show the raw register count rather than a scaled quantity. Their
                    ' range is set from the field width before the value is assigned.
                    Case nudVinSenseGain.Name, nudIinSenseGain.Name, nudPiIinSenseGain.Name, nudPiVinSenseGain.Name, nudVinSenseGain.Name, nudVauxSenseGain.Name, nudIinEstimateGain.Name
                        sr = ControlDictionary.Item(controlItem.Name)
                        udTemp = controlItem
                        udTemp.Minimum = 0
                        ' The range covers every unsigned value the field can hold. A Length of 8
                        ' gives 2 ^ 8 - 1 = 255.
                        udTemp.Maximum = 2 ^ sr.Length - 1
                        udTemp.Increment = 1
                        sr = ControlDictionary.Item(controlItem.Name)
                        SetValue(udTemp, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, sr))

                    ' The resistor boxes have no register. They were already filled from the Board
                    ' model in RefreshForm(), so nothing is done here.
                    Case nudVinSenseR1.Name, nudVinSenseR2.Name, nudVauxSenseR1.Name, nudVauxSenseR2.Name

                    Case nudIinEstimateGain.Name
                        sr = ControlDictionary.Item(controlItem.Name)
                        udTemp = controlItem
                        udTemp.Minimum = sr.Min
                        udTemp.Maximum = sr.Max
                        udTemp.Increment = sr.Delta

                        If sr.Signed = True Then
                            SetValue(udTemp, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, sr), sr.Length) * sr.Delta + sr.Offset)
                        Else
                            SetValue(udTemp, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, sr) * sr.Delta + sr.Offset)
                        End If

                    ' General numeric case. Minimum, Maximum and Increment come from the
                    ' register's Min, Max and Delta. These limits are set before the value so it
                    ' is not checked against the previous register's range.
                    Case Else
                        sr = ControlDictionary.Item(controlItem.Name)
                        udTemp = controlItem
                        udTemp.Minimum = sr.Min
                        udTemp.Maximum = sr.Max
                        udTemp.Increment = sr.Delta

                        ' Signed fields are first converted by UInt2Int using the field Length.
                        ' Either way the displayed value is raw * Delta + Offset. For example, an
                        ' unsigned raw 20 with Delta 0.5 and Offset 0 shows 10.
                        If sr.Signed = True Then
                            SetValue(udTemp, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, sr), sr.Length) * sr.Delta + sr.Offset)
                        Else
                            SetValue(udTemp, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, sr) * sr.Delta + sr.Offset)
                        End If
                End Select

            Case GetType(ComboBox)
                Select Case controlItem.Name
                    Case cboPiCalibration.Name
                        Dim PI_CAL_TIME_SEL As Integer
                        Dim PIP_CAL_BYPASS As Integer
                        ' Two registers together select one calibration entry. TIME_SEL 0 pairs
                        ' with BYPASS 1, and TIME_SEL 1 to 3 each pair with BYPASS 0, giving
                        ' indexes 0 to 3.
                        PI_CAL_TIME_SEL = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.PI_CAL_TIME_SEL)
                        PIP_CAL_BYPASS = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.PIP_CAL_BYPASS)
                        If PI_CAL_TIME_SEL = 0 And PIP_CAL_BYPASS = 1 Then
                            cboPiCalibration.SelectedIndex = 0
                        ElseIf PI_CAL_TIME_SEL = 1 And PIP_CAL_BYPASS = 0 Then
                            cboPiCalibration.SelectedIndex = 1
                        ElseIf PI_CAL_TIME_SEL = 2 And PIP_CAL_BYPASS = 0 Then
                            cboPiCalibration.SelectedIndex = 2
                        ElseIf PI_CAL_TIME_SEL = 3 And PIP_CAL_BYPASS = 0 Then
                            cboPiCalibration.SelectedIndex = 3
                        Else
                            ' Any other pairing leaves nothing selected and marks the combo with
                            ' an error for the user to resolve.
                            cboPiCalibration.SelectedIndex = -1
                            SetError(cboPiCalibration, "select a valid item")
                        End If

                    Case cboVauxSource.Name
                        Dim TS_VAUX_SRC_SEL As Integer
                        sr = ControlDictionary.Item(controlItem.Name)
                        cboTemp = controlItem
                        TS_VAUX_SRC_SEL = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, sr)
                        ' Register codes do not map one to one onto list positions. Codes 0 and 1
                        ' map to indexes 0 and 1, code 3 maps to index 2, and code 2 or anything
                        ' else counts as invalid.
                        Select Case TS_VAUX_SRC_SEL
                            Case 0
                                cboTemp.SelectedIndex = 0
                            Case 1
                                cboTemp.SelectedIndex = 1
                            Case 3
                                cboTemp.SelectedIndex = 2
                                Dim ISYS_SRC_SEL As Integer
                                ' With code 3 selected, ISYS_SRC_SEL is checked as well. If it is
                                ' 1, both functions claim the same pin and a warning is shown. The
                                ' current-source combo performs the mirror-image check.
                                ISYS_SRC_SEL = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.ISYS_SRC_SEL)
                                SetWarning(cboTemp, "")
                                If ISYS_SRC_SEL = 1 Then
                                    SetWarning(cboTemp, "TSEN2 is set for 2 Function, please double check which function will be used.")
                                End If
                            Case Else
                                cboTemp.SelectedIndex = -1
                                SetError(cboTemp, "Select a valid item")
                        End Select
                    Case cboVinSenseType.Name
                        Dim PI_MEAS_EN As Integer
                        PI_MEAS_EN = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.PI_MEAS_EN)
                        ' PI_MEAS_EN is used directly as the list index. Vin gain and reading
                        ' offset are editable only when it is 0.
                        cboVinSenseType.SelectedIndex = PI_MEAS_EN
                        If PI_MEAS_EN = 0 Then
                            nudVinSenseGain.Enabled = True
                            nudVinReadingOffset.Enabled = True
                        Else
                            nudVinSenseGain.Enabled = False
                            nudVinReadingOffset.Enabled = False
                        End If
                    Case cboVinOVPResponse.Name
                        Dim SHUTDOWN_MASK_15_0 As Integer
                        Dim HICCUP_SHUTDOWN_MASK_15_0 As Integer
                        SHUTDOWN_MASK_15_0 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.SHUTDOWN_MASK_15_0)
                        HICCUP_SHUTDOWN_MASK_15_0 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.HICCUP_SHUTDOWN_MASK_15_0)
                        ' In VB, ^ binds tighter than \, and \ binds tighter than Mod, so this
                        ' isolates bit 13. For example, a mask of 8192 (0x2000) gives 8192 \ 8192
                        ' = 1, then 1 Mod 2 = 1.
                        Dim aa As Integer = SHUTDOWN_MASK_15_0 \ 2 ^ 13 Mod (2)
                        Dim bb As Integer = HICCUP_SHUTDOWN_MASK_15_0 \ 2 ^ 13 Mod (2)
                        ' The shutdown bit is checked before the hiccup bit. Shutdown bit 0
                        ' selects index 0. Shutdown bit 1 with hiccup bit 0 selects index 2. Both
                        ' bits set selects index 1.
                        If aa = 0 Then
                            cboVinOVPResponse.SelectedIndex = 0
                        ElseIf bb = 0 Then
                            cboVinOVPResponse.SelectedIndex = 2
                        Else
                            cboVinOVPResponse.SelectedIndex = 1
                        End If

                    Case cboVauxEnabledFor.Name
                        Dim VAUX_MEAS_EN As Integer
                        Dim VAUX_LOOP_EN As Integer
                        VAUX_MEAS_EN = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.VAUX_MEAS_EN)
                        VAUX_LOOP_EN = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.VAUX_LOOP_EN)
                        ' Measurement off with loop 0 selects index 0. Measurement on with loop 1,
                        ' 2 or 3 selects indexes 1 to 3. The source combo is enabled only for
                        ' those three valid "on" states.
                        If VAUX_MEAS_EN = 0 And VAUX_LOOP_EN = 0 Then
                            cboVauxEnabledFor.SelectedIndex = 0
                            cboVauxSource.Enabled = False
                        ElseIf VAUX_MEAS_EN = 1 And VAUX_LOOP_EN = 1 Then
                            cboVauxEnabledFor.SelectedIndex = 1
                            cboVauxSource.Enabled = True
                        ElseIf VAUX_MEAS_EN = 1 And VAUX_LOOP_EN = 2 Then
                            cboVauxEnabledFor.SelectedIndex = 2
                            cboVauxSource.Enabled = True
                        ElseIf VAUX_MEAS_EN = 1 And VAUX_LOOP_EN = 3 Then
                            cboVauxEnabledFor.SelectedIndex = 3
                            cboVauxSource.Enabled = True
                        Else
                            cboVauxEnabledFor.SelectedIndex = -1
                            SetError(cboVauxEnabledFor, "select a valid item")
                            cboVauxSource.Enabled = False
                        End If
                    Case cboVauxUVPResponse.Name
                        Dim SHUTDOWN_MASK_23_16 As Integer
                        Dim HICCUP_SHUTDOWN_MASK_23_16 As Integer
                        ' A single character at position 7 of the Int2Bin text is taken, and the
                        ' assignment converts it to an Integer for the 0 test below.
                        SHUTDOWN_MASK_23_16 = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.SHUTDOWN_MASK_23_16), -1).Substring(7, 1)
                        HICCUP_SHUTDOWN_MASK_23_16 = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.HICCUP_SHUTDOWN_MASK_23_16), -1).Substring(7, 1)
                        ' Uses the same shutdown-then-hiccup decoding as the Vin OVP response, but
                        ' on the character taken from the 23:16 masks.
                        If SHUTDOWN_MASK_23_16 = 0 Then
                            cboVauxUVPResponse.SelectedIndex = 0
                        ElseIf HICCUP_SHUTDOWN_MASK_23_16 = 0 Then
                            cboVauxUVPResponse.SelectedIndex = 2
                        Else
                            cboVauxUVPResponse.SelectedIndex = 1
                        End If
                    Case cboIinSource.Name
                        Dim ISYS_SRC_SEL As Integer
                        Dim IIN_EST_EN As Integer
                        Dim PI_MEAS_EN As Integer
                        ISYS_SRC_SEL = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.ISYS_SRC_SEL)
                        IIN_EST_EN = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.IIN_EST_EN)
                        PI_MEAS_EN = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.PI_MEAS_EN)
                        ' The item list is rebuilt on every refresh because its length depends on
                        ' the part number. Clearing it also removes any previous selection.
                        cboIinSource.Items.Clear()
                        Dim Part As String
                        Part = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber
                        Select Case Part
                            ' This part offers only two sources, so only two register combinations
                            ' are accepted. Each accepted combination enables the matching group
                            ' and disables the others.
                            Case "XDPE12283A"
                                cboIinSource.Items.Add("Estimate")
                                cboIinSource.Items.Add("Current Sense Amplifier with TSEN2_ISYS_VAUX pin")
                                If ISYS_SRC_SEL = 0 And PI_MEAS_EN = 0 And IIN_EST_EN = 1 Then
                                    cboIinSource.SelectedIndex = 0
                                    grpIinPiMeasurement.Enabled = False
                                    cboPiCalibration.Enabled = False
                                    grpIinCurrentSense.Enabled = False
                                    grpIinEstimate.Enabled = True
                                ElseIf ISYS_SRC_SEL = 1 And PI_MEAS_EN = 0 And IIN_EST_EN = 0 Then
                                    cboIinSource.SelectedIndex = 1
                                    grpIinPiMeasurement.Enabled = False
                                    cboPiCalibration.Enabled = False
                                    grpIinCurrentSense.Enabled = True
                                    grpIinEstimate.Enabled = False
                                    Dim TSEN2_ISYS_VAUX As Integer
                                    ' Cross-checks the Vaux source. A value of 3 means the pin is
                                    ' also in use for Vaux, so an error is shown instead of being
                                    ' cleared.
                                    TSEN2_ISYS_VAUX = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.TS_VAUX_SRC_SEL)
                                    SetError(cboIinSource, "")
                                    If TSEN2_ISYS_VAUX = 3 Then
                                        SetError(cboIinSource, "TSEN2 is set for 2 Function, please double check which function will be used.")
                                    End If
                                Else
                                    cboIinSource.SelectedIndex = -1
                                    SetError(cboIinSource, "select a valid item")
                                    grpIinEstimate.Enabled = False
                                    grpIinCurrentSense.Enabled = False
                                    grpIinPiMeasurement.Enabled = False
                                    cboPiCalibration.Enabled = False
                                End If
                            Case Else
                                cboIinSource.Items.Add("Estimate")
                                cboIinSource.Items.Add("Current Sense Amplifier with TSEN2_ISYS_VAUX pin")
                                cboIinSource.Items.Add("Current Sense Amplifier with PSYSP_IINSEN_VAUX pin")
                                cboIinSource.Items.Add("PI Sense")
                                ' Other parts offer four sources, each identified by one
                                ' combination of PI_MEAS_EN, IIN_EST_EN and ISYS_SRC_SEL. For
                                ' example, 1, 0, 0 selects PI Sense and is the only case that
                                ' enables the PI group and calibration.
                                If PI_MEAS_EN = 0 And IIN_EST_EN = 1 And ISYS_SRC_SEL = 0 Then
                                    cboIinSource.SelectedIndex = 0
                                    grpIinPiMeasurement.Enabled = False
                                    cboPiCalibration.Enabled = False
                                    grpIinCurrentSense.Enabled = False
                                    grpIinEstimate.Enabled = True
                                ElseIf PI_MEAS_EN = 0 And IIN_EST_EN = 0 And ISYS_SRC_SEL = 1 Then
                                    cboIinSource.SelectedIndex = 1
                                    grpIinPiMeasurement.Enabled = False
                                    cboPiCalibration.Enabled = False
                                    grpIinCurrentSense.Enabled = True
                                    grpIinEstimate.Enabled = False
                                    Dim TSEN2_ISYS_VAUX As Integer
                                    TSEN2_ISYS_VAUX = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.TS_VAUX_SRC_SEL)
                                    SetError(cboIinSource, "")
                                    If TSEN2_ISYS_VAUX = 3 Then
                                        SetError(cboIinSource, "TSEN2 is set for 2 Function, please double check which function will be used.")
                                    End If
                                ElseIf PI_MEAS_EN = 0 And IIN_EST_EN = 0 And ISYS_SRC_SEL = 0 Then
                                    cboIinSource.SelectedIndex = 2
                                    grpIinPiMeasurement.Enabled = False
                                    cboPiCalibration.Enabled = False
                                    grpIinCurrentSense.Enabled = True
                                    grpIinEstimate.Enabled = False
                                ElseIf PI_MEAS_EN = 1 And IIN_EST_EN = 0 And ISYS_SRC_SEL = 0 Then
                                    cboIinSource.SelectedIndex = 3
                                    grpIinPiMeasurement.Enabled = True
                                    cboPiCalibration.Enabled = True
                                    grpIinCurrentSense.Enabled = False
                                    grpIinEstimate.Enabled = False
                                Else
                                    ' Any unlisted combination leaves no selection and disables
                                    ' all source-specific groups, so no mismatched settings can be
                                    ' edited.
                                    cboIinSource.SelectedIndex = -1
                                    SetError(cboIinSource, "select a valid item")
                                    grpIinEstimate.Enabled = False
                                    grpIinCurrentSense.Enabled = False
                                    grpIinPiMeasurement.Enabled = False
                                    cboPiCalibration.Enabled = False
                                End If
                        End Select


                    Case cboPinProtectionResponse.Name
                        Dim SHUTDOWN_MASK_23_16 As Integer
                        Dim HICCUP_SHUTDOWN_MASK_23_16 As Integer
                        ' Uses the same masks as the Vaux UVP response but reads position 3 of the
                        ' Int2Bin text instead of position 7.
                        SHUTDOWN_MASK_23_16 = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.SHUTDOWN_MASK_23_16), -1).Substring(3, 1)
                        HICCUP_SHUTDOWN_MASK_23_16 = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.HICCUP_SHUTDOWN_MASK_23_16), -1).Substring(3, 1)
                        If SHUTDOWN_MASK_23_16 = 0 Then
                            cboPinProtectionResponse.SelectedIndex = 0
                        ElseIf HICCUP_SHUTDOWN_MASK_23_16 = 0 Then
                            cboPinProtectionResponse.SelectedIndex = 2
                        Else
                            cboPinProtectionResponse.SelectedIndex = 1
                        End If

                    Case Else
                        sr = ControlDictionary.Item(controlItem.Name)
                        cboTemp = controlItem
                        Try
                            ' The raw register value is used as the list index. An index beyond
                            ' the item count makes the SelectedIndex setter throw, and the catch
                            ' turns that into an empty selection with an error.
                            cboTemp.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, sr)
                        Catch ex As Exception
                            cboTemp.SelectedIndex = -1
                            SetError(cboTemp, "Select a valid item")
                        End Try
                End Select
            Case GetType(TextBox)

        End Select
        ' Runs on every recursive call, so the button text is reset once per visited control, not
        ' once per refresh.
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' Write path. The resistor values and the register list are collected from the current control
    ''' values, and the list is sent in one call.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim RegList As New List(Of RegisterClass)
        ' The resistor values are stored only in the Board model, not in a register. RefreshForm()
        ' reads them back from there, where zero is replaced by the defaults.
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VinSenseR1 = nudVinSenseR1.Value
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VinSenseR2 = nudVinSenseR2.Value
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VauxSenseR1 = nudVauxSenseR1.Value
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VauxSenseR2 = nudVauxSenseR2.Value

        ' Each top-level control is passed to the two-argument overload, which appends the
        ' registers to write into RegList.
        For Each tbpControl As TabPage In tbcTopLevel.TabPages
            For Each controlItem As Control In tbpControl.Controls
                UpdateRegisters(controlItem, RegList)
            Next
        Next

        Dim Writeresult As Integer
        Writeresult = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegList)
        ' A result of 0 clears the error and -1 reports a USB problem. Any other value is treated
        ' as an I2C interruption, and the message asks for a refresh so the form matches the
        ' device again.
        If Writeresult = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf Writeresult = -1 Then                                 'no USB connection
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub
End Class
