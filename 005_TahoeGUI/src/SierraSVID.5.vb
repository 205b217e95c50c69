' Refreshes the form's controls from the register values held for the selected group and device.
' RefreshForm walks the control tree recursively: tab controls, group boxes and panels hand each
' child that is enabled, or listed in lstAlwaysUpdate, back to RefreshForm. Each leaf control is
' then handled by its type and name. Most leaves look up their RegisterClass in ControlDictionary
' by control name, read it through GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
' and turn the raw value into a list selection, a scaled number, a red or green indicator, or
' text. Some handlers combine several registers or change the visibility or enabled state of other
' controls. Several read-outs use values that other controls already hold, so their result depends
' on the order in which the walk reaches those controls.
Partial Public Class SierraSVID
    Inherits System.Windows.Forms.Form

#Region "Refresh"
    ''' <summary>
    ''' Refreshes all control values on appropriate form given all forms are
    ''' among specified group
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshForm(ByRef controlItem As Control)
        ' The Try covers the whole body, and every recursive call has its own Try. An exception
        ' while refreshing one control, such as a name missing from ControlDictionary, is
        ' therefore swallowed inside that call. The parent loop then goes on with the next
        ' sibling, while the failed control keeps its old display.
        Try
            ' Dispatch compares the exact runtime type, so a control derived from one of these
            ' types matches no Case and is left as it is.
            Select Case controlItem.GetType
                Case GetType(TabControl)
                    Dim TC As TabControl = CType(controlItem, TabControl)
                    ' Tab pages are walked here directly instead of being passed to RefreshForm,
                    ' so TabPage needs no Case of its own. Only the controls on each page are
                    ' visited.
                    For Each tbpg As TabPage In TC.TabPages
                        For Each control As Control In tbpg.Controls
                            ' A disabled control is refreshed only when lstAlwaysUpdate contains
                            ' it. Or does not short-circuit, so the list is searched even for
                            ' enabled controls.
                            If control.Enabled Or lstAlwaysUpdate.Contains(control) Then
                                RefreshForm(control)
                            End If
                        Next
                    Next
                ' Group boxes apply the same rule as tab pages: only enabled children or children
                ' in lstAlwaysUpdate are refreshed. Nested containers recurse further.
                Case GetType(GroupBox)
                    Dim GB As GroupBox = CType(controlItem, GroupBox)
                    For Each Control As Control In GB.Controls
                        If Control.Enabled Or lstAlwaysUpdate.Contains(Control) Then
                            RefreshForm(Control)
                        End If
                    Next
                ' Panels follow the same enabled-or-listed rule, so a disabled panel's contents
                ' are reached only if the panel itself passed that test at its parent.
                Case GetType(Panel)
                    Dim P As Panel = CType(controlItem, Panel)
                    For Each Control As Control In P.Controls
                        If Control.Enabled Or lstAlwaysUpdate.Contains(Control) Then
                            RefreshForm(Control)
                        End If
                    Next
                ' Check boxes take their state from Int2Bln of their register value, except for
                ' the four names listed next.
                Case GetType(CheckBox)
                    Select Case controlItem.Name
                        ' These four check boxes are skipped, so a refresh does not overwrite
                        ' whatever checked state they currently hold. Exit Select only leaves this
                        ' inner Select.
                        Case chkLoopAI2CEnabledWriteFunction.Name, chkLoopBI2CEnabledWriteFunction.Name, chkEnableSVIDEmulatorThroughI2C.Name, chkPsysEnableWrite.Name
                            Exit Select
                        Case Else
                            With controlItem
                                ' The With block adds nothing. A name absent from
                                ' ControlDictionary throws here and is caught by this call's Try.
                                Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                                CType(controlItem, CheckBox).Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
                            End With
                    End Select
                Case GetType(ComboBox)
                    Select Case controlItem.Name
                        ' Register values 1 to 3 select items 0 to 2; for example, a register
                        ' value of 2 selects index 1. Any other value, including 0, clears the
                        ' selection and text and flags the box through SetError.
                        Case cboPsysSource.Name       'Note means all Pin are read in places of Vin and Iout!!
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim cbo As ComboBox = CType(controlItem, ComboBox)
                            Dim Regvalue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                            Select Case Regvalue
                                Case 1 To 3
                                    cbo.SelectedIndex = Regvalue - 1   'we set this range [1..3] to [0..2] map
                                Case Else
                                    cbo.SelectedIndex = -1
                                    cbo.Text = ""
                                    SetError(cbo, "Please select a valid value")
                            End Select
                        Case cboLoopAI2cHcActive.Name
                            ' The first character of the seven-digit string from Int2Bin is
                            ' compared with 0 (the string is converted to a number for the test).
                            ' A "0" selects index 0; anything else selects index 1.
                            If Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_DVID_SR_SLOW_SEL), 7).Substring(0, 1) = 0 Then 'Only MSB is kept
                                cboLoopAI2cHcActive.SelectedIndex = 0
                            Else
                                cboLoopAI2cHcActive.SelectedIndex = 1
                            End If

                        Case cboLoopAVR13Support.Name
                            ' The register value is used directly as the list index. A value past
                            ' the last item makes the SelectedIndex setter throw
                            ' ArgumentOutOfRangeException, which this call's Try swallows, so
                            ' grpVR13HC keeps its previous visibility.
                            cboLoopAVR13Support.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_HC_SUPPORT)
                            ' Visibility of grpVR13HC follows the text of the selected item: "Yes"
                            ' shows the group and any other item hides it. With no selection it is
                            ' left unchanged.
                            If cboLoopAVR13Support.SelectedIndex >= 0 Then
                                If cboLoopAVR13Support.SelectedItem.ToString = "Yes" Then
                                    grpVR13HC.Visible = True
                                Else
                                    grpVR13HC.Visible = False
                                End If
                            End If

                        Case cboInputPowerSensorSVIDAddress.Name
                            ' Three address registers are read and matched together as a triple
                            ' against fixed combinations. Each combination selects one list index
                            ' from 0 to 14.
                            Dim b1 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR1)
                            Dim b2 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR2)
                            Dim b3 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR3)
                            ' All the listed triples differ, so the order of the tests does not
                            ' change the result. For example, b1 = 2, b2 = 4 and b3 = 15 fail
                            ' every earlier test and select index 5.
                            If b1 = 0 And b2 = 0 And b3 = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 0
                            ElseIf b1 = 0 And b2 = 2 And b3 = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 1
                            ElseIf b1 = 2 And b2 = 2 And b3 = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 2
                            ElseIf b1 = 0 And b2 = 4 And b3 = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 3
                            ElseIf b1 = 0 And b2 = 4 And b3 = 8 Then    'Rail address:K=0-->VR13, K = 1 --> VR12.5, K = 2 --> VR12
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 4
                            ElseIf b1 = 2 And b2 = 4 And b3 = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 5
                            ElseIf b1 = 4 And b2 = 4 And b3 = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 6
                            ElseIf b1 = 0 And b2 = 6 And b3 = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 7
                            ElseIf b1 = 2 And b2 = 6 And b3 = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 8
                            ElseIf b1 = 6 And b2 = 6 And b3 = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 9
                            ElseIf b1 = 0 And b2 = 8 And b3 = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 10
                            ElseIf b1 = 2 And b2 = 8 And b3 = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 11
                            ElseIf b1 = 8 And b2 = 8 And b3 = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 12
                            ElseIf b1 = 15 And b2 = 14 And b3 = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 13
                            ElseIf b1 = 15 And b2 = 15 And b3 = 15 Then
                                cboInputPowerSensorSVIDAddress.SelectedIndex = 14
                            Else
                                ' A triple outside the table clears the selection and flags the
                                ' box. Unlike the other invalid-value paths, the box's Text is not
                                ' cleared here.
                                cboInputPowerSensorSVIDAddress.SelectedIndex = -1
                                SetError(cboInputPowerSensorSVIDAddress, "Select a valid item")
                            End If
                            ' Only index 13, reached from the triple 15/14/15, enables
                            ' grpInputPowerSensorRail. Every other result, including -1, disables
                            ' it.
                            If cboInputPowerSensorSVIDAddress.SelectedIndex = 13 Then
                                grpInputPowerSensorRail.Enabled = True
                            Else
                                grpInputPowerSensorRail.Enabled = False
                            End If

                        Case cboSVIDAddressSetting.Name
                            ' The modulo and offset registers are read together with the two
                            ' loops' modulo-shift registers, and all four are matched together.
                            Dim b1 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_VADDR_MODULO)
                            Dim b2 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_VADDR_OFFSET)
                            Dim b3 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_XV_MODULO_SHIFT)
                            Dim b4 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_XV_MODULO_SHIFT)
                            ' The two shift registers are only accepted when they are equal, both
                            ' 0 or both 1, so a device with differing shifts falls through to -1.
                            ' For example, modulo 3, offset 2 and both shifts 1 select index 6.
                            If b1 = 0 And b2 = 0 And b3 = 0 And b4 = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 0
                            ElseIf b1 = 1 And b2 = 1 And b3 = 0 And b4 = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 1
                            ElseIf b1 = 3 And b2 = 1 And b3 = 0 And b4 = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 2
                            ElseIf b1 = 3 And b2 = 2 And b3 = 0 And b4 = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 3
                            ElseIf b1 = 1 And b2 = 1 And b3 = 1 And b4 = 1 Then
                                cboSVIDAddressSetting.SelectedIndex = 4
                            ElseIf b1 = 3 And b2 = 1 And b3 = 1 And b4 = 1 Then
                                cboSVIDAddressSetting.SelectedIndex = 5
                            ElseIf b1 = 3 And b2 = 2 And b3 = 1 And b4 = 1 Then
                                cboSVIDAddressSetting.SelectedIndex = 6
                            ElseIf b1 = 0 And b2 = 1 And b3 = 0 And b4 = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 7
                            ElseIf b1 = 0 And b2 = 2 And b3 = 0 And b4 = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 8
                            ElseIf b1 = 0 And b2 = 3 And b3 = 0 And b4 = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 9
                            ElseIf b1 = 0 And b2 = 1 And b3 = 1 And b4 = 1 Then
                                cboSVIDAddressSetting.SelectedIndex = 10
                            ElseIf b1 = 0 And b2 = 2 And b3 = 1 And b4 = 1 Then
                                cboSVIDAddressSetting.SelectedIndex = 11
                            ElseIf b1 = 0 And b2 = 3 And b3 = 1 And b4 = 1 Then
                                cboSVIDAddressSetting.SelectedIndex = 12
                            Else
                                cboSVIDAddressSetting.SelectedIndex = -1
                                SetError(cboSVIDAddressSetting, "Select a valid item")
                            End If
                            ' Only index 0 hides dgvSvidAddress. Any other result, including -1
                            ' when nothing matched, shows the grid and runs Action_6_4.
                            If cboSVIDAddressSetting.SelectedIndex = 0 Then
                                dgvSvidAddress.Visible = False
                            Else
                                dgvSvidAddress.Visible = True
                                Action_6_4()
                            End If
                        ' Every Loop A voltage list is filled by PopulateVoutComboBox using the
                        ' LP0_VID_TABLE value as its base. Changing that register therefore
                        ' changes how all of them are shown on the next refresh.
                        Case cboLoopAVboot.Name, cboLoopAVoutMax.Name, cboLoopAI2CVoutMax.Name, cboLoopAI2CWP0.Name, cboLoopAI2CWP1.Name, cboLoopAI2CWP2.Name, cboLoopAI2CWP3.Name, cboLoopAI2CWP4.Name, cboLoopAI2CIVID1VID.Name, cboLoopAI2CIVID2VID.Name, cboLoopAI2CIVID3VID.Name
                            Dim voutTableBase As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_VID_TABLE)
                            PopulateVoutComboBox(controlItem, voutTableBase)
                        ' Loop B's voltage lists mirror Loop A's but take their base from
                        ' LP1_VID_TABLE.
                        Case cboLoopBVboot.Name, cboLoopBVoutMax.Name, cboLoopBI2CVoutMax.Name, cboLoopBI2CWP0.Name, cboLoopBI2CWP1.Name, cboLoopBI2CWP2.Name, cboLoopBI2CWP3.Name, cboLoopBI2CWP4.Name, cboLoopBI2CIVID1VID.Name, cboLoopBI2CIVID2VID.Name, cboLoopBI2CIVID3VID.Name
                            Dim voutTableBase As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_VID_TABLE)
                            PopulateVoutComboBox(controlItem, voutTableBase)
                        Case cboLoopAVIDTable.Name
                            Dim b As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_VID_TABLE)
                            ' Register values 0 and 1 map straight to indexes 0 and 1, and 3 maps
                            ' to index 2. A value of 2, or anything outside these, is treated as
                            ' invalid and clears the box.
                            Select Case b
                                Case 0 To 1
                                    cboLoopAVIDTable.SelectedIndex = b
                                    ' CheckVIDTableErrors runs only after a valid selection; the
                                    ' invalid path relies on SetError instead.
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
                            ' Loop B decodes its VID table register with the same 0, 1, 3 to index
                            ' 0, 1, 2 mapping as Loop A.
                            Dim b As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_VID_TABLE)
                            Select Case b
                                Case 0 To 1
                                    cboLoopBVIDTable.SelectedIndex = b
                                    CheckVIDTableErrors()
                                Case 3
                                    cboLoopBVIDTable.SelectedIndex = 2
                                    CheckVIDTableErrors()
                                Case Else
                                    cboLoopBVIDTable.SelectedIndex = -1
                                    cboLoopBVIDTable.Text = ""
                                    SetError(cboLoopBVIDTable, "Select a valid item")
                            End Select
                        ' The register is written as a two-digit binary string. This combo takes
                        ' the second character, the low bit when Int2Bin puts the high digit first
                        ' as the Substring(0,1) MSB test above does. A register value of 2 ("10")
                        ' gives index 0, and 3 ("11") gives index 1.
                        Case cboLoopADefaultMultiVRConfigBit0.Name, cboLoopBDefaultMultiVRConfigBit0.Name
                            With controlItem
                                Dim cbo As ComboBox = CType(controlItem, ComboBox)
                                Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                                Dim b As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), 2).Substring(1, 1)
                                cbo.SelectedIndex = CInt(b)
                            End With
                        ' This combo takes the first character of the same two-digit string, the
                        ' high bit. A register value of 2 ("10") gives index 1, and 1 ("01") gives
                        ' index 0.
                        Case cboLoopADefaultMultiVRConfigBit1.Name, cboLoopBDefaultMultiVRConfigBit1.Name
                            With controlItem
                                Dim cbo As ComboBox = CType(controlItem, ComboBox)
                                Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                                Dim b As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), 2).Substring(0, 1)
                                cbo.SelectedIndex = CInt(b)
                            End With
                        ' The I2C multi-VR bit 0 lists decode the low digit of their register in
                        ' the same way as the default-config ones.
                        Case cboLoopAI2CMultiVRConfigBit0.Name, cboLoopBI2CMultiVRConfigBit0.Name
                            With controlItem
                                Dim cbo As ComboBox = CType(controlItem, ComboBox)
                                Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                                Dim b As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), 2).Substring(1, 1)
                                cbo.SelectedIndex = CInt(b)
                            End With
                        ' The I2C multi-VR bit 1 lists take the high digit of the two-digit
                        ' string.
                        Case cboLoopAI2CMultiVRConfigBit1.Name, cboLoopBI2CMultiVRConfigBit1.Name
                            With controlItem
                                Dim cbo As ComboBox = CType(controlItem, ComboBox)
                                Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                                Dim b As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), 2).Substring(0, 1)
                                cbo.SelectedIndex = CInt(b)
                            End With

                        ' A register value of 15 is treated as invalid. Any other value is used
                        ' directly as the index, and an index past the last item throws into this
                        ' call's Try, so the box keeps its old selection.
                        Case cboLoopAAddressBase.Name, cboLoopBAddressBase.Name
                            With controlItem
                                Dim cbo As ComboBox = CType(controlItem, ComboBox)
                                Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                                Dim b As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                                If b = 15 Then
                                    cbo.SelectedIndex = -1
                                    SetError(cbo, "Select a valid item")
                                Else
                                    cbo.SelectedIndex = b
                                End If
                            End With
                        ' Values up to 10 are used directly as the index and followed by
                        ' CheckVIDTableErrors. Larger values clear the box and flag it.
                        Case cboLoopAProtocolID.Name, cboLoopBProtocolID.Name
                            With controlItem
                                Dim cbo As ComboBox = CType(controlItem, ComboBox)
                                Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                                Dim b As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                                Select Case b
                                    Case Is <= 10
                                        cbo.SelectedIndex = b
                                        CheckVIDTableErrors()
                                    Case Else
                                        cbo.SelectedIndex = -1
                                        cbo.Text = ""
                                        SetError(cbo, "Select a valid item")
                                End Select
                            End With
                        ' The single protocol list accepts values only up to 9, one less than the
                        ' per-loop protocol lists above.
                        Case cboProtocolID.Name
                            With controlItem
                                Dim cbo As ComboBox = CType(controlItem, ComboBox)
                                Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                                Dim b As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                                Select Case b
                                    Case Is <= 9
                                        cbo.SelectedIndex = b
                                        CheckVIDTableErrors()
                                    Case Else
                                        cbo.SelectedIndex = -1
                                        cbo.Text = ""
                                        SetError(cbo, "Select a valid item")
                                End Select
                            End With
                        ' CalculateSRSlowIndex returns -1 for a register value it does not
                        ' recognise. Otherwise it returns a position 0 to 3 that the list shows in
                        ' reverse order.
                        Case cboLoopAI2CSRSlow.Name, cboLoopBI2CSRSlow.Name
                            With controlItem
                                Dim cbo As ComboBox = CType(controlItem, ComboBox)
                                Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                                Dim I2CSRSlowRegValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                                Dim IndexInArray As Integer = CalculateSRSlowIndex(I2CSRSlowRegValue)
                                If IndexInArray = -1 Then
                                    cbo.SelectedIndex = -1
                                    cbo.Text = ""
                                    SetError(cbo, "Please select a valid value")
                                Else
                                    ' The list is ordered opposite to CalculateSRSlowIndex's
                                    ' positions. Position 0 (the divider-16 case in the SR-slow
                                    ' read-outs below) shows as item 3, and position 3 (divider 2)
                                    ' shows as item 0.
                                    cbo.SelectedIndex = 3 - IndexInArray
                                End If
                            End With
                        ' Any other combo box uses its register value as the index. Here the inner
                        ' Try catches an out-of-range value and flags the box, instead of leaving
                        ' it silently unchanged through the outer Try.
                        Case Else
                            With controlItem
                                Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                                Dim cbo As ComboBox = CType(controlItem, ComboBox)
                                Try
                                    cbo.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                                Catch ex As Exception
                                    cbo.SelectedIndex = -1
                                    cbo.Text = ""
                                    SetError(cbo, "Please select a valid value")
                                End Try
                            End With
                    End Select
                ' Every NumericUpDown refresh reads these five registers and computes Pfs,
                ' although only the three Psys threshold read-outs use the result.
                Case GetType(NumericUpDown)
                    'Modify limit and unit for all numericUpDown accordingly
                    Dim HC_ACTIVE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_HC_ACTIVE)
                    Dim VIN_FULLSCALE_L As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.VIN_FULLSCALE_L)
                    Dim VIN_FULLSCALE_H As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.VIN_FULLSCALE_H)
                    Dim PIN_MAX As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PIN_MAX)
                    Dim PIN_MAX_ADD As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PIN_MAX_ADD)

                    Dim Pfs As Single    'psys full scale
                    ' Pfs depends on the selection currently held by cboPsysSource, not on its
                    ' register. A Psys threshold refreshed before cboPsysSource in the same walk
                    ' therefore uses the previous selection.
                    If cboPsysSource.SelectedIndex = 0 Then
                        ' Source index 0 takes the 16-bit VIN full-scale value and scales it by
                        ' 0.01: H = 1 and L = 44 give 300, so Pfs = 3.0.
                        Pfs = CSng(CSng(VIN_FULLSCALE_H * 256 + VIN_FULLSCALE_L) * 0.01)
                    ElseIf HC_ACTIVE = 1 Then
                        ' Otherwise Pfs comes from the power limits, with the additional term
                        ' counted only when LP0_HC_ACTIVE is 1. PIN_MAX = 100 and PIN_MAX_ADD = 10
                        ' give 240 with it and 200 without.
                        Pfs = PIN_MAX * 2 + PIN_MAX_ADD * 4
                    Else
                        Pfs = PIN_MAX * 2
                    End If

                    ' The register's Delta, Min and Max set the step and range before any value is
                    ' loaded, so SetValue works within them. Individual cases below may still
                    ' override these after this point.
                    Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                    Dim nud As NumericUpDown = CType(controlItem, NumericUpDown)
                    With nud
                        .Increment = CDec(reg.Delta)
                        ' Minimum is set before Maximum. If the new minimum is above the current
                        ' value, NumericUpDown raises the value to it.
                        .Minimum = CDec(reg.Min)
                        .Maximum = CDec(reg.Max)

                        Dim value As Single
                        Select Case controlItem.Name
                            Case nudLoopASRFast.Name, nudLoopBSRFast.Name
                                .Maximum = 55  'Because it depends on VR12, VR12.5, VR13 and rail setting --> will be set differently in case of VR12.5
                                ' Displayed values are the raw register times Delta plus Offset:
                                ' raw 20, Delta 0.5 and Offset 5 show 15. SetValue's result is
                                ' then passed to SetWarning.
                                value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta + reg.Offset
                                SetWarning(nud, SetValue(nud, value))
                            Case nudPinAlert.Name, nudPinAlertAdd.Name
                                ' The control's own register is read first; the read-out then sums
                                ' the values the two controls hold.
                                value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta + reg.Offset
                                SetWarning(nud, SetValue(nud, value))
                                ' Both controls update the same total, each using the other
                                ' control's current value. The total is therefore only consistent
                                ' once both have been refreshed in the same walk.
                                txtActualPinAlert.Text = (nudPinAlert.Value + nudPinAlertAdd.Value).ToString
                            Case nudPsysPinGain.Name
                                ' The gain control gets a fixed range of 0 to 4095 in steps of 1
                                ' and shows the raw register unscaled, with no SetWarning call.
                                .Increment = 1
                                .Minimum = 0
                                .Maximum = 4095
                                SetValue(nud, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
                            Case nudPsysCritical.Name
                                value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta + reg.Offset
                                SetWarning(nud, SetValue(nud, value))
                                ' The threshold is treated as a fraction of 255 of Pfs and rounded
                                ' by the "0" format. A value of 128 with Pfs = 240 gives 120.47,
                                ' shown as "120".
                                txtPsysCritical.Text = Format(Convert.ToSingle(nudPsysCritical.Value / 255) * Pfs, "0")
                            Case nudPsysWarning1.Name
                                value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta + reg.Offset
                                SetWarning(nud, SetValue(nud, value))
                                ' This uses the same fraction-of-Pfs read-out as the critical
                                ' threshold, so it also depends on cboPsysSource and the
                                ' power-limit registers read above.
                                txtPsysWarning1.Text = Format(Convert.ToSingle(nudPsysWarning1.Value / 255) * Pfs, "0")
                            Case nudPsysWarning2.Name
                                value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta + reg.Offset
                                SetWarning(nud, SetValue(nud, value))
                                ' The second warning read-out also scales its value by 255 and
                                ' Pfs.
                                txtPsysWarning2.Text = Format(Convert.ToSingle(nudPsysWarning2.Value / 255) * Pfs, "0")
                            Case nudPsysCounter1.Name
                                value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta + reg.Offset
                                SetWarning(nud, SetValue(nud, value))
                                ' The control's value is split as eight binary digits: the first
                                ' four give A and the last four give B.
                                Dim valueBinString As String = Int2Bin(Convert.ToInt32(nudPsysCounter1.Value), 8)
                                Dim A As Integer = Bin2Int(valueBinString.Substring(0, 4), False)
                                Dim B As Integer = Bin2Int(valueBinString.Substring(4, 4), False)
                                ' The read-out is 2 × (B × 2^A + 2^(A−1)). Value 0x35 gives A = 3
                                ' and B = 5, so 2 × (40 + 4) = 88. With A = 0 the half step is
                                ' 0.5, so 0x05 gives 11.
                                txtPsysCounter1.Text = Format(2 * (B * 2 ^ A + 2 ^ (A - 1)), "0")
                            Case nudPsysCounter2.Name
                                value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta + reg.Offset
                                SetWarning(nud, SetValue(nud, value))
                                Dim valueBinString As String = Int2Bin(Convert.ToInt32(nudPsysCounter2.Value), 8)
                                Dim A As Integer = Bin2Int(valueBinString.Substring(0, 4), False)
                                Dim B As Integer = Bin2Int(valueBinString.Substring(4, 4), False)
                                ' Counter 2 uses the same nibble formula as counter 1, including
                                ' the 2^(A−1) term.
                                txtPsysCounter2.Text = Format(2 * (B * 2 ^ A + 2 ^ (A - 1)), "0")
                            Case nudPsysAssertion.Name
                                value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta + reg.Offset
                                SetWarning(nud, SetValue(nud, value))
                                Dim valueBinString As String = Int2Bin(Convert.ToInt32(nudPsysAssertion.Value), 8)
                                Dim A As Integer = Bin2Int(valueBinString.Substring(0, 4), False)
                                Dim B As Integer = Bin2Int(valueBinString.Substring(4, 4), False)
                                ' Assertion drops the 2^(A−1) term, giving 2 × B × 2^A. Value 0x35
                                ' shows 80 instead of the counters' 88.
                                txtPsysAssertion.Text = Format(2 * (B * 2 ^ A), "0")
                            Case nudPsysDeassertion.Name
                                value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta + reg.Offset
                                SetWarning(nud, SetValue(nud, value))
                                Dim valueBinString As String = Int2Bin(Convert.ToInt32(nudPsysDeassertion.Value), 8)
                                Dim A As Integer = Bin2Int(valueBinString.Substring(0, 4), False)
                                Dim B As Integer = Bin2Int(valueBinString.Substring(4, 4), False)
                                ' Deassertion uses the same formula as assertion, without the half
                                ' step.
                                txtPsysDeassertion.Text = Format(2 * (B * 2 ^ A), "0")
                            Case nudLoopAI2CPinAlertAdd.Name
                                value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta + reg.Offset
                                ' This control is scaled only and has no companion read-out.
                                SetWarning(nud, SetValue(nud, value))
                            Case nudLoopAVinFullScale.Name, nudLoopBVinFullScale.Name
                                ' Both loops' VIN full-scale controls come from the shared
                                ' VIN_FULLSCALE registers, so refreshing either writes both. Only
                                ' the control being refreshed gets the 0.01 step here.
                                .Increment = 0.01D
                                ' Value is assigned directly, skipping SetValue and SetWarning. A
                                ' result outside the control's Minimum or Maximum throws into this
                                ' call's Try. H = 1 and L = 44 give 3.00.
                                nudLoopAVinFullScale.Value = CDec((VIN_FULLSCALE_H * 256 + VIN_FULLSCALE_L) * 0.01)
                                nudLoopBVinFullScale.Value = nudLoopAVinFullScale.Value
                            Case nudPinAlertAdd.Name
                                value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta + reg.Offset
                                SetWarning(nud, SetValue(nud, value))
                            Case nudLoopAIccMaxAdd.Name, nudLoopAICCMax.Name
                                value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta + reg.Offset
                                ' The ICC max pair is scaled like the default unsigned path.
                                SetWarning(nud, SetValue(nud, value))
                            Case nudLoopAPinMaxAdd.Name, nudLoopAPinMax.Name
                                value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta + reg.Offset
                                ' The Loop A PIN max pair is likewise scaled with raw × Delta +
                                ' Offset.
                                SetWarning(nud, SetValue(nud, value))
                            Case nudLoopBPinMax.Name
                                If reg.Signed Then
                                    ' For a signed register, UInt2Int converts the raw value over
                                    ' reg.Length bits before scaling. This path does not call
                                    ' SetWarning.
                                    SetValue(nud, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), reg.Length) * reg.Delta + reg.Offset)
                                Else
                                    value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta + reg.Offset
                                    SetWarning(nud, SetValue(nud, value))
                                End If
                                ' Increment is set to 0 after loading, so the spin buttons do not
                                ' step this control's value.
                                .Increment = 0
                            Case Else 'Default process to fit to a range
                                ' The default path treats signed and unsigned registers as in the
                                ' Loop B PIN max case, but leaves the register's Delta as the
                                ' increment.
                                If reg.Signed Then
                                    SetValue(nud, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), reg.Length) * reg.Delta + reg.Offset)
                                Else
                                    value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta + reg.Offset
                                    SetWarning(nud, SetValue(nud, value))
                                End If
                        End Select

                    End With
                Case GetType(PictureBox)
                    ' The register is fetched before the name test, so any picture box without a
                    ' ControlDictionary entry throws and keeps its old image.
                    Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                    Dim PIC As PictureBox = CType(controlItem, PictureBox)
                    With PIC
                        Select Case controlItem.Name
                            'LoopA
                            Case picLoopADataFrameError.Name
                                ' Each indicator reads one character of the eight-digit binary
                                ' string: position 7 is the last digit, 6 the one before it, and 5
                                ' the one before that. A register value of 2 ("00000010") turns
                                ' this indicator red and leaves the parity indicator green.
                                If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), 8).Substring(6, 1)) Then
                                    .BackgroundImage = My.Resources.WhiteRed
                                Else
                                    .BackgroundImage = My.Resources.WhiteGreen
                                End If
                            Case picLoopAParityError.Name
                                ' The parity indicator reads the last digit; "1" shows red and "0"
                                ' shows green.
                                If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), 8).Substring(7, 1)) Then
                                    .BackgroundImage = My.Resources.WhiteRed
                                Else
                                    .BackgroundImage = My.Resources.WhiteGreen
                                End If
                            Case picLoopAICCMaxError.Name
                                ' The ICC max error indicator reads position 5, the third digit
                                ' from the right.
                                If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), 8).Substring(5, 1)) Then
                                    .BackgroundImage = My.Resources.WhiteRed
                                Else
                                    .BackgroundImage = My.Resources.WhiteGreen
                                End If
                            Case picLoopAThermalAlert.Name
                                ' The thermal alert reads position 6, the same digit the
                                ' data-frame indicator reads, but from this control's own
                                ' register.
                                If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), 8).Substring(6, 1)) Then
                                    .BackgroundImage = My.Resources.WhiteRed
                                Else
                                    .BackgroundImage = My.Resources.WhiteGreen
                                End If
                            Case picLoopAVRSettled.Name
                                ' Polarity is reversed here: a clear digit shows red and a set
                                ' digit shows green.
                                If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), 8).Substring(7, 1)) = False Then
                                    .BackgroundImage = My.Resources.WhiteRed
                                Else
                                    .BackgroundImage = My.Resources.WhiteGreen
                                End If

                                'LoopB
                            Case picLoopBDataFrameError.Name
                                ' Loop B's indicators use the same digit positions and colours as
                                ' Loop A's, each read from its own register.
                                If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), 8).Substring(6, 1)) Then
                                    .BackgroundImage = My.Resources.WhiteRed
                                Else
                                    .BackgroundImage = My.Resources.WhiteGreen
                                End If
                            Case picLoopBParityError.Name
                                If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), 8).Substring(7, 1)) Then
                                    .BackgroundImage = My.Resources.WhiteRed
                                Else
                                    .BackgroundImage = My.Resources.WhiteGreen
                                End If
                            Case picLoopBICCMaxError.Name
                                If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), 8).Substring(5, 1)) Then
                                    .BackgroundImage = My.Resources.WhiteRed
                                Else
                                    .BackgroundImage = My.Resources.WhiteGreen
                                End If
                            Case picLoopBThermalAlert.Name
                                If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), 8).Substring(6, 1)) Then
                                    .BackgroundImage = My.Resources.WhiteRed
                                Else
                                    .BackgroundImage = My.Resources.WhiteGreen
                                End If
                            Case picLoopBVRSettled.Name
                                ' Loop B's settled indicator also shows red when its digit is
                                ' clear.
                                If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), 8).Substring(7, 1)) = False Then
                                    .BackgroundImage = My.Resources.WhiteRed
                                Else
                                    .BackgroundImage = My.Resources.WhiteGreen
                                End If
                        End Select
                    End With
                Case GetType(TextBox)
                    ' As with picture boxes, every text box needs a ControlDictionary entry, even
                    ' those skipped below. Otherwise the lookup throws and the box stays
                    ' unchanged.
                    Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                    Dim txt As TextBox = CType(controlItem, TextBox)
                    With txt
                        Select Case controlItem.Name
                            ' These read-outs are written by the NumericUpDown cases. Letting them
                            ' fall to Case Else would replace those computed values with hex
                            ' register text.
                            Case txtPsysAssertion.Name, txtPsysCounter1.Name, txtPsysCounter2.Name, txtPsysWarning1.Name
                                'just avoid updating those TextBoxes
                            Case txtPsysWarning2.Name, txtPsysCritical.Name, txtPsysDeassertion.Name, txtLoopAActualIccMax.Name
                                'just avoid updating those TextBoxes
                            Case txtLoopAActualPinMax.Name, txtLoopAI2CActualPinAlert.Name
                                'just avoid updating those TextBoxes
                            Case txtLoopASVIDAddress.Name
                                ' Values of 14 or more show "N/A". Smaller ones are shown in hex
                                ' without padding, so 10 shows "A". The register is read a second
                                ' time for the display.
                                If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) >= 14 Then
                                    txtLoopASVIDAddress.Text = "N/A"
                                Else
                                    txtLoopASVIDAddress.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
                                End If
                            Case txtLoopATemperatureHEX.Name
                                ' PadLeft gives at least two hex digits, so 5 shows "05". Values
                                ' above 255 show more digits.
                                txtLoopATemperatureHEX.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)).PadLeft(2, "0"c)
                            Case txtLoopATemperatureDEC.Name
                                ' The same temperature register is also shown in decimal,
                                ' unpadded.
                                txtLoopATemperatureDEC.Text = CStr(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
                            Case txtLoopATemperatureZoneHEX.Name
                                txtLoopATemperatureZoneHEX.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)).PadLeft(2, "0"c)

                            Case txtLoopATeleActualIout.Name
                                ' The Loop A current read-out combines four registers: the HC
                                ' flag, ICC max, the additional ICC max and the raw telemetry.
                                Dim HC_ACTIVE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_HC_ACTIVE)
                                Dim ICC_MAX As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_ICC_MAX)
                                Dim ICC_MAX_ADD As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_ICC_MAX_ADD)
                                Dim SV_OUTP_CURR As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_SV_OUTP_CURR)
                                Dim FS As Integer    'full scale
                                If HC_ACTIVE = 1 Then
                                    ' With HC active the full scale is ICC_MAX + 2 × ICC_MAX_ADD.
                                    ' ICC_MAX = 100 and ICC_MAX_ADD = 20 give 140.
                                    FS = ICC_MAX + ICC_MAX_ADD * 2
                                Else
                                    FS = ICC_MAX
                                End If
                                ' The raw telemetry is a fraction of 255 of the full scale: 51
                                ' with FS = 140 gives 28. ToString has no format, so other results
                                ' can show many decimals.
                                txtLoopATeleActualIout.Text = (SV_OUTP_CURR / 255 * FS).ToString
                            Case txtLoopATelelIout.Name
                                txtLoopATelelIout.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)).PadLeft(2, "0"c)
                            Case txtLoopATeleActualPin.Name
                                ' The input power read-out uses the same full-scale formula as
                                ' Pfs. It takes Loop A's HC flag but the shared PIN_MAX registers.
                                Dim HC_ACTIVE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_HC_ACTIVE)
                                Dim PIN_MAX As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PIN_MAX)
                                Dim PIN_MAX_ADD As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PIN_MAX_ADD)
                                Dim SV_INP_POWER As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_SV_INP_POWER)
                                Dim FS As Integer    'full scale
                                If HC_ACTIVE = 1 Then
                                    FS = PIN_MAX * 2 + PIN_MAX_ADD * 4
                                Else
                                    FS = PIN_MAX * 2
                                End If
                                txtLoopATeleActualPin.Text = (SV_INP_POWER / 255 * FS).ToString
                            Case txtLoopATelePin.Name
                                txtLoopATelePin.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)).PadLeft(2, "0"c)
                            Case txtLoopASRSlowDEC.Name
                                ' The SR-slow read-out derives its value from the loop's fast
                                ' slew-rate register and the divider chosen by the slow setting.
                                Dim SR_Fast As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_DVID_SR_FAST)
                                Dim SR_Slow_Reg_Value As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                                Dim IndexInArray As Integer = CalculateSRSlowIndex(SR_Slow_Reg_Value)
                                If IndexInArray = -1 Then
                                    txtLoopASRSlowDEC.Text = "N/A"
                                Else
                                    ' The divider is 16, 8, 4 or 2 for positions 0 to 3. The
                                    ' initial 2 covers any other non-negative position.
                                    Dim divider As Integer = 2
                                    Select Case IndexInArray
                                        Case 0
                                            divider = 16
                                        Case 1
                                            divider = 8
                                        Case 2
                                            divider = 4
                                        Case 3
                                            divider = 2
                                    End Select
                                    ' SR_Fast = 50 at position 1 gives Floor(50 / 8) = 6.
                                    txtLoopASRSlowDEC.Text = Format(Math.Floor(SR_Fast / divider), "0")
                                End If
                            Case txtLoopAEnableToSVIDReadyDEC.Name
                                ' The register is split into a four-bit exponent A and a four-bit
                                ' mantissa B, as in the Psys counters.
                                Dim valueBinString As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), 8)
                                Dim A As Integer = Bin2Int(valueBinString.Substring(0, 4), False)
                                Dim B As Integer = Bin2Int(valueBinString.Substring(4, 4), False)
                                ' The time is B / 16 × 2^A: 0x35 gives 5 / 16 × 8 = 2.5. CStr adds
                                ' no fixed format.
                                txtLoopAEnableToSVIDReadyDEC.Text = CStr(B / 16 * 2 ^ A)
                            Case txtLoopALoadlineSlope.Name
                                ' The slope is raw × Delta without Offset, shown with three
                                ' decimals.
                                txtLoopALoadlineSlope.Text = Format(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta, "0.000")

                            Case txtLoopAI2CVID.Name
                                ' The I2C VID text boxes also go through PopulateVoutComboBox,
                                ' with the loop's VID table register as the base.
                                Dim vBase As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_VID_TABLE)
                                PopulateVoutComboBox(controlItem, vBase)
                            Case txtLoopBI2CVID.Name
                                Dim vBase As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_VID_TABLE)
                                PopulateVoutComboBox(controlItem, vBase)

                            Case txtLoopBSVIDAddress.Name
                                ' Loop B's address uses the same rule as Loop A: 14 and up show
                                ' "N/A", and lower values show as unpadded hex.
                                If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) >= 14 Then
                                    txtLoopBSVIDAddress.Text = "N/A"
                                Else
                                    txtLoopBSVIDAddress.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
                                End If
                            Case txtLoopBTemperatureHEX.Name
                                txtLoopBTemperatureHEX.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)).PadLeft(2, "0"c)
                            Case txtLoopBTemperatureDEC.Name
                                txtLoopBTemperatureDEC.Text = CStr(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
                            Case txtLoopBTemperatureZoneHEX.Name
                                txtLoopBTemperatureZoneHEX.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)).PadLeft(2, "0"c)

                            Case txtLoopBTeleActualIout.Name
                                ' Loop B's current read-out uses its own LP1 HC flag, ICC max and
                                ' telemetry registers with the same 255-based scaling.
                                Dim HC_ACTIVE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_HC_ACTIVE)
                                Dim ICC_MAX As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ICC_MAX)
                                Dim ICC_MAX_ADD As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ICC_MAX_ADD)
                                Dim SV_OUTP_CURR As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_SV_OUTP_CURR)
                                Dim FS As Integer    'full scale
                                If HC_ACTIVE = 1 Then
                                    FS = ICC_MAX + ICC_MAX_ADD * 2
                                Else
                                    FS = ICC_MAX
                                End If
                                txtLoopBTeleActualIout.Text = (SV_OUTP_CURR / 255 * FS).ToString
                            Case txtLoopBTeleIout.Name
                                txtLoopBTeleIout.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)).PadLeft(2, "0"c)
                            Case txtLoopBTeleActualPin.Name
                                Dim HC_ACTIVE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_HC_ACTIVE)
                                ' Loop B's power read-out takes its own HC flag but the same
                                ' shared PIN_MAX and PIN_MAX_ADD registers as Loop A.
                                Dim PIN_MAX As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PIN_MAX)
                                Dim PIN_MAX_ADD As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PIN_MAX_ADD)
                                Dim SV_INP_POWER As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_SV_INP_POWER)
                                Dim FS As Integer    'full scale
                                If HC_ACTIVE = 1 Then
                                    FS = PIN_MAX * 2 + PIN_MAX_ADD * 4
                                Else
                                    FS = PIN_MAX * 2
                                End If
                                txtLoopBTeleActualPin.Text = (SV_INP_POWER / 255 * FS).ToString
                            Case txtLoopBTelePin.Name
                                txtLoopBTelePin.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)).PadLeft(2, "0"c)
                            Case txtLoopBSRSlowDEC.Name
                                ' Loop B takes its fast slew rate from LP1_DVID_SR_FAST and uses
                                ' the same divider table.
                                Dim SR_Fast As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_DVID_SR_FAST)
                                Dim SR_Slow_Reg_Value As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                                Dim IndexInArray As Integer = CalculateSRSlowIndex(SR_Slow_Reg_Value)
                                If IndexInArray = -1 Then
                                    txtLoopBSRSlowDEC.Text = "N/A"
                                Else
                                    Dim divider As Integer = 2
                                    Select Case IndexInArray
                                        Case 0
                                            divider = 16
                                        Case 1
                                            divider = 8
                                        Case 2
                                            divider = 4
                                        Case 3
                                            divider = 2
                                    End Select
                                    txtLoopBSRSlowDEC.Text = Format(Math.Floor(SR_Fast / divider), "0")
                                End If
                            Case txtLoopBEnableToSVIDReadyDEC.Name
                                ' Loop B decodes its enable-to-ready time with the same exponent
                                ' and mantissa split.
                                Dim valueBinString As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), 8)
                                Dim A As Integer = Bin2Int(valueBinString.Substring(0, 4), False)
                                Dim B As Integer = Bin2Int(valueBinString.Substring(4, 4), False)
                                txtLoopBEnableToSVIDReadyDEC.Text = CStr(B / 16 * 2 ^ A)
                            Case txtLoopBLoadlineSlope.Name
                                ' Loop B's slope is also shown as raw × Delta with three decimals
                                ' and no Offset.
                                txtLoopBLoadlineSlope.Text = Format(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta, "0.000")

                            'VR Info:
                            Case txtMiscProductID.Name      'no PEC check here since it's information only
                                ' The product and capability fields are shown as at least two hex
                                ' digits of the raw register.
                                txtMiscProductID.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)).PadLeft(2, "0"c)
                            Case txtMiscProductRevision.Name
                                txtMiscProductRevision.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)).PadLeft(2, "0"c)
                            Case txtMiscCapability.Name
                                txtMiscCapability.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)).PadLeft(2, "0"c)

                            Case txtMaxInputPower.Name
                                ' The maximum input power is shown as raw × Delta in decimal, with
                                ' no padding or fixed format.
                                txtMaxInputPower.Text = CStr(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta)
                            Case Else
                                ' Any other text box shows raw × Delta in hex without padding: raw
                                ' 26 with Delta 1 shows "1A".
                                txt.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta)
                        End Select
                    End With
            End Select
        Catch ex As Exception
        End Try
        ' This runs at the end of every call, recursive ones included, and also after a swallowed
        ' exception. The button caption is therefore reset even when part of the refresh failed.
        btnWrite.Text = "Write to device"
    End Sub

#End Region

End Class
