' Loads the form's controls from the stored register values of the device chosen by
' SelectedGroupIndex and SelectedDeviceIndex. It walks tab pages, group boxes and panels
' recursively and dispatches on each control's exact type, then on its name. Most leaf controls
' look up their RegisterClass in ControlDictionary by control name, read it through
' GetRegisterValue and scale it by the entry's Delta and Offset. Others combine several named
' registers into one shown value. Values with no matching item clear the selection and flag it
' through SetError, and some branches enable or show groups, which changes what the same walk
' visits afterwards.
Partial Public Class SequoiaSVID
    Inherits System.Windows.Forms.Form

#Region "Refresh Form"

    ''' <summary>
    ''' Takes one control: containers recurse into their children, and leaf controls are filled in
    ''' place. Each recursive call has its own Try, so an exception while loading one child is shown
    ''' in a message box and the parent's loop moves on to the next sibling. The argument is passed
    ''' ByRef but is never reassigned.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        Try
            Dim rc As RegisterClass
            ' Matching compares Type objects for equality, so only these exact classes are
            ' handled. A derived class such as FlowLayoutPanel, although it inherits Panel, falls
            ' through with no action, as does any other control type such as Label.
            Select Case controlItem.GetType
                Case GetType(System.Windows.Forms.TabControl)
                    Dim tc As TabControl = CType(controlItem, TabControl)
                    ' Every page is visited, not only the selected one, so controls on hidden
                    ' pages are loaded too.
                    For Each page As TabPage In tc.TabPages
                        For Each item As Control In page.Controls
                            ' A disabled child is skipped unless it is listed in lstAlwaysUpdate,
                            ' and so is everything inside a disabled container. Or evaluates both
                            ' operands, so the list lookup runs even for enabled controls.
                            If item.Enabled = True Or lstAlwaysUpdate.Contains(item) = True Then
                                RefreshForm(item)
                            End If
                        Next
                    Next
                ' GroupBox and Panel apply the same enabled-or-listed filter to their direct
                ' children; deeper nesting is handled by the recursive call.
                Case GetType(System.Windows.Forms.GroupBox)
                    Dim tc As GroupBox = CType(controlItem, GroupBox)
                    For Each item As Control In tc.Controls
                        If item.Enabled = True Or lstAlwaysUpdate.Contains(item) = True Then
                            RefreshForm(item)
                        End If
                    Next
                Case GetType(System.Windows.Forms.Panel)
                    Dim tc As Panel = CType(controlItem, Panel)
                    For Each item As Control In tc.Controls
                        If item.Enabled = True Or lstAlwaysUpdate.Contains(item) = True Then
                            RefreshForm(item)
                        End If
                    Next
                Case GetType(System.Windows.Forms.CheckBox)
                    Select Case controlItem.Name
                        ' These names are matched before any dictionary lookup, so no register
                        ' entry is consulted for these four boxes.
                        Case chkLoopAI2CEnabledWriteFunction.Name, chkLoopBI2CEnabledWriteFunction.Name, _
                             chkEnableSVIDEmulatorThroughI2C.Name, chkPsysEnableWrite.Name
                            '  Do nothing.  Only programmed once, based on svid_init.H

                        Case Else
                            ' The checkbox state comes from the register mapped to the box's name,
                            ' converted to a Boolean by Int2Bln.
                            rc = ControlDictionary(controlItem.Name)
                            CType(controlItem, CheckBox).Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc))
                    End Select

                ' ComboBoxes are matched by name. The named cases decode registers that do not map
                ' one-to-one onto item indexes, and Case Else handles those that do.
                Case GetType(System.Windows.Forms.ComboBox)
                    Select Case controlItem.Name
                        ' The source register's values 1, 2 and 3 map to items 0, 1 and 2, but
                        ' only while LP3_PSYS_INPUT_IS_ISYS reads 0. Any other value, or a nonzero
                        ' flag, leaves no selection and raises the error text.
                        Case cboPsysSource.Name
                            Dim psys_source As Integer
                            rc = ControlDictionary(controlItem.Name)
                            Dim cb As ComboBox = CType(controlItem, ComboBox)
                            psys_source = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc)
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                SequoiaRegisterModule.Sequoia.LP3_PSYS_INPUT_IS_ISYS) = 0 Then
                                Select Case psys_source
                                    Case 1, 2, 3
                                        cb.SelectedIndex = psys_source - 1
                                    Case Else
                                        cb.SelectedIndex = -1
                                        cb.Text = ""
                                        SetError(cb, "Please select a valid value")
                                End Select
                            Else
                                cb.SelectedIndex = -1
                                cb.Text = ""
                                SetError(cb, "Please select a valid value")
                            End If

                            ' The input-power group is enabled only for item 1, which is register
                            ' value 2. Because the walk filters on Enabled, this decides whether
                            ' that group's controls are refreshed later in the same pass if they
                            ' come after this combo. The NumericUpDown branch also reads this
                            ' selection when computing its limit.
                            If cboPsysSource.SelectedIndex = 1 Then
                                grpPsysInputPower.Enabled = True
                            Else
                                grpPsysInputPower.Enabled = False
                            End If
                        Case cboLoopAI2cHcActive.Name
                            Dim lp0_dvid_sr_slow As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                SequoiaRegisterModule.Sequoia.LP0_DVID_SR_SLOW_SEL)

                            ' The leftmost character of the 7-character string that Int2Bin gives
                            ' for LP0_DVID_SR_SLOW_SEL selects item 0 when it is "0" and item 1
                            ' otherwise. The rest of that string is ignored.
                            If CDbl(Int2Bin(lp0_dvid_sr_slow, 7).Substring(0, 1)) = 0 Then
                                cboLoopAI2cHcActive.SelectedIndex = 0
                            Else
                                cboLoopAI2cHcActive.SelectedIndex = 1
                            End If

                        Case cboLoopAVR13Support.Name
                            ' The register value is used directly as the item index. The group is
                            ' then shown only when the selected item's text is exactly "Yes".
                            cboLoopAVR13Support.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                                                 SequoiaRegisterModule.Sequoia.LP0_HC_SUPPORT)
                            If cboLoopAVR13Support.SelectedItem.ToString = "Yes" Then
                                grpVR13HC.Visible = True
                            Else
                                grpVR13HC.Visible = False
                            End If
                        Case cboInputPowerSensorSVIDAddress.Name
                            ' The three address registers are matched as a triple against sixteen
                            ' known combinations, giving items 0 to 15 in the order tested. For
                            ' example, 0, 4, 8 is item 4, the only entry whose third value is not
                            ' 15. Any unlisted triple leaves no selection and sets the error.
                            Dim Dim1Module, Dim2Module, Dim3Module As Integer
                            Dim1Module = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.XV_SPS_ADDR1)
                            Dim2Module = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.XV_SPS_ADDR2)
                            Dim3Module = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.XV_SPS_ADDR3)

                            If Dim1Module = 0 And Dim2Module = 0 And Dim3Module = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 0
                            ElseIf Dim1Module = 0 And Dim2Module = 2 And Dim3Module = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 1
                            ElseIf Dim1Module = 2 And Dim2Module = 2 And Dim3Module = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 2
                            ElseIf Dim1Module = 0 And Dim2Module = 4 And Dim3Module = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 3
                            ElseIf Dim1Module = 0 And Dim2Module = 4 And Dim3Module = 8 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 4
                            ElseIf Dim1Module = 2 And Dim2Module = 4 And Dim3Module = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 5
                            ElseIf Dim1Module = 4 And Dim2Module = 4 And Dim3Module = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 6
                            ElseIf Dim1Module = 0 And Dim2Module = 6 And Dim3Module = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 7
                            ElseIf Dim1Module = 2 And Dim2Module = 6 And Dim3Module = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 8
                            ElseIf Dim1Module = 6 And Dim2Module = 6 And Dim3Module = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 9
                            ElseIf Dim1Module = 0 And Dim2Module = 8 And Dim3Module = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 10
                            ElseIf Dim1Module = 2 And Dim2Module = 8 And Dim3Module = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 11
                            ElseIf Dim1Module = 8 And Dim2Module = 8 And Dim3Module = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 12
                            ElseIf Dim1Module = 15 And Dim2Module = 14 And Dim3Module = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 13
                            ElseIf Dim1Module = 0 And Dim2Module = 14 And Dim3Module = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 14
                            ElseIf Dim1Module = 15 And Dim2Module = 15 And Dim3Module = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 15
                            Else
                                cboInputPowerSensorSVIDAddress.SelectedIndex = -1
                                SetError(cboInputPowerSensorSVIDAddress, "Select a valid item")
                            End If

                            'If input power sensor is used
                            If cboInputPowerSensorSVIDAddress.SelectedIndex = 13 Or _
                               cboInputPowerSensorSVIDAddress.SelectedIndex = 14 Then
                                ' Items 13 and 14, the triples (15, 14, 15) and (0, 14, 15), are
                                ' the only ones that enable the sensor rail group.
                                grpInputPowerSensorRail.Enabled = True
                            Else
                                grpInputPowerSensorRail.Enabled = False
                            End If

                        Case cboSVIDAddressSetting.Name
                            Dim Dim1Module, Dim2Module As Integer   '   single bit variables
                            Dim Dim3Module, Dim3Offset As Integer   '   two bit variables, value is 0-3

                            '   two bit variables read from board register
                            Dim3Module = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                          SequoiaRegisterModule.Sequoia.XV_VADDR_MODULO)
                            Dim3Offset = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                          SequoiaRegisterModule.Sequoia.XV_VADDR_OFFSET)
                            '   single bit variables read from board register
                            Dim1Module = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                          SequoiaRegisterModule.Sequoia.LP0_XV_MODULO_SHIFT)
                            Dim2Module = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                          SequoiaRegisterModule.Sequoia.LP1_XV_MODULO_SHIFT)

                            ' Thirteen combinations of the two 2-bit fields and the two shift bits
                            ' are recognised. Items 1 to 3 and 7 to 9 have both shift bits at 0,
                            ' and items 4 to 6 and 10 to 12 have both at 1. A mixed pair of shift
                            ' bits, such as 1 and 0, never matches and yields the error.
                            If Dim3Module = 0 And Dim3Offset = 0 And Dim1Module = 0 And Dim2Module = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 0
                            ElseIf Dim3Module = 1 And Dim3Offset = 1 And Dim1Module = 0 And Dim2Module = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 1
                            ElseIf Dim3Module = 3 And Dim3Offset = 1 And Dim1Module = 0 And Dim2Module = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 2
                            ElseIf Dim3Module = 3 And Dim3Offset = 2 And Dim1Module = 0 And Dim2Module = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 3
                            ElseIf Dim3Module = 1 And Dim3Offset = 1 And Dim1Module = 1 And Dim2Module = 1 Then
                                cboSVIDAddressSetting.SelectedIndex = 4
                            ElseIf Dim3Module = 3 And Dim3Offset = 1 And Dim1Module = 1 And Dim2Module = 1 Then
                                cboSVIDAddressSetting.SelectedIndex = 5
                            ElseIf Dim3Module = 3 And Dim3Offset = 2 And Dim1Module = 1 And Dim2Module = 1 Then
                                cboSVIDAddressSetting.SelectedIndex = 6


                            ElseIf Dim3Module = 0 And Dim3Offset = 1 And Dim1Module = 0 And Dim2Module = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 7
                            ElseIf Dim3Module = 0 And Dim3Offset = 2 And Dim1Module = 0 And Dim2Module = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 8
                            ElseIf Dim3Module = 0 And Dim3Offset = 3 And Dim1Module = 0 And Dim2Module = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 9

                            ElseIf Dim3Module = 0 And Dim3Offset = 1 And Dim1Module = 1 And Dim2Module = 1 Then
                                cboSVIDAddressSetting.SelectedIndex = 10
                            ElseIf Dim3Module = 0 And Dim3Offset = 2 And Dim1Module = 1 And Dim2Module = 1 Then
                                cboSVIDAddressSetting.SelectedIndex = 11
                            ElseIf Dim3Module = 0 And Dim3Offset = 3 And Dim1Module = 1 And Dim2Module = 1 Then
                                cboSVIDAddressSetting.SelectedIndex = 12
                            Else
                                cboSVIDAddressSetting.SelectedIndex = -1
                                SetError(cboSVIDAddressSetting, "Select a valid item")
                            End If
                            ' The all-zero item 0 hides the address grid. Any other result,
                            ' including -1 from the error path, shows the grid and calls
                            ' Action_6_4.
                            If cboSVIDAddressSetting.SelectedIndex = 0 Then
                                dgvSvidAddress.Visible = False
                            Else
                                dgvSvidAddress.Visible = True
                                Action_6_4()
                            End If

                            '################################  Loop A  ################################
                        Case cboLoopAVboot.Name, cboLoopAVoutMax.Name, cboLoopAI2CVoutMax.Name, _
                             cboLoopAI2CIVID1VID.Name, cboLoopAI2CIVID2VID.Name, _
                             cboLoopAI2CIVID3VID.Name
                            ' Loop A output-voltage boxes are filled by PopulateVoutComboBox using
                            ' loop A's VID table register. They therefore follow that register's
                            ' current value rather than the table combo's selection.
                            Dim LP0VID_Table As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                           SequoiaRegisterModule.Sequoia.LP0_VID_TABLE)
                            PopulateVoutComboBox(controlItem, LP0VID_Table)

                        Case cboLoopBVboot.Name, cboLoopBVoutMax.Name, cboLoopBI2CVoutMax.Name, _
                             cboLoopBI2CIVID1VID.Name, cboLoopBI2CIVID2VID.Name, _
                             cboLoopBI2CIVID3VID.Name
                            ' Same as loop A but keyed to LP1_VID_TABLE.
                            Dim LP1VID_Table As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                          SequoiaRegisterModule.Sequoia.LP1_VID_TABLE)
                            PopulateVoutComboBox(controlItem, LP1VID_Table)

                        Case cboLoopAVIDTable.Name
                            Dim LP0VID_Table As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                           SequoiaRegisterModule.Sequoia.LP0_VID_TABLE)
                            ' Table register values 0 and 1 map to the same item index and value 3
                            ' maps to item 2. A value of 2, or anything else, is reported as
                            ' invalid. CheckVIDTableErrors runs only after a valid selection.
                            Select Case LP0VID_Table
                                Case 0, 1
                                    cboLoopAVIDTable.SelectedIndex = LP0VID_Table
                                    CheckVIDTableErrors()

                                Case 3
                                    cboLoopAVIDTable.SelectedIndex = 2
                                    CheckVIDTableErrors()
                                Case Else
                                    cboLoopAVIDTable.SelectedIndex = -1
                                    cboLoopAVIDTable.Text = ""
                                    SetError(cboLoopAVIDTable, "Select a valid item")
                            End Select
                        Case cboLoopBVIDTable.Name
                            Dim LP1VID_Table As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                           SequoiaRegisterModule.Sequoia.LP1_VID_TABLE)
                            ' Mirrors the loop A mapping, reading LP1_VID_TABLE.
                            Select Case LP1VID_Table
                                Case 0, 1
                                    cboLoopBVIDTable.SelectedIndex = LP1VID_Table
                                    CheckVIDTableErrors()

                                Case 3
                                    cboLoopBVIDTable.SelectedIndex = 2
                                    CheckVIDTableErrors()
                                Case Else
                                    cboLoopBVIDTable.SelectedIndex = -1
                                    cboLoopBVIDTable.Text = ""
                                    SetError(cboLoopBVIDTable, "Select a valid item")
                            End Select

                        Case cboLoopADefaultMultiVRConfigBit0.Name, cboLoopBDefaultMultiVRConfigBit0.Name
                            Dim myCbo As ComboBox = CType(controlItem, ComboBox)
                            rc = ControlDictionary(controlItem.Name)
                            ' Int2Bin renders the register in two characters. Bit0 takes the
                            ' right-hand character and the Bit1 case below takes the left-hand
                            ' one, so for the string "10" Bit1 gets item 1 and Bit0 gets item 0.
                            Dim value As String = _
                                Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc), 2).Substring(1, 1)
                            myCbo.SelectedIndex = CInt(value)
                        Case cboLoopADefaultMultiVRConfigBit1.Name, cboLoopBDefaultMultiVRConfigBit1.Name
                            Dim myCbo As ComboBox = CType(controlItem, ComboBox)
                            rc = ControlDictionary(controlItem.Name)
                            Dim value As String = _
                                Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc), 2).Substring(0, 1)
                            myCbo.SelectedIndex = CInt(value)

                        ' Same two-character split as the default configuration bits, applied to
                        ' the I2C configuration register.
                        Case cboLoopAI2CMultiVRConfigBit0.Name, cboLoopBI2CMultiVRConfigBit0.Name
                            Dim myCbo As ComboBox = CType(controlItem, ComboBox)
                            rc = ControlDictionary(controlItem.Name)
                            Dim value As String = _
                                Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc), 2).Substring(1, 1)
                            myCbo.SelectedIndex = CInt(value)
                        Case cboLoopAI2CMultiVRConfigBit1.Name, cboLoopBI2CMultiVRConfigBit1.Name
                            Dim myCbo As ComboBox = CType(controlItem, ComboBox)
                            rc = ControlDictionary(controlItem.Name)
                            Dim value As String = _
                                Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc), 2).Substring(0, 1)
                            myCbo.SelectedIndex = CInt(value)

                        Case cboLoopAAddressBase.Name, cboLoopBAddressBase.Name
                            Dim myCbo As ComboBox = CType(controlItem, ComboBox)
                            rc = ControlDictionary(controlItem.Name)
                            Dim value As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                                    rc)
                            ' Value 15 is treated as having no valid base; any other value becomes
                            ' the item index directly.
                            If value = 15 Then
                                myCbo.SelectedIndex = -1
                                SetError(myCbo, "Select a valid item")
                            Else
                                myCbo.SelectedIndex = value
                            End If

                        Case cboLoopAProtocolID.Name, cboLoopBProtocolID.Name
                            Dim myCbo As ComboBox = CType(controlItem, ComboBox)
                            rc = ControlDictionary(controlItem.Name)
                            Dim value As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                                    rc)

                            ' Loop protocol IDs up to 10 index the list, and larger values raise
                            ' the error. A value that passes this test but exceeds the item count
                            ' throws from SelectedIndex and is reported by the outer catch.
                            If value <= 10 Then
                                myCbo.SelectedIndex = value
                                CheckVIDTableErrors()
                            Else
                                myCbo.SelectedIndex = -1
                                myCbo.Text = ""
                                SetError(myCbo, "Select a valid item")
                            End If

                        Case cboProtocolID.Name
                            Dim myCbo As ComboBox = CType(controlItem, ComboBox)
                            rc = ControlDictionary(controlItem.Name)
                            Dim value As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                      rc)

                            ' The device-level protocol ID accepts values up to 13, a wider range
                            ' than the per-loop boxes.
                            If value <= 13 Then
                                myCbo.SelectedIndex = value
                                CheckVIDTableErrors()
                            Else
                                myCbo.SelectedIndex = -1
                                myCbo.Text = ""
                                SetError(myCbo, "Select a valid item")
                            End If

                        Case cboLoopAI2CSRSlow.Name, cboLoopBI2CSRSlow.Name
                            Dim myCbo As ComboBox = CType(controlItem, ComboBox)
                            rc = ControlDictionary(controlItem.Name)
                            Dim Value, index As Integer
                            Value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                     rc)
                            ' CalculateSRSlowIndex returns -1 for a value it does not recognise.
                            ' Otherwise its index is reversed, so index 0 selects item 3 and index
                            ' 3 selects item 0.
                            index = CalculateSRSlowIndex(Value)
                            If index = -1 Then
                                myCbo.SelectedIndex = -1
                                myCbo.Text = ""
                                SetError(myCbo, "Please select a valid value")
                            Else
                                myCbo.SelectedIndex = 3 - index
                            End If

                            ' This second check decides the final error state. The error stays
                            ' only when nothing is selected and the parent container is enabled;
                            ' it is cleared in every other case, including a failed lookup inside
                            ' a disabled group.
                            If myCbo.SelectedIndex = -1 And myCbo.Parent.Enabled = True Then
                                SetError(myCbo, "Please select a valid value")
                            Else
                                SetError(myCbo, "")
                            End If
                        Case Else
                            rc = ControlDictionary(controlItem.Name)
                            Dim myCbo As ComboBox = CType(controlItem, ComboBox)
                            ' The inner Try keeps an out-of-range register value local. Instead of
                            ' reaching the outer message box, it leaves the combo empty with an
                            ' error.
                            Try
                                myCbo.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc)
                            Catch ex As Exception
                                myCbo.SelectedIndex = -1
                                myCbo.Text = ""
                                SetError(myCbo, "Please select a valid value")
                            End Try
                    End Select
                Case GetType(System.Windows.Forms.NumericUpDown)
                    Dim warningLimit As Single
                    ' These registers are read for every NumericUpDown, whichever box is being
                    ' refreshed, because the limit computed below is shared by the Psys text
                    ' boxes.
                    Dim interval As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                               SequoiaRegisterModule.Sequoia.LP0_HC_ACTIVE)
                    '#################### pin_max max computation start ####################
                    Dim VinFSL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                             SequoiaRegisterModule.Sequoia.VIN_FULLSCALE_L)
                    Dim VinFSH As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                             SequoiaRegisterModule.Sequoia.VIN_FULLSCALE_H)
                    Dim pin_max As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                              SequoiaRegisterModule.Sequoia.PIN_MAX)
                    Dim pin_max_add As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                              SequoiaRegisterModule.Sequoia.PIN_MAX_ADD)
                    Dim LP0VIDTable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                           SequoiaRegisterModule.Sequoia.LP0_VID_TABLE)
                    Dim LP1VIDTable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                           SequoiaRegisterModule.Sequoia.LP1_VID_TABLE)
                    ' With Psys source item 0, the limit is the 16-bit input full scale in
                    ' hundredths: VinFSH 4 and VinFSL 176 give (4*256+176)*0.01 = 12. Otherwise it
                    ' is pin_max*2, plus pin_max_add*4 when LP0_HC_ACTIVE is 1, so pin_max 100 and
                    ' pin_max_add 10 give 240. The selection is read as the last refresh of
                    ' cboPsysSource left it.
                    If cboPsysSource.SelectedIndex = 0 Then
                        warningLimit = CSng(VinFSH * 256 + VinFSL) * 0.01
                    Else
                        If interval = 1 Then
                            warningLimit = (pin_max * 2) + (pin_max_add * 4)
                        Else
                            warningLimit = pin_max * 2
                        End If
                    End If
                    '#################### pin_max max computation end ####################

                    '   Assign min, max, increment to the NumericUpDown control
                    rc = ControlDictionary(controlItem.Name)
                    ' Step and bounds come from the register entry before any value is loaded, and
                    ' the per-name cases below may override them.
                    Dim myNud As NumericUpDown = CType(controlItem, NumericUpDown)
                    myNud.Increment = rc.Delta
                    myNud.Minimum = rc.Min
                    myNud.Maximum = rc.Max
                    Select Case controlItem.Name
                        Case nudLoopAI2CVIDOffset.Name 'convert the ComboBox selectedValue to match S12 format
                            ' UInt2Int takes the 8-bit register as signed. The bounds -1280..1270
                            ' and -640..635 are -128..127 times the step of 10 or 5, so a signed
                            ' value of -3 shows as -30 with table 0 or 3 and -15 with table 1. For
                            ' any other table value the entry's bounds stay and no value is
                            ' loaded.
                            Dim value As Integer = _
                                UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc), 8)
                            Select Case LP0VIDTable
                                Case 0, 3
                                    myNud.Minimum = -1280
                                    myNud.Maximum = 1270
                                    myNud.Increment = 10
                                    myNud.Value = value * 10
                                Case 1
                                    myNud.Minimum = -640
                                    myNud.Maximum = 635
                                    myNud.Increment = 5
                                    myNud.Value = value * 5
                            End Select


                        Case nudLoopBI2CVIDOffset.Name 'convert the ComboBox selectedValue to match S12 format
                            ' Same scaling as loop A, chosen by LP1_VID_TABLE.
                            Dim value As Integer = _
                                UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc), 8)
                            Select Case LP1VIDTable
                                Case 0, 3
                                    myNud.Minimum = -1280
                                    myNud.Maximum = 1270
                                    myNud.Increment = 10
                                    myNud.Value = value * 10
                                Case 1
                                    myNud.Minimum = -640
                                    myNud.Maximum = 635
                                    myNud.Increment = 5
                                    myNud.Value = value * 5
                            End Select

                        Case nudLoopASRFast.Name, nudLoopBSRFast.Name
                            ' The maximum is fixed at 55 regardless of the entry's Max; the value
                            ' shown is raw*Delta + Offset.
                            myNud.Maximum = 55
                            Dim value As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc) * rc.Delta + rc.Offset
                            SetWarning(myNud, SetValue(myNud, value))

                        Case nudPinAlert.Name, nudPinAlertAdd.Name        'set the calculated value of pin_mod
                            ' Loads this box from its register, then shows the sum of the values
                            ' the two boxes hold.
                            Dim value As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc) * rc.Delta + rc.Offset
                            ' The sum uses the other box's current value, which may be stale until
                            ' that box is itself refreshed later in the walk. The total matches
                            ' both registers once both boxes have been loaded.
                            SetWarning(myNud, SetValue(myNud, value))
                            txtActualPinAlert.Text = ((nudPinAlert.Value) + (nudPinAlertAdd.Value)).ToString

                        Case nudPsysPinGain.Name 'based on c file
                            ' The gain is shown unscaled: the raw register value in 0..4095 with
                            ' step 1, and no warning is set for it.
                            myNud.Increment = 1
                            myNud.Minimum = 0
                            myNud.Maximum = &HFFF
                            SetValue(myNud, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc))
                        Case nudPsysCritical.Name
                            Dim value As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc) * rc.Delta + rc.Offset
                            SetWarning(myNud, SetValue(myNud, value))
                            ' The box value is taken as a fraction of 255 of the limit computed
                            ' above. A value of 128 with a limit of 240 shows 128/255*240,
                            ' formatted as 120.
                            txtPsysCritical.Text = _
                                Format(Convert.ToSingle(nudPsysCritical.Value / 255) * warningLimit, "0")
                        Case nudPsysWarning1.Name
                            Dim value As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc) * rc.Delta + rc.Offset
                            SetWarning(myNud, SetValue(myNud, value))
                            txtPsysWarning1.Text = _
                                 Format(Convert.ToSingle(nudPsysWarning1.Value / 255) * warningLimit, "0")
                        Case nudPsysWarning2.Name
                            Dim value As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc) * rc.Delta + rc.Offset
                            SetWarning(myNud, SetValue(myNud, value))
                            txtPsysWarning2.Text = _
                                Format(Convert.ToSingle(nudPsysWarning2.Value / 255) * warningLimit, "0")
                        Case nudPsysCounter1.Name
                            Dim value As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc) * rc.Delta + rc.Offset
                            SetWarning(myNud, SetValue(myNud, value))
                            ' The 8-character binary form is split into a 4-bit exponent on the
                            ' left and a 4-bit mantissa on the right, and the value shown is
                            ' 2*(m*2^e + 2^(e-1)). For "00110101", e = 3 and m = 5 give 2*(40+4) =
                            ' 88; with e = 0 the half term makes the result 2m+1.
                            Dim binary As String = Int2Bin(Convert.ToInt32(nudPsysCounter1.Value), 8)
                            Dim exponent As Integer = Bin2Int(binary.Substring(0, 4), False)
                            Dim mantissa As Integer = Bin2Int(binary.Substring(4, 4), False)
                            txtPsysCounter1.Text = Format(2 * (mantissa * 2 ^ exponent + 2 ^ (exponent - 1)), "0")
                        Case nudPsysCounter2.Name
                            Dim value As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc) * rc.Delta + rc.Offset
                            SetWarning(myNud, SetValue(myNud, value))
                            ' Same decoding as counter 1.
                            Dim binary As String = Int2Bin(Convert.ToInt32(nudPsysCounter2.Value), 8)
                            Dim exponent As Integer = Bin2Int(binary.Substring(0, 4), False)
                            Dim mantissa As Integer = Bin2Int(binary.Substring(4, 4), False)
                            txtPsysCounter2.Text = Format(2 * (mantissa * 2 ^ exponent + 2 ^ (exponent - 1)), "0")
                        Case nudPsysAssertion.Name
                            Dim value As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc) * rc.Delta + rc.Offset
                            SetWarning(myNud, SetValue(myNud, value))
                            ' Assertion and deassertion use the same split but without the added
                            ' 2^(e-1) term, so "00110101" gives 2*5*8 = 80.
                            Dim binary As String = Int2Bin(Convert.ToInt32(nudPsysAssertion.Value), 8)
                            Dim exponent As Integer = Bin2Int(binary.Substring(0, 4), False)
                            Dim mantissa As Integer = Bin2Int(binary.Substring(4, 4), False)
                            txtPsysAssertion.Text = Format(2 * (mantissa * 2 ^ exponent), "0")
                        Case nudPsysDeassertion.Name
                            Dim value As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc) * rc.Delta + rc.Offset
                            SetWarning(myNud, SetValue(myNud, value))
                            Dim binary As String = Int2Bin(Convert.ToInt32(nudPsysDeassertion.Value), 8)
                            Dim exponent As Integer = Bin2Int(binary.Substring(0, 4), False)
                            Dim mantissa As Integer = Bin2Int(binary.Substring(4, 4), False)
                            txtPsysDeassertion.Text = Format(2 * (mantissa * 2 ^ exponent), "0")

                            'Loop A
                        Case nudLoopAI2CPinAlertAdd.Name
                            Dim value As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc) * rc.Delta + rc.Offset
                            SetWarning(myNud, SetValue(myNud, value))
                        Case nudLoopAVinFullScale.Name, nudLoopBVinFullScale.Name
                            myNud.Increment = 0.01
                            ' Both full-scale boxes get the same value from the two VIN_FULLSCALE
                            ' bytes, whichever one is being refreshed; a combined 1200 becomes
                            ' 12.00. Value is assigned directly rather than through SetValue, so a
                            ' result outside the box's range throws and is reported by the outer
                            ' catch.
                            nudLoopAVinFullScale.Value = CInt(VinFSH * 256 + VinFSL) * 0.01
                            nudLoopBVinFullScale.Value = nudLoopAVinFullScale.Value

                        Case nudPinAlertAdd.Name
                            Dim value As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc) * rc.Delta + rc.Offset
                            SetWarning(myNud, SetValue(myNud, value))
                        Case nudLoopAIccMaxAdd.Name, nudLoopAICCMax.Name
                            Dim value As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc) * rc.Delta + rc.Offset
                            SetWarning(myNud, SetValue(myNud, value))
                        Case nudLoopAPinMaxAdd.Name, nudLoopAPinMax.Name
                            Dim value As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc) * rc.Delta + rc.Offset
                            SetWarning(myNud, SetValue(myNud, value))
                            'Loop B
                        Case nudLoopBPinMax.Name
                            ' Signed entries are converted with UInt2Int over rc.Length bits
                            ' before scaling, and that branch does not call SetWarning. Unsigned
                            ' entries go through SetWarning.
                            If rc.Signed = True Then
                                SetValue(myNud, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc), rc.Length) * rc.Delta + rc.Offset)
                            Else
                                Dim value As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc) * rc.Delta + rc.Offset
                                SetWarning(myNud, SetValue(myNud, value))
                            End If
                            myNud.Increment = 0
                        Case Else
                            ' Default for any other spinner: the same signed and unsigned handling
                            ' as loop B PinMax, using the entry's Delta and Offset.
                            If rc.Signed = True Then
                                SetValue(myNud, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc), rc.Length) * rc.Delta + rc.Offset)
                            Else
                                Dim value As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc) * rc.Delta + rc.Offset
                                SetWarning(myNud, SetValue(myNud, value))
                            End If
                    End Select
                Case GetType(System.Windows.Forms.PictureBox)
                    ' Every status picture needs a register entry. The flag is one character of
                    ' the 8-character binary string, where index 7 is the rightmost.
                    rc = ControlDictionary(controlItem.Name)
                    Dim pb As PictureBox = CType(controlItem, PictureBox)
                    Select Case controlItem.Name
                        ' A "1" at the tested position turns the indicator red, and anything else
                        ' turns it green. Data frame and parity read positions 6 and 7 of their
                        ' registers.
                        Case picLoopADataFrameError.Name
                            If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc), _
                                8).Substring(6, 1)) Then
                                pb.BackgroundImage = My.Resources.WhiteRed
                            Else
                                pb.BackgroundImage = My.Resources.WhiteGreen
                            End If

                        Case picLoopAParityError.Name
                            If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc), _
                               8).Substring(7, 1)) Then
                                pb.BackgroundImage = My.Resources.WhiteRed
                            Else
                                pb.BackgroundImage = My.Resources.WhiteGreen
                            End If

                        ' ICC max error reads position 5, and thermal alert reads position 6.
                        Case picLoopAICCMaxError.Name
                            If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc), _
                                8).Substring(5, 1)) Then
                                pb.BackgroundImage = My.Resources.WhiteRed
                            Else
                                pb.BackgroundImage = My.Resources.WhiteGreen
                            End If

                        Case picLoopAThermalAlert.Name
                            If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc), _
                                8).Substring(6, 1)) Then
                                pb.BackgroundImage = My.Resources.WhiteRed
                            Else
                                pb.BackgroundImage = My.Resources.WhiteGreen
                            End If

                        ' The settled flag is inverted: red when the bit is clear, green when it
                        ' is set.
                        Case picLoopAVRSettled.Name
                            If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc), _
                                8).Substring(7, 1)) = False Then
                                pb.BackgroundImage = My.Resources.WhiteRed
                            Else
                                pb.BackgroundImage = My.Resources.WhiteGreen
                            End If
                        ' Loop B indicators use the same positions and colouring as loop A.
                        Case picLoopBDataFrameError.Name
                            If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc), _
                                8).Substring(6, 1)) Then
                                pb.BackgroundImage = My.Resources.WhiteRed
                            Else
                                pb.BackgroundImage = My.Resources.WhiteGreen
                            End If

                        Case picLoopBParityError.Name
                            If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc), _
                                8).Substring(7, 1)) Then
                                pb.BackgroundImage = My.Resources.WhiteRed
                            Else
                                pb.BackgroundImage = My.Resources.WhiteGreen
                            End If

                        Case picLoopBICCMaxError.Name
                            If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc), _
                                8).Substring(5, 1)) Then
                                pb.BackgroundImage = My.Resources.WhiteRed
                            Else
                                pb.BackgroundImage = My.Resources.WhiteGreen
                            End If

                        Case picLoopBThermalAlert.Name
                            If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc), _
                                8).Substring(6, 1)) Then
                                pb.BackgroundImage = My.Resources.WhiteRed
                            Else
                                pb.BackgroundImage = My.Resources.WhiteGreen
                            End If

                        Case picLoopBVRSettled.Name
                            If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc), _
                                8).Substring(7, 1)) = False Then
                                pb.BackgroundImage = My.Resources.WhiteRed
                            Else
                                pb.BackgroundImage = My.Resources.WhiteGreen
                            End If
                    End Select


                Case GetType(System.Windows.Forms.TextBox)
                    ' The lookup runs for every TextBox, including the ones left untouched below.
                    rc = ControlDictionary(controlItem.Name)
                    Dim tb As TextBox = CType(controlItem, TextBox)
                    Select Case controlItem.Name
                        ' These boxes are not read from a register here; the Psys ones are filled
                        ' by the NumericUpDown cases above.
                        Case txtPsysAssertion.Name, txtPsysCounter1.Name, txtPsysCounter2.Name, _
                            txtPsysWarning1.Name, txtPsysWarning2.Name, txtPsysCritical.Name, _
                            txtPsysDeassertion.Name, txtLoopAActualIccMax.Name, txtLoopAActualPinMax.Name, txtLoopAI2CActualPinAlert.Name

                            '   do nothing

                        Case txtLoopASVIDAddress.Name
                            ' Addresses of 14 and above are shown as "N/A". Smaller ones appear as
                            ' a single hex digit without padding.
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc) >= 14 Then
                                txtLoopASVIDAddress.Text = "N/A"
                            Else
                                txtLoopASVIDAddress.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc))
                            End If
                        Case txtLoopATemperatureHEX.Name
                            ' Hex with two-digit padding, so 5 shows as "05"; the decimal box
                            ' beside it gets the raw integer.
                            txtLoopATemperatureHEX.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc)).PadLeft(2, "0"c)
                        Case txtLoopATemperatureDEC.Name
                            txtLoopATemperatureDEC.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc)
                        Case txtLoopATemperatureZoneHEX.Name
                            txtLoopATemperatureZoneHEX.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc)).PadLeft(2, "0"c)

                        Case txtLoopATeleActualIout.Name
                            Dim interval, pin_max_add, sv_outp_curr, Icc_max, caculate As Integer
                            interval = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_HC_ACTIVE)
                            Icc_max = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_ICC_MAX)
                            pin_max_add = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_ICC_MAX_ADD)
                            sv_outp_curr = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_SV_OUTP_CURR)
                            ' When LP0_HC_ACTIVE is 1 the scale is Icc_max plus twice the
                            ' additional value; otherwise it is Icc_max alone. The reading is
                            ' sv_outp_curr/255 of that scale: 128 with a scale of 100 gives about
                            ' 50.2, printed unrounded because / yields a Double.
                            If interval = 1 Then
                                caculate = Icc_max + (pin_max_add * 2)
                            Else
                                caculate = Icc_max
                            End If
                            txtLoopATeleActualIout.Text = ((sv_outp_curr / 255) * caculate).ToString
                        Case txtLoopATelelIout.Name
                            txtLoopATelelIout.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc)).PadLeft(2, "0"c)
                        Case txtLoopATeleActualPin.Name
                            Dim interval, pin_max, pin_max_add, sv_inp_power, caculate As Integer
                            interval = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_HC_ACTIVE)
                            pin_max = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.PIN_MAX)
                            pin_max_add = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.PIN_MAX_ADD)
                            sv_inp_power = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_SV_INP_POWER)

                            ' Uses the same scale rule as the Psys limit above, so sv_inp_power
                            ' 255 shows the full pin_max*2, plus pin_max_add*4 when the HC flag is
                            ' set.
                            If interval = 1 Then
                                caculate = pin_max * 2 + pin_max_add * 4
                            Else
                                caculate = pin_max * 2
                            End If
                            txtLoopATeleActualPin.Text = ((sv_inp_power / 255) * caculate).ToString
                        Case txtLoopATelePin.Name
                            txtLoopATelePin.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc)).PadLeft(2, "0"c)
                        Case txtLoopASRSlowDEC.Name
                            Dim LP0DVID_SR_FAST As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_DVID_SR_FAST)
                            Dim Value, index As Integer
                            Value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc)
                            ' The slow rate is the fast-rate register divided by 16, 8, 4 or 2 for
                            ' indices 0 to 3, rounded down; a fast rate of 50 at index 1 shows 6.
                            ' An unrecognised value gives "N/A".
                            index = CalculateSRSlowIndex(Value)
                            If index = -1 Then
                                txtLoopASRSlowDEC.Text = "N/A"
                            Else
                                Dim divisor As Integer = 2
                                Select Case index
                                    Case 0
                                        divisor = 16
                                    Case 1
                                        divisor = 8
                                    Case 2
                                        divisor = 4
                                    Case 3
                                        divisor = 2
                                End Select
                                txtLoopASRSlowDEC.Text = Format(Math.Floor(LP0DVID_SR_FAST / divisor), "0")
                            End If
                        Case txtLoopAEnableToSVIDReadyDEC.Name
                            Dim interger As Integer
                            Dim exponent As Integer
                            ' The left four characters act as a power of two and the right four as
                            ' sixteenths, so "00111000" shows (8/16)*2^3 = 4.
                            Dim value As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc), 8)
                            interger = Bin2Int(value.Substring(0, 4), False)
                            exponent = Bin2Int(value.Substring(4, 4), False)
                            txtLoopAEnableToSVIDReadyDEC.Text = (exponent / 16) * (2 ^ interger)
                        Case txtLoopALoadlineSlope.Name
                            ' Raw register times Delta, shown with three decimals.
                            txtLoopALoadlineSlope.Text = Format(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc) * rc.Delta, "0.000")
                        Case txtLoopAI2CVID.Name
                            Dim LP0VIDTable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_VID_TABLE)
                            ' The text box is passed to PopulateVoutComboBox together with loop
                            ' A's VID table value.
                            PopulateVoutComboBox(controlItem, LP0VIDTable)
                            'Loop B
                        Case txtLoopBI2CVID.Name
                            Dim LP1VIDTable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_VID_TABLE)
                            PopulateVoutComboBox(controlItem, LP1VIDTable)
                        Case txtLoopBSVIDAddress.Name
                            ' Loop B follows the loop A address rule.
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc) >= 14 Then
                                txtLoopBSVIDAddress.Text = "N/A"
                            Else
                                txtLoopBSVIDAddress.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc))
                            End If

                        Case txtLoopBTemperatureHEX.Name      'same calculation like Loop A
                            txtLoopBTemperatureHEX.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc)).PadLeft(2, "0"c)
                        Case txtLoopBTemperatureDEC.Name      'same calculation like Loop A
                            txtLoopBTemperatureDEC.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc)
                        Case txtLoopBTemperatureZoneHEX.Name
                            txtLoopBTemperatureZoneHEX.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc)).PadLeft(2, "0"c)

                        Case txtLoopBTeleActualIout.Name
                            Dim interval, pin_max_add, sv_outp_curr, Icc_max, caculate As Integer
                            ' Loop B's current reading uses its own LP1 registers with the same
                            ' scale rule as loop A.
                            interval = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_HC_ACTIVE)
                            Icc_max = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_ICC_MAX)
                            pin_max_add = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_ICC_MAX_ADD)
                            sv_outp_curr = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_SV_OUTP_CURR)
                            If interval = 1 Then
                                caculate = Icc_max + (pin_max_add * 2)
                            Else
                                caculate = Icc_max
                            End If
                            txtLoopBTeleActualIout.Text = ((sv_outp_curr / 255) * caculate).ToString
                        Case txtLoopBTeleIout.Name
                            txtLoopBTeleIout.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc)).PadLeft(2, "0"c)
                        Case txtLoopBTeleActualPin.Name
                            Dim interval, pin_max, pin_max_add, sv_inp_power, caculate As Integer
                            ' The power scale still uses the shared PIN_MAX and PIN_MAX_ADD
                            ' registers; only the HC flag and the reading come from loop B.
                            interval = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_HC_ACTIVE)
                            pin_max = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.PIN_MAX)
                            pin_max_add = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.PIN_MAX_ADD)
                            sv_inp_power = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_SV_INP_POWER)

                            If interval = 1 Then
                                caculate = pin_max * 2 + pin_max_add * 4
                            Else
                                caculate = pin_max * 2
                            End If
                            txtLoopBTeleActualPin.Text = ((sv_inp_power / 255) * caculate).ToString
                        Case txtLoopBTelePin.Name
                            txtLoopBTelePin.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc)).PadLeft(2, "0"c)

                        Case txtLoopBSRSlowDEC.Name
                            ' Same floor division as loop A, based on LP1_DVID_SR_FAST.
                            Dim LP1DVID_SR_FAST As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_DVID_SR_FAST)
                            Dim Value, index As Integer
                            Value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc)
                            index = CalculateSRSlowIndex(Value)
                            If index = -1 Then
                                txtLoopBSRSlowDEC.Text = "N/A"
                            Else
                                Dim divisor As Integer = 2
                                Select Case index
                                    Case 0
                                        divisor = 16
                                    Case 1
                                        divisor = 8
                                    Case 2
                                        divisor = 4
                                    Case 3
                                        divisor = 2
                                End Select
                                txtLoopBSRSlowDEC.Text = Format(Math.Floor(LP1DVID_SR_FAST / divisor), "0")
                            End If

                        Case txtLoopBEnableToSVIDReadyDEC.Name
                            Dim interger As Integer
                            Dim exponent As Integer
                            ' Same power-of-two decoding as loop A.
                            Dim value As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc), 8)
                            interger = Bin2Int(value.Substring(0, 4), False)
                            exponent = Bin2Int(value.Substring(4, 4), False)
                            txtLoopBEnableToSVIDReadyDEC.Text = (exponent / 16) * (2 ^ interger)
                        Case txtLoopBLoadlineSlope.Name
                            txtLoopBLoadlineSlope.Text = Format(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc) * rc.Delta, "0.000")

                        Case txtMiscProductID.Name
                            ' Identification bytes are shown as two-digit hex.
                            txtMiscProductID.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc)).PadLeft(2, "0"c)
                        Case txtMiscProductRevision.Name
                            txtMiscProductRevision.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc)).PadLeft(2, "0"c)
                        Case txtCapability.Name
                            txtCapability.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc)).PadLeft(2, "0"c)
                        Case txtMaxInputPower.Name
                            ' Raw value times Delta, assigned without formatting.
                            txtMaxInputPower.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc) * rc.Delta

                            'for EPM change loop A VR13 HC voltage 
                        Case txtLoopAI2CWP0.Name, txtLoopAI2CWP1.Name, txtLoopAI2CWP2.Name, txtLoopAI2CWP3.Name, _
                            txtLoopAI2CWP4.Name

                            ' LoopAWP receives the box's name along with the raw register, so one
                            ' call serves all five working-point boxes.
                            Dim txtName As String = controlItem.Name
                            tb.Text = LoopAWP(txtName, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                                         rc))
                        Case txtLoopBI2CWP0.Name, txtLoopBI2CWP1.Name, txtLoopBI2CWP2.Name, txtLoopBI2CWP3.Name, _
                            txtLoopBI2CWP4.Name
                            Dim txtName As String = controlItem.Name
                            ' Loop B working points go through LoopBWP the same way.
                            tb.Text = LoopBWP(txtName, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                                         rc))
                        Case txtLoopAI2CActualPinAlert.Name, txtActualPinAlert.Name, txtPinMaxAdd.Name, txtActualMaxPin.Name
                            '   Do nothing

                        Case Else
                            ' Any other text box shows its register scaled by Delta, in
                            ' hexadecimal.
                            tb.Text = _
                                Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc) * rc.Delta)
                    End Select
            End Select
        Catch ex As Exception
            ' Any exception while loading this control is shown in full. The caller's loop then
            ' continues with the next control.
            MsgBox(ex.ToString)
        End Try
        ' Runs after every call, including each recursive one and after an error, since it sits
        ' outside the Try.
        btnWrite.Text = "Write to device"
    End Sub

#End Region

End Class
