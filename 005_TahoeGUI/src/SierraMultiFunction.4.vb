Option Strict On
Partial Public Class SierraMultiFunction
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Recursively loads register values for one control into the form, branching first on the
    ''' control type and then on its name. Every read uses SelectedGroupIndex and
    ''' SelectedDeviceIndex, so both must point at the wanted device before this is called.
    ''' Containers pass only their enabled children back in, so a disabled control, and everything
    ''' inside a disabled GroupBox, keeps whatever it showed before.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        ' This is read once on every call, including each recursive one, though only the second
        ' customer's branches use it. A value of 1 is what adds the Doubler_EN entry to the BVR_EN
        ' and Fault1 lists.
        Dim LoopAStatus As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.BRIVERIA_MODE)

        ' Any exception is caught here and marked on the control, for example a control name missing from
        ' ControlDictionary or a register value beyond a list. Each recursive call has its own
        ' handler, so a failure ends only that control's refresh and the parent loop goes on to
        ' the next sibling.
        Try

            ' Select Case compares exact runtime types. A subclass of any of these controls falls
            ' through and is left untouched, and so does any container other than TabControl and
            ' GroupBox, such as a Panel, along with all of its children.
            Select Case controlItem.[GetType]()

                ' Children are refreshed in the order of TabPages and then of each page's Controls
                ' collection. That order decides which of two controls writing the same target
                ' runs last. The pin alert and SMB alert combos, which both set
                ' grpLPMOutputSelection, are one such pair.
                Case GetType(TabControl)
                    ' The cast cannot fail, because the Case above matched the exact runtime type.
                    ' The same holds for each DirectCast made right after a type match in this
                    ' method.
                    Dim tc As TabControl = DirectCast(controlItem, TabControl)
                    ' All tab pages are walked, not only the visible one, so hidden pages are
                    ' refreshed too. The pages themselves are not checked for Enabled.
                    For Each tp As TabPage In tc.TabPages
                        ' RefreshForm never assigns its ByRef parameter, so passing the loop
                        ' variable c leaves the walk over the page's controls as it was.
                        For Each c As Control In tp.Controls
                            ' Only enabled children are refreshed. Enabling a control later does
                            ' not load its value until RefreshForm runs on it again.
                            If c.Enabled Then RefreshForm(c)
                        Next
                    Next
                ' Only direct children are handled here. A GroupBox or TabControl nested inside is
                ' walked by its own recursive call, one level at a time.
                Case GetType(GroupBox)
                    Dim gb As GroupBox = DirectCast(controlItem, GroupBox)
                    ' Each child's Enabled is read when the loop reaches it. A combo refreshed
                    ' earlier in this loop can therefore still change whether a later sibling is
                    ' visited at all.
                    For Each c As Control In gb.Controls
                        ' A GroupBox disabled earlier in the same pass is skipped whole, together
                        ' with its children.
                        If c.Enabled Then RefreshForm(c)
                    Next
                ' Labels hold no register value and are left as they are.
                Case GetType(Label)
                ' Each checkbox reaches exactly one branch below: one of the six named loop boxes,
                ' or the dictionary-driven default.
                Case GetType(CheckBox)
                    ' All three registers are read for every checkbox, including those handled by
                    ' the dictionary lookup below.
                    Dim valLoopEn As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PS4_OUT_LOOP_EN)
                    ' These reads happen before the name test. If any of them throws, the
                    ' checkbox's refresh ends before its own branch runs, even when that branch
                    ' needs none of the three values.
                    Dim valFault1Mask As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.FAULT1_MASK_LP)
                    Dim valFault2Mask As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.FAULT2_MASK_LP)
                    ' Each Case compares against the Name of the designer field itself, so
                    ' renaming a control in the designer keeps its branch matched.
                    Select Case controlItem.Name
                        ' For example, a loop-enable value of 3 gives a remainder of 1 and checks
                        ' this box, while 2 gives a remainder of 0 and clears it.
                        Case chkLPMLoopA.Name
                            ' Bit 0 of the loop-enable field stands for loop A.
                            If valLoopEn Mod 2 = 1 Then
                                chkLPMLoopA.Checked = True
                            Else
                                ' Under Mod, a negative value gives a remainder of 0 or -1, so it
                                ' also lands here and leaves the box unchecked.
                                chkLPMLoopA.Checked = False
                            End If

                        Case chkLPMLoopB.Name
                            ' Integer division by 2 equals 1 only for 2 and 3, so this reads bit 1
                            ' of a two-bit field. A value of 4 or more shows as unchecked.
                            If valLoopEn \ 2 = 1 Then
                                chkLPMLoopB.Checked = True
                            Else
                                chkLPMLoopB.Checked = False
                            End If
                        Case chkFault1LoopASelected.Name
                            ' Bit 0 of each fault mask stands for loop A.
                            If valFault1Mask Mod 2 = 1 Then
                                chkFault1LoopASelected.Checked = True
                            Else
                                chkFault1LoopASelected.Checked = False
                            End If
                        Case chkFault1LoopBSelected.Name
                            ' This reads bit 1 of FAULT1_MASK_LP the same way as chkLPMLoopB.
                            If valFault1Mask \ 2 = 1 Then
                                chkFault1LoopBSelected.Checked = True
                            Else
                                chkFault1LoopBSelected.Checked = False
                            End If
                        ' Bit 0 of FAULT2_MASK_LP stands for loop A and is read with Mod 2, as for
                        ' the Fault1 mask. For example, 1 or 3 checks this box and 2 clears it.
                        Case chkFault2LoopASelected.Name
                            If valFault2Mask Mod 2 = 1 Then
                                chkFault2LoopASelected.Checked = True
                            Else
                                chkFault2LoopASelected.Checked = False
                            End If
                        Case chkFault2LoopBSelected.Name
                            ' This reads bit 1 of FAULT2_MASK_LP, with the same two-bit rule.
                            If valFault2Mask \ 2 = 1 Then
                                chkFault2LoopBSelected.Checked = True
                            Else
                                chkFault2LoopBSelected.Checked = False
                            End If
                        Case Else
                            ' Every other checkbox needs an entry under its control name in
                            ' ControlDictionary. A missing key throws and leaves the box
                            ' unchanged.
                            Dim rc As RegisterClass = ControlDictionary.Item(controlItem.Name)
                            ' CBool reads Int2Bin's digit string as a number, so all-zero digits
                            ' uncheck the box and any other digits check it.
                            DirectCast(controlItem, CheckBox).Checked = CBool(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc), -1))
                    End Select
                ' Every NumericUpDown goes through the dictionary, with no name-specific branch.
                ' Each one therefore needs a ControlDictionary entry, or the outer handler marks
                ' it with the lookup's own error text.
                Case GetType(NumericUpDown)
                    Dim rc As RegisterClass = ControlDictionary.Item(controlItem.Name)
                    Dim nud As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                    ' The range and step come from the register description and are set before the
                    ' value. This way the value is placed against this register's bounds rather
                    ' than those left from the designer or an earlier refresh.
                    nud.Minimum = CDec(rc.Min)
                    ' Setting Minimum above the old Maximum makes NumericUpDown raise Maximum to
                    ' match before this line sets the real one. Each range change also pulls the
                    ' current Value inside the new bounds before the register value is written.
                    nud.Maximum = CDec(rc.Max)
                    ' With Increment equal to Delta, one arrow press moves the display by one raw
                    ' count. For example, with Delta 0.5 and Offset -5, going from 5.0 to 5.5
                    ' corresponds to raw 21.
                    nud.Increment = CDec(rc.Delta)
                    ' Signed is a per-register flag taken from the description. When it is False,
                    ' the raw value is scaled directly without the length-based conversion.
                    If rc.Signed Then
                        ' Signed fields go through UInt2Int with the field length before scaling.
                        ' The displayed value is raw * Delta + Offset.
                        SetValue(nud, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc), rc.Length) * rc.Delta + rc.Offset)
                    Else
                        ' For example, raw 20 with Delta 0.5 and Offset -5 shows 5.0. Min and Max
                        ' are compared in these scaled units, not in raw counts.
                        SetValue(nud, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc) * rc.Delta + rc.Offset)
                    End If
                ' Combos split into named branches that decode pad-select codes by hand, and a
                ' default that uses the register value as the row.
                Case GetType(ComboBox)
                    Select Case controlItem.Name
                        ' The item list for this combo is not filled in this method, so it must
                        ' already hold at least five rows. A SelectedIndex past the end throws,
                        ' and the outer handler marks the combo with that exception's text.
                        Case cboBvrReadyFunction.Name
                            ' This lookup runs even though the value below comes from GP0_PAD_SEL.
                            ' A name missing from ControlDictionary therefore ends the branch
                            ' before any register is read.
                            Dim rc As RegisterClass = ControlDictionary.Item(controlItem.Name)
                            Dim cb As ComboBox = DirectCast(controlItem, ComboBox)
                            ' GP0_PAD_SEL is read again by the loop B enable branch, which looks
                            ' for code 1, and by the Fault2 output pin box, which looks for code
                            ' 3.
                            Dim val As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.GP0_PAD_SEL)
                            ' Register codes are not list positions. Codes 0, 1, 2, 3 and 5 map to
                            ' rows 0 to 4 of items filled outside this method, and code 4 or
                            ' anything above 5 is treated as invalid. Inserting or reordering
                            ' those items shifts every row below.
                            Select Case val
                                Case 0
                                    ' Code 0 greys out polarity and drive; every mapped non-zero
                                    ' code enables both.
                                    cb.SelectedIndex = 0
                                    ' Nothing in this method removes the error mark set in the
                                    ' invalid branch when a later refresh reads a valid code. Only
                                    ' the selection and the Enabled states of the two dependent
                                    ' combos are rewritten on each pass.
                                    cboBvrReadyPolarity.Enabled = False
                                    cboBvrReadyDrive.Enabled = False
                                ' Codes 1, 2 and 3 map straight to the row of the same number.
                                ' Code 5 is the only accepted code whose row differs from it.
                                Case 1
                                    cb.SelectedIndex = 1
                                    cboBvrReadyPolarity.Enabled = True
                                    cboBvrReadyDrive.Enabled = True
                                Case 2
                                    cb.SelectedIndex = 2
                                    cboBvrReadyPolarity.Enabled = True
                                    cboBvrReadyDrive.Enabled = True
                                Case 3
                                    cb.SelectedIndex = 3
                                    cboBvrReadyPolarity.Enabled = True
                                    cboBvrReadyDrive.Enabled = True
                                ' Because code 5 lands on row 4, inserting an item above row 4 in
                                ' the designer list changes which text code 5 shows.
                                Case 5
                                    cb.SelectedIndex = 4
                                    cboBvrReadyPolarity.Enabled = True
                                    cboBvrReadyDrive.Enabled = True
                                ' For example, code 4 or code 9 lands here, and the combo is left
                                ' blank with its dependent combos greyed out.
                                Case Else
                                    ' An unknown code clears both the selection and the text,
                                    ' disables the dependent combos and marks the control with an
                                    ' error instead of throwing.
                                    cb.SelectedIndex = -1
                                    cboBvrReadyPolarity.Enabled = False
                                    cboBvrReadyDrive.Enabled = False
                                    cboBvrReadyFunction.Text = ""
                                    SetError(controlItem, "Select a valid item")
                            End Select
                        ' Unlike the Ready combo, this list is built here, so its row count always
                        ' matches the codes handled below.
                        Case cboBvrEnFunction.Name
                            ' The list is rebuilt on every refresh because its entries depend on
                            ' the customer and on LoopAStatus. Clearing drops the selection, so
                            ' SelectedIndex is set only after the items are added.
                            cboBvrEnFunction.Items.Clear()
                            ' GP1_PAD_SEL is also read by the loop B enable branch, which looks
                            ' for code 1, and by the Fault1 output pin box, which looks for code
                            ' 2, the Fault1 row here.
                            Dim val As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.GP1_PAD_SEL)

                            ' This is an exact string comparison on Board.Customer. This customer
                            ' gets Loop-A DVID at code 5 and PICAL at code 6; the other lists
                            ' never accept code 5.
                            If Board.Customer = "NORRANO" Then
                                ' Rows follow the order of these Add calls: Unused 0, BVR_EN 1,
                                ' Fault1 2, BVR_RDY 3, Loop-A DVID 4 and PICAL 5.
                                cboBvrEnFunction.Items.Add("Unused")
                                cboBvrEnFunction.Items.Add("BVR_EN")
                                cboBvrEnFunction.Items.Add("Fault1")
                                cboBvrEnFunction.Items.Add("BVR_RDY")
                                cboBvrEnFunction.Items.Add("Loop-A DVID Rise/Fall")
                                cboBvrEnFunction.Items.Add("PICAL")
                                ' For example, code 6 selects row 5, PICAL, and code 5 selects row
                                ' 4; both enable polarity and drive.
                                Select Case val
                                    Case 0
                                        cboBvrEnFunction.SelectedIndex = 0
                                        cboBvrEnPolarity.Enabled = False
                                        cboBvrEnDrive.Enabled = False
                                    ' In this list, every accepted code other than 0 enables both
                                    ' polarity and drive.
                                    Case 1
                                        cboBvrEnFunction.SelectedIndex = 1
                                        cboBvrEnPolarity.Enabled = True
                                        cboBvrEnDrive.Enabled = True
                                    Case 2
                                        cboBvrEnFunction.SelectedIndex = 2
                                        cboBvrEnPolarity.Enabled = True
                                        cboBvrEnDrive.Enabled = True
                                    Case 3
                                        cboBvrEnFunction.SelectedIndex = 3
                                        cboBvrEnPolarity.Enabled = True
                                        cboBvrEnDrive.Enabled = True
                                    Case 5 'Loop-A DVID Rise/Fall
                                        cboBvrEnFunction.SelectedIndex = 4
                                        cboBvrEnPolarity.Enabled = True
                                        cboBvrEnDrive.Enabled = True
                                    Case 6 'PICAL
                                        cboBvrEnFunction.SelectedIndex = 5
                                        cboBvrEnPolarity.Enabled = True
                                        cboBvrEnDrive.Enabled = True
                                    ' Codes 4 and anything from 7 up are rejected for this
                                    ' customer.
                                    Case Else
                                        cboBvrEnFunction.SelectedIndex = -1
                                        cboBvrEnPolarity.Enabled = False
                                        cboBvrEnDrive.Enabled = False
                                        cboBvrEnFunction.Text = ""
                                        SetError(controlItem, "Select a valid item")
                                End Select
                            ElseIf Board.Customer = "BRIVERIA" And LoopAStatus = 1 Then
                                ' Rows here are Unused 0, BVR_EN 1, Fault1 2, BVR_RDY 3, PICAL 4
                                ' and Doubler_EN 5.
                                cboBvrEnFunction.Items.Add("Unused")
                                cboBvrEnFunction.Items.Add("BVR_EN")
                                cboBvrEnFunction.Items.Add("Fault1")
                                cboBvrEnFunction.Items.Add("BVR_RDY")
                                cboBvrEnFunction.Items.Add("PICAL")
                                cboBvrEnFunction.Items.Add("Doubler_EN")
                                ' For example, code 7 selects row 5, Doubler_EN, with polarity and
                                ' drive enabled.
                                Select Case val
                                    Case 0
                                        cboBvrEnFunction.SelectedIndex = 0
                                        cboBvrEnPolarity.Enabled = False
                                        cboBvrEnDrive.Enabled = False
                                    Case 1
                                        cboBvrEnFunction.SelectedIndex = 1
                                        cboBvrEnPolarity.Enabled = True
                                        cboBvrEnDrive.Enabled = True
                                    Case 2
                                        cboBvrEnFunction.SelectedIndex = 2
                                        cboBvrEnPolarity.Enabled = True
                                        cboBvrEnDrive.Enabled = True
                                    Case 3
                                        cboBvrEnFunction.SelectedIndex = 3
                                        cboBvrEnPolarity.Enabled = True
                                        cboBvrEnDrive.Enabled = True
                                    ' The codes skip 4 and 5, so code 6 lands on row 4 and code 7
                                    ' on row 5.
                                    Case 6
                                        cboBvrEnFunction.SelectedIndex = 4
                                        cboBvrEnPolarity.Enabled = True
                                        cboBvrEnDrive.Enabled = True
                                    ' Among the three BVR_EN lists, code 7 is accepted only in
                                    ' this one.
                                    Case 7
                                        cboBvrEnFunction.SelectedIndex = 5
                                        cboBvrEnPolarity.Enabled = True
                                        cboBvrEnDrive.Enabled = True
                                    ' Codes 4, 5 and anything above 7 land here.
                                    Case Else
                                        cboBvrEnFunction.SelectedIndex = -1
                                        cboBvrEnPolarity.Enabled = False
                                        cboBvrEnDrive.Enabled = False
                                        cboBvrEnFunction.Text = ""
                                        SetError(controlItem, "Select a valid item")
                                End Select
                            Else
                                ' In the default list, code 6 is PICAL at row 4, and codes 4, 5
                                ' and 7 are rejected.
                                cboBvrEnFunction.Items.Add("Unused")
                                cboBvrEnFunction.Items.Add("BVR_EN")
                                cboBvrEnFunction.Items.Add("Fault1")
                                cboBvrEnFunction.Items.Add("BVR_RDY")
                                cboBvrEnFunction.Items.Add("PICAL")
                                ' For example, the second customer with LoopAStatus 0 and code 6
                                ' gets row 4, PICAL, here, just as it would with LoopAStatus 1.
                                Select Case val
                                    Case 0
                                        cboBvrEnFunction.SelectedIndex = 0
                                        cboBvrEnPolarity.Enabled = False
                                        cboBvrEnDrive.Enabled = False
                                    Case 1
                                        cboBvrEnFunction.SelectedIndex = 1
                                        cboBvrEnPolarity.Enabled = True
                                        cboBvrEnDrive.Enabled = True
                                    Case 2
                                        cboBvrEnFunction.SelectedIndex = 2
                                        cboBvrEnPolarity.Enabled = True
                                        cboBvrEnDrive.Enabled = True
                                    Case 3
                                        cboBvrEnFunction.SelectedIndex = 3
                                        cboBvrEnPolarity.Enabled = True
                                        cboBvrEnDrive.Enabled = True
                                    Case 6
                                        cboBvrEnFunction.SelectedIndex = 4
                                        cboBvrEnPolarity.Enabled = True
                                        cboBvrEnDrive.Enabled = True
                                    Case Else
                                        cboBvrEnFunction.SelectedIndex = -1
                                        cboBvrEnPolarity.Enabled = False
                                        cboBvrEnDrive.Enabled = False
                                        cboBvrEnFunction.Text = ""
                                        SetError(controlItem, "Select a valid item")
                                End Select
                            End If

                        Case cboFault2Function.Name
                            ' This is rebuilt each time like the BVR_EN list. Here the second
                            ' customer gets GAMER_EN, code 6, whatever LoopAStatus holds.
                            cboFault2Function.Items.Clear()
                            ' FAULT2_PAD_SEL is also read by the loop B enable branch, which looks
                            ' for code 1, and by the Fault2 output pin box, which looks for code
                            ' 3, the Fault2 row here.
                            Dim val As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.FAULT2_PAD_SEL)
                            ' The name must match exactly, so any other customer, including the
                            ' first one, gets the shorter list below.
                            If Board.Customer = "BRIVERIA" Then
                                ' Rows for this customer are Unused 0, BVR_EN 1, LPM# 2, Fault2 3,
                                ' BVR_RDY 4 and GAMER_EN 5.
                                cboFault2Function.Items.Add("Unused")
                                cboFault2Function.Items.Add("BVR_EN")
                                cboFault2Function.Items.Add("LPM#")
                                cboFault2Function.Items.Add("Fault2")
                                cboFault2Function.Items.Add("BVR_RDY")
                                'Outputs from port F2_O version 0.7
                                cboFault2Function.Items.Add("GAMER_EN")
                                'Gaming date sheet Output 'F2_O'
                                Select Case val
                                    ' In both Fault2 lists, code 0 is the only accepted code that
                                    ' greys out polarity and drive.
                                    Case 0
                                        cboFault2Function.SelectedIndex = 0
                                        cboFault2Polarity.Enabled = False
                                        cboFault2Drive.Enabled = False
                                    Case 1
                                        cboFault2Function.SelectedIndex = 1
                                        cboFault2Polarity.Enabled = True
                                        cboFault2Drive.Enabled = True
                                    Case 2
                                        cboFault2Function.SelectedIndex = 2
                                        cboFault2Polarity.Enabled = True
                                        cboFault2Drive.Enabled = True
                                    Case 3
                                        cboFault2Function.SelectedIndex = 3
                                        cboFault2Polarity.Enabled = True
                                        cboFault2Drive.Enabled = True
                                    ' Code 4 is skipped, so BVR_RDY at code 5 sits at row 4.
                                    Case 5
                                        cboFault2Function.SelectedIndex = 4
                                        cboFault2Polarity.Enabled = True
                                        cboFault2Drive.Enabled = True
                                    Case 6
                                        cboFault2Function.SelectedIndex = 5
                                        cboFault2Polarity.Enabled = True
                                        cboFault2Drive.Enabled = True
                                    ' Codes 4 and anything above 6 land here.
                                    Case Else
                                        cboFault2Function.SelectedIndex = -1
                                        cboFault2Polarity.Enabled = False
                                        cboFault2Drive.Enabled = False
                                        cboFault2Function.Text = ""
                                        SetError(controlItem, "Select a valid item")
                                End Select
                            Else
                                ' Without the second customer the list stops at BVR_RDY, and code
                                ' 6 is rejected.
                                cboFault2Function.Items.Add("Unused")
                                cboFault2Function.Items.Add("BVR_EN")
                                cboFault2Function.Items.Add("LPM#")
                                cboFault2Function.Items.Add("Fault2")
                                cboFault2Function.Items.Add("BVR_RDY")
                                ' For example, code 5 still selects row 4, BVR_RDY. The two Fault2
                                ' lists therefore agree on every code they share.
                                Select Case val
                                    Case 0
                                        cboFault2Function.SelectedIndex = 0
                                        cboFault2Polarity.Enabled = False
                                        cboFault2Drive.Enabled = False
                                    Case 1
                                        cboFault2Function.SelectedIndex = 1
                                        cboFault2Polarity.Enabled = True
                                        cboFault2Drive.Enabled = True
                                    Case 2
                                        cboFault2Function.SelectedIndex = 2
                                        cboFault2Polarity.Enabled = True
                                        cboFault2Drive.Enabled = True
                                    Case 3
                                        cboFault2Function.SelectedIndex = 3
                                        cboFault2Polarity.Enabled = True
                                        cboFault2Drive.Enabled = True
                                    Case 5
                                        cboFault2Function.SelectedIndex = 4
                                        cboFault2Polarity.Enabled = True
                                        cboFault2Drive.Enabled = True
                                    ' Codes 4 and anything above 5 land here.
                                    Case Else
                                        cboFault2Function.SelectedIndex = -1
                                        cboFault2Polarity.Enabled = False
                                        cboFault2Drive.Enabled = False
                                        cboFault2Function.Text = ""
                                        SetError(controlItem, "Select a valid item")
                                End Select
                            End If

                        ' Fault1 has the most variants: two part groups, each with four item lists
                        ' chosen by customer, LoopAStatus and the PMB enable.
                        Case cboFault1Function.Name
                            ' FAULT1_PAD_SEL is also read by the loop B enable branch, which looks
                            ' for code 1, and by the Fault1 output pin box, which looks for code
                            ' 2, the Fault1 row in every list here.
                            Dim val As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.FAULT1_PAD_SEL)
                            ' Only a value of 1 matters, and only after both customer tests below
                            ' have failed.
                            Dim val_Torritix_Pmb As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PMB_TORRITIX_EN)
                            ' The list is cleared only after both reads. If a read throws, the
                            ' previous items and selection stay in place.
                            cboFault1Function.Items.Clear()
                            ' The part number is compared exactly. Any other part number takes the
                            ' Else branch, which adds PICAL at code 6 to every list.
                            If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12283A" Then
                                ' The tests are ordered. A board for this customer gets its list
                                ' even when the PMB enable is 1, and the second customer with
                                ' LoopAStatus 1 also takes precedence over that enable.
                                If Board.Customer = "NORRANO" Then
                                    ' Rows are Unused 0, BVR_EN 1, Fault1 2, BVR_RDY 3 and Loop A
                                    ' DVID 4. The first four rows are the same in every Fault1
                                    ' list.
                                    cboFault1Function.Items.Add("Unused")
                                    cboFault1Function.Items.Add("BVR_EN")
                                    cboFault1Function.Items.Add("Fault1")
                                    cboFault1Function.Items.Add("BVR_RDY")
                                    cboFault1Function.Items.Add("Loop A DVID Rise/Fall")
                                    ' For example, code 5 selects row 4, Loop A DVID Rise/Fall.
                                    ' Code 6 is rejected, because none of this part's lists has a
                                    ' PICAL row.
                                    Select Case val
                                        ' Codes 0 to 3 map to the same row numbers in every Fault1
                                        ' list, and only code 0 greys out polarity and drive.
                                        Case 0
                                            cboFault1Function.SelectedIndex = 0
                                            cboFault1Polarity.Enabled = False
                                            cboFault1Drive.Enabled = False
                                        Case 1
                                            cboFault1Function.SelectedIndex = 1
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 2
                                            cboFault1Function.SelectedIndex = 2
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 3
                                            cboFault1Function.SelectedIndex = 3
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 5 'Loop A DVID Rise/Fall
                                            cboFault1Function.SelectedIndex = 4
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        ' Codes 4 and anything from 6 up land here.
                                        Case Else
                                            cboFault1Function.SelectedIndex = -1
                                            cboFault1Polarity.Enabled = False
                                            cboFault1Drive.Enabled = False
                                            cboFault1Function.Text = ""
                                            SetError(controlItem, "Select a valid item")
                                    End Select
                                ElseIf Board.Customer = "BRIVERIA" And LoopAStatus = 1 Then
                                    cboFault1Function.Items.Add("Unused")
                                    cboFault1Function.Items.Add("BVR_EN")
                                    cboFault1Function.Items.Add("Fault1")
                                    cboFault1Function.Items.Add("BVR_RDY")
                                    cboFault1Function.Items.Add("Doubler_EN")
                                    ' For example, code 7 selects row 4, Doubler_EN, while codes
                                    ' 4, 5 and 6 are rejected.
                                    Select Case val
                                        Case 0
                                            cboFault1Function.SelectedIndex = 0
                                            cboFault1Polarity.Enabled = False
                                            cboFault1Drive.Enabled = False
                                        Case 1
                                            cboFault1Function.SelectedIndex = 1
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 2
                                            cboFault1Function.SelectedIndex = 2
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 3
                                            cboFault1Function.SelectedIndex = 3
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 7 'Loop A DOUBLER_EN
                                            cboFault1Function.SelectedIndex = 4
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True

                                        Case Else
                                            cboFault1Function.SelectedIndex = -1
                                            cboFault1Polarity.Enabled = False
                                            cboFault1Drive.Enabled = False
                                            cboFault1Function.Text = ""
                                            SetError(controlItem, "Select a valid item")
                                    End Select
                                ElseIf val_Torritix_Pmb = 1 Then
                                    cboFault1Function.Items.Add("Unused")
                                    cboFault1Function.Items.Add("BVR_EN")
                                    cboFault1Function.Items.Add("Fault1")
                                    cboFault1Function.Items.Add("BVR_RDY")
                                    ' P2CL is added last, so it takes row 4 in this list.
                                    cboFault1Function.Items.Add("P2CL")
                                    Select Case val
                                        Case 0
                                            cboFault1Function.SelectedIndex = 0
                                            cboFault1Polarity.Enabled = False
                                            cboFault1Drive.Enabled = False
                                        Case 1
                                            cboFault1Function.SelectedIndex = 1
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 2
                                            cboFault1Function.SelectedIndex = 2
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 3
                                            cboFault1Function.SelectedIndex = 3
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        ' P2CL is code 8, so codes 4 to 7 are rejected in this
                                        ' list.
                                        Case 8 'P2CL
                                            cboFault1Function.SelectedIndex = 4
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True

                                        ' Codes 4 to 7 and anything above 8 land here.
                                        Case Else
                                            cboFault1Function.SelectedIndex = -1
                                            cboFault1Polarity.Enabled = False
                                            cboFault1Drive.Enabled = False
                                            cboFault1Function.Text = ""
                                            SetError(controlItem, "Select a valid item")
                                    End Select
                                Else
                                    ' This is the base list with only codes 0 to 3; every other
                                    ' code is flagged invalid.
                                    cboFault1Function.Items.Add("Unused")
                                    cboFault1Function.Items.Add("BVR_EN")
                                    cboFault1Function.Items.Add("Fault1")
                                    cboFault1Function.Items.Add("BVR_RDY")
                                    ' For example, code 5, which the first customer's list shows
                                    ' as Loop A DVID, is flagged invalid here.
                                    Select Case val
                                        Case 0
                                            cboFault1Function.SelectedIndex = 0
                                            cboFault1Polarity.Enabled = False
                                            cboFault1Drive.Enabled = False
                                        Case 1
                                            cboFault1Function.SelectedIndex = 1
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 2
                                            cboFault1Function.SelectedIndex = 2
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 3
                                            cboFault1Function.SelectedIndex = 3
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True

                                        Case Else
                                            cboFault1Function.SelectedIndex = -1
                                            cboFault1Polarity.Enabled = False
                                            cboFault1Drive.Enabled = False
                                            cboFault1Function.Text = ""
                                            SetError(controlItem, "Select a valid item")
                                    End Select
                                End If
                            Else 'XDPE12284


                                ' The customer order is the same as above, with PICAL at code 6
                                ' added to each list.
                                If Board.Customer = "NORRANO" Then
                                    ' Rows are Unused 0 to BVR_RDY 3, then Loop A DVID 4 and PICAL
                                    ' 5.
                                    cboFault1Function.Items.Add("Unused")
                                    cboFault1Function.Items.Add("BVR_EN")
                                    cboFault1Function.Items.Add("Fault1")
                                    cboFault1Function.Items.Add("BVR_RDY")
                                    cboFault1Function.Items.Add("Loop A DVID Rise/Fall")
                                    cboFault1Function.Items.Add("PICAL")
                                    ' For example, code 6 selects row 5, PICAL, and code 5 selects
                                    ' row 4.
                                    Select Case val
                                        Case 0
                                            cboFault1Function.SelectedIndex = 0
                                            cboFault1Polarity.Enabled = False
                                            cboFault1Drive.Enabled = False
                                        Case 1
                                            cboFault1Function.SelectedIndex = 1
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 2
                                            cboFault1Function.SelectedIndex = 2
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 3
                                            cboFault1Function.SelectedIndex = 3
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 5 'Loop A DVID Rise/Fall
                                            cboFault1Function.SelectedIndex = 4
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 6 'PICAL
                                            cboFault1Function.SelectedIndex = 5
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        ' Codes 4 and anything above 6 land here.
                                        Case Else
                                            cboFault1Function.SelectedIndex = -1
                                            cboFault1Polarity.Enabled = False
                                            cboFault1Drive.Enabled = False
                                            cboFault1Function.Text = ""
                                            SetError(controlItem, "Select a valid item")
                                    End Select
                                ElseIf Board.Customer = "BRIVERIA" And LoopAStatus = 1 Then
                                    cboFault1Function.Items.Add("Unused")
                                    cboFault1Function.Items.Add("BVR_EN")
                                    cboFault1Function.Items.Add("Fault1")
                                    cboFault1Function.Items.Add("BVR_RDY")
                                    cboFault1Function.Items.Add("PICAL")
                                    cboFault1Function.Items.Add("Doubler_EN")
                                    ' For example, code 7 selects row 5, Doubler_EN, with polarity
                                    ' and drive enabled.
                                    Select Case val
                                        Case 0
                                            cboFault1Function.SelectedIndex = 0
                                            cboFault1Polarity.Enabled = False
                                            cboFault1Drive.Enabled = False
                                        Case 1
                                            cboFault1Function.SelectedIndex = 1
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 2
                                            cboFault1Function.SelectedIndex = 2
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 3
                                            cboFault1Function.SelectedIndex = 3
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        ' PICAL is row 4 here but row 5 in the first customer's
                                        ' list, because rows follow the items added.
                                        Case 6 'PICAL
                                            cboFault1Function.SelectedIndex = 4
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 7 'Doubler_EN
                                            cboFault1Function.SelectedIndex = 5
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        ' Codes 4, 5 and anything above 7 land here.
                                        Case Else
                                            cboFault1Function.SelectedIndex = -1
                                            cboFault1Polarity.Enabled = False
                                            cboFault1Drive.Enabled = False
                                            cboFault1Function.Text = ""
                                            SetError(controlItem, "Select a valid item")
                                    End Select
                                ElseIf val_Torritix_Pmb = 1 Then
                                    cboFault1Function.Items.Add("Unused")
                                    cboFault1Function.Items.Add("BVR_EN")
                                    cboFault1Function.Items.Add("Fault1")
                                    cboFault1Function.Items.Add("BVR_RDY")
                                    cboFault1Function.Items.Add("PICAL")
                                    cboFault1Function.Items.Add("P2CL")
                                    ' For example, code 8 selects row 5 here but row 4 in the PMB
                                    ' list for the exact part number above.
                                    Select Case val
                                        Case 0
                                            cboFault1Function.SelectedIndex = 0
                                            cboFault1Polarity.Enabled = False
                                            cboFault1Drive.Enabled = False
                                        Case 1
                                            cboFault1Function.SelectedIndex = 1
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 2
                                            cboFault1Function.SelectedIndex = 2
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 3
                                            cboFault1Function.SelectedIndex = 3
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 6 'PICAL
                                            cboFault1Function.SelectedIndex = 4
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 8 'P2CL
                                            cboFault1Function.SelectedIndex = 5
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        ' Codes 4, 5, 7 and anything above 8 land here.
                                        Case Else
                                            cboFault1Function.SelectedIndex = -1
                                            cboFault1Polarity.Enabled = False
                                            cboFault1Drive.Enabled = False
                                            cboFault1Function.Text = ""
                                            SetError(controlItem, "Select a valid item")
                                    End Select
                                Else
                                    ' The base list for this part adds only PICAL, at row 4.
                                    cboFault1Function.Items.Add("Unused")
                                    cboFault1Function.Items.Add("BVR_EN")
                                    cboFault1Function.Items.Add("Fault1")
                                    cboFault1Function.Items.Add("BVR_RDY")
                                    cboFault1Function.Items.Add("PICAL")
                                    ' For example, code 6 selects row 4, PICAL. Code 8 is
                                    ' rejected, because P2CL appears only when the PMB enable is
                                    ' 1.
                                    Select Case val
                                        Case 0
                                            cboFault1Function.SelectedIndex = 0
                                            cboFault1Polarity.Enabled = False
                                            cboFault1Drive.Enabled = False
                                        Case 1
                                            cboFault1Function.SelectedIndex = 1
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 2
                                            cboFault1Function.SelectedIndex = 2
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 3
                                            cboFault1Function.SelectedIndex = 3
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 6 'PICAL
                                            cboFault1Function.SelectedIndex = 4
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True

                                        Case Else
                                            cboFault1Function.SelectedIndex = -1
                                            cboFault1Polarity.Enabled = False
                                            cboFault1Drive.Enabled = False
                                            cboFault1Function.Text = ""
                                            SetError(controlItem, "Select a valid item")
                                    End Select
                                End If
                            End If

                        Case cboIMONFunction.Name
                            ' The IMON function is decided by three registers together. Every pad
                            ' function requires MDAC_EN and MDAC_IMON_SEL both to be 0. Loop A
                            ' Iout instead requires IMON_PAD_SEL 0 with both MDAC registers at 1.
                            ' Any other mix, such as MDAC_EN 1 with MDAC_IMON_SEL 0, is shown as
                            ' invalid.
                            Dim val_imon_sel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.IMON_PAD_SEL) 'imon_pad_select
                            ' The loop B enable branch also reads MDAC_EN. It does not read
                            ' MDAC_IMON_SEL, which only this branch uses.
                            Dim val_mdac As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.MDAC_EN) 'mdac_en
                            Dim val_pad_mdac As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.MDAC_IMON_SEL) 'mdac_imon_tap_sel
                            ' Items are cleared only after the three reads, so a failing read
                            ' leaves the old list and selection.
                            cboIMONFunction.Items.Clear()
                            ' The lists differ by part and by customer, so the same code lands on
                            ' different rows. For example, code 8 (BVR_EN) is row 5 for the first
                            ' customer on this part but row 4 for the others. Row numbers follow
                            ' the items added, not the codes.
                            If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12283A" Then
                                ' Rows for this customer on this part are Disabled 0, Fault1 1,
                                ' Fault2 2, Loop A DVID 3, Vaux RDY 4, BVR_EN 5, Fast OCP 6 and
                                ' Loop A Iout 7.
                                If Board.Customer = "NORRANO" Then
                                    cboIMONFunction.Items.Add("Disabled")
                                    cboIMONFunction.Items.Add("Fault1")
                                    cboIMONFunction.Items.Add("Fault2")
                                    cboIMONFunction.Items.Add("Loop A DVID Rise/Fall")
                                    cboIMONFunction.Items.Add("Vaux RDY Signal")
                                    cboIMONFunction.Items.Add("BVR_EN")
                                    cboIMONFunction.Items.Add("Loop A Fast OCP (PCC)")
                                    cboIMONFunction.Items.Add("Loop A Iout")
                                    ' Conditions are tested top to bottom, and each names all
                                    ' three values, so at most one can match. For example,
                                    ' IMON_PAD_SEL 0 with both MDAC registers 0 is Disabled, while
                                    ' the same pad code with both at 1 is Loop A Iout.
                                    If val_imon_sel = 0 And val_mdac = 0 And val_pad_mdac = 0 Then
                                        cboIMONFunction.SelectedIndex = 0 'Disabled
                                        cboIMONPolarity.Enabled = False
                                        cboIMONDrive.Enabled = False

                                    ElseIf val_imon_sel = 1 And val_mdac = 0 And val_pad_mdac = 0 Then
                                        cboIMONFunction.SelectedIndex = 1
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True

                                    ElseIf val_imon_sel = 2 And val_mdac = 0 And val_pad_mdac = 0 Then
                                        cboIMONFunction.SelectedIndex = 2
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True

                                    ElseIf val_imon_sel = 3 And val_mdac = 0 And val_pad_mdac = 0 Then
                                        cboIMONFunction.SelectedIndex = 3
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True

                                    ElseIf val_imon_sel = 7 And val_mdac = 0 And val_pad_mdac = 0 Then
                                        cboIMONFunction.SelectedIndex = 4
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = False

                                    ElseIf val_imon_sel = 8 And val_mdac = 0 And val_pad_mdac = 0 Then
                                        cboIMONFunction.SelectedIndex = 5
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True

                                    ElseIf val_imon_sel = 9 And val_mdac = 0 And val_pad_mdac = 0 Then
                                        cboIMONFunction.SelectedIndex = 6
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True

                                    ElseIf val_imon_sel = 0 And val_mdac = 1 And val_pad_mdac = 1 Then
                                        cboIMONFunction.SelectedIndex = 7
                                        cboIMONPolarity.Enabled = False
                                        cboIMONDrive.Enabled = False
                                    Else
                                        cboIMONFunction.SelectedIndex = -1
                                        cboIMONPolarity.Enabled = False
                                        cboIMONDrive.Enabled = False
                                        cboIMONFunction.Text = ""
                                        SetError(controlItem, "Select a valid item")

                                    End If
                                Else
                                    ' Without the first customer there is no Loop A DVID entry, so
                                    ' code 3 is rejected and the later rows move up by one.
                                    cboIMONFunction.Items.Add("Disabled")
                                    cboIMONFunction.Items.Add("Fault1")
                                    cboIMONFunction.Items.Add("Fault2")
                                    cboIMONFunction.Items.Add("Vaux RDY Signal")
                                    cboIMONFunction.Items.Add("BVR_EN")
                                    cboIMONFunction.Items.Add("Loop A Fast OCP (PCC)")
                                    cboIMONFunction.Items.Add("Loop A Iout")
                                    If val_imon_sel = 0 And val_mdac = 0 And val_pad_mdac = 0 Then
                                        cboIMONFunction.SelectedIndex = 0 'Disabled
                                        cboIMONPolarity.Enabled = False
                                        cboIMONDrive.Enabled = False

                                    ElseIf val_imon_sel = 1 And val_mdac = 0 And val_pad_mdac = 0 Then
                                        cboIMONFunction.SelectedIndex = 1
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True

                                    ElseIf val_imon_sel = 2 And val_mdac = 0 And val_pad_mdac = 0 Then
                                        cboIMONFunction.SelectedIndex = 2
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True

                                    ElseIf val_imon_sel = 7 And val_mdac = 0 And val_pad_mdac = 0 Then
                                        cboIMONFunction.SelectedIndex = 3
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = False

                                    ElseIf val_imon_sel = 8 And val_mdac = 0 And val_pad_mdac = 0 Then
                                        cboIMONFunction.SelectedIndex = 4
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True

                                    ElseIf val_imon_sel = 9 And val_mdac = 0 And val_pad_mdac = 0 Then
                                        cboIMONFunction.SelectedIndex = 5
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True

                                    ElseIf val_imon_sel = 0 And val_mdac = 1 And val_pad_mdac = 1 Then
                                        cboIMONFunction.SelectedIndex = 6
                                        cboIMONPolarity.Enabled = False
                                        cboIMONDrive.Enabled = False
                                    Else
                                        cboIMONFunction.SelectedIndex = -1
                                        cboIMONPolarity.Enabled = False
                                        cboIMONDrive.Enabled = False
                                        cboIMONFunction.Text = ""
                                        SetError(controlItem, "Select a valid item")

                                    End If
                                End If
                            Else 'XDPE12284
                                ' Rows are Disabled 0, Fault1 1, Fault2 2, Loop A DVID 3, PICAL 4,
                                ' Vaux RDY 5, BVR_EN 6, Fast OCP 7 and Loop A Iout 8.
                                If Board.Customer = "NORRANO" Then
                                    cboIMONFunction.Items.Add("Disabled")
                                    cboIMONFunction.Items.Add("Fault1")
                                    cboIMONFunction.Items.Add("Fault2")
                                    cboIMONFunction.Items.Add("Loop A DVID Rise/Fall")
                                    cboIMONFunction.Items.Add("PICAL")
                                    cboIMONFunction.Items.Add("Vaux RDY Signal")
                                    cboIMONFunction.Items.Add("BVR_EN")
                                    cboIMONFunction.Items.Add("Loop A Fast OCP (PCC)")
                                    cboIMONFunction.Items.Add("Loop A Iout")
                                    If val_imon_sel = 0 And val_mdac = 0 And val_pad_mdac = 0 Then
                                        cboIMONFunction.SelectedIndex = 0 'Disabled
                                        cboIMONPolarity.Enabled = False
                                        cboIMONDrive.Enabled = False

                                    ElseIf val_imon_sel = 1 And val_mdac = 0 And val_pad_mdac = 0 Then
                                        cboIMONFunction.SelectedIndex = 1
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True

                                    ElseIf val_imon_sel = 2 And val_mdac = 0 And val_pad_mdac = 0 Then
                                        cboIMONFunction.SelectedIndex = 2
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True

                                    ElseIf val_imon_sel = 3 And val_mdac = 0 And val_pad_mdac = 0 Then
                                        cboIMONFunction.SelectedIndex = 3
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True

                                    ElseIf val_imon_sel = 6 And val_mdac = 0 And val_pad_mdac = 0 Then
                                        cboIMONFunction.SelectedIndex = 4
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = False
                                    ElseIf val_imon_sel = 7 And val_mdac = 0 And val_pad_mdac = 0 Then
                                        cboIMONFunction.SelectedIndex = 5
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = False
                                    ElseIf val_imon_sel = 8 And val_mdac = 0 And val_pad_mdac = 0 Then
                                        cboIMONFunction.SelectedIndex = 6
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True

                                    ElseIf val_imon_sel = 9 And val_mdac = 0 And val_pad_mdac = 0 Then
                                        cboIMONFunction.SelectedIndex = 7
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True

                                    ElseIf val_imon_sel = 0 And val_mdac = 1 And val_pad_mdac = 1 Then
                                        cboIMONFunction.SelectedIndex = 8
                                        cboIMONPolarity.Enabled = False
                                        cboIMONDrive.Enabled = False
                                    Else
                                        cboIMONFunction.SelectedIndex = -1
                                        cboIMONPolarity.Enabled = False
                                        cboIMONDrive.Enabled = False
                                        cboIMONFunction.Text = ""
                                        SetError(controlItem, "Select a valid item")

                                    End If
                                Else
                                    ' Rows are Disabled 0, Fault1 1, Fault2 2, PICAL 3, Vaux RDY
                                    ' 4, BVR_EN 5, Fast OCP 6 and Loop A Iout 7.
                                    cboIMONFunction.Items.Add("Disabled")
                                    cboIMONFunction.Items.Add("Fault1")
                                    cboIMONFunction.Items.Add("Fault2")
                                    cboIMONFunction.Items.Add("PICAL")
                                    cboIMONFunction.Items.Add("Vaux RDY Signal")
                                    cboIMONFunction.Items.Add("BVR_EN")
                                    cboIMONFunction.Items.Add("Loop A Fast OCP (PCC)")
                                    cboIMONFunction.Items.Add("Loop A Iout")
                                    If val_imon_sel = 0 And val_mdac = 0 And val_pad_mdac = 0 Then
                                        cboIMONFunction.SelectedIndex = 0 'Disabled
                                        cboIMONPolarity.Enabled = False
                                        cboIMONDrive.Enabled = False

                                    ElseIf val_imon_sel = 1 And val_mdac = 0 And val_pad_mdac = 0 Then
                                        cboIMONFunction.SelectedIndex = 1
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True

                                    ElseIf val_imon_sel = 2 And val_mdac = 0 And val_pad_mdac = 0 Then
                                        cboIMONFunction.SelectedIndex = 2
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True

                                    ElseIf val_imon_sel = 6 And val_mdac = 0 And val_pad_mdac = 0 Then
                                        ' This is the same drive rule for codes 6 and 7 as in the
                                        ' first customer's list, one row earlier.
                                        cboIMONFunction.SelectedIndex = 3
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = False
                                    ElseIf val_imon_sel = 7 And val_mdac = 0 And val_pad_mdac = 0 Then
                                        cboIMONFunction.SelectedIndex = 4
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = False
                                    ElseIf val_imon_sel = 8 And val_mdac = 0 And val_pad_mdac = 0 Then
                                        cboIMONFunction.SelectedIndex = 5
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True

                                    ElseIf val_imon_sel = 9 And val_mdac = 0 And val_pad_mdac = 0 Then
                                        cboIMONFunction.SelectedIndex = 6
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True

                                    ElseIf val_imon_sel = 0 And val_mdac = 1 And val_pad_mdac = 1 Then
                                        cboIMONFunction.SelectedIndex = 7
                                        cboIMONPolarity.Enabled = False
                                        cboIMONDrive.Enabled = False
                                    Else
                                        cboIMONFunction.SelectedIndex = -1
                                        cboIMONPolarity.Enabled = False
                                        cboIMONDrive.Enabled = False
                                        cboIMONFunction.Text = ""
                                        SetError(controlItem, "Select a valid item")

                                    End If
                                End If
                            End If

                        ' The items for this combo are not filled in this method, so at least six
                        ' rows must already exist in the order of the codes below.
                        Case cboPinAlertFunction.Name
                            Dim val As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PIN_ALERT_PAD_SEL)
                            ' Codes 0, 2, 3, 5, 6 and 8 map to rows 0 to 5. Codes 1, 4, 7 and
                            ' anything above 8 are invalid. Only codes 2 and 3 enable polarity and
                            ' drive.
                            Select Case val
                                ' For example, code 6 selects row 4 with polarity and drive greyed
                                ' out, and code 3 selects row 2 with both enabled.
                                Case 0
                                    cboPinAlertFunction.SelectedIndex = 0
                                    cboPinAlertPolarity.Enabled = False
                                    cboPinAlertDrive.Enabled = False
                                Case 2
                                    cboPinAlertFunction.SelectedIndex = 1
                                    cboPinAlertPolarity.Enabled = True
                                    cboPinAlertDrive.Enabled = True
                                Case 3
                                    cboPinAlertFunction.SelectedIndex = 2
                                    cboPinAlertPolarity.Enabled = True
                                    cboPinAlertDrive.Enabled = True
                                Case 5
                                    cboPinAlertFunction.SelectedIndex = 3
                                    cboPinAlertPolarity.Enabled = False
                                    cboPinAlertDrive.Enabled = False
                                Case 6
                                    cboPinAlertFunction.SelectedIndex = 4
                                    cboPinAlertPolarity.Enabled = False
                                    cboPinAlertDrive.Enabled = False
                                Case 8
                                    cboPinAlertFunction.SelectedIndex = 5
                                    cboPinAlertPolarity.Enabled = False
                                    cboPinAlertDrive.Enabled = False
                                Case Else
                                    cboPinAlertFunction.SelectedIndex = -1
                                    cboPinAlertPolarity.Enabled = False
                                    cboPinAlertDrive.Enabled = False
                                    cboPinAlertFunction.Text = ""
                                    SetError(controlItem, "Select a valid item")
                            End Select
                            ' The LPM output group follows the item text, so it depends on the
                            ' entry being exactly "LPM#". The SMB alert combo below writes the
                            ' same group's Enabled, so whichever of the two is refreshed later
                            ' decides it.
                            If cboPinAlertFunction.SelectedIndex >= 0 Then
                                If cboPinAlertFunction.SelectedItem.ToString = "LPM#" Then
                                    grpLPMOutputSelection.Enabled = True
                                Else
                                    grpLPMOutputSelection.Enabled = False
                                End If
                            Else
                                ' This is reached only when no row was selected above.
                                SetError(cboPinAlertFunction, "Select a valid item")
                            End If
                        ' As with the pin alert, the items are not filled here, so at least three
                        ' rows must already exist.
                        Case cboSmbAlertFunction.Name
                            Dim val As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.SMB_ALERT_PAD_SEL)
                            ' Only codes 0, 1 and 2 are accepted, each on the row of the same
                            ' number.
                            Select Case val
                                Case 0
                                    cboSmbAlertFunction.SelectedIndex = 0
                                    cboSmbAlertPolarity.Enabled = False
                                    cboSmbAlertDrive.Enabled = False
                                ' Code 1 is the LPM# entry, which has no polarity or drive
                                ' setting.
                                Case 1 'LPM#
                                    cboSmbAlertFunction.SelectedIndex = 1
                                    cboSmbAlertPolarity.Enabled = False
                                    cboSmbAlertDrive.Enabled = False
                                ' Code 2 is the only code in this list that enables polarity and
                                ' drive.
                                Case 2
                                    cboSmbAlertFunction.SelectedIndex = 2
                                    cboSmbAlertPolarity.Enabled = True
                                    cboSmbAlertDrive.Enabled = True
                                ' Code 3 or anything above lands here.
                                Case Else
                                    cboSmbAlertFunction.SelectedIndex = -1
                                    cboSmbAlertPolarity.Enabled = False
                                    cboSmbAlertDrive.Enabled = False
                                    cboSmbAlertFunction.Text = ""
                                    SetError(controlItem, "Select a valid item")
                            End Select
                            ' This is the same rule as for the pin alert. It overrides the pin
                            ' alert's result when it runs later, and the reverse also holds.
                            If cboSmbAlertFunction.SelectedIndex >= 0 Then
                                ' For example, code 1 selects row 1. If that row's text is LPM#,
                                ' the output group is enabled.
                                If cboSmbAlertFunction.SelectedItem.ToString = "LPM#" Then
                                    grpLPMOutputSelection.Enabled = True
                                Else
                                    grpLPMOutputSelection.Enabled = False
                                End If
                            Else
                                SetError(cboSmbAlertFunction, "Select a valid item")
                            End If
                        ' Only the selection is set here. No polarity or drive combo is enabled or
                        ' disabled.
                        Case cboVrEnSelectionLoopA.Name
                            ' The dictionary entry supplies the register read below. This lookup
                            ' sits outside the inner Try, so a missing name is caught by the outer
                            ' handler, not the inner one.
                            Dim rc As RegisterClass = ControlDictionary.Item(controlItem.Name)
                            Dim cb As ComboBox = DirectCast(controlItem, ComboBox)
                            ' Here the register value is used directly as the row, so the list
                            ' order must match the register codes. A value outside the list
                            ' throws, and the local handler turns that into a cleared selection
                            ' and an error mark.
                            Try
                                ' For example, a register value of 2 selects row 2. With only two
                                ' rows, the same value throws and the selection is cleared.
                                cb.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc)
                            Catch ex As Exception
                                cb.SelectedIndex = -1
                                cb.Text = ""
                                SetError(cb, "Select a valid item")
                            End Try
                        ' Loop B's enable source is worked out from seven registers, not from one
                        ' dictionary entry.
                        Case cboVrEnSelectionLoopB.Name
                            Dim val_Vr_En As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_VR_EN_SEL) 'LOOP1_VR_SEL
                            Dim valGP0_Pad_Sel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.GP0_PAD_SEL)
                            Dim valGP1_Pad_Sel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.GP1_PAD_SEL)
                            Dim valF2_Pad_Sel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.FAULT2_PAD_SEL)
                            Dim valF1_Pad_Sel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.FAULT1_PAD_SEL)
                            Dim val_Imon_Pad_Sel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.IMON_PAD_SEL)
                            ' MDAC_EN is the only MDAC register this branch tests, so the IMON
                            ' test below ignores MDAC_IMON_SEL.
                            Dim val_mdac As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.MDAC_EN)
                            ' A loop B enable of 0 selects row 0. A value of 2 means one of the
                            ' pads carries the enable, and that pad is found below. Any other
                            ' value is treated as invalid.
                            If val_Vr_En = 0 Then
                                ' Row 0 is used whenever the loop B enable is 0, without looking
                                ' at any pad.
                                cboVrEnSelectionLoopB.SelectedIndex = 0
                            ElseIf val_Vr_En = 2 Then
                                ' The pads are tested in a fixed order, and the first one holding
                                ' code 1 wins, so only the first shows if several pads hold code
                                ' 1. If none matches, the selection is left as it was and no error
                                ' is set.
                                If valGP0_Pad_Sel = 1 Then      'BVREN
                                    cboVrEnSelectionLoopB.SelectedIndex = 1
                                ElseIf valGP1_Pad_Sel = 1 Then  'BVRRDY
                                    ' Code 1 on GP1, FAULT2 and FAULT1 is the BVR_EN row in the
                                    ' function lists built above, and IMON code 8 is the BVR_EN
                                    ' row in the IMON lists.
                                    cboVrEnSelectionLoopB.SelectedIndex = 2
                                ElseIf valF2_Pad_Sel = 1 Then   'FAULT1-B
                                    ' Row 3 comes from FAULT2_PAD_SEL and row 4 from
                                    ' FAULT1_PAD_SEL.
                                    cboVrEnSelectionLoopB.SelectedIndex = 3
                                ElseIf valF1_Pad_Sel = 1 Then   'FAULT2-B
                                    cboVrEnSelectionLoopB.SelectedIndex = 4
                                ElseIf val_Imon_Pad_Sel = 8 And val_mdac = 0 Then 'Pol-B
                                    cboVrEnSelectionLoopB.SelectedIndex = 5
                                End If
                            Else
                                ' For example, a loop B enable of 1 or 3 lands here.
                                cboVrEnSelectionLoopB.SelectedIndex = -1
                                cboVrEnSelectionLoopB.Text = ""
                                SetError(cboVrEnSelectionLoopB, "Select a valid item")

                            End If
                        Case Else

                            ' Generic combos need a ControlDictionary entry under their name and a
                            ' list whose rows equal the register codes.
                            Dim rc As RegisterClass = ControlDictionary.Item(controlItem.Name)
                            Dim cb As ComboBox = DirectCast(controlItem, ComboBox)
                            Try
                                ' For example, a value of 0 selects the first row. A value below
                                ' -1 also throws and is caught, while exactly -1 clears the
                                ' selection with no error mark.
                                cb.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc)
                            Catch ex As Exception
                                cb.SelectedIndex = -1
                                cb.Text = ""
                                SetError(cb, "Select a valid item")
                            End Try
                    End Select
                ' Only the two named mapping lists are handled, so any other ListBox matches no
                ' Case and is left as it was.
                Case GetType(ListBox)
                    Select Case controlItem.Name
                        Case lstFault1SignalMapping.Name
                            ' The 30-bit mask comes from two registers: 14 bits from the upper
                            ' one, then 16 from the lower, most significant first. Bit i is
                            ' therefore character 29 - i, so bit 0 is the last character and bit
                            ' 16 is character 13. This holds only while Int2Bin returns exactly
                            ' the requested width.
                            Dim valMask = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.FAULT1_MASK_15_0)
                            Dim val As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.FAULT1_MASK_29_16), 14) & Int2Bin(valMask, 16)
                            ' For example, a lower register value of 5 gives the 16 digits
                            ' 0000000000000101. Characters 29 and 27 are then 1, so bits 0 and 2
                            ' are selected if both have entries in ListboxIndexDict.
                            For i = 0 To 29
                                ' ListboxIndexDict maps bit numbers to list rows. Bits without an
                                ' entry have no row and are ignored.
                                If ListboxIndexDict.ContainsKey(i) Then
                                    ' If the string is shorter than 30 characters, Substring
                                    ' throws and the outer handler stops the rest of this loop.
                                    If val.Substring(29 - i, 1) = "1" Then
                                        ' Each row is set on its own, so the list needs a
                                        ' multi-select SelectionMode to show more than one set bit
                                        ' at once.
                                        lstFault1SignalMapping.SetSelected(ListboxIndexDict.Item(i), True)
                                    Else
                                        ' Rows for clear bits are deselected too, so a bit cleared
                                        ' since the last refresh disappears from the display. Rows
                                        ' that no dictionary entry points to keep whatever
                                        ' selection they had.
                                        lstFault1SignalMapping.SetSelected(ListboxIndexDict.Item(i), False)
                                    End If
                                End If
                            Next
                        Case lstFault2SignalMapping.Name
                            Dim valMask = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.FAULT2_MASK_15_0)
                            ' This uses the same layout as the Fault1 mask and shares
                            ' ListboxIndexDict, so both lists must hold their rows in the same
                            ' order.
                            Dim val As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.FAULT2_MASK_29_16), 14) & Int2Bin(valMask, 16)
                            For i = 0 To 29
                                If ListboxIndexDict.ContainsKey(i) Then
                                    If val.Substring(29 - i, 1) = "1" Then
                                        ' SetSelected throws if the mapped row is past the end of
                                        ' this list, so a row that works for the Fault1 list can
                                        ' still fail here.
                                        lstFault2SignalMapping.SetSelected(ListboxIndexDict.Item(i), True)
                                    Else
                                        lstFault2SignalMapping.SetSelected(ListboxIndexDict.Item(i), False)
                                    End If
                                End If
                            Next
                    End Select
                ' Only the two output pin boxes are filled, so any other TextBox is left as it
                ' was.
                Case GetType(TextBox)
                    Select Case controlItem.Name
                        Case txtFault1OutputPin.Name
                            ' These locals share names with Sierra members, but every read below
                            ' qualifies the register with Sierra, so the locals only hold the
                            ' values.
                            Dim FAULT1_OPIN_SEL As Integer
                            Dim FAULT1_PAD_SEL As Integer
                            Dim IMON_Pad_Sel As Integer
                            ' The box is cleared first so repeated refreshes do not append the pin
                            ' names again.
                            txtFault1OutputPin.Text = ""
                            ' This lists every pad that currently carries Fault1. The codes match
                            ' the function lists above: GP1 code 2, FAULT1 pad code 2 and IMON
                            ' code 1 are each the Fault1 entry in their lists. Changing a code
                            ' there needs the same change here.
                            FAULT1_OPIN_SEL = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.GP1_PAD_SEL)
                            FAULT1_PAD_SEL = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.FAULT1_PAD_SEL)
                            IMON_Pad_Sel = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.IMON_PAD_SEL)
                            ' For example, GP1 2, FAULT1 pad 2 and IMON 1 together give three
                            ' lines ending in MP_Imon. GP1 2 alone gives MP_BVREN followed by a
                            ' line break.
                            If FAULT1_OPIN_SEL = 2 Then
                                txtFault1OutputPin.AppendText("MP_BVREN" + vbCrLf)
                            End If
                            If FAULT1_PAD_SEL = 2 Then
                                txtFault1OutputPin.AppendText("MP_FAULT1" + vbCrLf)
                            End If
                            ' Only IMON_PAD_SEL is tested here. Unlike the IMON function combo,
                            ' the MDAC registers are not checked, so code 1 lists MP_Imon whatever
                            ' they hold.
                            If IMON_Pad_Sel = 1 Then
                                ' The last name is appended without a line break.
                                txtFault1OutputPin.AppendText("MP_Imon")
                            End If
                        ' This branch follows the Fault1 pattern for Fault2, with its own
                        ' registers and codes.
                        Case txtFault2OutputPin.Name
                            Dim FAULT2_OPIN_SEL As Integer
                            Dim FAULT2_PAD_SEL As Integer
                            Dim IMON_Pad_Sel As Integer
                            txtFault2OutputPin.Text = ""
                            ' This does the same for Fault2. FAULT2 pad code 3 and IMON code 2 are
                            ' the Fault2 entries in their lists, and GP0 is tested for code 3.
                            FAULT2_OPIN_SEL = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.GP0_PAD_SEL)
                            FAULT2_PAD_SEL = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.FAULT2_PAD_SEL)
                            IMON_Pad_Sel = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.IMON_PAD_SEL)
                            ' For example, GP0 3 with FAULT2 pad 0 and IMON 2 gives MP_BVRRDY, a
                            ' line break, then MP_Imon.
                            If FAULT2_OPIN_SEL = 3 Then
                                txtFault2OutputPin.AppendText("MP_BVRRDY" + vbCrLf)
                            End If
                            If FAULT2_PAD_SEL = 3 Then
                                txtFault2OutputPin.AppendText("MP_FAULT2" + vbCrLf)
                            End If
                            ' As for Fault1, MP_Imon is listed on the pad code alone, without the
                            ' MDAC registers.
                            If IMON_Pad_Sel = 2 Then
                                txtFault2OutputPin.AppendText("MP_Imon")
                            End If
                    End Select
            End Select
        Catch ex As Exception
            ' The exception's own message becomes the mark, unlike the fixed text used by the pad
            ' branches. A missing dictionary key and an out-of-range row therefore show different
            ' texts.
            SetError(controlItem, ex.Message)
        End Try
        ' This runs at the end of every call, including each recursive one and after a caught
        ' exception.
        btnWrite.Text = "Write to device"
    End Sub

End Class
