' Keeps the input-settings form and the selected device's registers in step, in both directions.
' RefreshForm walks the form's controls recursively. For each leaf control it reads one or more
' registers of the device chosen by SelectedGroupIndex and SelectedDeviceIndex, scales the raw
' value, and sets the control's value, selected index, range, enabled state, warnings or errors.
' UpdateRegisters goes the other way: it stores the resistor values on the device object and
' passes every tab page's controls to its per-control overload together with a shared register
' list. It then adds the Vin full-scale register pairs and writes the whole list in one call.
' ControlDictionary maps control names to registers for most controls; the rest use explicit
' SierraB registers.
Partial Public Class SierraBInputSettings
    Inherits System.Windows.Forms.Form

    'This dictionary links the control names on the current form to the register data with the same name

    'This is the index of the selected device, (ie 0 = U1)
    'This is the index of the selected group, (ie 0 = mainboard)
    'Available groups are stored in Board.group(x)
    ''' <summary>
    ''' Refresh the current form for a given control
    ''' </summary>
    ''' <param name="controlItem"></param>
    ''' <remarks>This function will recusively check all the controls on the current form,
    ''' therefore you must know the control name and type in order to refresh it properly</remarks>
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim Reg As RegisterClass            'used for temp storage of the current register of interest
        Dim cboItem As ComboBox             'used for temp storage of the current combobox of interest
        Dim numItem As NumericUpDown        'used for temp storage of the current NumericUpDown of interest
        Dim value As Single                 'used for temp storage of intermediate calculations

        ' Each recursive call has its own Try with an empty Catch. An exception in one leaf, such
        ' as a failed register lookup, skips only that leaf's remaining steps and its caption
        ' reset at 382. Its siblings and parent still refresh.
        Try
            'Find control type
            Select Case controlItem.GetType

                ' Select Case on GetType compares the exact runtime type. A control whose type
                ' only derives from one of these classes matches no case and is left unchanged.
                ' Every tab page is walked, not just the one currently shown.
                Case GetType(TabControl)
                    'Recursively call this function for controls in the group box
                    Dim tab As TabControl
                    tab = controlItem
                    For Each page As TabPage In tab.TabPages
                        For Each ctrl As Control In page.Controls
                            RefreshForm(ctrl)
                        Next
                    Next

                ' GroupBox and Panel contents are walked the same way, so containers can nest to
                ' any depth.
                Case GetType(GroupBox)
                    'Recursively call this function for controls in the group box
                    Dim grp As GroupBox
                    grp = controlItem
                    For Each ctrl As Control In grp.Controls
                        RefreshForm(ctrl)
                    Next

                Case GetType(Panel)
                    'Recursively call this function for controls in the pane
                    Dim pnl As Panel
                    pnl = controlItem
                    For Each ctrl As Control In pnl.Controls
                        RefreshForm(ctrl)
                    Next

                Case GetType(Button)
                    'Do nothing for Buttons
                Case GetType(PictureBox)
                    'Do nothing for PictureBoxes
                Case GetType(CheckBox)
                    'get the corresponding register class for the current control
                    Reg = ControlDictionary.Item(controlItem.Name)
                    'Read the register
                    CType(controlItem, CheckBox).Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg))

                    'Note: For NumericUpDown you cannont assign a value automatically because it could be out of range.
                    'you must update the Minimum and Maximum values first
                    'You also cannont assign a value automatically because it may need to be translated to the true value
                    'using Offset and Delta
                Case GetType(NumericUpDown)
                    ' Cases here compare control names, and the first Case that matches wins. Each
                    ' branch sets Minimum, Maximum and Increment before calling SetValue, so the
                    ' new value is checked against the new range.
                    Select Case controlItem.Name
                        ' This slope register is shown as its raw integer in a fixed 0 to 4095
                        ' range, with no Delta or Offset applied.
                        Case nudPwrinSenseGain.Name
                            numItem = nudPwrinSenseGain
                            numItem.Minimum = 0
                            numItem.Increment = 1
                            numItem.Maximum = 4095
                            Reg = SierraB.PIN_PWL_SLOPE
                            SetValue(numItem, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg))

                        Case nudVinOVP.Name
                            numItem = nudVinOVP
                            ' The raw value is multiplied by Delta with no Offset. The control's
                            ' existing range is kept and the value is clamped into it. For
                            ' example, Delta 0.5 and raw 60 give 30; if Maximum is 25, the control
                            ' shows 25 and gets the above-maximum warning.
                            Reg = SierraB.LPD_VIN_IOVP_THR
                            'Read register and calculate actual value
                            value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg) * Reg.Delta
                            'Reset warning
                            SetWarning(nudVinOVP, "")
                            'Check for boundary conditions
                            If value < nudVinOVP.Minimum Then
                                ' After clamping, the control shows the bound while the device
                                ' still holds the original value. That is why the warning asks the
                                ' user to press Write.
                                SetValue(numItem, nudVinOVP.Minimum)
                                SetWarning(nudVinOVP, "Register value is below minimum (" & nudVinOVP.Minimum & "). Please press Write to update the register.")
                            ElseIf value > nudVinOVP.Maximum Then
                                SetValue(numItem, nudVinOVP.Maximum)
                                SetWarning(nudVinOVP, "Register value is above maximum (" & nudVinOVP.Maximum & "). Please press Write to update the register.")
                            Else
                                'Value is within range, proceed normally
                                SetValue(numItem, value)
                                SetWarning(nudVinOVP, "")
                            End If
                            'For all other numeric control boxes
                        Case nudVinSenseGain.Name, nudIinSenseGain.Name, nudPiIinSenseGain.Name, nudPiVinSenseGain.Name,
                             nudVinSenseGain.Name, nudVauxSenseGain.Name, nudIinEstimateGain.Name
                            ' These gains are shown as raw unsigned integers. Their range comes
                            ' from the register's bit width rather than from Min and Max.
                            Reg = ControlDictionary.Item(controlItem.Name)
                            numItem = controlItem
                            numItem.Minimum = 0
                            ' For a 12-bit register, 2 ^ 12 - 1 = 4095; for 8 bits, the maximum is
                            ' 255.
                            numItem.Maximum = 2 ^ Reg.Length - 1 'Max value for n bits is 2^n-1
                            numItem.Increment = 1 'Always 1 since this is all whole numbers
                            Reg = ControlDictionary.Item(controlItem.Name)
                            SetValue(numItem, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg))
                            ' Worked example for the equivalent-gain text box: a gain of 4800 is
                            ' shown as 4800 / 9600 = 0.5.
                            If controlItem.Name = nudIinSenseGain.Name Then
                                ' Iin Resistor equivalent equation is G shifted 13 bits:
                                '       (G<<13)/(20u*9810) = (G/9600)
                                txtBoxIinEqGain.Text = nudIinSenseGain.Value / 9600
                            End If

                        ' The resistor controls are not linked to registers. UpdateRegisters
                        ' copies their values onto the device object instead.
                        Case nudVinSenseR1.Name, nudVinSenseR2.Name, nudVauxSenseR1.Name, nudVauxSenseR2.Name
                            ' Don't directly update these items with the GUI controls
                        Case nudIinEstimateGain.Name
                            ' Displayed value = raw (sign-converted when Reg.Signed) * Delta +
                            ' Offset. The register's own Min, Max and Delta define the control
                            ' range.
                            Reg = ControlDictionary.Item(controlItem.Name)
                            numItem = controlItem
                            numItem.Minimum = Reg.Min
                            numItem.Maximum = Reg.Max
                            numItem.Increment = Reg.Delta
                            If Reg.Signed Then
                                SetValue(numItem, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg), Reg.Length) * Reg.Delta + Reg.Offset)
                            Else
                                SetValue(numItem, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg) * Reg.Delta + Reg.Offset)
                            End If

                        ' Every other NumericUpDown must have an entry in ControlDictionary.
                        ' Without one, the lookup raises an exception and the outer Catch ends
                        ' this control's refresh.
                        Case Else
                            Reg = ControlDictionary.Item(controlItem.Name)
                            numItem = controlItem
                            numItem.Minimum = Reg.Min
                            numItem.Maximum = Reg.Max
                            numItem.Increment = Reg.Delta
                            If Reg.Signed Then
                                'The value returned is an unsigned integer, translate it to signed integer first
                                'Then multiply by delta and add the offset (for floating point precision)
                                SetValue(numItem, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg), Reg.Length) * Reg.Delta + Reg.Offset)
                            Else
                                ' Worked example for an unsigned register: raw 40 with Delta 0.25
                                ' and Offset 1 is shown as 40 * 0.25 + 1 = 11.
                                SetValue(numItem, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg) * Reg.Delta + Reg.Offset)
                            End If

                    End Select

                ' A SelectedIndex of -1 clears the selection. Every branch that cannot map the
                ' register state uses -1 and pairs it with SetError.
                Case GetType(ComboBox)
                    'Note: For ComboBox, you simply set the selected index equal to the integer value of the lookup table
                    Select Case controlItem.Name
                        ' Two registers combine into one index as (PI_CAL_TIME_SEL,
                        ' PIP_CAL_BYPASS): (0,1)→0, (0,0)→1, (1,0)→2, (2,0)→3, (3,0)→4. Any other
                        ' pair, such as (1,1), shows no selection.
                        Case cboPiCalTime.Name
                            Dim PiCalTime As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PI_CAL_TIME_SEL)
                            Dim PipCalBypass As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIP_CAL_BYPASS)

                            If PiCalTime = 0 And PipCalBypass = 1 Then
                                cboPiCalTime.SelectedIndex = 0
                            ElseIf PiCalTime = 0 And PipCalBypass = 0 Then
                                cboPiCalTime.SelectedIndex = 1
                            ElseIf PiCalTime = 1 And PipCalBypass = 0 Then
                                cboPiCalTime.SelectedIndex = 2
                            ElseIf PiCalTime = 2 And PipCalBypass = 0 Then
                                cboPiCalTime.SelectedIndex = 3
                            ElseIf PiCalTime = 3 And PipCalBypass = 0 Then
                                cboPiCalTime.SelectedIndex = 4
                            Else
                                cboPiCalTime.SelectedIndex = -1
                                SetError(cboPiCalTime, "select a valid item")
                            End If

                        Case cboVauxSource.Name
                            cboItem = controlItem
                            Reg = ControlDictionary.Item(controlItem.Name)
                            ' Raw 0 and 1 map straight to indexes 0 and 1, and raw 3 maps to index
                            ' 2. Raw 2, or any other value, has no item and falls to Case Else.
                            Select Case GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg)
                                Case 0
                                    cboItem.SelectedIndex = 0
                                Case 1
                                    cboItem.SelectedIndex = 1
                                Case 3
                                    cboItem.SelectedIndex = 2
                                    Dim tmpISYSSource As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.ISYS_SRC_SEL)
                                    ' The warning is cleared before the check, so a warning from
                                    ' an earlier refresh does not remain once ISYS_SRC_SEL is no
                                    ' longer 1.
                                    SetWarning(cboItem, "")
                                    If tmpISYSSource = 1 Then
                                        SetWarning(cboItem, "TSEN2 is set for 2 Function, please double check which function will be used.")
                                    End If
                                Case Else
                                    cboItem.SelectedIndex = -1
                                    SetError(cboItem, "Select a valid item")
                            End Select
                        Case cboVinSenseType.Name
                            Dim tmpVinSenseType As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PI_MEAS_EN)
                            ' PI_MEAS_EN is used directly as the item index. The Vin gain is
                            ' editable only when that register is 0.
                            cboVinSenseType.SelectedIndex = tmpVinSenseType
                            If tmpVinSenseType = 0 Then
                                nudVinSenseGain.Enabled = True
                            Else
                                nudVinSenseGain.Enabled = False
                            End If

                        Case cboVinOVPResponse.Name
                            ' Integer division by 8192 (2^13) followed by Mod 2 isolates bit 13 of
                            ' the mask, because \ binds tighter than Mod. A mask of 8192 gives 1;
                            ' a mask of 8191 gives 0.
                            Dim VinOVPShutdown As Integer = ((GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SHUTDOWN_MASK_15_0)) \ 8192 Mod 2)
                            Dim VinOVPHiccup As Integer = ((GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.HICCUP_SHUTDOWN_MASK_15_0)) \ 8192 Mod 2)
                            ' A clear shutdown bit means Ignore, whatever the hiccup bit is. With
                            ' the shutdown bit set, a clear hiccup bit gives Shutdown (index 2)
                            ' and a set one gives Hiccup (index 1).
                            If VinOVPShutdown = 0 Then      'Ignore
                                cboVinOVPResponse.SelectedIndex = 0
                            ElseIf VinOVPHiccup = 0 Then    'Shutdown
                                cboVinOVPResponse.SelectedIndex = 2
                            Else
                                cboVinOVPResponse.SelectedIndex = 1 'Hiccup
                            End If

                        Case cboVauxEnabledFor.Name
                            Dim VauxMeasEn As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.VAUX_MEAS_EN)
                            Dim VauxLoopEn As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.VAUX_LOOP_EN)
                            ' The pair (VAUX_MEAS_EN, VAUX_LOOP_EN) maps (0,0)→0, (1,1)→1,
                            ' (1,2)→2, (1,3)→3. The Vaux source combo is enabled only for the
                            ' three measuring states and stays disabled for an unknown pair.
                            If VauxMeasEn = 0 And VauxLoopEn = 0 Then
                                cboVauxEnabledFor.SelectedIndex = 0
                                cboVauxSource.Enabled = False
                            ElseIf VauxMeasEn = 1 And VauxLoopEn = 1 Then
                                cboVauxEnabledFor.SelectedIndex = 1
                                cboVauxSource.Enabled = True
                            ElseIf VauxMeasEn = 1 And VauxLoopEn = 2 Then
                                cboVauxEnabledFor.SelectedIndex = 2
                                cboVauxSource.Enabled = True
                            ElseIf VauxMeasEn = 1 And VauxLoopEn = 3 Then
                                cboVauxEnabledFor.SelectedIndex = 3
                                cboVauxSource.Enabled = True
                            Else
                                cboVauxEnabledFor.SelectedIndex = -1
                                SetError(cboVauxEnabledFor, "select a valid item")
                                cboVauxSource.Enabled = False
                            End If

                        Case cboVauxUVPResponse.Name
                            ' Takes the character at zero-based position 7 of the string Int2Bin
                            ' returns. VB converts that "0" or "1" implicitly to an Integer. The
                            ' next line reads the same position from the hiccup mask.
                            Dim VauxUVPShutdown As Integer = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SHUTDOWN_MASK_23_16), -1).Substring(7, 1)
                            Dim VauxUVPHiccup As Integer = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.HICCUP_SHUTDOWN_MASK_23_16), -1).Substring(7, 1)
                            ' The decision rule is the same as for Vin OVP: shutdown bit 0 means
                            ' Ignore, otherwise the hiccup bit chooses Hiccup (1) or Shutdown (2).
                            If VauxUVPShutdown = 0 Then     'Ignore
                                cboVauxUVPResponse.SelectedIndex = 0
                            ElseIf VauxUVPHiccup = 0 Then   'Shutdown
                                cboVauxUVPResponse.SelectedIndex = 2
                            Else
                                cboVauxUVPResponse.SelectedIndex = 1  'Hiccup
                            End If

                        Case cboIinSource.Name
                            ' All six source registers are read before branching, even though the
                            ' first branch uses only three of them.
                            Dim ISYSSrcSel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.ISYS_SRC_SEL)
                            Dim IINEstEN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IIN_EST_EN)
                            Dim PiMeasEn As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PI_MEAS_EN)
                            Dim IIMeasEn As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IIN_MEAS_EN)
                            Dim PsysEN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PSYS_ENABLE)
                            Dim Psys2P0SrcSel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PSYS_2P0_SRC_SEL)
                            ' The item list is rebuilt on every refresh because its length depends
                            ' on the part number. Clearing also drops the selection, so
                            ' SelectedIndex is assigned only after the items are added. Each index
                            ' used below must match the order of the Add calls.
                            cboIinSource.Items.Clear()
                            ' Only the two listed part numbers get the two-item list; every other
                            ' device gets the seven-item list.
                            If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12283B" OrElse
                                GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12283C" Then
                                'B step
                                cboIinSource.Items.Add("Estimate Iin (Psys/Isys disabled)")
                                cboIinSource.Items.Add("Iin sense amplifier with TSEN2_ISYS_VAUX pin (Isys)")
                                ' In this branch, (ISYS_SRC_SEL, PI_MEAS_EN, IIN_EST_EN) = (0,0,1)
                                ' selects Estimate and (1,0,0) selects the TSEN2 sense amplifier.
                                ' Any other triple is treated as invalid.
                                If ISYSSrcSel = 0 And PiMeasEn = 0 And IINEstEN = 1 Then '[000]
                                    cboIinSource.SelectedIndex = 0
                                    grpIinPiMeasurement.Enabled = False
                                    cboPiCalTime.Enabled = False
                                    grpIinCurrentSense.Enabled = False
                                    grpIinEstimate.Enabled = True
                                ElseIf ISYSSrcSel = 1 And PiMeasEn = 0 And IINEstEN = 0 Then '[001]
                                    cboIinSource.SelectedIndex = 1
                                    grpIinPiMeasurement.Enabled = False
                                    cboPiCalTime.Enabled = False
                                    grpIinCurrentSense.Enabled = True
                                    grpIinEstimate.Enabled = False
                                    ' TS_VAUX_SRC_SEL = 3 means the TSEN2 pin is also assigned as
                                    ' the Vaux source. This is the same conflict checked from the
                                    ' Vaux side at 175, but here it is raised with SetError, not
                                    ' SetWarning.
                                    Dim temp As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TS_VAUX_SRC_SEL)
                                    SetError(cboIinSource, "")
                                    If temp = 3 Then
                                        SetError(cboIinSource, "TSEN2 is set for 2 Function, please double check which function will be used.")
                                    End If
                                Else    'Must be disabled
                                    cboIinSource.SelectedIndex = -1
                                    SetError(cboIinSource, "select a valid item")
                                    grpIinEstimate.Enabled = False
                                    grpIinCurrentSense.Enabled = False
                                    grpIinPiMeasurement.Enabled = False
                                    cboPiCalTime.Enabled = False
                                End If
                            Else
                                'A step devices/C
                                cboIinSource.Items.Add("Estimate Iin (Psys/Isys disabled)")                                 'Added for C
                                cboIinSource.Items.Add("Iin sense amplifier with TSEN2_ISYS_VAUX pin (Isys)")
                                cboIinSource.Items.Add("Iin sense amplifier with PSYSP_IINSEN_VAUX pin (Isys)")
                                cboIinSource.Items.Add("PI sense (Isys)")
                                cboIinSource.Items.Add("PwrIn Sense with PSYSP_IINSEN_VAUX")                                'Added for C
                                cboIinSource.Items.Add("Vsys")                                                              'Added for C
                                cboIinSource.Items.Add("Disabled")                                                          'Added for C
                                'Set selected index/states
                                If PiMeasEn = 1 Then  'Added for C
                                    ' The order of tests matters: PI_MEAS_EN = 1 selects PI sense
                                    ' whatever the other registers hold, and IIN_EST_EN = 1 is
                                    ' tested next. The remaining cases need both to be 0 and are
                                    ' told apart by ISYS_SRC_SEL and PSYS_2P0_SRC_SEL. Every
                                    ' branch in this case disables cboPiCalTime.
                                    cboIinSource.SelectedIndex = 3
                                    grpIinPiMeasurement.Enabled = True
                                    grpIinCurrentSense.Enabled = True
                                    grpIinEstimate.Enabled = False
                                    grpPwrinSettings.Enabled = False
                                    cboPiCalTime.Enabled = False

                                ElseIf IINEstEN = 1 Then  'Added for C
                                    cboIinSource.SelectedIndex = 0
                                    grpIinPiMeasurement.Enabled = False
                                    grpIinCurrentSense.Enabled = False
                                    grpIinEstimate.Enabled = True
                                    grpPwrinSettings.Enabled = False
                                    cboPiCalTime.Enabled = False

                                ElseIf PiMeasEn = 0 And IIMeasEn = 1 And PsysEN = 1 And IINEstEN = 0 And ISYSSrcSel = 1 And Psys2P0SrcSel = 3 Then  'Added for C
                                    ' Worked example: IIN_MEAS_EN 1, PSYS_ENABLE 1, ISYS_SRC_SEL
                                    ' 1, PSYS_2P0_SRC_SEL 3, with the PI and estimate enables at
                                    ' 0, gives index 1, the TSEN2 pin.
                                    cboIinSource.SelectedIndex = 1
                                    grpIinPiMeasurement.Enabled = False
                                    grpIinCurrentSense.Enabled = True
                                    grpIinEstimate.Enabled = False
                                    grpPwrinSettings.Enabled = False
                                    cboPiCalTime.Enabled = False
                                    ' This repeats the shared-pin check from the two-item list,
                                    ' because index 1 uses the same TSEN2 pin.
                                    Dim temp As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TS_VAUX_SRC_SEL)
                                    SetError(cboIinSource, "")
                                    If temp = 3 Then
                                        SetError(cboIinSource, "TSEN2 is set for 2 Function, please double check which function will be used.")
                                    End If

                                ElseIf PiMeasEn = 0 And IIMeasEn = 1 And PsysEN = 1 And IINEstEN = 0 And ISYSSrcSel = 0 And Psys2P0SrcSel = 3 Then                 'Added for C
                                    cboIinSource.SelectedIndex = 2
                                    grpIinPiMeasurement.Enabled = False
                                    grpIinCurrentSense.Enabled = True
                                    grpIinEstimate.Enabled = False
                                    grpPwrinSettings.Enabled = False
                                    cboPiCalTime.Enabled = False

                                ElseIf PiMeasEn = 0 And IIMeasEn = 1 And PsysEN = 1 And IINEstEN = 0 And ISYSSrcSel = 0 And Psys2P0SrcSel = 2 Then      'Added for C

                                    ' Index 4 is the only state in this list that enables
                                    ' grpPwrinSettings. It also keeps both the current-sense and
                                    ' estimate groups enabled.
                                    cboIinSource.SelectedIndex = 4
                                    grpIinPiMeasurement.Enabled = False
                                    grpIinCurrentSense.Enabled = True
                                    grpIinEstimate.Enabled = True
                                    grpPwrinSettings.Enabled = True
                                    cboPiCalTime.Enabled = False

                                ElseIf PiMeasEn = 0 And IIMeasEn = 1 And PsysEN = 1 And IINEstEN = 0 And ISYSSrcSel = 0 And Psys2P0SrcSel = 1 Then      'Added for C

                                    cboIinSource.SelectedIndex = 5
                                    grpIinPiMeasurement.Enabled = False
                                    grpIinCurrentSense.Enabled = True
                                    grpIinEstimate.Enabled = False
                                    grpPwrinSettings.Enabled = False
                                    cboPiCalTime.Enabled = False

                                ElseIf PiMeasEn = 0 And IIMeasEn = 0 And PsysEN = 0 And IINEstEN = 0 Then                                                    'Added for C
                                    cboIinSource.SelectedIndex = 6
                                    grpIinPiMeasurement.Enabled = False
                                    grpIinCurrentSense.Enabled = False
                                    grpIinEstimate.Enabled = False
                                    grpPwrinSettings.Enabled = False
                                    cboPiCalTime.Enabled = False

                                Else    'Must be disabled
                                    ' Example of an unmapped state: all enables as in index 1, but
                                    ' with ISYS_SRC_SEL 1 and PSYS_2P0_SRC_SEL 2. That lands here,
                                    ' shows no selection, and disables every dependent group.
                                    cboIinSource.SelectedIndex = -1
                                    SetError(cboIinSource, "select a valid item")
                                    grpIinPiMeasurement.Enabled = False
                                    grpIinCurrentSense.Enabled = False
                                    grpIinEstimate.Enabled = False
                                    grpPwrinSettings.Enabled = False
                                    cboPiCalTime.Enabled = False
                                End If
                            End If
                        Case cboPinProtectionResponse.Name
                            ' Reads position 3 of the same 23..16 shutdown and hiccup masks used
                            ' for Vaux UVP. It then applies the same Ignore/Hiccup/Shutdown rule.
                            Dim PinProtectionShutdown As Integer = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SHUTDOWN_MASK_23_16), -1).Substring(3, 1)
                            Dim PinProtectionHiccup As Integer = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.HICCUP_SHUTDOWN_MASK_23_16), -1).Substring(3, 1)
                            If PinProtectionShutdown = 0 Then      'Ignore
                                cboPinProtectionResponse.SelectedIndex = 0                        'if shutdown mask is low
                            ElseIf PinProtectionHiccup = 0 Then    'Shutdown
                                cboPinProtectionResponse.SelectedIndex = 2                        'if shutdown mask is high and hiccup mask is low
                            Else
                                cboPinProtectionResponse.SelectedIndex = 1                         'if shutdown and hiccup mask is high
                            End If
                        Case Else
                            ' For a generic ComboBox, the raw register value is used directly as
                            ' the item index. This assumes the items were added in register-value
                            ' order.
                            Reg = ControlDictionary.Item(controlItem.Name)
                            cboItem = controlItem
                            ' Setting SelectedIndex at or beyond the item count raises
                            ' ArgumentOutOfRangeException. Catching it here clears the selection
                            ' and flags the control, and the refresh still reaches the caption
                            ' reset.
                            Try
                                'this one was throwing an exception for reasons I don't understand
                                cboItem.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg)
                            Catch ex As Exception
                                cboItem.SelectedIndex = -1
                                SetError(cboItem, "Select a valid item")
                            End Try

                    End Select

                ' TextBoxes are matched but left unchanged; any computed text, such as the Iin
                ' equivalent gain, is set by the NumericUpDown branch.
                Case GetType(TextBox)

            End Select

            ' This runs for every control whose refresh finished without an exception, containers
            ' included. A refresh therefore restores the button caption.
            btnWrite.Text = "Write to device"

        Catch ex As Exception
            'nothing to do in the catch
        End Try
    End Sub
    ''' <summary>
    ''' Update all registers based on values in the UI
    ''' </summary>
    Private Sub UpdateRegisters()

        ' While R1 & R2 are changeable it's not by register so just set the values here
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VinSenseR1 = nudVinSenseR1.Value
        ' The four resistor values are written onto the device object and never added to regList,
        ' so WriteRegisterList does not send them.
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VinSenseR2 = nudVinSenseR2.Value
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VauxSenseR1 = nudVauxSenseR1.Value
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VauxSenseR2 = nudVauxSenseR2.Value

        'These commands will go through every Tab>Controls of the current form and 
        'updates the register value corresponding to the (Windows Forms object).name
        Dim i2cReturnValue As Integer
        Dim reg As RegisterClass
        ' regList collects every register to send. It is shared with the per-control overload and
        ' then written in a single call at 432.
        Dim regList As New List(Of RegisterClass)

        ' Only controls on tbcTopLevel's pages are passed on. Each call gets a page's top-level
        ' control, and the overload is responsible for any nested controls.
        For Each page As TabPage In tbcTopLevel.TabPages
            For Each ctrl As Control In page.Controls
                UpdateRegisters(ctrl, regList)
            Next
        Next


        Dim word1, word2 As Integer

        ' Vin full scale is stored in hundredths and split into a high byte and a low byte. For
        ' example, 12.34 gives 1234, so word1 = 1234 \ 256 = 4 and word2 = 1234 Mod 256 = 210.
        word1 = System.Convert.ToInt64((nudVinFullscale.Value * 100) \ 256)
        word2 = System.Convert.ToInt32(((nudVinFullscale.Value * 100) Mod 256))

        ' The same high/low pair is written to three register sets: LP0, LP1 and the unprefixed
        ' one. Each pair is added to regList after its value is updated, so the write at 432
        ' includes it. These updates run after the per-control pass.
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VIN_FULLSCALE_H, word1)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VIN_FULLSCALE_L, word2)
        regList.Add(SierraB.LP0_VIN_FULLSCALE_H)
        regList.Add(SierraB.LP0_VIN_FULLSCALE_L)

        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VIN_FULLSCALE_H, word1)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VIN_FULLSCALE_L, word2)
        regList.Add(SierraB.LP1_VIN_FULLSCALE_H)
        regList.Add(SierraB.LP1_VIN_FULLSCALE_L)

        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.VIN_FULLSCALE_H, word1)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.VIN_FULLSCALE_L, word2)
        regList.Add(SierraB.VIN_FULLSCALE_H)
        regList.Add(SierraB.VIN_FULLSCALE_L)

        ' All collected registers go to the device in one call, and its return code chooses the
        ' message shown next to btnWrite.
        i2cReturnValue = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, regList)

        ' A return of 0 clears any earlier error and -1 points to the USB connection. Any other
        ' code reports an I2C interruption and asks for a Refresh, because the GUI may no longer
        ' match the device.
        If i2cReturnValue = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf i2cReturnValue = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

    End Sub

End Class
