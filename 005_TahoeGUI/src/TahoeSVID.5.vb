' Loads the TahoeSVID form's controls from register values held for the selected group and device
' (SelectedGroupIndex, SelectedDeviceIndex). RefreshForm starts from a container, recurses through
' tab pages and group boxes, and sets each supported control from GetRegisterValue. Most controls
' find their register through ControlDictionary by control name. A set of named controls instead
' combine several registers, extract single bits, or rescale values. Values with no matching
' choice clear the control and are flagged through SetError, and every call ends by resetting the
' write button's caption.
Imports System.Math

Imports TahoeGUI.TahoeRegisterModule
Imports TahoeGUI.UsbCommandModule
Imports TahoeGUI.UtilityModule
Imports TahoeGUI.HIDApiWrapper

Partial Public Class TahoeSVID
    Inherits System.Windows.Forms.Form

#Region " Private Subs/Functions (Refresh Form) "
    ''' <summary>
    ''' Recursive worker that pushes register values into one control or, for a TabControl or
    ''' GroupBox, into its children. The Select Case compares the exact runtime type, so a control
    ''' of any other type, including other containers, gets no update here. Each nested call also
    ''' reaches the final caption reset, so that line runs once per visited container and leaf.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        Select Case controlItem.GetType
            Case GetType(TabControl)
                With DirectCast(controlItem, TabControl)
                    ' Only the direct children of each TabPage are visited; the TabPage itself is
                    ' never passed to RefreshForm. Every page is walked, not just the visible one,
                    ' so hidden tabs are refreshed as well.
                    For Each thisTab As TabPage In .TabPages
                        For Each item As Control In thisTab.Controls
                            ' Disabled controls are skipped unless they are listed in
                            ' lstAlwaysUpdate, which lets read-only or greyed-out controls still
                            ' show live register values.
                            If item.Enabled Or lstAlwaysUpdate.Contains(item) Then
                                RefreshForm(item)
                            End If
                        Next
                    Next
                End With
            Case GetType(GroupBox)
                With DirectCast(controlItem, GroupBox)
                    For Each item As Control In .Controls
                        ' The Enabled check happens when the loop reaches each child. A control
                        ' that enables or disables a group earlier in the same pass, such as the
                        ' input power sensor combo below, therefore decides whether that group's
                        ' contents are refreshed in this pass.
                        If item.Enabled Or lstAlwaysUpdate.Contains(item) Then
                            RefreshForm(item)
                        End If
                    Next
                End With
            Case GetType(CheckBox)
                Select Case controlItem.Name
                    ' These three check boxes have empty cases, so the refresh leaves their
                    ' Checked state untouched and they are not looked up in ControlDictionary.
                    Case chkLoopAI2CEnabledWriteFunction.Name
                    Case chkLoopBI2CEnabledWriteFunction.Name
                    Case chkEnableSVIDEmulatorThroughI2C.Name
                    Case Else
                        ' Every other check box maps by name to one register, and the register
                        ' value is turned into Checked through Int2Bln.
                        Dim thisRegister As RegisterClass = ControlDictionary(controlItem.Name)
                        DirectCast(controlItem, CheckBox).Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister))
                End Select
            Case GetType(ComboBox)
                Select Case controlItem.Name
                    Case cboInputPowerSensorSVIDAddress.Name
                        ' The combo's selection is derived from three registers together, and each
                        ' index from 0 to 14 stands for one exact triple of values. For example,
                        ' 0, 4 and 8 selects index 4, while 0, 4 and 15 selects index 3. Any
                        ' triple not listed leaves no selection and raises a validation error.
                        Dim svidAddr As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR1)
                        Dim srlAddr As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR2)
                        Dim xsSrlAddr As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR3)
                        If svidAddr = 0 And srlAddr = 0 And xsSrlAddr = 15 Then
                            cboInputPowerSensorSVIDAddress.SelectedIndex = 0
                        ElseIf svidAddr = 0 And srlAddr = 2 And xsSrlAddr = 15 Then
                            cboInputPowerSensorSVIDAddress.SelectedIndex = 1
                        ElseIf svidAddr = 2 And srlAddr = 2 And xsSrlAddr = 15 Then
                            cboInputPowerSensorSVIDAddress.SelectedIndex = 2
                        ElseIf svidAddr = 0 And srlAddr = 4 And xsSrlAddr = 15 Then
                            cboInputPowerSensorSVIDAddress.SelectedIndex = 3
                        ElseIf svidAddr = 0 And srlAddr = 4 And xsSrlAddr = 8 Then
                            cboInputPowerSensorSVIDAddress.SelectedIndex = 4
                        ElseIf svidAddr = 2 And srlAddr = 4 And xsSrlAddr = 15 Then
                            cboInputPowerSensorSVIDAddress.SelectedIndex = 5
                        ElseIf svidAddr = 4 And srlAddr = 4 And xsSrlAddr = 15 Then
                            cboInputPowerSensorSVIDAddress.SelectedIndex = 6
                        ElseIf svidAddr = 0 And srlAddr = 6 And xsSrlAddr = 15 Then
                            cboInputPowerSensorSVIDAddress.SelectedIndex = 7
                        ElseIf svidAddr = 2 And srlAddr = 6 And xsSrlAddr = 15 Then
                            cboInputPowerSensorSVIDAddress.SelectedIndex = 8
                        ElseIf svidAddr = 6 And srlAddr = 6 And xsSrlAddr = 15 Then
                            cboInputPowerSensorSVIDAddress.SelectedIndex = 9
                        ElseIf svidAddr = 0 And srlAddr = 8 And xsSrlAddr = 15 Then
                            cboInputPowerSensorSVIDAddress.SelectedIndex = 10
                        ElseIf svidAddr = 2 And srlAddr = 8 And xsSrlAddr = 15 Then
                            cboInputPowerSensorSVIDAddress.SelectedIndex = 11
                        ElseIf svidAddr = 8 And srlAddr = 8 And xsSrlAddr = 15 Then
                            cboInputPowerSensorSVIDAddress.SelectedIndex = 12
                        ElseIf svidAddr = 15 And srlAddr = 14 And xsSrlAddr = 15 Then
                            cboInputPowerSensorSVIDAddress.SelectedIndex = 13
                        ElseIf svidAddr = 15 And srlAddr = 15 And xsSrlAddr = 15 Then
                            cboInputPowerSensorSVIDAddress.SelectedIndex = 14
                        Else
                            cboInputPowerSensorSVIDAddress.SelectedIndex = -1
                            SetError(cboInputPowerSensorSVIDAddress, "Select a valid item")
                        End If
                        ' The rail group is enabled only for index 13, the triple 15, 14 and 15.
                        ' Every other result disables it, including an unrecognised triple that
                        ' gives index -1.
                        If cboInputPowerSensorSVIDAddress.SelectedIndex = 13 Then
                            grpInputPowerSensorRail.Enabled = True
                        Else
                            grpInputPowerSensorRail.Enabled = False
                        End If
                    Case cboSVIDAddressSetting.Name
                        ' Four registers select one of indices 0 to 12. Both modulo shift
                        ' registers must hold the same value, 0 or 1, for a match. A shift of 1 on
                        ' one loop and 0 on the other always falls to the error branch.
                        Dim vAddrModulo As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_VADDR_MODULO)
                        Dim vAddrOffset As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_VADDR_OFFSET)
                        Dim LP0xv_modulo_shift As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_XV_MODULO_SHIFT)
                        Dim LP1xv_modulo_shift As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_XV_MODULO_SHIFT)
                        If vAddrModulo = 0 And vAddrOffset = 0 And LP0xv_modulo_shift = 0 And LP1xv_modulo_shift = 0 Then
                            cboSVIDAddressSetting.SelectedIndex = 0
                        ElseIf vAddrModulo = 1 And vAddrOffset = 1 And LP0xv_modulo_shift = 0 And LP1xv_modulo_shift = 0 Then
                            cboSVIDAddressSetting.SelectedIndex = 1
                        ElseIf vAddrModulo = 3 And vAddrOffset = 1 And LP0xv_modulo_shift = 0 And LP1xv_modulo_shift = 0 Then
                            cboSVIDAddressSetting.SelectedIndex = 2
                        ElseIf vAddrModulo = 3 And vAddrOffset = 2 And LP0xv_modulo_shift = 0 And LP1xv_modulo_shift = 0 Then
                            cboSVIDAddressSetting.SelectedIndex = 3
                        ElseIf vAddrModulo = 1 And vAddrOffset = 1 And LP0xv_modulo_shift = 1 And LP1xv_modulo_shift = 1 Then
                            cboSVIDAddressSetting.SelectedIndex = 4
                        ElseIf vAddrModulo = 3 And vAddrOffset = 1 And LP0xv_modulo_shift = 1 And LP1xv_modulo_shift = 1 Then
                            cboSVIDAddressSetting.SelectedIndex = 5
                        ElseIf vAddrModulo = 3 And vAddrOffset = 2 And LP0xv_modulo_shift = 1 And LP1xv_modulo_shift = 1 Then
                            cboSVIDAddressSetting.SelectedIndex = 6
                        ElseIf vAddrModulo = 0 And vAddrOffset = 1 And LP0xv_modulo_shift = 0 And LP1xv_modulo_shift = 0 Then
                            cboSVIDAddressSetting.SelectedIndex = 7
                        ElseIf vAddrModulo = 0 And vAddrOffset = 2 And LP0xv_modulo_shift = 0 And LP1xv_modulo_shift = 0 Then
                            cboSVIDAddressSetting.SelectedIndex = 8
                        ElseIf vAddrModulo = 0 And vAddrOffset = 3 And LP0xv_modulo_shift = 0 And LP1xv_modulo_shift = 0 Then
                            cboSVIDAddressSetting.SelectedIndex = 9
                        ElseIf vAddrModulo = 0 And vAddrOffset = 1 And LP0xv_modulo_shift = 1 And LP1xv_modulo_shift = 1 Then
                            cboSVIDAddressSetting.SelectedIndex = 10
                        ElseIf vAddrModulo = 0 And vAddrOffset = 2 And LP0xv_modulo_shift = 1 And LP1xv_modulo_shift = 1 Then
                            cboSVIDAddressSetting.SelectedIndex = 11
                        ElseIf vAddrModulo = 0 And vAddrOffset = 3 And LP0xv_modulo_shift = 1 And LP1xv_modulo_shift = 1 Then
                            cboSVIDAddressSetting.SelectedIndex = 12
                        Else
                            cboSVIDAddressSetting.SelectedIndex = -1
                            SetError(cboSVIDAddressSetting, "Select a valid item")
                        End If
                        ' The address grid is hidden only for index 0. An unrecognised combination
                        ' (index -1) also lands in the Else branch, so the grid is shown and
                        ' Action_6_4 runs in that case too.
                        If cboSVIDAddressSetting.SelectedIndex = 0 Then
                            dgvSvidAddress.Visible = False
                        Else
                            dgvSvidAddress.Visible = True
                            Action_6_4()
                        End If
                    Case cboLoopAVboot.Name, cboLoopAVoutMax.Name, cboLoopAI2CVoutMax.Name, cboLoopAI2CWP0.Name, cboLoopAI2CWP1.Name, cboLoopAI2CWP2.Name, cboLoopAI2CWP3.Name, cboLoopAI2CWP4.Name, cboLoopAI2CIVID1VID.Name, cboLoopAI2CIVID2VID.Name, cboLoopAI2CIVID3VID.Name
                        ' Loop A output voltage combos are filled according to loop A's VID table
                        ' register (LP0), so their list depends on that register's current value.
                        Dim VidTable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_VID_TABLE)
                        PopulateVoutComboBox(controlItem, VidTable)
                    Case cboLoopBVboot.Name, cboLoopBVoutMax.Name, cboLoopBI2CVoutMax.Name, cboLoopBI2CWP0.Name, cboLoopBI2CWP1.Name, cboLoopBI2CWP2.Name, cboLoopBI2CWP3.Name, cboLoopBI2CWP4.Name, cboLoopBI2CIVID1VID.Name, cboLoopBI2CIVID2VID.Name, cboLoopBI2CIVID3VID.Name
                        ' Same as loop A, but loop B combos use LP1_VID_TABLE, keeping each loop's
                        ' voltage list tied to its own table setting.
                        Dim VidTable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_VID_TABLE)
                        PopulateVoutComboBox(controlItem, VidTable)
                    Case cboLoopAVIDTable.Name
                        Dim VidTable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_VID_TABLE)
                        ' Register values 0 and 1 map straight to indices 0 and 1, and value 3
                        ' maps to index 2. Value 2 and anything outside this set clear the combo
                        ' and raise an error. CheckVIDTableErrors runs only after a valid
                        ' selection.
                        Select Case VidTable
                            Case 0 To 1
                                cboLoopAVIDTable.SelectedIndex = VidTable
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
                        Dim VidTable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_VID_TABLE)
                        ' Same mapping as loop A's VID table (0 and 1 direct, 3 to index 2),
                        ' applied to LP1_VID_TABLE.
                        Select Case VidTable
                            Case 0 To 1
                                cboLoopBVIDTable.SelectedIndex = VidTable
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
                        With DirectCast(controlItem, ComboBox)
                            Dim thisRegister As RegisterClass = ControlDictionary(controlItem.Name)
                            ' The register value is rendered as a two-character binary string. The
                            ' character at position 1 becomes the selected index, 0 or 1. For
                            ' example, a string "10" selects index 0 here.
                            Dim thisValue As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister), 2).Substring(1, 1)
                            .SelectedIndex = CInt(thisValue)
                        End With
                    Case cboLoopADefaultMultiVRConfigBit1.Name, cboLoopBDefaultMultiVRConfigBit1.Name
                        With DirectCast(controlItem, ComboBox)
                            Dim thisRegister As RegisterClass = ControlDictionary(controlItem.Name)
                            ' Uses the character at position 0 of the same two-character string,
                            ' so the Bit0 and Bit1 combos read different positions of one register
                            ' value. For "10" this selects index 1.
                            Dim thisValue As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister), 2).Substring(0, 1)
                            .SelectedIndex = CInt(thisValue)
                        End With
                    Case cboLoopAI2CMultiVRConfigBit0.Name, cboLoopBI2CMultiVRConfigBit0.Name
                        With DirectCast(controlItem, ComboBox)
                            Dim thisRegister As RegisterClass = ControlDictionary(controlItem.Name)
                            ' Same extraction as the default Bit0 combos, taking position 1 of the
                            ' two-character string, but using the I2C combo's own register.
                            Dim thisValue As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister), 2).Substring(1, 1)
                            .SelectedIndex = CInt(thisValue)
                        End With
                    Case cboLoopAI2CMultiVRConfigBit1.Name, cboLoopBI2CMultiVRConfigBit1.Name
                        With DirectCast(controlItem, ComboBox)
                            Dim thisRegister As RegisterClass = ControlDictionary(controlItem.Name)
                            ' Same extraction as the default Bit1 combos, taking position 0 of the
                            ' two-character string.
                            Dim thisValue As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister), 2).Substring(0, 1)
                            .SelectedIndex = CInt(thisValue)
                        End With
                    Case cboLoopAAddressBase.Name, cboLoopBAddressBase.Name
                        With DirectCast(controlItem, ComboBox)
                            Dim thisRegister As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim thisValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister)
                            ' A stored value of 15 has no list entry and is flagged. Any other
                            ' value is used directly as the index, so the combo's item order must
                            ' follow the register encoding.
                            If thisValue = 15 Then
                                .SelectedIndex = -1
                                SetError(DirectCast(controlItem, ComboBox), "Select a valid item")
                            Else
                                .SelectedIndex = thisValue
                            End If
                        End With
                    Case cboLoopAProtocolID.Name, cboLoopBProtocolID.Name
                        With DirectCast(controlItem, ComboBox)
                            Dim thisRegister As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim thisValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister)
                            ' Values 0 to 9 are used directly as the index, and
                            ' CheckVIDTableErrors runs only in that case. Larger values clear both
                            ' the selection and the text before flagging the control.
                            If thisValue <= 9 Then
                                .SelectedIndex = thisValue
                                CheckVIDTableErrors()
                            Else
                                .SelectedIndex = -1
                                .Text = ""
                                SetError(DirectCast(controlItem, ComboBox), "Select a valid item")
                            End If
                        End With
                    Case cboLoopAI2CSRSlow.Name, cboLoopBI2CSRSlow.Name
                        With DirectCast(controlItem, ComboBox)
                            Dim thisRegister As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim thisValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister)
                            Dim newSRSlow As Integer
                            ' CalculateSRSlowIndex turns the raw register value into an index, or
                            ' -1 when the value is not accepted.
                            newSRSlow = CalculateSRSlowIndex(thisValue)
                            If newSRSlow = -1 Then
                                .SelectedIndex = -1
                                .Text = ""
                                SetError(DirectCast(controlItem, ComboBox), "Please select a valid value")
                            Else
                                ' The list runs in the opposite order from the computed index. An
                                ' index of 0 selects item 3 and an index of 3 selects item 0, so
                                ' the combo needs exactly four items for every result to fit.
                                .SelectedIndex = 3 - newSRSlow
                            End If
                        End With
                    Case Else
                        Dim thisRegister As RegisterClass = ControlDictionary(controlItem.Name)
                        With DirectCast(controlItem, ComboBox)
                            ' The raw register value is used as the index. A value outside the
                            ' item list makes the ComboBox setter throw. The catch turns that, or
                            ' any failure while reading the register, into a cleared and flagged
                            ' control.
                            Try
                                .SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister)
                            Catch ex As Exception
                                .SelectedIndex = -1
                                .Text = ""
                                SetError(DirectCast(controlItem, ComboBox), "Please select a valid value")
                            End Try
                        End With
                End Select
            Case GetType(NumericUpDown)
                ' The register is looked up once for every NumericUpDown before the name is
                ' examined, so each of them needs an entry in ControlDictionary.
                Dim thisRegister As RegisterClass = ControlDictionary(controlItem.Name)
                With DirectCast(controlItem, NumericUpDown)
                    Select Case controlItem.Name
                        Case nudLoopAI2CVIDOffset.Name, nudLoopBI2CVIDOffset.Name
                            ' The offset register is read as a signed number of
                            ' thisRegister.Length bits and multiplied by a fixed step of 5.
                            ' Minimum, Maximum and Increment are not set here, so they keep
                            ' whatever values the control already has. For example, a signed
                            ' result of -3 displays as -15.
                            SetValue(DirectCast(controlItem, NumericUpDown),
                                 CSng(UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister), thisRegister.Length) * 5))
                        Case nudLoopBMaxInputPower.Name
                            ' The range comes from the register description and is applied before
                            ' the value. The shown value is the raw or sign-converted value times
                            ' Delta plus Offset; for example, raw 40 with Delta 0.5 and Offset 0
                            ' gives 20.
                            .Minimum = thisRegister.Min
                            .Maximum = thisRegister.Max
                            If thisRegister.Signed = True Then
                                SetValue(DirectCast(controlItem, NumericUpDown),
                                    UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister), thisRegister.Length) * thisRegister.Delta + thisRegister.Offset)
                            Else
                                Dim value As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister) * thisRegister.Delta + thisRegister.Offset
                                ' In the unsigned path the result of SetValue goes to SetWarning,
                                ' so the control can be marked from what SetValue reports. The
                                ' signed path above does not pass its result on.
                                SetWarning(DirectCast(controlItem, NumericUpDown), SetValue(DirectCast(controlItem, NumericUpDown), value))
                            End If
                            ' Unlike the general case, the increment here is set to zero rather
                            ' than Delta, so the spin arrows do not step the value.
                            .Increment = 0
                        Case Else
                            ' General numeric controls take range, step and scaling from the
                            ' register description. The signed path converts the raw bits with
                            ' UInt2Int over thisRegister.Length bits before applying Delta and
                            ' Offset.
                            .Minimum = thisRegister.Min
                            .Maximum = thisRegister.Max
                            .Increment = thisRegister.Delta
                            If thisRegister.Signed = True Then
                                SetValue(DirectCast(controlItem, NumericUpDown),
                                    UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister), thisRegister.Length) * thisRegister.Delta + thisRegister.Offset)
                            Else
                                Dim value As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister) * thisRegister.Delta + thisRegister.Offset
                                SetWarning(DirectCast(controlItem, NumericUpDown), SetValue(DirectCast(controlItem, NumericUpDown), value))
                            End If
                    End Select
                End With
            Case GetType(PictureBox)
                ' Each status picture box reads an eight-character binary rendering of its
                ' register and tests one character position. That character is then parsed with
                ' Str2Bln.
                Dim thisRegister As RegisterClass = ControlDictionary(controlItem.Name)
                With DirectCast(controlItem, PictureBox)
                    Select Case controlItem.Name
                        Case picLoopADataFrameError.Name
                            ' Position 6 of the eight-character string marks the error. A set bit
                            ' shows the red image and a clear bit shows the green one.
                            If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister), 8).Substring(6, 1)) Then
                                .BackgroundImage = My.Resources.WhiteRed
                            Else
                                .BackgroundImage = My.Resources.WhiteGreen
                            End If
                        Case picLoopAParityError.Name
                            ' Same test as above but on position 7 of the eight-character string.
                            If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister), 8).Substring(7, 1)) Then
                                .BackgroundImage = My.Resources.WhiteRed
                            Else
                                .BackgroundImage = My.Resources.WhiteGreen
                            End If
                        Case picLoopAICCMaxError.Name
                            ' The ICC max indicator tests position 5 of its register's
                            ' eight-character string.
                            If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister), 8).Substring(5, 1)) Then
                                .BackgroundImage = My.Resources.WhiteRed
                            Else
                                .BackgroundImage = My.Resources.WhiteGreen
                            End If
                        Case picLoopAThermalAlert.Name
                            ' This reads position 6 just as the data frame indicator does. Which
                            ' register it comes from is decided by this control's own
                            ' ControlDictionary entry.
                            If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister), 8).Substring(6, 1)) Then
                                .BackgroundImage = My.Resources.WhiteRed
                            Else
                                .BackgroundImage = My.Resources.WhiteGreen
                            End If
                        Case picLoopAVRSettled.Name
                            ' The test is inverted here: a set bit at position 7 means settled and
                            ' shows green, while a clear bit shows red.
                            If Not Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister), 8).Substring(7, 1)) Then
                                .BackgroundImage = My.Resources.WhiteRed
                            Else
                                .BackgroundImage = My.Resources.WhiteGreen
                            End If

                        Case picLoopBDataFrameError.Name
                            ' Loop B's indicators repeat loop A's positions and colour rules,
                            ' using the registers mapped to the loop B control names.
                            If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister), 8).Substring(6, 1)) Then
                                .BackgroundImage = My.Resources.WhiteRed
                            Else
                                .BackgroundImage = My.Resources.WhiteGreen
                            End If
                        Case picLoopBParityError.Name
                            If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister), 8).Substring(7, 1)) Then
                                .BackgroundImage = My.Resources.WhiteRed
                            Else
                                .BackgroundImage = My.Resources.WhiteGreen
                            End If
                        Case picLoopBICCMaxError.Name
                            If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister), 8).Substring(5, 1)) Then
                                .BackgroundImage = My.Resources.WhiteRed
                            Else
                                .BackgroundImage = My.Resources.WhiteGreen
                            End If
                        Case picLoopBThermalAlert.Name
                            If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister), 8).Substring(6, 1)) Then
                                .BackgroundImage = My.Resources.WhiteRed
                            Else
                                .BackgroundImage = My.Resources.WhiteGreen
                            End If
                        Case picLoopBVRSettled.Name
                            ' Inverted like loop A's settled indicator: red only when position 7
                            ' is clear.
                            If Not Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister), 8).Substring(7, 1)) Then
                                .BackgroundImage = My.Resources.WhiteRed
                            Else
                                .BackgroundImage = My.Resources.WhiteGreen
                            End If
                    End Select
                End With
            Case GetType(TextBox)
                ' Every text box is looked up in ControlDictionary before the name is examined.
                ' Some branches below read fixed registers or other sources besides thisRegister.
                Dim thisRegister As RegisterClass = ControlDictionary(controlItem.Name)
                With DirectCast(controlItem, TextBox)
                    Select Case controlItem.Name
                        Case txtLoopASVIDAddress.Name
                            ' Values of 14 and above display as N/A. Smaller values are shown in
                            ' hexadecimal without padding, so 10 shows as "A".
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister) >= 14 Then
                                txtLoopASVIDAddress.Text = "N/A"
                            Else
                                txtLoopASVIDAddress.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister))
                            End If
                        Case txtLoopATemperatureHEX.Name
                            ' Hexadecimal fields are left-padded to two digits, so 10 shows as
                            ' "0A". PadLeft never truncates, so a value above 255 shows all its
                            ' digits.
                            txtLoopATemperatureHEX.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister)).PadLeft(2, "0"c)
                        Case txtLoopATemperatureDEC.Name
                            txtLoopATemperatureDEC.Text = CStr(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister))
                        Case txtLoopATemperatureZoneHEX.Name
                            txtLoopATemperatureZoneHEX.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister)).PadLeft(2, "0"c)
                        Case txtLoopAIoutDEC.Name
                            txtLoopAIoutDEC.Text = CStr(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister))
                        Case txtLoopAIoutHEX.Name
                            txtLoopAIoutHEX.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister)).PadLeft(2, "0"c)
                        Case txtLoopAPinDEC.Name
                            txtLoopAPinDEC.Text = CStr(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister))
                        Case txtLoopAPinHex.Name
                            txtLoopAPinHex.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister)).PadLeft(2, "0"c)
                        Case txtLoopASRSlowDEC.Name
                            ' The displayed slow rate is computed from the loop A fast-rate
                            ' register, not from the slow register alone. The slow register only
                            ' selects the divisor.
                            Dim srFast As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_DVID_SR_FAST)
                            Dim srSlow As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister)
                            Dim newSRSlow As Integer
                            newSRSlow = CalculateSRSlowIndex(srSlow)
                            If newSRSlow = -1 Then
                                txtLoopASRSlowDEC.Text = "N/A"
                            Else
                                ' Indices 0, 1, 2 and 3 map to divisors 16, 8, 4 and 2. The
                                ' initial value of 2 is kept for any other non-negative index.
                                Dim divident As Integer = 2
                                Select Case newSRSlow
                                    Case 0
                                        divident = 16
                                    Case 1
                                        divident = 8
                                    Case 2
                                        divident = 4
                                    Case 3
                                        divident = 2
                                End Select
                                ' The division is floating point and Floor drops the fraction. For
                                ' example, a fast rate of 50 with index 1 gives 50 / 8 = 6.25 and
                                ' displays "6".
                                txtLoopASRSlowDEC.Text = Format(Floor(srFast / divident), "0")
                            End If
                        Case txtLoopAEnableToSVIDReadyDEC.Name
                            ' The register is split as an eight-character binary string: the first
                            ' four characters form an exponent and the last four a fraction in
                            ' sixteenths.
                            Dim thisValue As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister), 8)
                            Dim ExpBin As Integer = Bin2Int(thisValue.Substring(0, 4), False)
                            Dim FracBin As Integer = Bin2Int(thisValue.Substring(4, 4), False)
                            ' The time is fraction / 16 times 2 to the exponent. For example,
                            ' "00111000" gives exponent 3 and fraction 8, so 0.5 * 8 = 4.
                            txtLoopAEnableToSVIDReadyDEC.Text = CStr((FracBin / 16) * (2 ^ ExpBin))
                        Case txtLoopALoadlineSlope.Name
                            ' The slope is the raw value times Delta with three decimals and no
                            ' Offset. For example, raw 12 with Delta 0.1 displays "1.200".
                            txtLoopALoadlineSlope.Text = Format(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister) * thisRegister.Delta, "0.000")
                        Case txtLoopAI2CVID.Name
                            ' The I2C VID text boxes are filled through the same routine as the
                            ' voltage combos, using each loop's own VID table register.
                            Dim VidTable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_VID_TABLE)
                            PopulateVoutComboBox(controlItem, VidTable)
                        Case txtLoopBI2CVID.Name
                            Dim VidTable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_VID_TABLE)
                            PopulateVoutComboBox(controlItem, VidTable)
                        Case txtLoopBSVIDAddress.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister) >= 14 Then
                                txtLoopBSVIDAddress.Text = "N/A"
                            Else
                                txtLoopBSVIDAddress.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister))
                            End If
                        Case txtLoopBTemperatureHEX.Name
                            txtLoopBTemperatureHEX.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister)).PadLeft(2, "0"c)
                        Case txtLoopBTemperatureDEC.Name
                            txtLoopBTemperatureDEC.Text = CStr(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister))
                        Case txtLoopBTemperatureZoneHEX.Name
                            txtLoopBTemperatureZoneHEX.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister)).PadLeft(2, "0"c)
                        Case txtLoopBIoutDEC.Name
                            txtLoopBIoutDEC.Text = CStr(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister))
                        Case txtLoopBIoutHEX.Name
                            txtLoopBIoutHEX.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister)).PadLeft(2, "0"c)
                        Case txtLoopBPinDEC.Name
                            txtLoopBPinDEC.Text = CStr(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister))
                        Case txtLoopBPinHEX.Name
                            txtLoopBPinHEX.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister)).PadLeft(2, "0"c)
                        Case txtLoopBSRSlowDEC.Name
                            ' Loop B's slow-rate text uses LP1_DVID_SR_FAST with the same
                            ' index-to-divisor mapping and flooring as loop A.
                            Dim srFast As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_DVID_SR_FAST)
                            Dim srSlow As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister)
                            Dim newSRSlow As Integer
                            newSRSlow = CalculateSRSlowIndex(srSlow)
                            If newSRSlow = -1 Then
                                txtLoopBSRSlowDEC.Text = "N/A"
                            Else
                                Dim divident As Integer = 2
                                Select Case newSRSlow
                                    Case 0
                                        divident = 16
                                    Case 1
                                        divident = 8
                                    Case 2
                                        divident = 4
                                    Case 3
                                        divident = 2
                                End Select
                                txtLoopBSRSlowDEC.Text = Format(Floor(srFast / divident), "0")
                            End If
                        Case txtLoopBEnableToSVIDReadyDEC.Name
                            ' Same exponent and fraction split as loop A. A fraction of 0 always
                            ' displays 0, whatever the exponent.
                            Dim thisValue As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister), 8)
                            Dim ExpBin As Integer = Bin2Int(thisValue.Substring(0, 4), False)
                            Dim FracBin As Integer = Bin2Int(thisValue.Substring(4, 4), False)
                            txtLoopBEnableToSVIDReadyDEC.Text = CStr((FracBin / 16) * (2 ^ ExpBin))
                        Case txtLoopBLoadlineSlope.Name
                            txtLoopBLoadlineSlope.Text = Format(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister) * thisRegister.Delta, "0.000")
                        Case txtMiscProductID.Name
                            ' Product, revision and capability identifiers are shown as two-digit
                            ' padded hexadecimal of the raw register value, with no scaling.
                            txtMiscProductID.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister)).PadLeft(2, "0"c)
                        Case txtMiscProductRevision.Name
                            txtMiscProductRevision.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister)).PadLeft(2, "0"c)
                        Case txtMiscCapability.Name
                            txtMiscCapability.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister)).PadLeft(2, "0"c)
                        Case txtMaxInputPower.Name
                            ' The value is scaled by Delta only, shown in decimal with no Offset,
                            ' which differs from the numeric control for loop B's maximum input
                            ' power.
                            txtMaxInputPower.Text = CStr(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister) * thisRegister.Delta)
                        Case Else
                            ' Any other mapped text box shows its raw value times Delta in
                            ' hexadecimal, with no padding.
                            .Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister) * thisRegister.Delta)
                    End Select
                End With
        End Select
        ' Runs at the end of every call, including each recursive one, so the write button's
        ' caption is reset as soon as any refresh happens.
        btnWrite.Text = "Write to device"
    End Sub
#End Region


End Class
