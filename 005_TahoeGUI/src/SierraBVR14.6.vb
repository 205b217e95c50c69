' Loads the register values of the device chosen by SelectedGroupIndex and SelectedDeviceIndex
' back into the form's controls. It walks container controls recursively and turns each raw
' register value into the selection, check state, number or text that its control shows.
' TabControl pages, GroupBox and Panel children are visited, and leaf controls are matched first
' by exact type and then by name. Most leaves find their register through ControlDictionary, keyed
' by control name, while special cases read named SierraB registers directly. Values that map to
' no valid item clear the control and flag it through SetError, and some numeric controls are
' flagged through SetWarning.
Option Explicit On
Option Strict On

Imports System.Windows.Forms

Partial Public Class SierraBVR14

#Region "RefreshForm functionality"

    ''' <summary>
    ''' Refreshes one control and, for containers, passes each qualifying child back into itself.
    ''' Matching uses exact runtime types, so a control whose class only derives from one of the
    ''' listed types matches no case and is neither refreshed nor searched. Each call has its own
    ''' Try, so a failure inside one child stops only that child's refresh while the parent keeps
    ''' going through the remaining siblings.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)

        ' Any exception in this control's branch is swallowed by the empty Catch below, leaving
        ' the control in whatever state the failing step reached.
        Try
            ' Shared by the leaf branches; it holds the register that ControlDictionary maps to
            ' the current control's name, and stays unset in branches that read fixed SierraB
            ' registers instead.
            Dim itmRegister As RegisterClass

            Select Case controlItem.GetType

                ' Case GetType compares Type objects for equality, not assignability, which is why
                ' derived classes fall through every case.
                Case GetType(TabControl)
                    Dim t As TabControl = DirectCast(controlItem, TabControl)
                    ' The tab pages themselves are not refreshed; only controls placed directly on
                    ' each page are passed on, and nested containers among them recurse further.
                    For Each p As TabPage In t.TabPages
                        For Each c As Control In p.Controls

                            ' Disabled controls are skipped unless lstAlwaysUpdate contains them;
                            ' Or does not short-circuit, so Contains runs for enabled controls as
                            ' well.
                            If c.Enabled Or lstAlwaysUpdate.Contains(c) Then RefreshForm(c)

                        Next
                    Next


                ' GroupBox children follow the same enabled-or-listed rule as the tab page
                ' contents.
                Case GetType(GroupBox)
                    Dim g As GroupBox = DirectCast(controlItem, GroupBox)
                    For Each c As Control In g.Controls
                        If c.Enabled Or lstAlwaysUpdate.Contains(c) Then RefreshForm(c)
                    Next

                ' A class derived from Panel, such as FlowLayoutPanel, fails this exact-type
                ' match, and its children are not visited.
                Case GetType(Panel)
                    Dim pn As Panel = DirectCast(controlItem, Panel)
                    For Each c As Control In pn.Controls
                        If c.Enabled Or lstAlwaysUpdate.Contains(c) Then RefreshForm(c)
                    Next

                Case GetType(CheckBox)

                    Select Case controlItem.Name
                        ' These checkboxes have no statements here, so this refresh leaves their
                        ' state alone; without this list they would reach Case Else and need an
                        ' entry in ControlDictionary.
                        Case chkLoopAI2CEnabledWrite.Name,
                             chkLoopBI2CEnabledWrite.Name,
                             chkLoopAWpEnableWrite.Name,
                             chkLoopBWpEnableWrite.Name,
                             chkPsysEnableWrite.Name
                        Case Else
                            ' Any other checkbox is looked up under its Name; if that lookup
                            ' throws, the outer Catch ends this control's refresh with no change.
                            itmRegister = ControlDictionary.Item(controlItem.Name)
                            Dim itmCheckBox As CheckBox = DirectCast(controlItem, CheckBox)
                            ' The register read for the selected group and device becomes the
                            ' check state through Int2Bln.
                            itmCheckBox.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, itmRegister))
                    End Select


                Case GetType(ComboBox)

                    Select Case controlItem.Name
                        ' All the listed combo boxes are left untouched by this method; a box not
                        ' named here or in a later case falls to Case Else, which uses the
                        ' register value as the item index.
                        Case cboPsysIccInResolution.Name,
                             cboPsysPinMaxResolution.Name,
                             cboLoopAIccMaxResolution.Name,
                             cboLoopBIccMaxResolution.Name,
                             cboPsysSource.Name,
                             cboLoopAAlertWp0.Name,
                             cboLoopAAlertWp1.Name,
                             cboLoopAAlertWp2.Name,
                             cboLoopAAlertWp3.Name,
                             cboLoopAAlertWp4.Name,
                             cboLoopAAlertWp5.Name,
                             cboLoopAAlertWp6.Name,
                             cboLoopAAlertWp7.Name,
                             cboLoopASlewRateWp0.Name,
                             cboLoopASlewRateWp1.Name,
                             cboLoopASlewRateWp2.Name,
                             cboLoopASlewRateWp3.Name,
                             cboLoopASlewRateWp4.Name,
                             cboLoopASlewRateWp5.Name,
                             cboLoopASlewRateWp6.Name,
                             cboLoopASlewRateWp7.Name,
                             cboLoopAWpFast.Name,
                             cboLoopAWpSlow.Name,
                             cboLoopAWpDecay.Name,
                             cboLoopAWpTable.Name,
                             cboLoopBAlertWp0.Name,
                             cboLoopBAlertWp1.Name,
                             cboLoopBAlertWp2.Name,
                             cboLoopBAlertWp3.Name,
                             cboLoopBAlertWp4.Name,
                             cboLoopBAlertWp5.Name,
                             cboLoopBAlertWp6.Name,
                             cboLoopBAlertWp7.Name,
                             cboLoopBSlewRateWp0.Name,
                             cboLoopBSlewRateWp1.Name,
                             cboLoopBSlewRateWp2.Name,
                             cboLoopBSlewRateWp3.Name,
                             cboLoopBSlewRateWp4.Name,
                             cboLoopBSlewRateWp5.Name,
                             cboLoopBSlewRateWp6.Name,
                             cboLoopBSlewRateWp7.Name,
                             cboLoopBWpFast.Name,
                             cboLoopBWpSlow.Name,
                             cboLoopBWpDecay.Name,
                             cboLoopBWpTable.Name
                        Case cboPsysProtocolID.Name
                            Dim setValue As Integer
                            ' Reads LP3_PROT_ID directly rather than through ControlDictionary.
                            setValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP3_PROT_ID)

                            ' Only 12 and 13 are accepted, selecting items 0 and 1; any other
                            ' value clears the selection and marks the box with SetError.
                            Select Case setValue
                                Case 12
                                    cboPsysProtocolID.SelectedIndex = 0
                                Case 13
                                    cboPsysProtocolID.SelectedIndex = 1
                                Case Else
                                    cboPsysProtocolID.SelectedIndex = -1
                                    SetError(cboPsysProtocolID, "Select a valid item")
                            End Select


                        Case cboLoopAI2CSlewRateSlow.Name
                            ' The register value goes through Int2Bin with width 7, and only
                            ' characters 3 to 6 of the result are tested below; each test needs
                            ' zeros followed by a 1 at one position, so no two tests can match
                            ' together.
                            Dim setValue As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_DVID_SR_SLOW_SEL), 7)
                            ' Worked example on characters 3 to 6: 0001 gives item 0, 0010 or 0011
                            ' give item 1 through the 001 test, 01xx gives item 2 and 1xxx gives
                            ' item 3. The position of the first 1 picks the item, characters after
                            ' it are ignored, and 0000 is the only pattern that reaches the error
                            ' branch.
                            If setValue.Substring(3, 4) = "0001" Then
                                cboLoopAI2CSlewRateSlow.SelectedIndex = 0
                            ElseIf setValue.Substring(3, 3) = "001" Then
                                cboLoopAI2CSlewRateSlow.SelectedIndex = 1
                            ElseIf setValue.Substring(3, 2) = "01" Then
                                cboLoopAI2CSlewRateSlow.SelectedIndex = 2
                            ElseIf setValue.Substring(3, 1) = "1" Then
                                cboLoopAI2CSlewRateSlow.SelectedIndex = 3
                            Else
                                cboLoopAI2CSlewRateSlow.SelectedIndex = -1
                                SetError(cboLoopAI2CSlewRateSlow, "Select a valid item")

                            End If


                        Case cboLoopBI2CSlewRateSlow.Name
                            ' Same decoding as Loop A, applied to LP1_DVID_SR_SLOW_SEL for the
                            ' Loop B box.
                            Dim setValue As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_DVID_SR_SLOW_SEL), 7)
                            If setValue.Substring(3, 4) = "0001" Then
                                cboLoopBI2CSlewRateSlow.SelectedIndex = 0
                            ElseIf setValue.Substring(3, 3) = "001" Then
                                cboLoopBI2CSlewRateSlow.SelectedIndex = 1
                            ElseIf setValue.Substring(3, 2) = "01" Then
                                cboLoopBI2CSlewRateSlow.SelectedIndex = 2
                            ElseIf setValue.Substring(3, 1) = "1" Then
                                cboLoopBI2CSlewRateSlow.SelectedIndex = 3
                            Else
                                cboLoopBI2CSlewRateSlow.SelectedIndex = -1
                                SetError(cboLoopBI2CSlewRateSlow, "Select a valid item")
                            End If


                        Case cboLoopANegvrenAct.Name
                            Dim setValue As Integer
                            setValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_NEGVREN_ACT)
                            ' Values 0 to 4 are used directly as the item index, so 3 selects the
                            ' fourth item; anything above 4 clears the box and flags it.
                            If setValue <= 4 Then
                                cboLoopANegvrenAct.SelectedIndex = setValue
                            Else
                                cboLoopANegvrenAct.SelectedIndex = -1
                                SetError(cboLoopANegvrenAct, "Select a valid item")
                            End If

                        Case cboLoopBNegvrenAct.Name
                            Dim setValue As Integer
                            ' Loop B mirror of the check above, reading LP1_NEGVREN_ACT.
                            setValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NEGVREN_ACT)
                            If setValue <= 4 Then
                                cboLoopBNegvrenAct.SelectedIndex = setValue
                            Else
                                cboLoopBNegvrenAct.SelectedIndex = -1
                                SetError(cboLoopBNegvrenAct, "Select a valid item")
                            End If

                        Case cboSVIDAddressSetting.Name
                            ' The selected item encodes four registers at once; the chain below
                            ' maps each of 13 known combinations of modulo, offset and the two
                            ' loop shift values to items 0 to 12.
                            Dim xvVaddrModulo As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_VADDR_MODULO)
                            Dim xvVaddrOffset As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_VADDR_OFFSET)
                            Dim lp0XvModuloShift As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_XV_MODULO_SHIFT)
                            Dim lp1XvModuloShift As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_XV_MODULO_SHIFT)

                            ' Worked example: modulo 3, offset 2 and both shifts 1 select item 6,
                            ' while modulo 0, offset 2 and both shifts 0 select item 8. The shift
                            ' values only match as an equal pair, so one shift at 1 and the other
                            ' at 0 falls to the error branch, as does any modulo and offset pair
                            ' not listed.
                            If xvVaddrModulo = 0 And xvVaddrOffset = 0 And lp0XvModuloShift = 0 And lp1XvModuloShift = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 0
                            ElseIf xvVaddrModulo = 1 And xvVaddrOffset = 1 And lp0XvModuloShift = 0 And lp1XvModuloShift = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 1
                            ElseIf xvVaddrModulo = 3 And xvVaddrOffset = 1 And lp0XvModuloShift = 0 And lp1XvModuloShift = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 2
                            ElseIf xvVaddrModulo = 3 And xvVaddrOffset = 2 And lp0XvModuloShift = 0 And lp1XvModuloShift = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 3
                            ElseIf xvVaddrModulo = 1 And xvVaddrOffset = 1 And lp0XvModuloShift = 1 And lp1XvModuloShift = 1 Then
                                cboSVIDAddressSetting.SelectedIndex = 4
                            ElseIf xvVaddrModulo = 3 And xvVaddrOffset = 1 And lp0XvModuloShift = 1 And lp1XvModuloShift = 1 Then
                                cboSVIDAddressSetting.SelectedIndex = 5
                            ElseIf xvVaddrModulo = 3 And xvVaddrOffset = 2 And lp0XvModuloShift = 1 And lp1XvModuloShift = 1 Then
                                cboSVIDAddressSetting.SelectedIndex = 6
                            ElseIf xvVaddrModulo = 0 And xvVaddrOffset = 1 And lp0XvModuloShift = 0 And lp1XvModuloShift = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 7
                            ElseIf xvVaddrModulo = 0 And xvVaddrOffset = 2 And lp0XvModuloShift = 0 And lp1XvModuloShift = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 8
                            ElseIf xvVaddrModulo = 0 And xvVaddrOffset = 3 And lp0XvModuloShift = 0 And lp1XvModuloShift = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 9
                            ElseIf xvVaddrModulo = 0 And xvVaddrOffset = 1 And lp0XvModuloShift = 1 And lp1XvModuloShift = 1 Then
                                cboSVIDAddressSetting.SelectedIndex = 10
                            ElseIf xvVaddrModulo = 0 And xvVaddrOffset = 2 And lp0XvModuloShift = 1 And lp1XvModuloShift = 1 Then
                                cboSVIDAddressSetting.SelectedIndex = 11
                            ElseIf xvVaddrModulo = 0 And xvVaddrOffset = 3 And lp0XvModuloShift = 1 And lp1XvModuloShift = 1 Then
                                cboSVIDAddressSetting.SelectedIndex = 12
                            Else
                                cboSVIDAddressSetting.SelectedIndex = -1
                                SetError(cboSVIDAddressSetting, "Select a valid item")
                            End If

                            ' Visibility is decided after the index is set; only item 0 hides the
                            ' address grid, so the error case with index -1 also shows it and runs
                            ' Action_6_4.
                            If cboSVIDAddressSetting.SelectedIndex = 0 Then
                                dgvSvidAddress.Visible = False
                            Else
                                dgvSvidAddress.Visible = True
                                Action_6_4()
                            End If


                        Case cboInputPowerSensorSVIDAddress.Name
                            ' Three address registers together pick one of 15 items in the chain
                            ' below.
                            Dim xvSpsAddr1 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_SPS_ADDR1)
                            Dim xvSpsAddr2 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_SPS_ADDR2)
                            Dim xvSpsAddr3 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_SPS_ADDR3)

                            ' Every item except item 4 needs XV_SPS_ADDR3 at 15 and differs only
                            ' in the first two registers; item 4 alone is matched with ADDR3 at 8.
                            ' For example, ADDR1 2, ADDR2 6, ADDR3 15 selects item 8, while ADDR1
                            ' 2, ADDR2 6, ADDR3 8 matches nothing and is flagged.
                            If xvSpsAddr1 = 0 And xvSpsAddr2 = 0 And xvSpsAddr3 = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 0
                            ElseIf xvSpsAddr1 = 0 And xvSpsAddr2 = 2 And xvSpsAddr3 = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 1
                            ElseIf xvSpsAddr1 = 2 And xvSpsAddr2 = 2 And xvSpsAddr3 = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 2
                            ElseIf xvSpsAddr1 = 0 And xvSpsAddr2 = 4 And xvSpsAddr3 = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 3
                            ElseIf xvSpsAddr1 = 0 And xvSpsAddr2 = 4 And xvSpsAddr3 = 8 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 4
                            ElseIf xvSpsAddr1 = 2 And xvSpsAddr2 = 4 And xvSpsAddr3 = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 5
                            ElseIf xvSpsAddr1 = 4 And xvSpsAddr2 = 4 And xvSpsAddr3 = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 6
                            ElseIf xvSpsAddr1 = 0 And xvSpsAddr2 = 6 And xvSpsAddr3 = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 7
                            ElseIf xvSpsAddr1 = 2 And xvSpsAddr2 = 6 And xvSpsAddr3 = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 8
                            ElseIf xvSpsAddr1 = 6 And xvSpsAddr2 = 6 And xvSpsAddr3 = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 9
                            ElseIf xvSpsAddr1 = 0 And xvSpsAddr2 = 8 And xvSpsAddr3 = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 10
                            ElseIf xvSpsAddr1 = 2 And xvSpsAddr2 = 8 And xvSpsAddr3 = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 11
                            ElseIf xvSpsAddr1 = 8 And xvSpsAddr2 = 8 And xvSpsAddr3 = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 12
                            ElseIf xvSpsAddr1 = 15 And xvSpsAddr2 = 14 And xvSpsAddr3 = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 13
                            ElseIf xvSpsAddr1 = 15 And xvSpsAddr2 = 15 And xvSpsAddr3 = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 14
                            Else
                                cboInputPowerSensorSVIDAddress.SelectedIndex = -1
                                SetError(cboInputPowerSensorSVIDAddress, "Select a valid item")
                            End If

                            '(LOOPA,LOOPB)VOut
                        Case cboLoopAVboot.Name,
                             cboLoopAVoutMax.Name,
                             cboLoopAI2CVoutMax.Name

                            Dim setValue As Integer
                            ' Loop A voltage boxes read LP0_VID_TABLE, and PopulateVoutComboBox
                            ' receives the control plus that table value; the Loop A I2C VID text
                            ' box further down uses the same call.
                            setValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VID_TABLE)


                            PopulateVoutComboBox(controlItem, setValue)

                        Case cboLoopBVboot.Name,
                             cboLoopBVoutMax.Name,
                             cboLoopBI2CVoutMax.Name
                            Dim setValue As Integer
                            ' The Loop B counterparts take LP1_VID_TABLE instead.
                            setValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VID_TABLE)


                            PopulateVoutComboBox(controlItem, setValue)

                        Case cboLoopAVIDTable.Name
                            Dim setValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VID_TABLE)
                            ' Register values 0 and 1 map straight to items 0 and 1, and 3 maps to
                            ' item 2; 2 and anything else have no item. CheckVIDTableErrors runs
                            ' only after a valid selection.
                            Select Case setValue
                                Case 0, 1
                                    cboLoopAVIDTable.SelectedIndex = setValue
                                    CheckVIDTableErrors()
                                Case 3
                                    cboLoopAVIDTable.SelectedIndex = 2
                                    CheckVIDTableErrors()
                                Case Else
                                    cboLoopAVIDTable.SelectedIndex = -1
                                    ' Text is emptied as well as the index, so no previous text
                                    ' remains on display.
                                    cboLoopAVIDTable.Text = ""
                                    SetError(cboLoopAVIDTable, "Select a valid item")
                            End Select

                        Case cboLoopBVIDTable.Name
                            Dim setValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VID_TABLE)
                            ' Loop B uses the same 0, 1, 3 mapping on LP1_VID_TABLE.
                            Select Case setValue
                                Case 0, 1
                                    cboLoopBVIDTable.SelectedIndex = setValue
                                    CheckVIDTableErrors()
                                Case 3
                                    cboLoopBVIDTable.SelectedIndex = 2
                                    CheckVIDTableErrors()
                                Case Else
                                    cboLoopBVIDTable.SelectedIndex = -1
                                    cboLoopBVIDTable.Text = ""
                                    SetError(cboLoopBVIDTable, "Select a valid item")
                            End Select

                        Case cboLoopADefaultSetVid0v.Name,
                             cboLoopBDefaultSetVid0v.Name
                            Dim cboCurrentControl As ComboBox = DirectCast(controlItem, ComboBox)
                            itmRegister = ControlDictionary.Item(controlItem.Name)
                            ' Int2Bin is asked for width 2, and Substring(1, 1) takes the second
                            ' character; CInt turns that character into the item index. With a
                            ' two-character form of 10, these boxes select item 0, while the
                            ' LockVid boxes, which take the first character of the same form,
                            ' select item 1.
                            Dim shortBinary As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, itmRegister), 2).Substring(1, 1)
                            cboCurrentControl.SelectedIndex = CInt(shortBinary)

                        Case cboLoopADefaultLockVid.Name,
                             cboLoopBDefaultLockVid.Name
                            Dim cboCurrentControl As ComboBox = DirectCast(controlItem, ComboBox)
                            itmRegister = ControlDictionary.Item(controlItem.Name)
                            ' Takes the first character of the two-character form, the counterpart
                            ' of the SetVid0v cases.
                            Dim shortBinary As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, itmRegister), 2).Substring(0, 1)
                            cboCurrentControl.SelectedIndex = CInt(shortBinary)

                        Case cboLoopASetVid0v.Name,
                             cboLoopBSetVid0v.Name
                            Dim cboCurrentControl As ComboBox = DirectCast(controlItem, ComboBox)
                            itmRegister = ControlDictionary.Item(controlItem.Name)
                            ' Same second-character decoding as the default SetVid0v boxes,
                            ' applied to the register each box maps to in ControlDictionary.
                            Dim shortBinary As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, itmRegister), 2).Substring(1, 1)
                            cboCurrentControl.SelectedIndex = CInt(shortBinary)

                        Case cboLoopALockVid.Name,
                             cboLoopBLockVid.Name
                            Dim cboCurrentControl As ComboBox = DirectCast(controlItem, ComboBox)
                            itmRegister = ControlDictionary.Item(controlItem.Name)
                            ' First-character decoding, like the default LockVid boxes.
                            Dim shortBinary As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, itmRegister), 2).Substring(0, 1)
                            cboCurrentControl.SelectedIndex = CInt(shortBinary)

                        Case cboLoopAAddressBase.Name,
                             cboLoopBAddressBase.Name
                            Dim cboCurrentControl As ComboBox = DirectCast(controlItem, ComboBox)
                            itmRegister = ControlDictionary.Item(controlItem.Name)
                            Dim setValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, itmRegister)
                            ' 15 is treated as invalid and flagged, and every other value is used
                            ' as the index. A value beyond the box's item count makes the
                            ' SelectedIndex setter throw, and the outer Catch then ends this
                            ' control's refresh.
                            If setValue = 15 Then
                                cboCurrentControl.SelectedIndex = -1
                                SetError(cboCurrentControl, "Select a valid item")
                            Else
                                cboCurrentControl.SelectedIndex = setValue
                            End If

                        Case cboLoopAProtocolID.Name,
                             cboLoopBProtocolID.Name
                            Dim cboCurrentControl As ComboBox = DirectCast(controlItem, ComboBox)
                            itmRegister = ControlDictionary.Item(controlItem.Name)
                            Dim setValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, itmRegister)
                            ' The accepted range 9 to 11 is shifted down to items 0 to 2, so 10
                            ' selects item 1; values outside it blank the box and flag it.
                            If setValue >= 9 And setValue <= 11 Then
                                cboCurrentControl.SelectedIndex = setValue - 9
                            Else
                                cboCurrentControl.SelectedIndex = -1
                                cboCurrentControl.Text = ""
                                SetError(cboCurrentControl, "Select a valid item")
                            End If

                        Case Else
                            itmRegister = ControlDictionary.Item(controlItem.Name)
                            Dim cboCurrentControl As ComboBox = DirectCast(controlItem, ComboBox)

                            ' The register value is the item index. The ComboBox SelectedIndex
                            ' setter throws on an index outside its items, and this inner Try
                            ' turns that into a blank, flagged box instead of letting it reach the
                            ' outer Catch.
                            Try
                                cboCurrentControl.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, itmRegister)
                            Catch caughtError As Exception
                                cboCurrentControl.SelectedIndex = -1
                                cboCurrentControl.Text = ""
                                SetError(cboCurrentControl, "Please select a valid value")
                            End Try

                    End Select


                Case GetType(NumericUpDown)
                    ' The lookup runs before the name check, so every NumericUpDown needs a
                    ' ControlDictionary entry, including those left untouched just below; if the
                    ' lookup throws, the outer Catch skips the rest of this control.
                    itmRegister = ControlDictionary.Item(controlItem.Name)
                    Dim nudCurrentControl As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                    Select Case controlItem.Name
                        ' The listed boxes keep their current limits and values during this
                        ' refresh.
                        Case nudPsysIccInMax.Name,
                             nudPsysMaxPin.Name,
                             nudLoopAMaxVidOffset.Name,
                             nudLoopBMaxVidOffset.Name,
                             nudPsysCritical.Name,
                             nudPsysWarning1.Name,
                             nudPsysWarning2.Name,
                             nudPsysVinFullScale.Name
                        Case nudLoopAIccMax.Name
                            ' The scale register sets a power-of-two step. With scale 2 the
                            ' increment is 4, the maximum is 255 × 4 = 1020, and a raw count of
                            ' 100 shows as 400. Maximum is set before Value so the scaled value is
                            ' checked against the new range rather than an older, smaller maximum.
                            Dim setValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ICC_MAX_SCALE)
                            nudCurrentControl.Increment = New Decimal(2 ^ setValue)
                            nudCurrentControl.Maximum = New Decimal(255) * nudCurrentControl.Increment
                            nudLoopAIccMax.Value = CDec(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, itmRegister) * 2 ^ setValue)
                        Case nudLoopBICCMax.Name
                            ' Same power-of-two scaling for the Loop B box, driven by the scale
                            ' register read on this line.
                            Dim setValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ICC_MAX_SCALE)
                            nudCurrentControl.Increment = New Decimal(2 ^ setValue)
                            nudCurrentControl.Maximum = New Decimal(255) * nudCurrentControl.Increment
                            nudLoopBICCMax.Value = CDec(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, itmRegister) * 2 ^ setValue)
                        Case nudLoopASRFast.Name,
                            nudLoopBSRFast.Name
                            ' Limits and step come from the register definition, after which the
                            ' maximum is fixed at 55.
                            nudCurrentControl.Minimum = CDec(itmRegister.Min)
                            nudCurrentControl.Maximum = CDec(itmRegister.Max)
                            nudCurrentControl.Increment = CDec(itmRegister.Delta)
                            nudCurrentControl.Maximum = New Decimal(55)

                            Dim dblValue As Double

                            Dim intValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, itmRegister)
                            ' The display value is raw × Delta + Offset, so a raw 10 with Delta
                            ' 0.5 and Offset 0 gives 5. SetValue applies it, and its result is
                            ' passed to SetWarning.
                            dblValue = intValue * itmRegister.Delta + itmRegister.Offset
                            Dim floatValue As Single
                            floatValue = CSng(dblValue)
                            SetWarning(nudCurrentControl, SetValue(nudCurrentControl, floatValue))

                        Case nudPsysCapacity.Name
                            ' Capacity shows the raw register count with fixed limits 0 to 255 and
                            ' step 1; unlike the generic path, SetValue's result is not passed to
                            ' SetWarning.
                            nudCurrentControl.Increment = 1
                            nudCurrentControl.Minimum = 0
                            nudCurrentControl.Maximum = 255
                            SetValue(nudCurrentControl, CSng(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, itmRegister)))

                        ' These two boxes are left untouched by this refresh.
                        Case nudPsysAssertion.Name,
                             nudPsysDeassertion.Name
                        Case nudLoopAVoutFullScale.Name
                            ' Full scale combines a high and a low register as H × 256 + L and
                            ' scales the result by 0.001; for example, H 1 and L 244 give 500,
                            ' shown as 0.5. Value is set directly, so a result outside the box's
                            ' range throws and is caught by the outer Catch.
                            Dim LP0_Vout_Fullscale_H As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VOUT_FULLSCALE_H)
                            Dim LP0_Vout_Fullscale_L As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VOUT_FULLSCALE_L)
                            nudLoopAVoutFullScale.Value = CDec((LP0_Vout_Fullscale_H * 256 + LP0_Vout_Fullscale_L) * 0.001)
                        Case nudLoopBVoutFullScale.Name
                            ' Loop B counterpart, using the LP1 high and low registers.
                            Dim LP1_Vout_Fullscale_H As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VOUT_FULLSCALE_H)
                            Dim LP1_Vout_Fullscale_L As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VOUT_FULLSCALE_L)
                            nudLoopBVoutFullScale.Value = CDec((LP1_Vout_Fullscale_H * 256 + LP1_Vout_Fullscale_L) * 0.001)
                        Case Else

                            ' Default path: range and step come from the register definition held
                            ' in ControlDictionary.
                            nudCurrentControl.Minimum = CDec(itmRegister.Min)
                            nudCurrentControl.Maximum = CDec(itmRegister.Max)
                            nudCurrentControl.Increment = CDec(itmRegister.Delta)
                            If itmRegister.Signed Then
                                ' Signed registers go through UInt2Int with the register's Length
                                ' before the Delta and Offset scaling. Unlike the unsigned branch,
                                ' this branch does not pass SetValue's result to SetWarning.
                                Dim intValue As Integer = UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, itmRegister), itmRegister.Length)

                                SetValue(nudCurrentControl, CSng(intValue * itmRegister.Delta + itmRegister.Offset))
                            Else
                                Dim dblValue As Double

                                Dim intValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, itmRegister)
                                ' Unsigned registers use the raw value directly in raw × Delta +
                                ' Offset, converted to Single for SetValue.
                                dblValue = intValue * itmRegister.Delta + itmRegister.Offset
                                Dim floatValue As Single
                                floatValue = CSng(dblValue)
                                SetWarning(nudCurrentControl, SetValue(nudCurrentControl, floatValue))
                            End If
                    End Select

                Case GetType(TextBox)
                    ' As with NumericUpDown, every TextBox is looked up in ControlDictionary
                    ' before its name is checked.
                    itmRegister = ControlDictionary.Item(controlItem.Name)
                    Dim txtCurrentControl As TextBox = DirectCast(controlItem, TextBox)

                    Select Case controlItem.Name
                        ' The listed text boxes are not written by this refresh.
                        Case txtPsysCounter1.Name,
                             txtPsysCounter2.Name,
                             txtPsysCounter1Hex.Name,
                             txtPsysCounter2Hex.Name,
                             txtLoopAWp0.Name,
                             txtLoopAWp1.Name,
                             txtLoopAWp2.Name,
                             txtLoopAWp3.Name,
                             txtLoopAWp4.Name,
                             txtLoopAWp5.Name,
                             txtLoopAWp6.Name,
                             txtLoopAWp7.Name,
                             txtLoopBWp0.Name,
                             txtLoopBWp1.Name,
                             txtLoopBWp2.Name,
                             txtLoopBWp3.Name,
                             txtLoopBWp4.Name,
                             txtLoopBWp5.Name,
                             txtLoopBWp6.Name,
                             txtLoopBWp7.Name,
                             txtPsysAssertion.Name,
                             txtPsysCounter1.Name,
                             txtPsysCounter2.Name,
                             txtPsysWarning1.Name,
                             txtPsysWarning2.Name,
                             txtPsysCritical.Name,
                             txtPsysDeassertion.Name
                        Case txtLoopALoadlineSlope.Name
                            ' The slope text is raw × Delta with no Offset, formatted to three
                            ' decimals; a raw 5 with Delta 0.1 shows as 0.500.
                            txtLoopALoadlineSlope.Text = Format(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, itmRegister) * itmRegister.Delta, "0.000")


                        Case txtLoopAI2cVid.Name
                            Dim setValue As Integer
                            setValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VID_TABLE)


                            ' The VID text box goes to PopulateVoutComboBox together with the Loop
                            ' A VID table value, the same call the Loop A voltage combo boxes use.
                            PopulateVoutComboBox(controlItem, setValue)

                        Case txtLoopBI2CVID.Name
                            Dim setValue As Integer
                            setValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VID_TABLE)


                            ' Loop B version, using LP1_VID_TABLE.
                            PopulateVoutComboBox(controlItem, setValue)


                        Case txtLoopBLoadlineSlope.Name
                            txtLoopBLoadlineSlope.Text = Format(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, itmRegister) * itmRegister.Delta, "0.000")

                        Case txtMiscProductID.Name
                            ' Shown as uppercase hex padded to at least two digits, so 10 becomes
                            ' 0A; PadLeft never shortens, so 300 shows as 12C.
                            txtMiscProductID.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, itmRegister)).PadLeft(2, "0"c)

                        Case txtMiscProductRevision.Name
                            txtMiscProductRevision.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, itmRegister)).PadLeft(2, "0"c)

                        Case txtLoopAExtendedCapacity.Name,
                             txtLoopAHighPwr.Name,
                             txtLoopAExpAccuracy.Name,
                             txtLoopAPwrStateSup.Name,
                             txtLoopAPhshedSup.Name,
                             txtLoopAPhshedAct.Name,
                             txtLoopANegVrenSup.Name,
                             txtLoopANegVrenAct.Name,
                             txtLoopBExtendedCapacity.Name,
                             txtLoopBHighPwr.Name,
                             txtLoopBExpAccuracy.Name,
                             txtLoopBPwrStateSup.Name,
                             txtLoopBPhshedSup.Name,
                             txtLoopBPhshedAct.Name,
                             txtLoopBNegVrenSup.Name,
                             txtLoopBNegVrenAct.Name

                            ' This produces the same two-digit hex form as Case Else below.
                            txtCurrentControl.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, itmRegister)).PadLeft(2, "0"c)

                        Case Else
                            ' Any other text box shows its register as hex padded to two digits.
                            txtCurrentControl.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, itmRegister)).PadLeft(2, "0"c)

                    End Select


            End Select
        Catch ex As Exception

        End Try

        ' Runs after the Try, so the caption is reset even when a refresh step threw; it also runs
        ' at the end of each recursive call.
        btnWrite.Text = "Write to device"

    End Sub

#End Region

End Class
