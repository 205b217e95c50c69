Partial Public Class SierraMultiFunction
    Inherits System.Windows.Forms.Form

#Region " Button Functions "

    ''' <summary>
    ''' Pad codes by item text, the inverse of the lists RefreshForm builds for each function combo
    ''' (the lists differ by part and customer, the code of an item does not).
    ''' </summary>
    Private ReadOnly BvrEnFunctionCodes As New Dictionary(Of String, Integer) From {
        {"Unused", 0}, {"BVR_EN", 1}, {"Fault1", 2}, {"BVR_RDY", 3}, {"Loop-A DVID Rise/Fall", 5}, {"PICAL", 6}, {"Doubler_EN", 7}}
    ''' <summary>
    ''' Same pad codes as the BvrEn set plus "P2CL" at 8. Lookups use the exact item text, and "Loop
    ''' A DVID Rise/Fall" here has no hyphen where the BvrEn key has one. An item text with no key
    ''' makes the lookup in UpdateRegisters throw KeyNotFoundException.
    ''' </summary>
    Private ReadOnly Fault1FunctionCodes As New Dictionary(Of String, Integer) From {
        {"Unused", 0}, {"BVR_EN", 1}, {"Fault1", 2}, {"BVR_RDY", 3}, {"Loop A DVID Rise/Fall", 5}, {"PICAL", 6}, {"Doubler_EN", 7}, {"P2CL", 8}}
    ''' <summary>
    ''' Codes here differ from the other pads: 2 is "LPM#", 3 is "Fault2", 4 is not used, and 5 is
    ''' BVR_RDY.
    ''' </summary>
    Private ReadOnly Fault2FunctionCodes As New Dictionary(Of String, Integer) From {
        {"Unused", 0}, {"BVR_EN", 1}, {"LPM#", 2}, {"Fault2", 3}, {"BVR_RDY", 5}, {"GAMER_EN", 6}}
    ''' <summary>
    ''' IMON_PAD_SEL by item text; "Loop A Iout" is IMON_PAD_SEL 0 with MDAC_EN and MDAC_IMON_SEL 1,
    ''' every other item has both at 0.
    ''' </summary>
    Private ReadOnly ImonFunctionCodes As New Dictionary(Of String, Integer) From {
        {"Disabled", 0}, {"Fault1", 1}, {"Fault2", 2}, {"Loop A DVID Rise/Fall", 3}, {"PICAL", 6}, {"Vaux RDY Signal", 7},
        {"BVR_EN", 8}, {"Loop A Fast OCP (PCC)", 9}, {"Loop A Iout", 0}}
    ''' <summary>
    ''' Pad codes by list position for the combos whose items are fixed in the designer.
    ''' </summary>
    Private ReadOnly BvrReadyFunctionCodes() As Integer = {0, 1, 2, 3, 5}
    ''' <summary>
    ''' Indexed by SelectedIndex, so list position i writes element i. Example: index 2 writes code
    ''' 3. A combo with more than six items gives an index past the end and throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Private ReadOnly PinAlertFunctionCodes() As Integer = {0, 2, 3, 5, 6, 8}

    ''' <summary>
    ''' Walks the control tree like RefreshForm (only enabled children) and stores each control's
    ''' value in its registers, adding them to commandList. A function combo with no selection
    ''' writes nothing; UpdateRegisters() flags the alert combos.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))

        ' Shared by the plain check box, numeric and combo branches below; each branch assigns it
        ' before use.
        Dim registerControl As RegisterClass
        Dim lpm_loop As Integer
        Dim f1_mask_lp As Integer
        Dim f2_mask_lp As Integer

        ' Comparing Type values matches the exact class only, so a subclass of these controls
        ' falls through every Case and writes nothing.
        Select Case controlItem.GetType
            Case GetType(TabControl)
                Dim tabControl As TabControl = CType(controlItem, TabControl)
                For Each subTab As TabPage In tabControl.TabPages
                    For Each subControl As Control In subTab.Controls
                        ' A disabled child, and everything inside it, is neither stored nor
                        ' queued, so its register keeps its previous cached value.
                        If subControl.Enabled Then UpdateRegisters(subControl, commandList)
                    Next
                Next

            Case GetType(GroupBox)
                Dim groupBox As GroupBox = CType(controlItem, GroupBox)
                For Each subControlGroupBox As Control In groupBox.Controls
                    If subControlGroupBox.Enabled Then UpdateRegisters(subControlGroupBox, commandList)
                Next

            Case GetType(CheckBox)
                ' These are read from the cached values on each visit. Each loop check box then
                ' stores its bit back through UpdateLoopBit, so the second box on a register sees
                ' the first box's result. Example: PS4_OUT_LOOP_EN cached 0, both boxes checked:
                ' box A stores 1, then box B reads 1 and stores 3. Both boxes queue the register,
                ' so it appears twice in commandList.
                lpm_loop = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PS4_OUT_LOOP_EN)
                f1_mask_lp = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.FAULT1_MASK_LP)
                f2_mask_lp = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.FAULT2_MASK_LP)

                ' Bit 0 of each field is loop A and bit 1 loop B.
                Select Case controlItem.Name
                    Case chkLPMLoopA.Name
                        UpdateLoopBit(Sierra.PS4_OUT_LOOP_EN, lpm_loop, &H1, chkLPMLoopA.Checked, commandList)
                    Case chkLPMLoopB.Name
                        UpdateLoopBit(Sierra.PS4_OUT_LOOP_EN, lpm_loop, &H2, chkLPMLoopB.Checked, commandList)
                    Case chkFault1LoopASelected.Name
                        UpdateLoopBit(Sierra.FAULT1_MASK_LP, f1_mask_lp, &H1, chkFault1LoopASelected.Checked, commandList)
                    Case chkFault1LoopBSelected.Name
                        UpdateLoopBit(Sierra.FAULT1_MASK_LP, f1_mask_lp, &H2, chkFault1LoopBSelected.Checked, commandList)
                    Case chkFault2LoopASelected.Name
                        UpdateLoopBit(Sierra.FAULT2_MASK_LP, f2_mask_lp, &H1, chkFault2LoopASelected.Checked, commandList)
                    Case chkFault2LoopBSelected.Name
                        UpdateLoopBit(Sierra.FAULT2_MASK_LP, f2_mask_lp, &H2, chkFault2LoopBSelected.Checked, commandList)
                    Case Else
                        registerControl = ControlDictionary(controlItem.Name)
                        commandList.Add(registerControl)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, Bln2Int(CType(controlItem, CheckBox).Checked))
                End Select

            Case GetType(NumericUpDown)
                Dim numericUpDown As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                registerControl = ControlDictionary(controlItem.Name)
                commandList.Add(registerControl)
                ' The shown value is converted to Single, then Offset is subtracted and the result
                ' divided by Delta. CInt rounds halves to the even integer. Example: Offset 0,
                ' Delta 0.5, shown 2.5 gives 5.
                Dim data As Integer = CInt(((Convert.ToSingle(numericUpDown.Value) - registerControl.Offset) / registerControl.Delta))
                If (data < 0) Then
                    ' A negative count is packed into register.Length bits, the reverse of the
                    ' conversion used when the form is loaded.
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, Int2UInt(data, registerControl.Length))
                Else
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, data)
                End If

            Case GetType(ComboBox)
                Dim comboBox As ComboBox = CType(controlItem, ComboBox)
                Select Case controlItem.Name
                    Case cboBvrReadyFunction.Name
                        ' SelectedIndex is -1 when nothing is selected. In that case the pad
                        ' register is neither stored nor queued.
                        If comboBox.SelectedIndex >= 0 Then UpdateAndQueueRegister(Sierra.GP0_PAD_SEL, BvrReadyFunctionCodes(comboBox.SelectedIndex), commandList)

                    Case cboPinAlertFunction.Name
                        If comboBox.SelectedIndex >= 0 Then UpdateAndQueueRegister(Sierra.PIN_ALERT_PAD_SEL, PinAlertFunctionCodes(comboBox.SelectedIndex), commandList)

                    Case cboBvrEnFunction.Name
                        ' Looked up by item text rather than by position, because the item list
                        ' differs by part. Example: "PICAL" writes 6.
                        If comboBox.SelectedIndex >= 0 Then UpdateAndQueueRegister(Sierra.GP1_PAD_SEL, BvrEnFunctionCodes(comboBox.SelectedItem.ToString), commandList)

                    Case cboFault1Function.Name
                        If comboBox.SelectedIndex >= 0 Then UpdateAndQueueRegister(Sierra.FAULT1_PAD_SEL, Fault1FunctionCodes(comboBox.SelectedItem.ToString), commandList)

                    Case cboFault2Function.Name
                        If comboBox.SelectedIndex >= 0 Then UpdateAndQueueRegister(Sierra.FAULT2_PAD_SEL, Fault2FunctionCodes(comboBox.SelectedItem.ToString), commandList)

                    Case cboIMONFunction.Name
                        ' All three registers are queued together, in this order. Only "Loop A
                        ' Iout" sets both MDAC registers to 1, and it writes IMON_PAD_SEL 0, the
                        ' same code as "Disabled".
                        If comboBox.SelectedIndex >= 0 Then
                            Dim mdac As Integer = 0
                            If comboBox.SelectedItem.ToString = "Loop A Iout" Then mdac = 1
                            UpdateAndQueueRegister(Sierra.IMON_PAD_SEL, ImonFunctionCodes(comboBox.SelectedItem.ToString), commandList)
                            UpdateAndQueueRegister(Sierra.MDAC_EN, mdac, commandList)
                            UpdateAndQueueRegister(Sierra.MDAC_IMON_SEL, mdac, commandList)
                        End If

                    Case cboVrEnSelectionLoopB.Name
                        ' Row 0 is the loop's own enable; the others route it through a pad that
                        ' takes code 1 (the IMON pad code 8 with MDAC off), as RefreshForm reads it.
                        Select Case comboBox.SelectedIndex
                            ' An index outside 0 to 5, including -1 for no selection, writes
                            ' nothing. Rows 1 to 5 also queue a pad register that the pad's own
                            ' function combo may queue too, so that register can appear twice in
                            ' commandList.
                            Case 0
                                UpdateAndQueueRegister(Sierra.LP1_VR_EN_SEL, 0, commandList)
                            Case 1
                                UpdateAndQueueRegister(Sierra.LP1_VR_EN_SEL, 2, commandList)
                                UpdateAndQueueRegister(Sierra.GP0_PAD_SEL, 1, commandList)
                            Case 2
                                UpdateAndQueueRegister(Sierra.LP1_VR_EN_SEL, 2, commandList)
                                UpdateAndQueueRegister(Sierra.GP1_PAD_SEL, 1, commandList)
                            Case 3
                                UpdateAndQueueRegister(Sierra.LP1_VR_EN_SEL, 2, commandList)
                                UpdateAndQueueRegister(Sierra.FAULT2_PAD_SEL, 1, commandList)
                            Case 4
                                UpdateAndQueueRegister(Sierra.LP1_VR_EN_SEL, 2, commandList)
                                UpdateAndQueueRegister(Sierra.FAULT1_PAD_SEL, 1, commandList)
                            Case 5
                                UpdateAndQueueRegister(Sierra.LP1_VR_EN_SEL, 2, commandList)
                                ' Only MDAC_EN is written here; MDAC_IMON_SEL keeps whatever value
                                ' it already has.
                                UpdateAndQueueRegister(Sierra.IMON_PAD_SEL, 8, commandList)
                                UpdateAndQueueRegister(Sierra.MDAC_EN, 0, commandList)
                        End Select

                    Case Else
                        ' The dictionary lookup comes before the selection check, so a combo with
                        ' no entry throws even when nothing is selected.
                        registerControl = ControlDictionary(controlItem.Name)
                        If comboBox.SelectedIndex >= 0 Then UpdateAndQueueRegister(registerControl, comboBox.SelectedIndex, commandList)
                End Select

            Case GetType(ListBox)
                ' Only these two list boxes are handled; any other ListBox is skipped.
                Select Case controlItem.Name
                    Case lstFault1SignalMapping.Name
                        UpdateFaultMask(lstFault1SignalMapping, Sierra.FAULT1_MASK_15_0, Sierra.FAULT1_MASK_29_16, commandList)
                    Case lstFault2SignalMapping.Name
                        UpdateFaultMask(lstFault2SignalMapping, Sierra.FAULT2_MASK_15_0, Sierra.FAULT2_MASK_29_16, commandList)
                End Select

        End Select
    End Sub

    ''' <summary>
    ''' Stores the value for the cached device first and then queues the register. Each call adds
    ''' one entry, with no check for duplicates.
    ''' </summary>
    Private Sub UpdateAndQueueRegister(ByVal registerControl As RegisterClass, ByVal value As Integer, ByRef commandList As List(Of RegisterClass))
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, value)
        commandList.Add(registerControl)
    End Sub

    Private Sub UpdateLoopBit(ByVal registerControl As RegisterClass, ByVal current As Integer, ByVal bit As Integer, ByVal isSet As Boolean, ByRef commandList As List(Of RegisterClass))
        If isSet Then
            UpdateAndQueueRegister(registerControl, current Or bit, commandList)
        Else
            ' Clearing keeps only bits 0 and 1 of the other loop. Example: current 3, bit 2 gives
            ' 3 Xor 2 = 1, and 3 And 1 = 1, so loop B is cleared and loop A stays set. Setting ORs
            ' the bit in and keeps any higher bits unchanged.
            UpdateAndQueueRegister(registerControl, current And (&H3 Xor bit), commandList)
        End If
    End Sub

    ''' <summary>
    ''' The 30-bit mask from the selected rows: row i is bit MaskBitIndex(i); bits 15..0 go to the
    ''' low register and bits 29..16 to the high one.
    ''' </summary>
    Private Sub UpdateFaultMask(ByVal list As ListBox, ByVal lowRegister As RegisterClass, ByVal highRegister As RegisterClass, ByRef commandList As List(Of RegisterClass))
        ' Character 0 is bit 29 and character 29 is bit 0. The register bits are written out as
        ' text so that they can be split at bit 16.
        Dim maskBits As String = New String("0"c, 30)
        For Each itemIndex As Integer In list.SelectedIndices
            ' MaskBitIndex must return 0 to 29. Position 30 would give index -1, and Remove would
            ' then throw ArgumentOutOfRangeException.
            Dim bitPosition As Integer = MaskBitIndex(itemIndex)
            maskBits = maskBits.Remove(29 - bitPosition, 1).Insert(29 - bitPosition, "1")
        Next
        ' The last 16 characters are bits 15 to 0 and the first 14 are bits 29 to 16. Example:
        ' only bit 16 selected sets character 13, so the high register gets 1 and the low register
        ' gets 0.
        UpdateAndQueueRegister(lowRegister, Bin2Int(maskBits.Substring(14, 16), False), commandList)
        UpdateAndQueueRegister(highRegister, Bin2Int(maskBits.Substring(0, 14), False), commandList)
    End Sub

#End Region

End Class
