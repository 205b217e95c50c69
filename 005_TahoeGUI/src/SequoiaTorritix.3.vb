' Refreshes the form's WinForms controls from device register values, and writes edited values
' back to the device. RefreshForm walks container controls recursively. For each leaf control it
' looks up the register mapped to the control's name in ControlDictionary and reads its value with
' GetRegisterValue for the current SelectedGroupIndex and SelectedDeviceIndex. It then converts
' that raw value into the control's checked state, number, list selection or text. UpdateRegisters
' goes the other way: it passes each top-level control and one shared list to its two-argument
' overload, writes that list in one call, and reads it back only if the write returned 0. Both
' paths share the same group and device selection, so that selection must be set before either is
' called.
Imports TahoeGUI.SequoiaRegisterModule.Sequoia


Partial Public Class SequoiaTorritix
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Recursive refresh of one control. Containers recurse into their children, and leaf controls
    ''' are loaded from the register bound to their Name. Controls whose Name is not a
    ''' ControlDictionary key are left untouched, except for combo boxes, which read their fixed
    ''' register set first.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As System.Windows.Forms.Control)
        ' Select Case on a Type compares for exact equality. A control whose class only derives
        ' from one of these types, such as a FlowLayoutPanel deriving from Panel, matches no case
        ' and is skipped along with its children.
        Select Case controlItem.GetType
            Case GetType(System.Windows.Forms.TabControl)
                Dim tabControlItem As System.Windows.Forms.TabControl = controlItem
                ' A TabControl's children are its TabPages, so the recursion steps through each
                ' page to reach the controls placed on it.
                For Each tabPageItem As System.Windows.Forms.TabPage In tabControlItem.TabPages
                    For Each Item As Windows.Forms.Control In tabPageItem.Controls
                        RefreshForm(Item)
                    Next
                Next
            Case GetType(System.Windows.Forms.GroupBox)
                Dim GroupBoxItem As System.Windows.Forms.GroupBox = controlItem
                For Each Item As Windows.Forms.Control In GroupBoxItem.Controls
                    RefreshForm(Item)
                Next
            Case GetType(System.Windows.Forms.Panel)
                Dim panelItem As System.Windows.Forms.Panel = controlItem
                For Each item As Windows.Forms.Control In panelItem.Controls
                    RefreshForm(item)
                Next
            Case GetType(System.Windows.Forms.CheckBox)
                ' Checkbox state comes straight from the mapped register, with no scaling.
                If ControlDictionary.ContainsKey(controlItem.Name) Then
                    Dim reg = ControlDictionary(controlItem.Name)
                    Dim chkbxItem As System.Windows.Forms.CheckBox = controlItem
                    Select Case controlItem.Name
                        ' The four driver-ID checkboxes each show one bit of the same register. In
                        ' VB, \ binds tighter than Mod, so value \ 4 Mod 2 is (value \ 4) Mod 2,
                        ' which is bit 2. For a raw value of 10 (binary 1010), bit 0 gives 0,
                        ' 10\2=5 gives 1, 10\4=2 gives 0, and 10\8=1 gives 1.
                        Case chkDriverId0V.Name
                            chkbxItem.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) Mod 2)
                        Case chkDriverId1v2.Name
                            chkbxItem.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) \ 2 Mod 2)
                        Case chkDriverId2v1.Name
                            chkbxItem.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) \ 4 Mod 2)
                        Case chkDriverId3v3.Name
                            chkbxItem.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) \ 8 Mod 2)
                        Case Else
                            ' Any other mapped checkbox passes the whole register value to Int2Bln
                            ' rather than a single bit.
                            chkbxItem.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
                    End Select
                End If
            Case GetType(System.Windows.Forms.NumericUpDown)
                If ControlDictionary.ContainsKey(controlItem.Name) Then
                    Dim reg = ControlDictionary(controlItem.Name)
                    Dim numericUpDownItem As System.Windows.Forms.NumericUpDown = controlItem

                    ' Number boxes get their Minimum, Maximum and Increment from the register
                    ' description before the value is set. This keeps the displayed value on the
                    ' same scale as its limits.
                    Select Case controlItem.Name
                        ' Current-sense gain boxes show the register in thousandths: the limits,
                        ' the step and the value are all divided by 1000. For example, raw 5 with
                        ' Delta 250 and Offset 1000 displays (5*250+1000)/1000 = 2.25.
                        Case nudLoopAIsenGain.Name, nudLoopBIsenGain.Name
                            numericUpDownItem.Minimum = reg.Min / 1000
                            numericUpDownItem.Maximum = reg.Max / 1000
                            numericUpDownItem.Increment = reg.Delta / 1000
                            GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                            SetValue(numericUpDownItem, (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta + reg.Offset) / 1000)
                        Case nudLoopAIsenGainTc.Name, nudLoopBIsenGainTC.Name
                            ' The gain temperature-coefficient boxes multiply the limits by 10000.
                            ' They use a fixed step of 122.07031, which is 0.012207031*10000,
                            ' instead of reg.Delta. The raw value is passed through UInt2Int with
                            ' the register length and then scaled by the same factor. A converted
                            ' value of -2, for example, displays -2*0.012207031*10000 =
                            ' -244.14062.
                            numericUpDownItem.Minimum = reg.Min * 10000
                            numericUpDownItem.Maximum = reg.Max * 10000
                            numericUpDownItem.Increment = 122.07031D
                            GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                            SetValue(numericUpDownItem, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), reg.Length) * 0.012207031 * 10000)
                        Case Else
                            ' Generic mapping: displayed = raw*Delta + Offset. For example, raw 12
                            ' with Delta 0.5 and Offset -3 shows 3.
                            numericUpDownItem.Minimum = reg.Min
                            numericUpDownItem.Maximum = reg.Max
                            numericUpDownItem.Increment = reg.Delta
                            ' Signed registers are first converted with UInt2Int using reg.Length,
                            ' so raw codes are read as two's-complement values of that width
                            ' before scaling.
                            If reg.Signed Then
                                SetValue(numericUpDownItem, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), reg.Length) * reg.Delta + reg.Offset)
                            Else
                                SetValue(numericUpDownItem, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta + reg.Offset)
                            End If
                    End Select

                    ' The Ktrack boxes for both loops get a warning after their value is set
                    ' whenever the displayed value exceeds 1. The value itself is left unchanged.
                    If controlItem.Name = nudLoopAKtrackOff.Name _
                    Or controlItem.Name = nudLoopAKtrackTr.Name _
                    Or controlItem.Name = nudLoopAKtrackHiz.Name _
                    Or controlItem.Name = nudLoopAKtrackOn.Name _
                    Or controlItem.Name = nudLoopBKtrackOff.Name _
                    Or controlItem.Name = nudLoopBKtrackTr.Name _
                    Or controlItem.Name = nudLoopBKtrackHiz.Name _
                    Or controlItem.Name = nudLoopBKtrackOn.Name Then

                        If numericUpDownItem.Value > 1 Then
                            SetWarning(numericUpDownItem, "This value is internally clamped to 1.0")
                        End If
                    End If
                End If
            ' Every combo box reaches this branch, so these registers are read on each combo
            ' refresh, even for combos that use none of them.
            Case GetType(System.Windows.Forms.ComboBox)
                Dim imonPadSel = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL)
                Dim mDACEn = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN)
                Dim mDACimonSel = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL)
                Dim pmbTorritixEn = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PMB_TORRITIX_EN)
                Dim mdacoutsignformat = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_OUT_SIGN_FORMAT)
                Dim mdacinunsignedformat = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IN_UNSIGNED_FORMAT)
                Dim mdacnegignore = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_NEG_IGNORE)
                Dim mdacshift = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_SHIFT)

                ' The value read from TBUS_SUBBLK is held in tBusBlk and the value from TBUS_BLK
                ' in tBusSubblk. The conditions below compare tBusBlk (TBUS_SUBBLK) against 1 to 8
                ' and tBusSubblk (TBUS_BLK) against 5.
                Dim tBusBlk = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TBUS_SUBBLK)
                Dim tBusSubblk = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TBUS_BLK)
                Dim tBusSel = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TBUS_SEL)

                ' cboImonFunction
                Select Case controlItem.Name
                    ' The function list index is chosen from an exact combination of register
                    ' values. With the MDAC disabled and MDAC_IMON_SEL at 0, the pad selections 0,
                    ' 1, 2, 4, 5, 6, 8, 9, 11, 12 and 13 map to indexes 0 through 10. Pad
                    ' selections 3, 7 and 10 have no entry and fall to the Else branch.
                    Case cboImonFunction.Name
                        ' Polarity and drive are enabled only when a nonzero pad selection is
                        ' active without the MDAC. Every other recognised case disables them.
                        If imonPadSel = 0 And mDACEn = 0 And mDACimonSel = 0 Then
                            cboImonFunction.SelectedIndex = 0
                            cboImonPolarity.Enabled = False
                            cboImonDrive.Enabled = False
                        ElseIf imonPadSel = 1 And mDACEn = 0 And mDACimonSel = 0 Then
                            cboImonFunction.SelectedIndex = 1
                            cboImonPolarity.Enabled = True
                            cboImonDrive.Enabled = True
                        ElseIf imonPadSel = 2 And mDACEn = 0 And mDACimonSel = 0 Then
                            cboImonFunction.SelectedIndex = 2
                            cboImonPolarity.Enabled = True
                            cboImonDrive.Enabled = True
                        ElseIf imonPadSel = 4 And mDACEn = 0 And mDACimonSel = 0 Then
                            cboImonFunction.SelectedIndex = 3
                            cboImonPolarity.Enabled = True
                            cboImonDrive.Enabled = True
                        ElseIf imonPadSel = 5 And mDACEn = 0 And mDACimonSel = 0 Then
                            cboImonFunction.SelectedIndex = 4
                            cboImonPolarity.Enabled = True
                            cboImonDrive.Enabled = True
                        ElseIf imonPadSel = 6 And mDACEn = 0 And mDACimonSel = 0 Then
                            cboImonFunction.SelectedIndex = 5
                            cboImonPolarity.Enabled = True
                            cboImonDrive.Enabled = True
                        ElseIf imonPadSel = 8 And mDACEn = 0 And mDACimonSel = 0 Then
                            cboImonFunction.SelectedIndex = 6
                            cboImonPolarity.Enabled = True
                            cboImonDrive.Enabled = True
                        ElseIf imonPadSel = 9 And mDACEn = 0 And mDACimonSel = 0 Then
                            cboImonFunction.SelectedIndex = 7
                            cboImonPolarity.Enabled = True
                            cboImonDrive.Enabled = True
                        ElseIf imonPadSel = 11 And mDACEn = 0 And mDACimonSel = 0 Then
                            cboImonFunction.SelectedIndex = 8
                            cboImonPolarity.Enabled = True
                            cboImonDrive.Enabled = True
                        ElseIf imonPadSel = 12 And mDACEn = 0 And mDACimonSel = 0 Then
                            cboImonFunction.SelectedIndex = 9
                            cboImonPolarity.Enabled = True
                            cboImonDrive.Enabled = True
                        ElseIf imonPadSel = 13 And mDACEn = 0 And mDACimonSel = 0 Then
                            cboImonFunction.SelectedIndex = 10
                            cboImonPolarity.Enabled = True
                            cboImonDrive.Enabled = True
                        ElseIf imonPadSel = 0 And mDACEn = 1 And mDACimonSel = 1 Then
                            cboImonFunction.SelectedIndex = 11
                            cboImonPolarity.Enabled = False
                            cboImonDrive.Enabled = False
                        ElseIf imonPadSel = 0 And mDACEn = 1 And mDACimonSel = 0 And mdacoutsignformat = 1 And mdacinunsignedformat = 0 _
                            And mdacnegignore = 0 And mdacshift = 0 And tBusBlk = 1 And tBusSubblk = 5 And tBusSel = 8 Then
                            cboImonFunction.SelectedIndex = 12
                            cboImonPolarity.Enabled = False
                            cboImonDrive.Enabled = False
                        ElseIf imonPadSel = 0 And mDACEn = 1 And mDACimonSel = 0 And mdacoutsignformat = 1 And mdacinunsignedformat = 0 _
                            And mdacnegignore = 0 And mdacshift = 0 And tBusBlk = 2 And tBusSubblk = 5 And tBusSel = 8 Then
                            cboImonFunction.SelectedIndex = 13
                            cboImonPolarity.Enabled = False
                            cboImonDrive.Enabled = False
                        ElseIf imonPadSel = 0 And mDACEn = 1 And mDACimonSel = 0 And mdacoutsignformat = 1 And mdacinunsignedformat = 0 _
                            And mdacnegignore = 0 And mdacshift = 0 And tBusBlk = 3 And tBusSubblk = 5 And tBusSel = 8 Then
                            cboImonFunction.SelectedIndex = 14
                            cboImonPolarity.Enabled = False
                            cboImonDrive.Enabled = False
                        ElseIf imonPadSel = 0 And mDACEn = 1 And mDACimonSel = 0 And mdacoutsignformat = 1 And mdacinunsignedformat = 0 _
                            And mdacnegignore = 0 And mdacshift = 0 And tBusBlk = 4 And tBusSubblk = 5 And tBusSel = 8 Then
                            cboImonFunction.SelectedIndex = 15
                            cboImonPolarity.Enabled = False
                            cboImonDrive.Enabled = False
                        ElseIf imonPadSel = 0 And mDACEn = 1 And mDACimonSel = 0 And mdacoutsignformat = 1 And mdacinunsignedformat = 0 _
                            And mdacnegignore = 0 And mdacshift = 0 And tBusBlk = 5 And tBusSubblk = 5 And tBusSel = 8 Then
                            cboImonFunction.SelectedIndex = 16
                            cboImonPolarity.Enabled = False
                            cboImonDrive.Enabled = False
                        ElseIf imonPadSel = 0 And mDACEn = 1 And mDACimonSel = 0 And mdacoutsignformat = 1 And mdacinunsignedformat = 0 _
                            And mdacnegignore = 0 And mdacshift = 0 And tBusBlk = 6 And tBusSubblk = 5 And tBusSel = 8 Then
                            cboImonFunction.SelectedIndex = 17
                            cboImonPolarity.Enabled = False
                            cboImonDrive.Enabled = False
                        ElseIf imonPadSel = 0 And mDACEn = 1 And mDACimonSel = 0 And mdacoutsignformat = 1 And mdacinunsignedformat = 0 _
                            And mdacnegignore = 0 And mdacshift = 0 And tBusBlk = 7 And tBusSubblk = 5 And tBusSel = 8 Then
                            cboImonFunction.SelectedIndex = 18
                            cboImonPolarity.Enabled = False
                            cboImonDrive.Enabled = False
                        ElseIf imonPadSel = 0 And mDACEn = 1 And mDACimonSel = 0 And mdacoutsignformat = 1 And mdacinunsignedformat = 0 _
                            And mdacnegignore = 0 And mdacshift = 0 And tBusBlk = 8 And tBusSubblk = 5 And tBusSel = 8 Then
                            cboImonFunction.SelectedIndex = 19
                            cboImonPolarity.Enabled = False
                            cboImonDrive.Enabled = False
                        Else
                            ' An unmatched combination clears the selection and the text, disables
                            ' the dependent combos and flags the parent container rather than the
                            ' combo itself.
                            cboImonFunction.SelectedIndex = -1
                            cboImonPolarity.Enabled = False
                            cboImonDrive.Enabled = False
                            cboImonFunction.Text = ""
                            SetError(controlItem.Parent, "Select a valid item")
                        End If
                    Case cboPhaseSelection.Name
                        ' The phase list is rebuilt on each refresh because its entries depend on
                        ' LOOP_MODE. Clearing the items also drops the previous selection, so a
                        ' new index is always set or an error raised below.
                        cboPhaseSelection.Items.Clear()
                        Dim entity = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LOOP_MODE)
                        Dim currentValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TMUXB_SUBBLK)
                        ' This code block fills up the Phase selection combobox with respective values from the LOOP_MODE
                        Select Case entity
                            Case 0 '6+2
                                cboPhaseSelection.Items.Add("Disabled")
                                cboPhaseSelection.Items.Add("Loop A Phase 1")
                                cboPhaseSelection.Items.Add("Loop A Phase 2")
                                cboPhaseSelection.Items.Add("Loop A Phase 3")
                                cboPhaseSelection.Items.Add("Loop A Phase 4")
                                cboPhaseSelection.Items.Add("Loop A Phase 5")
                                cboPhaseSelection.Items.Add("Loop A Phase 6")
                                cboPhaseSelection.Items.Add("Loop B Phase 1")
                                cboPhaseSelection.Items.Add("Loop B Phase 2")

                                Try
                                    ' Values 0 to 6 map directly. Value 8 selects Loop B Phase 1
                                    ' at index 7 and value 7 selects Loop B Phase 2 at index 8, so
                                    ' the Loop B entries appear in reverse order of their register
                                    ' values.
                                    If currentValue <= 6 Then
                                        cboPhaseSelection.SelectedIndex = currentValue
                                    ElseIf currentValue = 8 Then
                                        cboPhaseSelection.SelectedIndex = 7
                                    ElseIf currentValue = 7 Then
                                        cboPhaseSelection.SelectedIndex = 8
                                    Else
                                        cboPhaseSelection.SelectedIndex = -1
                                        SetError(cboPhaseSelection, "Select a valid item")
                                    End If
                                Catch ex As Exception
                                    cboPhaseSelection.SelectedIndex = -1
                                    SetError(cboPhaseSelection, "Select a valid item")
                                End Try

                            Case 1 '8+1
                                cboPhaseSelection.Items.Add("Disabled")
                                cboPhaseSelection.Items.Add("Loop A Phase 1")
                                cboPhaseSelection.Items.Add("Loop A Phase 2")
                                cboPhaseSelection.Items.Add("Loop A Phase 3")
                                cboPhaseSelection.Items.Add("Loop A Phase 4")
                                cboPhaseSelection.Items.Add("Loop A Phase 5")
                                cboPhaseSelection.Items.Add("Loop A Phase 6")
                                cboPhaseSelection.Items.Add("Loop A Phase 7")
                                cboPhaseSelection.Items.Add("Loop A Phase 8")
                                Try
                                    ' This mode has nine items, so values 0 to 8 map directly to
                                    ' Disabled and Loop A Phases 1 to 8.
                                    If currentValue <= 8 Then
                                        cboPhaseSelection.SelectedIndex = currentValue
                                    Else
                                        cboPhaseSelection.SelectedIndex = -1
                                        SetError(cboPhaseSelection, "Select a valid item")
                                    End If
                                Catch ex As Exception
                                    cboPhaseSelection.SelectedIndex = -1
                                    SetError(cboPhaseSelection, "Select a valid item")
                                End Try

                            Case 2 '4+4
                                cboPhaseSelection.Items.Add("Disabled")
                                cboPhaseSelection.Items.Add("Loop A Phase 1")
                                cboPhaseSelection.Items.Add("Loop A Phase 2")
                                cboPhaseSelection.Items.Add("Loop A Phase 3")
                                cboPhaseSelection.Items.Add("Loop A Phase 4")
                                cboPhaseSelection.Items.Add("Loop B Phase 1")
                                cboPhaseSelection.Items.Add("Loop B Phase 2")
                                cboPhaseSelection.Items.Add("Loop B Phase 3")
                                cboPhaseSelection.Items.Add("Loop B Phase 4")
                                Try
                                    ' Values 0 to 4 map directly. The Loop B phases are reversed:
                                    ' 8 selects Loop B Phase 1 (index 5), 7 selects Phase 2, 6
                                    ' selects Phase 3 and 5 selects Phase 4 (index 8).
                                    If currentValue <= 4 Then
                                        cboPhaseSelection.SelectedIndex = currentValue
                                    ElseIf currentValue = 5 Then
                                        cboPhaseSelection.SelectedIndex = 8
                                    ElseIf currentValue = 6 Then
                                        cboPhaseSelection.SelectedIndex = 7
                                    ElseIf currentValue = 7 Then
                                        cboPhaseSelection.SelectedIndex = 6
                                    ElseIf currentValue = 8 Then
                                        cboPhaseSelection.SelectedIndex = 5
                                    Else
                                        cboPhaseSelection.SelectedIndex = -1
                                        SetError(cboPhaseSelection, "Select a valid item")
                                    End If
                                Catch ex As Exception
                                    cboPhaseSelection.SelectedIndex = -1
                                    SetError(cboPhaseSelection, "Select a valid item")
                                End Try

                            Case 3 '7+3
                                cboPhaseSelection.Items.Add("Disabled")
                                cboPhaseSelection.Items.Add("Loop A Phase 1")
                                cboPhaseSelection.Items.Add("Loop A Phase 2")
                                cboPhaseSelection.Items.Add("Loop A Phase 3")
                                cboPhaseSelection.Items.Add("Loop B Phase 1")
                                cboPhaseSelection.Items.Add("Loop B Phase 2")
                                Try
                                    ' Values 0 to 3 map directly. Value 5 selects Loop B Phase 1
                                    ' (index 4) and value 4 selects Loop B Phase 2 (index 5).
                                    If currentValue <= 3 Then
                                        cboPhaseSelection.SelectedIndex = currentValue
                                    ElseIf currentValue = 4 Then
                                        cboPhaseSelection.SelectedIndex = 5
                                    ElseIf currentValue = 5 Then
                                        cboPhaseSelection.SelectedIndex = 4
                                    Else
                                        cboPhaseSelection.SelectedIndex = -1
                                        SetError(cboPhaseSelection, "Select a valid item")
                                    End If
                                Catch ex As Exception
                                    cboPhaseSelection.SelectedIndex = -1
                                    SetError(cboPhaseSelection, "Select a valid item")
                                End Try

                            Case 4 '8+2
                                cboPhaseSelection.Items.Add("Disabled")
                                cboPhaseSelection.Items.Add("Loop A Phase 1")
                                cboPhaseSelection.Items.Add("Loop A Phase 2")
                                cboPhaseSelection.Items.Add("Loop A Phase 3")
                                cboPhaseSelection.Items.Add("Loop A Phase 4")
                                cboPhaseSelection.Items.Add("Loop A Phase 5")
                                cboPhaseSelection.Items.Add("Loop A Phase 6")
                                cboPhaseSelection.Items.Add("Loop A Phase 7")
                                cboPhaseSelection.Items.Add("Loop B Phase 1")
                                Try
                                    ' Values 0 to 8 map directly, so value 8 lands on the single
                                    ' Loop B Phase 1 entry at index 8.
                                    If currentValue <= 8 Then
                                        cboPhaseSelection.SelectedIndex = currentValue
                                    Else
                                        cboPhaseSelection.SelectedIndex = -1
                                        SetError(cboPhaseSelection, "Select a valid item")
                                    End If
                                Catch ex As Exception
                                    cboPhaseSelection.SelectedIndex = -1
                                    SetError(cboPhaseSelection, "Select a valid item")
                                End Try

                            Case 5 '6+3
                                cboPhaseSelection.Items.Add("Disabled")
                                cboPhaseSelection.Items.Add("Loop A Phase 1")
                                cboPhaseSelection.Items.Add("Loop A Phase 2")
                                cboPhaseSelection.Items.Add("Loop A Phase 3")
                                cboPhaseSelection.Items.Add("Loop A Phase 4")
                                cboPhaseSelection.Items.Add("Loop A Phase 5")
                                cboPhaseSelection.Items.Add("Loop B Phase 1")
                                cboPhaseSelection.Items.Add("Loop B Phase 2")
                                cboPhaseSelection.Items.Add("Loop B Phase 3")
                                Try
                                    ' Values 0 to 5 map directly. Values 8, 7 and 6 select Loop B
                                    ' Phases 1, 2 and 3 at indexes 6, 7 and 8.
                                    If currentValue <= 5 Then
                                        cboPhaseSelection.SelectedIndex = currentValue
                                    ElseIf currentValue = 6 Then
                                        cboPhaseSelection.SelectedIndex = 8
                                    ElseIf currentValue = 7 Then
                                        cboPhaseSelection.SelectedIndex = 7
                                    ElseIf currentValue = 8 Then
                                        cboPhaseSelection.SelectedIndex = 6
                                    Else
                                        cboPhaseSelection.SelectedIndex = -1
                                        SetError(cboPhaseSelection, "Select a valid item")
                                    End If
                                Catch ex As Exception
                                    cboPhaseSelection.SelectedIndex = -1
                                    SetError(cboPhaseSelection, "Select a valid item")
                                End Try

                            Case 6 '6
                                cboPhaseSelection.Items.Add("Disabled")
                                cboPhaseSelection.Items.Add("Loop A Phase 1")
                                cboPhaseSelection.Items.Add("Loop A Phase 2")
                                cboPhaseSelection.Items.Add("Loop A Phase 3")
                                cboPhaseSelection.Items.Add("Loop A Phase 4")
                                cboPhaseSelection.Items.Add("Loop A Phase 5")
                                Try
                                    ' This mode lists only Disabled and five Loop A phases, so
                                    ' values 0 to 5 map directly and anything higher is flagged.
                                    If currentValue <= 5 Then
                                        cboPhaseSelection.SelectedIndex = currentValue
                                    Else
                                        cboPhaseSelection.SelectedIndex = -1
                                        SetError(cboPhaseSelection, "Select a valid item")
                                    End If
                                Catch ex As Exception
                                    cboPhaseSelection.SelectedIndex = -1
                                    SetError(cboPhaseSelection, "Select a valid item")
                                End Try

                            Case Else
                                cboPhaseSelection.Items.Add("Disabled")
                                cboPhaseSelection.Items.Add("Loop A Phase 1")
                                cboPhaseSelection.Items.Add("Loop A Phase 2")
                                cboPhaseSelection.Items.Add("Loop A Phase 3")
                                cboPhaseSelection.Items.Add("Loop A Phase 4")
                                cboPhaseSelection.Items.Add("Loop B Phase 1")
                                Try
                                    ' Any other LOOP_MODE gets a six-entry list. Value 5 selects
                                    ' the Loop B Phase 1 entry at index 5.
                                    If currentValue <= 5 Then
                                        cboPhaseSelection.SelectedIndex = currentValue
                                    Else
                                        cboPhaseSelection.SelectedIndex = -1
                                        SetError(cboPhaseSelection, "Select a valid item")
                                    End If
                                Catch ex As Exception
                                    cboPhaseSelection.SelectedIndex = -1
                                    SetError(cboPhaseSelection, "Select a valid item")
                                End Try

                        End Select

                    Case Else
                        ' Other bound combos use the raw register value as the list index. A value
                        ' of 7 on a four-item list, for example, throws, and the Catch clears the
                        ' selection and flags the parent container.
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            Dim reg = ControlDictionary(controlItem.Name)
                            Dim comboBoxItem As System.Windows.Forms.ComboBox = controlItem
                            Try
                                comboBoxItem.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                            Catch ex As Exception
                                comboBoxItem.SelectedIndex = -1
                                SetError(comboBoxItem.Parent, "Select a valid item")
                            End Try
                        End If

                End Select
            Case GetType(System.Windows.Forms.TextBox)
                If ControlDictionary.ContainsKey(controlItem.Name) Then
                    Dim reg = ControlDictionary(controlItem.Name)
                    Dim txtboxItem As System.Windows.Forms.TextBox = controlItem

                    ' Text boxes show either a name looked up from a table indexed by the raw
                    ' value, a scaled decimal or, by default, the raw value in hexadecimal.
                    Select Case controlItem.Name
                        Case txtDriverID.Name
                            ' Raw driver-ID values 1 to 4 name a voltage. Values 0 and 5 to 8 all
                            ' show the same disabled text.
                            Dim driverIDName() As String = {"N/A Disabled", "0V", "1.2V", "2.1V", "3.3V", "N/A Disabled", "N/A Disabled", "N/A Disabled", "N/A Disabled"}
                            txtboxItem.Text = driverIDName(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
                        Case txtLoopAScalingEff.Name, txtLoopBScalingEff.Name
                            ' The eight efficiency names are indexed by raw values 0 to 7.
                            Dim vOffsetScalingEnableName() As String = {"0%", "20%", "50%", "60%", "70%", "85%", "90%", "100%"}
                            txtboxItem.Text = vOffsetScalingEnableName(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
                        Case txtLoopALoadlineEff.Name, txtLoopBLoadlineEff.Name
                            ' The LSB 0.009765625 is 1/1024, so a raw 512 displays as 5.0000 with
                            ' four decimals.
                            txtboxItem.Text = Format(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * 0.009765625, "0.0000") '0.009765625 = LSB Value
                        Case Else
                            ' For example, a raw 255 displays as FF, with no prefix and no zero
                            ' padding.
                            txtboxItem.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
                    End Select
                End If
        End Select
        ' This runs at the end of every call, including each recursive one, so the write button
        ' label is reset after any refresh.
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' Pushes the form's values to the selected device and reports the outcome on the write button.
    ''' The read-back after a successful write leaves tempList holding the values the device
    ''' returned.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim returnCode As Integer
        Dim tempList As New List(Of RegisterClass)

        ' Read current values on the device
        For Each item As Windows.Forms.Control In Me.Controls
            ' Only direct children of the form are passed here. Any descent into containers
            ' happens inside the two-argument overload, which fills the shared tempList.
            UpdateRegisters(item, tempList)
        Next

        ' All gathered registers are written in one call. The read-back runs only when the write
        ' returned 0, and its return code then replaces the write's code.
        returnCode = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, tempList)
        If returnCode = 0 Then
            returnCode = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, tempList)
        End If

        ' A return of 0 sets an empty message on the write button. A return of -1 is reported as a
        ' USB connection problem, and any other nonzero code as an I2C bus interruption that asks
        ' for a refresh.
        If returnCode = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf returnCode = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

    End Sub

End Class
