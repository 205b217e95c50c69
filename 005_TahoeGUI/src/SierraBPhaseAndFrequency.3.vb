' Turns the phase-and-frequency controls on this form into register values for the selected group
' and device, and collects each register it touches into a command list supplied by the caller.
' UpdateRegisters walks a control tree recursively through tab pages, group boxes and panels. For
' each leaf control it converts the control's state into a raw register value, either through
' ControlDictionary or through fixed cases for loop mode, operation mode, switching frequency and
' loop B phase count. Several of those cases then call the Equation_7_x and Action_7_x methods,
' which compute dependent totals from values already written, so the writes must come before those
' calls. The same register can be appended more than once, and this code only ever adds to the
' list.
Partial Public Class SierraBPhaseAndFrequency
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dispatches on the exact runtime type of controlItem, so a control whose class only derives
    ''' from Panel, GroupBox or ComboBox matches no case and is ignored. Containers recurse with the
    ''' same commandList, so one call on a top-level control gathers registers from its whole
    ''' subtree in control-collection order.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim MTFC As Int32
        Dim BFM As String
        Dim TFC As Int32
        Dim tempRegItem As RegisterClass
        Select Case controlItem.GetType
            Case GetType(TabControl)
                With DirectCast(controlItem, TabControl)
                    ' Iterates each tab page's child controls rather than the TabPage itself,
                    ' since TabPage matches no case below.
                    For Each item As TabPage In .TabPages
                        For Each subItem As Control In item.Controls
                            UpdateRegisters(subItem, commandList)
                        Next
                    Next
                End With
            Case GetType(GroupBox)
                With DirectCast(controlItem, GroupBox)
                    For Each item As Control In .Controls
                        UpdateRegisters(item, commandList)
                    Next
                End With
            Case GetType(Panel)
                With CType(controlItem, Panel)
                    For Each item As Control In .Controls
                        UpdateRegisters(item, commandList)
                    Next
                End With
            ' Buttons match this empty case, so they never add a register.
            Case GetType(Button)
            Case GetType(CheckBox)
                ' The CheckBox Name has to be a key in ControlDictionary; the register item is
                ' appended before its value is set.
                tempRegItem = ControlDictionary(controlItem.Name)
                commandList.Add(tempRegItem)
                Select Case controlItem.Name
                    ' For the two doubler boxes the register holds the inverse of the box: checked
                    ' writes Bln2Int(False), unchecked writes Bln2Int(True).
                    Case chkLoopAUseDoubler.Name, chkLoopBUseDoubler.Name
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempRegItem, Bln2Int(Not DirectCast(controlItem, CheckBox).Checked))
                    Case Else
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempRegItem, Bln2Int(DirectCast(controlItem, CheckBox).Checked))
                End Select
            Case GetType(NumericUpDown)
                ' The lookup runs for every NumericUpDown, including the power-state boxes that
                ' then write nothing, so those names also need dictionary entries.
                tempRegItem = ControlDictionary(controlItem.Name)
                Select Case controlItem.Name
                    ' The loop A phase count is written as the plain integer value with no offset
                    ' or scaling, and Action_7_6 is called only after that write.
                    Case nudLoopANphMax.Name
                        commandList.Add(tempRegItem)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempRegItem, CInt(DirectCast(controlItem, NumericUpDown).Value))
                        Action_7_6(commandList)
                    ' The eight power-state boxes fall into an empty case, so changing them writes
                    ' no register and adds nothing to commandList here.
                    Case nudLoopAPS0State.Name, nudLoopAPS1State.Name, nudLoopAPS2State.Name, nudLoopAPS3State.Name, nudLoopBPS0State.Name, nudLoopBPS1State.Name, nudLoopBPS2State.Name, nudLoopBPS3State.Name
                    Case Else
                        commandList.Add(tempRegItem)
                        ' Maps the displayed value back to a raw code: for example, value 1.5 with
                        ' Offset 0.5 and Delta 0.25 gives (1.5 - 0.5) / 0.25 = 4. CInt rounds half
                        ' to even, so a quotient of 4.5 stores 4 and 5.5 stores 6.
                        MTFC = CInt((CSng(DirectCast(controlItem, NumericUpDown).Value) - tempRegItem.Offset) / tempRegItem.Delta)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempRegItem, MTFC)
                End Select
            Case GetType(ComboBox)
                Select Case controlItem.Name
                    Case cboLoopMode.Name
                        ' Only the first two of the 16 binary digits get replaced when the
                        ' operation mode is set; the other 14 digits are carried over. For
                        ' example, 1100000100100011 becomes 0000000100100011 for Intel, LANLETRA SVI2
                        ' and PWM-VID, and 0100000100100011 for POL/Telecom.
                        BFM = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_SPARE_CFG5), 16).Substring(2)
                        ' Each text entry maps to a fixed LOOP_MODE code. An entry not listed here
                        ' leaves LOOP_MODE unchanged, yet LOOP_MODE is still appended below.
                        Select Case cboLoopMode.SelectedItem.ToString
                            Case "8 + 0" : UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LOOP_MODE, 1)
                            Case "7 + 1" : UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LOOP_MODE, 4)
                            Case "6 + 2" : UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LOOP_MODE, 0)
                            Case "5 + 3" : UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LOOP_MODE, 5)
                            Case "4 + 4" : UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LOOP_MODE, 2)
                            Case "5 + 0" : UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LOOP_MODE, 6)
                            ' "4 + 1" depends on the device's part number: the single part number
                            ' compared here gets code 4, and any other part gets 7, the same code
                            ' as "3 + 1".
                            Case "4 + 1" : If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12254B" Then UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LOOP_MODE, 4) Else UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LOOP_MODE, 7)
                            Case "3 + 2" : UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LOOP_MODE, 3)
                            Case "3 + 1" : UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LOOP_MODE, 7)
                        End Select
                        commandList.Add(SierraB.LOOP_MODE)
                    Case cboOperationMode.Name
                        ' LP0_SPARE_CFG5 is read before any write in this branch so its lower 14
                        ' binary digits survive when the new two-digit prefix is written.
                        BFM = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_SPARE_CFG5), 16).Substring(2)

                        ' Every mode except Intel forces these five registers to fixed values and
                        ' appends them; Intel leaves them as they are.
                        If cboOperationMode.SelectedItem.ToString <> "Intel" Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIN_MAX, 255)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VOUT_MAX_OTP, 255)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VOUT_MAX_OTP, 255)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_XV_VADDR_BASE, 14)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_XV_VADDR_BASE, 14)
                            commandList.Add(SierraB.PIN_MAX)
                            commandList.Add(SierraB.LP0_VOUT_MAX_OTP)
                            commandList.Add(SierraB.LP1_VOUT_MAX_OTP)
                            commandList.Add(SierraB.LP0_XV_VADDR_BASE)
                            commandList.Add(SierraB.LP1_XV_VADDR_BASE)
                        End If
                        Select Case cboOperationMode.SelectedItem.ToString
                            Case "Intel"
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SVI2_ENABLE_CFG, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PWM_VID_EN, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_SPARE_CFG5, Bin2Int("00" & BFM, False))
                            ' Besides the shared registers, this mode also sets both loops' VID
                            ' table and VOUT mode, and those four are appended only in this
                            ' branch.
                            Case "LANLETRA SVI2"
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SVI2_ENABLE_CFG, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PWM_VID_EN, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_SPARE_CFG5, Bin2Int("00" & BFM, False))
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VID_TABLE, 2)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VID_TABLE, 2)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VOUT_MODE, 16)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VOUT_MODE, 16)
                                commandList.Add(SierraB.LP0_VID_TABLE)
                                commandList.Add(SierraB.LP1_VID_TABLE)
                                commandList.Add(SierraB.LP0_VOUT_MODE)
                                commandList.Add(SierraB.LP1_VOUT_MODE)
                            Case "PWM-VID"
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SVI2_ENABLE_CFG, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PWM_VID_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_SPARE_CFG5, Bin2Int("00" & BFM, False))
                            Case "POL/Telecom"
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SVI2_ENABLE_CFG, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PWM_VID_EN, 0)
                                ' Only this mode writes the 01 prefix; the other three modes write
                                ' 00.
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_SPARE_CFG5, Bin2Int("01" & BFM, False))
                                ' The non-Intel block above already set and appended both
                                ' XV_VADDR_BASE registers, so for this mode they are written and
                                ' listed twice.
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_XV_VADDR_BASE, 14)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_XV_VADDR_BASE, 14)
                                commandList.Add(SierraB.LP0_XV_VADDR_BASE)
                                commandList.Add(SierraB.LP1_XV_VADDR_BASE)
                        End Select
                        ' These three are appended for every selection, including one not listed
                        ' above that wrote none of them.
                        commandList.Add(SierraB.SVI2_ENABLE_CFG)
                        commandList.Add(SierraB.PWM_VID_EN)
                        commandList.Add(SierraB.LP0_SPARE_CFG5)

                        ' Action_7_12 and Action_7_13 run last, after all mode-dependent registers
                        ' are written and listed.
                        Action_7_12(commandList)
                        Action_7_13(commandList)
                    Case cboLoopAFsw.Name
                        ' Loop A's phase count comes from the NumericUpDown, and 8 - Nph picks the
                        ' frequency table, so 6 phases select SierraBFswList(2). The key whose
                        ' value equals the combo text is written; if no entry matches,
                        ' ElementAtOrDefault(0) yields the key type's default.
                        Dim Nph As Int32 = CInt(nudLoopANphMax.Value)
                        Dim TFC5 = (From kvp In SierraBFswList(8 - Nph)
                                        Where kvp.Value = cboLoopAFsw.Text
                                        Select kvp.Key).ElementAtOrDefault(0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_OSRATE, TFC5)
                        commandList.Add(SierraB.LP0_OSRATE)
                    Case cboLoopBFsw.Name
                        ' Loop B's phase count is the combo's SelectedIndex, so index 0 means zero
                        ' phases. In that case no table lookup happens and LP1_OSRATE is neither
                        ' written nor appended.
                        Dim Nph As Int32 = cboLoopBNphMax.SelectedIndex
                        If Nph > 0 Then
                            Dim TFC5 = (From kvp In SierraBFswList(8 - Nph)
                                        Where kvp.Value = cboLoopBFsw.Text
                                        Select kvp.Key).ElementAtOrDefault(0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_OSRATE, TFC5)
                            commandList.Add(SierraB.LP1_OSRATE)
                        End If
                    Case cboLoopBNphMax.Name
                        ' SelectedIndex is stored directly as LP1_NPH_MAX, so each item's position
                        ' equals the phase count it stands for.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX, cboLoopBNphMax.SelectedIndex)
                        commandList.Add(SierraB.LP1_NPH_MAX)
                        ' With zero loop B phases, each per-power-state phase maximum is cleared
                        ' to 0 and LP1_XV_VADDR_BASE is set to 14.
                        If cboLoopBNphMax.SelectedIndex = 0 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_PS0_MAX, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_PS1_MAX, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_PS2_MAX, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_PS3_MAX, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_XV_VADDR_BASE, 14)
                            commandList.Add(SierraB.LP1_NPH_PS0_MAX)
                            commandList.Add(SierraB.LP1_NPH_PS1_MAX)
                            commandList.Add(SierraB.LP1_NPH_PS2_MAX)
                            commandList.Add(SierraB.LP1_NPH_PS3_MAX)
                            commandList.Add(SierraB.LP1_XV_VADDR_BASE)
                        End If

                        ' The loop B totals are computed after the new phase count is stored,
                        ' since each multiplies by cboLoopBNphMax.SelectedIndex; with index 0 all
                        ' three totals become 0.
                        Equation_7_4(commandList)
                        Equation_7_5(commandList)
                        Equation_7_6(commandList)
                        Exit Sub
                    Case Else
                        ' Any other ComboBox writes its SelectedIndex as the raw code; with no
                        ' selection that index is -1 and is passed on as is.
                        tempRegItem = ControlDictionary(controlItem.Name)
                        commandList.Add(tempRegItem)
                        TFC = DirectCast(controlItem, ComboBox).SelectedIndex
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempRegItem, TFC)
                End Select
            ' TextBoxes match here and are ignored.
            Case GetType(TextBox)
        End Select
    End Sub
    ''' <summary>
    ''' Computes the loop A total current limit at switching frequency for power state 0. It takes
    ''' the per-phase AUTO raw value times its Delta, rounded to an integer, times the loop A phase
    ''' count. For example, raw 40 with Delta 0.5 gives 20, and 6 phases give 120.
    ''' </summary>
    Private Sub Equation_7_1(ByRef commandList As List(Of RegisterClass))
        Dim LP0_OCP_ITOT_FSW_PS0 As Int32

        ' Multiplying by the NumericUpDown Value happens in Decimal, so Convert.ToInt32 rounds the
        ' product to nearest with ties to even.
        LP0_OCP_ITOT_FSW_PS0 = Convert.ToInt32(CInt(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_OCP_IPH_FSW_PS0_AUTO) * SierraB.LP0_OCP_IPH_FSW_PS0_AUTO.Delta) * nudLoopANphMax.Value)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_OCP_ITOT_FSW_PS0, LP0_OCP_ITOT_FSW_PS0)
        commandList.Add(SierraB.LP0_OCP_ITOT_FSW_PS0)
    End Sub
    ''' <summary>
    ''' Computes the loop A average total as (per-phase limit minus per-phase average delta) times
    ''' the loop A phase count, for example 20 - 4 = 16 and 16 × 6 = 96. Both operands are rounded
    ''' to integers before subtracting, and a delta above the limit gives a negative total.
    ''' </summary>
    Private Sub Equation_7_2(ByRef commandList As List(Of RegisterClass))
        Dim LP0_OCP_IPH_FSW_PS0_UA As Int32 = CInt(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_OCP_IPH_FSW_PS0_AUTO) * SierraB.LP0_OCP_IPH_FSW_PS0_AUTO.Delta)
        Dim LP0_OCP_IPH_AVG_DELTA_PS0_UA As Int32 = CInt(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_OCP_IPH_AVG_DELTA_PS0_AUTO) * SierraB.LP0_OCP_IPH_AVG_DELTA_PS0_AUTO.Delta)
        Dim LP0_OCP_ITOT_AVG_PS0_UA As Int32 = Convert.ToInt32((LP0_OCP_IPH_FSW_PS0_UA - LP0_OCP_IPH_AVG_DELTA_PS0_UA) * nudLoopANphMax.Value)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_OCP_ITOT_AVG_PS0, LP0_OCP_ITOT_AVG_PS0_UA)
        commandList.Add(SierraB.LP0_OCP_ITOT_AVG_PS0)
    End Sub
    ''' <summary>
    ''' Same shape as Equation_7_2 but with the warning delta, producing the loop A total warning
    ''' level for power state 0.
    ''' </summary>
    Private Sub Equation_7_3(ByRef commandList As List(Of RegisterClass))
        Dim LP0_OCP_IPH_FSW_PS0_UA As Int32 = CInt(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_OCP_IPH_FSW_PS0_AUTO) * SierraB.LP0_OCP_IPH_FSW_PS0_AUTO.Delta)
        Dim LP0_OCP_IPH_WARN_DELTA_PS0_UA As Int32 = CInt(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_OCP_IPH_WARN_DELTA_PS0_AUTO) * SierraB.LP0_OCP_IPH_WARN_DELTA_PS0_AUTO.Delta)
        Dim LP0_OCP_ITOT_WARN_PS0_UA As Int32 = Convert.ToInt32((LP0_OCP_IPH_FSW_PS0_UA - LP0_OCP_IPH_WARN_DELTA_PS0_UA) * nudLoopANphMax.Value)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_OCP_ITOT_WARN_PS0, LP0_OCP_ITOT_WARN_PS0_UA)
        commandList.Add(SierraB.LP0_OCP_ITOT_WARN_PS0)
    End Sub
    ''' <summary>
    ''' Loop B counterpart of Equation_7_1. The phase count is cboLoopBNphMax.SelectedIndex, so the
    ''' whole product stays in Int32 with no Decimal rounding step.
    ''' </summary>
    Private Sub Equation_7_4(ByRef commandList As List(Of RegisterClass))
        Dim LP1_OCP_ITOT_FSW_PS0 As Int32

        LP1_OCP_ITOT_FSW_PS0 = CInt(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_OCP_IPH_FSW_PS0_AUTO) * SierraB.LP1_OCP_IPH_FSW_PS0_AUTO.Delta) * cboLoopBNphMax.SelectedIndex
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_OCP_ITOT_FSW_PS0, LP1_OCP_ITOT_FSW_PS0)
        commandList.Add(SierraB.LP1_OCP_ITOT_FSW_PS0)
    End Sub
    ''' <summary>
    ''' Computes the loop B average total as (per-phase limit - average delta) × SelectedIndex, for
    ''' example 20 - 4 = 16 with 3 phases gives 48.
    ''' </summary>
    Private Sub Equation_7_5(ByRef commandList As List(Of RegisterClass))
        Dim LP1_OCP_IPH_FSW_PS0_UA As Int32 = CInt(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_OCP_IPH_FSW_PS0_AUTO) * SierraB.LP1_OCP_IPH_FSW_PS0_AUTO.Delta)
        Dim LP1_OCP_IPH_AVG_DELTA_PS0_UA As Int32 = CInt(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_OCP_IPH_AVG_DELTA_PS0_AUTO) * SierraB.LP1_OCP_IPH_AVG_DELTA_PS0_AUTO.Delta)
        Dim LP1_OCP_ITOT_AVG_PS0_UA As Int32 = (LP1_OCP_IPH_FSW_PS0_UA - LP1_OCP_IPH_AVG_DELTA_PS0_UA) * cboLoopBNphMax.SelectedIndex
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_OCP_ITOT_AVG_PS0, LP1_OCP_ITOT_AVG_PS0_UA)
        commandList.Add(SierraB.LP1_OCP_ITOT_AVG_PS0)
    End Sub
    ''' <summary>
    ''' Computes the loop B warning total like Equation_7_5 but with the warning delta; like each
    ''' Equation method, it appends its one register after writing it.
    ''' </summary>
    Private Sub Equation_7_6(ByRef commandList As List(Of RegisterClass))
        Dim LP1_OCP_IPH_FSW_PS0_UA As Int32 = CInt(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_OCP_IPH_FSW_PS0_AUTO) * SierraB.LP1_OCP_IPH_FSW_PS0_AUTO.Delta)
        Dim LP1_OCP_IPH_WARN_DELTA_PS0_UA As Int32 = CInt(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_OCP_IPH_WARN_DELTA_PS0_AUTO) * SierraB.LP1_OCP_IPH_WARN_DELTA_PS0_AUTO.Delta)
        Dim LP1_OCP_ITOT_WARN_PS0_UA As Int32 = (LP1_OCP_IPH_FSW_PS0_UA - LP1_OCP_IPH_WARN_DELTA_PS0_UA) * cboLoopBNphMax.SelectedIndex
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_OCP_ITOT_WARN_PS0, LP1_OCP_ITOT_WARN_PS0_UA)
        commandList.Add(SierraB.LP1_OCP_ITOT_WARN_PS0)
    End Sub

End Class
