' Reads the selected device's register values and writes them into the form's controls, walking
' the control tree recursively from whatever control it is given. TabControl pages, GroupBoxes and
' Panels pass their enabled children back into the same routine. Each leaf control is then handled
' by its exact type and Name, either through the register found for it in ControlDictionary or
' through named registers read directly. Pad-function combo boxes rebuild their item lists from
' the board's customer value, the device part number and mode registers, and map raw codes to list
' indexes. They also switch their Polarity and Drive companions and grpLPMOutputSelection on or
' off, and that decides whether those controls are visited later in the same pass. A value that
' fits no list blanks the control and is flagged with SetError.
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.DataVisualization.Charting
Imports TahoeGUI.SequoiaRegisterModule
Imports TahoeGUI.SequoiaPMBusModule
Imports TahoeGUI.UsbCommandModule
Imports TahoeGUI.UtilityModule
Imports TahoeGUI.SviModule
Imports TahoeGUI.GlobalVariables
Partial Public Class SequoiaMultiFunction
    Inherits System.Windows.Forms.Form

#Region "Custom Functions"
    ''' <summary>
    ''' Called once per control. A container forwards the call to its enabled children, so calling
    ''' it on the form or a top-level container refreshes a whole subtree. Every register read goes
    ''' through GetRegisterValue with the form-level SelectedGroupIndex and SelectedDeviceIndex, so
    ''' one pass shows a single device. A control with neither a named case below nor a
    ''' ControlDictionary entry is left exactly as it was.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        '//this subroutine cycles through all controls on a form and
        '//sets the apporpriate data into the controls.
        Dim SelectedRegister As RegisterClass
        ' Read at the top of every call, for every control including labels and containers, and
        ' before the Try below, so a failure here is not caught by this call. In a nested call it
        ' goes to the parent call's handler instead, which marks the parent control and ends the
        ' parent's loop over its children. The value matters only when it equals 1 together with
        ' the second customer value, where it picks the longer lists for the BVR_EN, Fault2 and
        ' Fault1 function combos.
        Dim dvidRiseFall As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.BRIVERIA_MODE)
        ' Each nested call has its own Try. An exception therefore stops only the current
        ' control's call, and the caller's loop goes on with the next sibling. The exception's message
        ' is marked on that control, and controls already filled keep their new values.
        Try
            'This series of "If" statements addresses all container-type controls on a form

            Select Case controlItem.[GetType]()

                ' The match is on the exact runtime type, so derived classes never land in these
                ' cases. A TabPage derives from Panel but reports its own type, which is why tab
                ' pages are reached only through the TabControl case; other Panel-derived
                ' containers are not descended into at all.
                Case GetType(System.Windows.Forms.TabControl)
                    ' Every page is walked, not only the visible one, so controls on hidden tabs
                    ' are refreshed too; only each child's Enabled flag decides whether it is
                    ' visited.
                    For Each tabPage As TabPage In DirectCast(controlItem, TabControl).TabPages

                        '//this loop checks all controls within the tab page and calls itself recursively 
                        '//to check for additional controls (like textboxes within a tab page within a tab control)
                        For Each controlItem2 As Control In tabPage.Controls

                            ' Disabled children are skipped along with everything inside them, so
                            ' they keep whatever they showed before. The function combos below
                            ' enable or disable their Polarity and Drive siblings, so whether a
                            ' sibling is refreshed in this pass depends on whether its function
                            ' combo comes earlier in the Controls collection.
                            If controlItem2.Enabled Then RefreshForm(controlItem2) 'recursion to handle additional containers

                        Next 'controlItem2

                    Next 'tabPage

                ' Same pattern as the tab pages: a GroupBox child whose Enabled flag was cleared
                ' earlier in this pass is not visited at all.
                Case GetType(System.Windows.Forms.GroupBox)

                    '//this loop checks all controls within the group box and calls itself recursively 
                    '//to check for additional controls (like textboxes within a group box within a tab page within a tab control) 
                    For Each controlItem2 As Control In DirectCast(controlItem, GroupBox).Controls

                        If controlItem2.Enabled Then RefreshForm(controlItem2) 'recursion to handle additional containers
                    Next 'controlItem2

                ' Only controls whose runtime type is exactly Panel arrive here. After any
                ' container case, execution still continues to the leaf checks below, but none of
                ' them matches a container type, so nothing more happens for it.
                Case GetType(System.Windows.Forms.Panel)

                    '//this loop checks all controls within the panel and calls itself recursively 
                    '//to check for additional controls (like textboxes within a panel within a tab page within a tab control)            
                    For Each controlItem2 As Control In DirectCast(controlItem, Panel).Controls

                        If controlItem2.Enabled Then
                            RefreshForm(controlItem2) 'recursion to handle additional containers
                        End If

                    Next 'controlItem 2


            End Select

            'Then chekc specific controls
            If (controlItem.GetType() IsNot GetType(System.Windows.Forms.Label)) Then

                '//this series of "If" statements addresses all controls that have register assignments, and are not containers.
                If (controlItem.GetType Is GetType(System.Windows.Forms.CheckBox)) Then

                    ' All three registers are read for every CheckBox, even one that ends up in
                    ' the dictionary branch, so a failed read of any of them ends this checkbox's
                    ' refresh in the outer Catch.
                    Dim PS4_OUT_LOOP_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PS4_OUT_LOOP_EN)
                    Dim FAULT1_MASK_LP As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT1_MASK_LP)
                    Dim FAULT2_MASK_LP As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT2_MASK_LP)

                    ' Names are compared as strings against each designer field's Name. The first
                    ' matching Case wins, and a checkbox that matches none goes to the dictionary
                    ' lookup in Case Else.
                    Select Case controlItem.Name
                        Case chkLPMLoopA.Name
                            ' Mod 2 = 1 tests the lowest bit. Example: PS4_OUT_LOOP_EN = 3 checks
                            ' both loop boxes, 1 checks only A, and 2 checks only B.
                            If PS4_OUT_LOOP_EN Mod 2 = 1 Then
                                chkLPMLoopA.Checked = True
                            Else
                                chkLPMLoopA.Checked = False
                            End If
                        Case chkLPMLoopB.Name
                            ' Integer division by 2 equals 1 only for 2 and 3, so for values 0 to
                            ' 3 this reads the second bit. A value of 4 or more leaves B unchecked
                            ' even when its second bit is set; for example, 6 \ 2 = 3.
                            If PS4_OUT_LOOP_EN \ 2 = 1 Then
                                chkLPMLoopB.Checked = True
                            Else
                                chkLPMLoopB.Checked = False
                            End If
                        Case chkFault1LoopASelected.Name
                            ' The FAULT1 and FAULT2 mask registers use the same two tests: Mod 2
                            ' for the loop-A box and \ 2 = 1 for the loop-B box.
                            If FAULT1_MASK_LP Mod 2 = 1 Then
                                chkFault1LoopASelected.Checked = True
                            Else
                                chkFault1LoopASelected.Checked = False
                            End If
                        Case chkFault1LoopBSelected.Name
                            If FAULT1_MASK_LP \ 2 = 1 Then
                                chkFault1LoopBSelected.Checked = True
                            Else
                                chkFault1LoopBSelected.Checked = False
                            End If
                        Case chkFault2LoopASelected.Name
                            If FAULT2_MASK_LP Mod 2 = 1 Then
                                chkFault2LoopASelected.Checked = True
                            Else
                                chkFault2LoopASelected.Checked = False
                            End If
                        Case chkFault2LoopBSelected.Name
                            If FAULT2_MASK_LP \ 2 = 1 Then
                                chkFault2LoopBSelected.Checked = True
                            Else
                                chkFault2LoopBSelected.Checked = False
                            End If
                        Case Else
                            ' Any other checkbox is filled only if ControlDictionary holds its
                            ' Name. Int2Bin yields a string here, as its use in the list-box cases
                            ' shows, and that string is converted implicitly to Boolean for
                            ' Checked; if the conversion fails, the outer Catch marks the box.
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                SelectedRegister = ControlDictionary(controlItem.Name)
                                DirectCast(controlItem, System.Windows.Forms.CheckBox).Checked = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister), -1)
                            End If
                    End Select


                ElseIf (controlItem.GetType() Is GetType(System.Windows.Forms.NumericUpDown)) Then

                    ' NumericUpDown values come only from the dictionary; a control without an
                    ' entry keeps its range and value.
                    If ControlDictionary.ContainsKey(controlItem.Name) Then
                        SelectedRegister = ControlDictionary(controlItem.Name)
                        Dim temp2 As NumericUpDown
                        temp2 = DirectCast(controlItem, System.Windows.Forms.NumericUpDown)

                        ' Range and step are set from the register description before the value,
                        ' so the value written next is judged against this register's limits
                        ' rather than the designer's. Raising Minimum above the current Value
                        ' makes the control move Value up to it, so Value can change before
                        ' SetValue runs.
                        temp2.Minimum = CDec(SelectedRegister.Min)
                        temp2.Maximum = CDec(SelectedRegister.Max)
                        temp2.Increment = CDec(SelectedRegister.Delta)

                        ' Signed registers are first passed through UInt2Int with the register's
                        ' Length, so the raw bits are read as a signed number before scaling.
                        If SelectedRegister.Signed Then
                            SetValue(temp2, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister), SelectedRegister.Length) * SelectedRegister.Delta + SelectedRegister.Offset)

                        Else
                            ' Displayed value = raw × Delta + Offset. Example: raw 40, Delta 0.5
                            ' and Offset 0.2 give 20.2. Because Delta is also the Increment, each
                            ' arrow click moves the display by exactly one raw step.
                            SetValue(temp2, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister) * SelectedRegister.Delta + SelectedRegister.Offset)

                        End If

                    End If


                ElseIf (controlItem.GetType Is GetType(System.Windows.Forms.ComboBox)) Then

                    ' Used by the dictionary-based combo cases; the pad-select cases reach their
                    ' combo boxes through the designer fields instead.
                    Dim temp As ComboBox

                    ' Most named cases rebuild Items and then map a raw pad-select code to a list
                    ' index. The codes are not contiguous, so each list has its own table. A code
                    ' outside that table clears the selection, disables Polarity and Drive, and
                    ' marks the parent container with SetError.
                    Select Case controlItem.Name
                        ' This combo is not cleared or refilled here, so it relies on items
                        ' already present; indexes 0 to 4 are used. Codes 0 to 3 map to themselves
                        ' and 5 maps to 4, so code 4 and anything above 5 count as invalid.
                        Case cboBvrReadyFunction.Name

                            ' The dictionary entry only gates this case: without an entry the
                            ' combo is untouched, and with one the shown value still comes from
                            ' GP0_PAD_SEL read directly, not from the dictionary register.
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                SelectedRegister = ControlDictionary(controlItem.Name)
                                temp = DirectCast(controlItem, ComboBox)

                                Select Case GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.GP0_PAD_SEL)
                                    ' Code 0 disables Polarity and Drive; every other valid code
                                    ' in this table enables both.
                                    Case 0
                                        temp.SelectedIndex = 0
                                        cboBvrReadyPolarity.Enabled = False
                                        cboBvrReadyDrive.Enabled = False
                                    Case 1
                                        temp.SelectedIndex = 1
                                        cboBvrReadyPolarity.Enabled = True
                                        cboBvrReadyDrive.Enabled = True

                                    Case 2
                                        temp.SelectedIndex = 2
                                        cboBvrReadyPolarity.Enabled = True
                                        cboBvrReadyDrive.Enabled = True

                                    Case 3
                                        temp.SelectedIndex = 3
                                        cboBvrReadyPolarity.Enabled = True
                                        cboBvrReadyDrive.Enabled = True
                                    Case 5
                                        temp.SelectedIndex = 4
                                        cboBvrReadyPolarity.Enabled = True
                                        cboBvrReadyDrive.Enabled = True
                                    ' Setting SelectedIndex to -1 and Text to empty leaves the box
                                    ' blank instead of showing a stale item; the error mark goes
                                    ' on the parent container.
                                    Case Else
                                        temp.SelectedIndex = -1
                                        cboBvrReadyPolarity.Enabled = False
                                        cboBvrReadyDrive.Enabled = False
                                        cboBvrReadyFunction.Text = ""
                                        SetError(controlItem.Parent, "Select a valid item")
                                End Select
                            End If


                        Case cboBvrEnFunction.Name
                            ' Items are rebuilt on every refresh because the list depends on the
                            ' customer value and on dvidRiseFall. Clear also drops the selection,
                            ' so the Select Case below must set it on every path.
                            cboBvrEnFunction.Items.Clear()
                            ' The same raw code can stand for a different item in each of the
                            ' three lists below, so the code is read once and interpreted per
                            ' list.
                            Dim GP1_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.GP1_PAD_SEL)

                            ' First customer: codes 0 to 4 map to themselves and 6 maps to 5,
                            ' giving six items with the Loop-A DVID entry at index 4.
                            If GlobalVariables.Board.Customer = "NORRANO" Then
                                cboBvrEnFunction.Items.Add("Unused")
                                cboBvrEnFunction.Items.Add("BVR_EN")
                                cboBvrEnFunction.Items.Add("Fault1")
                                cboBvrEnFunction.Items.Add("BVR_RDY")
                                cboBvrEnFunction.Items.Add("Loop-A DVID Rise/Fall")
                                cboBvrEnFunction.Items.Add("PICAL")
                                Select Case GP1_PAD_SEL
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
                                    Case 4
                                        cboBvrEnFunction.SelectedIndex = 4
                                        cboBvrEnPolarity.Enabled = True
                                        cboBvrEnDrive.Enabled = True
                                    Case 6
                                        cboBvrEnFunction.SelectedIndex = 5
                                        cboBvrEnPolarity.Enabled = True
                                        cboBvrEnDrive.Enabled = True
                                    Case Else
                                        cboBvrEnFunction.SelectedIndex = -1
                                        cboBvrEnPolarity.Enabled = False
                                        cboBvrEnDrive.Enabled = False
                                        cboBvrEnFunction.Text = ""
                                        SetError(controlItem.Parent, "Select a valid item")
                                End Select
                            ElseIf GlobalVariables.Board.Customer = "BRIVERIA" And dvidRiseFall = 1 Then
                                cboBvrEnFunction.Items.Add("Unused")
                                cboBvrEnFunction.Items.Add("BVR_EN")
                                cboBvrEnFunction.Items.Add("Fault1")
                                cboBvrEnFunction.Items.Add("BVR_RDY")
                                cboBvrEnFunction.Items.Add("PICAL")
                                cboBvrEnFunction.Items.Add("Doubler_EN")
                                Select Case GP1_PAD_SEL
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
                                    Case 7
                                        cboBvrEnFunction.SelectedIndex = 5
                                        cboBvrEnPolarity.Enabled = True
                                        cboBvrEnDrive.Enabled = True
                                    Case Else
                                        cboBvrEnFunction.SelectedIndex = -1
                                        cboBvrEnPolarity.Enabled = False
                                        cboBvrEnDrive.Enabled = False
                                        cboBvrEnFunction.Text = ""
                                        SetError(controlItem.Parent, "Select a valid item")
                                End Select
                            Else
                                cboBvrEnFunction.Items.Add("Unused")
                                cboBvrEnFunction.Items.Add("BVR_EN")
                                cboBvrEnFunction.Items.Add("Fault1")
                                cboBvrEnFunction.Items.Add("BVR_RDY")
                                cboBvrEnFunction.Items.Add("PICAL")
                                Select Case GP1_PAD_SEL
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
                                        SetError(controlItem.Parent, "Select a valid item")
                                End Select
                            End If


                        ' Two lists. Both map codes 0 to 3 directly and 5 to index 4, so code 4 is
                        ' invalid in either. The longer one, used only for the second customer
                        ' with dvidRiseFall = 1, adds a sixth item for code 6.
                        Case cboFault2Function.Name
                            cboFault2Function.Items.Clear()
                            Dim faut2_pad_sel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT2_PAD_SEL)

                            If (GlobalVariables.Board.Customer = "BRIVERIA" And dvidRiseFall = 1) Then


                                cboFault2Function.Items.Add("Unused")
                                cboFault2Function.Items.Add("BVR_EN")
                                cboFault2Function.Items.Add("LPM#")
                                cboFault2Function.Items.Add("Fault2")
                                cboFault2Function.Items.Add("BVR_RDY")
                                cboFault2Function.Items.Add("GAMER_EN")
                                Select Case faut2_pad_sel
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
                                    Case 6
                                        cboFault2Function.SelectedIndex = 5
                                        cboFault2Polarity.Enabled = True
                                        cboFault2Drive.Enabled = True
                                    Case Else
                                        cboFault2Function.SelectedIndex = -1
                                        cboFault2Polarity.Enabled = False
                                        cboFault2Drive.Enabled = False
                                        cboFault2Function.Text = ""
                                        SetError(controlItem.Parent, "Select a valid item")
                                End Select


                            Else

                                cboFault2Function.Items.Add("Unused")
                                cboFault2Function.Items.Add("BVR_EN")
                                cboFault2Function.Items.Add("LPM#")
                                cboFault2Function.Items.Add("Fault2")
                                cboFault2Function.Items.Add("BVR_RDY")
                                ' Without the extra item, code 6 falls to Case Else here and
                                ' blanks the box.
                                Select Case faut2_pad_sel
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
                                    Case Else
                                        cboFault2Function.SelectedIndex = -1
                                        cboFault2Polarity.Enabled = False
                                        cboFault2Drive.Enabled = False
                                        cboFault2Function.Text = ""
                                        SetError(controlItem.Parent, "Select a valid item")
                                End Select
                            End If

                        ' Both registers are read before Items is cleared, so if either read
                        ' fails, this combo keeps its previous list and selection and the outer
                        ' Catch marks it.
                        Case cboFault1Function.Name

                            Dim FAULT1_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT1_PAD_SEL)
                            Dim PMB_TORRITIX_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PMB_TORRITIX_EN)
                            cboFault1Function.Items.Clear()

                            ' The five part numbers tested here get lists without PICAL; every
                            ' other part gets the lists in the Else branch, which add PICAL for
                            ' code 6. Within each branch the tests run in the same order: first
                            ' customer, then second customer with dvidRiseFall = 1, then
                            ' PMB_TORRITIX_EN = 1, then the plain list.
                            If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE14283A" Or Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE14243A" Or Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE18287A" Or Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12283B" Or Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12283C" Then
                                If GlobalVariables.Board.Customer = "NORRANO" Then
                                    cboFault1Function.Items.Add("Unused")
                                    cboFault1Function.Items.Add("BVR_EN")
                                    cboFault1Function.Items.Add("Fault1")
                                    cboFault1Function.Items.Add("BVR_RDY")
                                    cboFault1Function.Items.Add("Loop A DVID Rise/Fall")
                                    ' First customer on these parts: 0 to 3 map directly and 5
                                    ' maps to index 4, so code 6 is invalid here although it is
                                    ' valid in the other part branch.
                                    Select Case FAULT1_PAD_SEL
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
                                        Case 5
                                            cboFault1Function.SelectedIndex = 4
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case Else
                                            cboFault1Function.SelectedIndex = -1
                                            cboFault1Polarity.Enabled = False
                                            cboFault1Drive.Enabled = False
                                            cboFault1Function.Text = ""
                                            SetError(controlItem.Parent, "Select a valid item")
                                    End Select
                                ElseIf GlobalVariables.Board.Customer = "BRIVERIA" And dvidRiseFall = 1 Then
                                    ' This list applies to the second customer only when
                                    ' dvidRiseFall is 1. Otherwise that customer falls through to
                                    ' the PMB_TORRITIX_EN test and then to the plain list.
                                    cboFault1Function.Items.Add("Unused")
                                    cboFault1Function.Items.Add("BVR_EN")
                                    cboFault1Function.Items.Add("Fault1")
                                    cboFault1Function.Items.Add("BVR_RDY")
                                    cboFault1Function.Items.Add("Doubler_EN")
                                    ' Code 7 shows at index 4 here; codes 4, 5, 6 and 8 are
                                    ' invalid in this list.
                                    Select Case FAULT1_PAD_SEL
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
                                        Case 7
                                            cboFault1Function.SelectedIndex = 4
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case Else
                                            cboFault1Function.SelectedIndex = -1
                                            cboFault1Polarity.Enabled = False
                                            cboFault1Drive.Enabled = False
                                            cboFault1Function.Text = ""
                                            SetError(controlItem.Parent, "Select a valid item")
                                    End Select
                                ElseIf (PMB_TORRITIX_EN = 1) Then
                                    ' PMB_TORRITIX_EN is consulted only after both customer tests
                                    ' fail. Code 8 then selects P2CL.
                                    cboFault1Function.Items.Add("Unused")
                                    cboFault1Function.Items.Add("BVR_EN")
                                    cboFault1Function.Items.Add("Fault1")
                                    cboFault1Function.Items.Add("BVR_RDY")
                                    cboFault1Function.Items.Add("P2CL")
                                    ' Codes 4 to 7 are invalid in this list.
                                    Select Case FAULT1_PAD_SEL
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
                                        Case 8
                                            cboFault1Function.SelectedIndex = 4
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case Else
                                            cboFault1Function.SelectedIndex = -1
                                            cboFault1Polarity.Enabled = False
                                            cboFault1Drive.Enabled = False
                                            cboFault1Function.Text = ""
                                            SetError(controlItem.Parent, "Select a valid item")
                                    End Select
                                Else
                                    cboFault1Function.Items.Add("Unused")
                                    cboFault1Function.Items.Add("BVR_EN")
                                    cboFault1Function.Items.Add("Fault1")
                                    cboFault1Function.Items.Add("BVR_RDY")
                                    ' Plain list: only codes 0 to 3 are valid, so any higher code
                                    ' blanks the box and marks the parent.
                                    Select Case FAULT1_PAD_SEL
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
                                            SetError(controlItem.Parent, "Select a valid item")
                                    End Select
                                End If
                            Else
                                ' Parts outside the five listed. The first customer maps 5 to
                                ' index 4 and 6 to index 5.
                                If GlobalVariables.Board.Customer = "NORRANO" Then
                                    cboFault1Function.Items.Add("Unused")
                                    cboFault1Function.Items.Add("BVR_EN")
                                    cboFault1Function.Items.Add("Fault1")
                                    cboFault1Function.Items.Add("BVR_RDY")
                                    cboFault1Function.Items.Add("Loop A DVID Rise/Fall")
                                    cboFault1Function.Items.Add("PICAL")
                                    Select Case FAULT1_PAD_SEL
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
                                        Case 5
                                            cboFault1Function.SelectedIndex = 4
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 6
                                            cboFault1Function.SelectedIndex = 5
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case Else
                                            cboFault1Function.SelectedIndex = -1
                                            cboFault1Polarity.Enabled = False
                                            cboFault1Drive.Enabled = False
                                            cboFault1Function.Text = ""
                                            SetError(controlItem.Parent, "Select a valid item")
                                    End Select
                                ElseIf GlobalVariables.Board.Customer = "BRIVERIA" And dvidRiseFall = 1 Then
                                    cboFault1Function.Items.Add("Unused")
                                    cboFault1Function.Items.Add("BVR_EN")
                                    cboFault1Function.Items.Add("Fault1")
                                    cboFault1Function.Items.Add("BVR_RDY")
                                    cboFault1Function.Items.Add("PICAL")
                                    cboFault1Function.Items.Add("Doubler_EN")
                                    Select Case FAULT1_PAD_SEL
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
                                        Case 6
                                            cboFault1Function.SelectedIndex = 4
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 7
                                            cboFault1Function.SelectedIndex = 5
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case Else
                                            cboFault1Function.SelectedIndex = -1
                                            cboFault1Polarity.Enabled = False
                                            cboFault1Drive.Enabled = False
                                            cboFault1Function.Text = ""
                                            SetError(controlItem.Parent, "Select a valid item")
                                    End Select
                                ElseIf (PMB_TORRITIX_EN = 1) Then
                                    cboFault1Function.Items.Add("Unused")
                                    cboFault1Function.Items.Add("BVR_EN")
                                    cboFault1Function.Items.Add("Fault1")
                                    cboFault1Function.Items.Add("BVR_RDY")
                                    cboFault1Function.Items.Add("PICAL")
                                    cboFault1Function.Items.Add("P2CL")
                                    Select Case FAULT1_PAD_SEL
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
                                        Case 6
                                            cboFault1Function.SelectedIndex = 4
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 8
                                            cboFault1Function.SelectedIndex = 5
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case Else
                                            cboFault1Function.SelectedIndex = -1
                                            cboFault1Polarity.Enabled = False
                                            cboFault1Drive.Enabled = False
                                            cboFault1Function.Text = ""
                                            SetError(controlItem.Parent, "Select a valid item")
                                    End Select
                                Else
                                    ' Default for these parts: 0 to 3 map directly, and 6 maps to
                                    ' index 4.
                                    cboFault1Function.Items.Add("Unused")
                                    cboFault1Function.Items.Add("BVR_EN")
                                    cboFault1Function.Items.Add("Fault1")
                                    cboFault1Function.Items.Add("BVR_RDY")
                                    cboFault1Function.Items.Add("PICAL")
                                    Select Case FAULT1_PAD_SEL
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
                                        Case 6
                                            cboFault1Function.SelectedIndex = 4
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case Else
                                            cboFault1Function.SelectedIndex = -1
                                            cboFault1Polarity.Enabled = False
                                            cboFault1Drive.Enabled = False
                                            cboFault1Function.Text = ""
                                            SetError(controlItem.Parent, "Select a valid item")
                                    End Select
                                End If
                            End If

                        ' Four registers are read before Clear, as in the Fault1 case. The
                        ' selection depends on three of them together: every pad code counts only
                        ' with MDAC_EN = 0 and MDAC_IMON_SEL = 0, while the last item, Loop A
                        ' Iout, needs IMON_PAD_SEL = 0 with both MDAC registers at 1.
                        Case cboIMONFunction.Name

                            Dim IMON_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL)
                            Dim MDAC_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN)
                            Dim MDAC_IMON_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL)
                            Dim PMB_TORRITIX_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PMB_TORRITIX_EN)
                            cboIMONFunction.Items.Clear()
                            ' The first customer gets its list even when PMB_TORRITIX_EN is 1. The
                            ' second list requires both that flag and a matching customer value;
                            ' everything else gets the default list.
                            If GlobalVariables.Board.Customer = "NORRANO" Then
                                ' First customer, eleven items: codes 0, 1, 2, 3, 5, 6, 8, 9, 12
                                ' and 13 map in order to indexes 0 to 9, and the MDAC combination
                                ' maps to 10.
                                cboIMONFunction.Items.Add("Disabled")
                                cboIMONFunction.Items.Add("Fault1")
                                cboIMONFunction.Items.Add("Fault2")
                                cboIMONFunction.Items.Add("Loop A DVID Rise/Fall")
                                cboIMONFunction.Items.Add("Loop A OC Warning")
                                cboIMONFunction.Items.Add("PICAL")
                                cboIMONFunction.Items.Add("BVR_EN")
                                cboIMONFunction.Items.Add("Loop A Fast OC Warning (PCC)")
                                cboIMONFunction.Items.Add("Loop B Fast OC Warning (PCC)")
                                cboIMONFunction.Items.Add("Loop A or Loop B Fast OC Warning (PCC)")
                                cboIMONFunction.Items.Add("Loop A Iout")
                                ' Example: IMON_PAD_SEL = 0, MDAC_EN = 1 and MDAC_IMON_SEL = 0
                                ' match no branch and blank the box; so does any nonzero pad code
                                ' while MDAC_EN is 1.
                                If ((IMON_PAD_SEL = 0) And (MDAC_EN = 0) And (MDAC_IMON_SEL = 0)) Then
                                    cboIMONFunction.SelectedIndex = 0
                                    cboIMONPolarity.Enabled = False
                                    cboIMONDrive.Enabled = False
                                ElseIf ((IMON_PAD_SEL = 1) And (MDAC_EN = 0) And (MDAC_IMON_SEL = 0)) Then
                                    cboIMONFunction.SelectedIndex = 1
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf ((IMON_PAD_SEL = 2) And (MDAC_EN = 0) And (MDAC_IMON_SEL = 0)) Then
                                    cboIMONFunction.SelectedIndex = 2
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf ((IMON_PAD_SEL = 3) And (MDAC_EN = 0) And (MDAC_IMON_SEL = 0)) Then
                                    cboIMONFunction.SelectedIndex = 3
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf ((IMON_PAD_SEL = 5) And (MDAC_EN = 0) And (MDAC_IMON_SEL = 0)) Then
                                    cboIMONFunction.SelectedIndex = 4
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf ((IMON_PAD_SEL = 6) And (MDAC_EN = 0) And (MDAC_IMON_SEL = 0)) Then
                                    cboIMONFunction.SelectedIndex = 5
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf ((IMON_PAD_SEL = 8) And (MDAC_EN = 0) And (MDAC_IMON_SEL = 0)) Then
                                    cboIMONFunction.SelectedIndex = 6
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf ((IMON_PAD_SEL = 9) And (MDAC_EN = 0) And (MDAC_IMON_SEL = 0)) Then
                                    cboIMONFunction.SelectedIndex = 7
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf ((IMON_PAD_SEL = 12) And (MDAC_EN = 0) And (MDAC_IMON_SEL = 0)) Then
                                    cboIMONFunction.SelectedIndex = 8
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf ((IMON_PAD_SEL = 13) And (MDAC_EN = 0) And (MDAC_IMON_SEL = 0)) Then
                                    cboIMONFunction.SelectedIndex = 9
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf ((IMON_PAD_SEL = 0) And (MDAC_EN = 1) And (MDAC_IMON_SEL = 1)) Then
                                    cboIMONFunction.SelectedIndex = 10
                                    cboIMONPolarity.Enabled = False
                                    cboIMONDrive.Enabled = False
                                Else
                                    cboIMONFunction.SelectedIndex = -1
                                    cboIMONPolarity.Enabled = False
                                    cboIMONDrive.Enabled = False
                                    cboIMONFunction.Text = ""
                                    SetError(controlItem.Parent, "Select a valid item")
                                End If
                            ElseIf PMB_TORRITIX_EN = 1 And GlobalVariables.Board.Customer = "Torritix" Then
                                cboIMONFunction.Items.Add("Disabled")
                                cboIMONFunction.Items.Add("Fault1")
                                cboIMONFunction.Items.Add("Fault2")
                                cboIMONFunction.Items.Add("P2CL Indicator")
                                cboIMONFunction.Items.Add("Loop A OC Warning")
                                cboIMONFunction.Items.Add("PICAL")
                                cboIMONFunction.Items.Add("BVR_EN")
                                cboIMONFunction.Items.Add("Loop A Fast OCP (PCC)")
                                cboIMONFunction.Items.Add("Loop A Iout Event Counter")
                                cboIMONFunction.Items.Add("Loop B Fast OCP (PCC)")
                                cboIMONFunction.Items.Add("Loop A or B Fast OCP (PCC)")
                                cboIMONFunction.Items.Add("Loop A Iout")
                                If ((IMON_PAD_SEL = 0) And (MDAC_EN = 0) And (MDAC_IMON_SEL = 0)) Then
                                    cboIMONFunction.SelectedIndex = 0
                                    cboIMONPolarity.Enabled = False
                                    cboIMONDrive.Enabled = False
                                ElseIf ((IMON_PAD_SEL = 1) And (MDAC_EN = 0) And (MDAC_IMON_SEL = 0)) Then
                                    cboIMONFunction.SelectedIndex = 1
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf ((IMON_PAD_SEL = 2) And (MDAC_EN = 0) And (MDAC_IMON_SEL = 0)) Then
                                    cboIMONFunction.SelectedIndex = 2
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf ((IMON_PAD_SEL = 4) And (MDAC_EN = 0) And (MDAC_IMON_SEL = 0)) Then
                                    cboIMONFunction.SelectedIndex = 3
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf ((IMON_PAD_SEL = 5) And (MDAC_EN = 0) And (MDAC_IMON_SEL = 0)) Then
                                    cboIMONFunction.SelectedIndex = 4
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf ((IMON_PAD_SEL = 6) And (MDAC_EN = 0) And (MDAC_IMON_SEL = 0)) Then
                                    cboIMONFunction.SelectedIndex = 5
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf ((IMON_PAD_SEL = 8) And (MDAC_EN = 0) And (MDAC_IMON_SEL = 0)) Then
                                    cboIMONFunction.SelectedIndex = 6
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf ((IMON_PAD_SEL = 9) And (MDAC_EN = 0) And (MDAC_IMON_SEL = 0)) Then
                                    cboIMONFunction.SelectedIndex = 7
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf ((IMON_PAD_SEL = 11) And (MDAC_EN = 0) And (MDAC_IMON_SEL = 0)) Then
                                    cboIMONFunction.SelectedIndex = 8
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf ((IMON_PAD_SEL = 12) And (MDAC_EN = 0) And (MDAC_IMON_SEL = 0)) Then
                                    cboIMONFunction.SelectedIndex = 9
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf ((IMON_PAD_SEL = 13) And (MDAC_EN = 0) And (MDAC_IMON_SEL = 0)) Then
                                    cboIMONFunction.SelectedIndex = 10
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf ((IMON_PAD_SEL = 0) And (MDAC_EN = 1) And (MDAC_IMON_SEL = 1)) Then
                                    cboIMONFunction.SelectedIndex = 11
                                    cboIMONPolarity.Enabled = False
                                    cboIMONDrive.Enabled = False
                                Else
                                    cboIMONFunction.SelectedIndex = -1
                                    cboIMONPolarity.Enabled = False
                                    cboIMONDrive.Enabled = False
                                    cboIMONFunction.Text = ""
                                    SetError(controlItem.Parent, "Select a valid item")
                                End If
                            Else
                                ' Default list of ten items: codes 0, 1, 2, 5, 6, 8, 9, 12 and 13
                                ' map to indexes 0 to 8, and the MDAC combination maps to 9. Codes
                                ' 3, 4 and 11 are invalid here, although each of them is valid in
                                ' one of the lists above.
                                cboIMONFunction.Items.Add("Disabled")
                                cboIMONFunction.Items.Add("Fault1")
                                cboIMONFunction.Items.Add("Fault2")
                                cboIMONFunction.Items.Add("Loop A OC Warning")
                                cboIMONFunction.Items.Add("PICAL")
                                cboIMONFunction.Items.Add("BVR_EN")
                                cboIMONFunction.Items.Add("Loop A Fast OCP (PCC)")
                                cboIMONFunction.Items.Add("Loop B Fast OCP (PCC)")
                                cboIMONFunction.Items.Add("Loop A or B Fast OCP (PCC)")
                                cboIMONFunction.Items.Add("Loop A Iout")
                                If ((IMON_PAD_SEL = 0) And (MDAC_EN = 0) And (MDAC_IMON_SEL = 0)) Then
                                    cboIMONFunction.SelectedIndex = 0
                                    cboIMONPolarity.Enabled = False
                                    cboIMONDrive.Enabled = False
                                ElseIf ((IMON_PAD_SEL = 1) And (MDAC_EN = 0) And (MDAC_IMON_SEL = 0)) Then
                                    cboIMONFunction.SelectedIndex = 1
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf ((IMON_PAD_SEL = 2) And (MDAC_EN = 0) And (MDAC_IMON_SEL = 0)) Then
                                    cboIMONFunction.SelectedIndex = 2
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf ((IMON_PAD_SEL = 5) And (MDAC_EN = 0) And (MDAC_IMON_SEL = 0)) Then
                                    cboIMONFunction.SelectedIndex = 3
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf ((IMON_PAD_SEL = 6) And (MDAC_EN = 0) And (MDAC_IMON_SEL = 0)) Then
                                    cboIMONFunction.SelectedIndex = 4
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf ((IMON_PAD_SEL = 8) And (MDAC_EN = 0) And (MDAC_IMON_SEL = 0)) Then
                                    cboIMONFunction.SelectedIndex = 5
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf ((IMON_PAD_SEL = 9) And (MDAC_EN = 0) And (MDAC_IMON_SEL = 0)) Then
                                    cboIMONFunction.SelectedIndex = 6
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf ((IMON_PAD_SEL = 12) And (MDAC_EN = 0) And (MDAC_IMON_SEL = 0)) Then
                                    cboIMONFunction.SelectedIndex = 7
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf ((IMON_PAD_SEL = 13) And (MDAC_EN = 0) And (MDAC_IMON_SEL = 0)) Then
                                    cboIMONFunction.SelectedIndex = 8
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf ((IMON_PAD_SEL = 0) And (MDAC_EN = 1) And (MDAC_IMON_SEL = 1)) Then
                                    cboIMONFunction.SelectedIndex = 9
                                    cboIMONPolarity.Enabled = False
                                    cboIMONDrive.Enabled = False
                                Else
                                    cboIMONFunction.SelectedIndex = -1
                                    cboIMONPolarity.Enabled = False
                                    cboIMONDrive.Enabled = False
                                    cboIMONFunction.Text = ""
                                    SetError(controlItem.Parent, "Select a valid item")
                                End If
                            End If

                        ' One list for every customer and part. Codes 0, 2, 3, 5, 6, 8, 9 and 10
                        ' map to indexes 0 to 7; codes 1, 4, 7 and anything above 10 are invalid.
                        Case cboPinAlertFunction.Name

                            Dim PIN_ALERT_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_ALERT_PAD_SEL)

                            cboPinAlertFunction.Items.Clear()

                            cboPinAlertFunction.Items.Add("Unused")
                            cboPinAlertFunction.Items.Add("LPM#")
                            cboPinAlertFunction.Items.Add("BVR_RDY")
                            cboPinAlertFunction.Items.Add("PIN_ALERT#")
                            cboPinAlertFunction.Items.Add("Loop A Fast OC Warning (PCC)")
                            cboPinAlertFunction.Items.Add("PCRIT#")
                            cboPinAlertFunction.Items.Add("Loop B Fast OC Warning (PCC)")
                            cboPinAlertFunction.Items.Add("Loop A or B Fast OC Warning (PCC)")

                            Select Case PIN_ALERT_PAD_SEL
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
                                ' PIN_ALERT# and PCRIT# keep Polarity and Drive disabled, as
                                ' Unused does.
                                Case 5
                                    cboPinAlertFunction.SelectedIndex = 3
                                    cboPinAlertPolarity.Enabled = False
                                    cboPinAlertDrive.Enabled = False
                                Case 6
                                    cboPinAlertFunction.SelectedIndex = 4
                                    cboPinAlertPolarity.Enabled = True
                                    cboPinAlertDrive.Enabled = True
                                Case 8
                                    cboPinAlertFunction.SelectedIndex = 5
                                    cboPinAlertPolarity.Enabled = False
                                    cboPinAlertDrive.Enabled = False
                                Case 9
                                    cboPinAlertFunction.SelectedIndex = 6
                                    cboPinAlertPolarity.Enabled = True
                                    cboPinAlertDrive.Enabled = True
                                Case 10
                                    cboPinAlertFunction.SelectedIndex = 7
                                    cboPinAlertPolarity.Enabled = True
                                    cboPinAlertDrive.Enabled = True
                                Case Else
                                    cboPinAlertFunction.SelectedIndex = -1
                                    cboPinAlertPolarity.Enabled = False
                                    cboPinAlertDrive.Enabled = False
                                    cboPinAlertFunction.Text = ""
                                    SetError(controlItem.Parent, "Select a valid item")
                            End Select
                            ' After the mapping, grpLPMOutputSelection is enabled only when the
                            ' shown item's text is LPM#, which in this list means code 2. The test
                            ' compares item text, not the index, so it follows the list built
                            ' above.
                            If cboPinAlertFunction.SelectedIndex >= 0 Then
                                If cboPinAlertFunction.SelectedItem.ToString = "LPM#" Then
                                    grpLPMOutputSelection.Enabled = True
                                Else
                                    grpLPMOutputSelection.Enabled = False
                                End If
                            Else
                                SetError(cboPinAlertFunction.Parent, "Select a valid item")
                            End If
                        ' Items are not rebuilt here, so the three indexes rely on the list
                        ' already in the combo. Only code 2 enables Polarity and Drive, and codes
                        ' above 2 blank the box.
                        Case cboSmbAlertFunction.Name

                            Select Case GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SMB_ALERT_PAD_SEL)
                                Case 0
                                    cboSmbAlertFunction.SelectedIndex = 0
                                    cboSmbAlertPolarity.Enabled = False
                                    cboSmbAlertDrive.Enabled = False
                                Case 1
                                    cboSmbAlertFunction.SelectedIndex = 1
                                    cboSmbAlertPolarity.Enabled = False
                                    cboSmbAlertDrive.Enabled = False
                                Case 2
                                    cboSmbAlertFunction.SelectedIndex = 2
                                    cboSmbAlertPolarity.Enabled = True
                                    cboSmbAlertDrive.Enabled = True

                                Case Else
                                    cboSmbAlertFunction.SelectedIndex = -1
                                    cboSmbAlertPolarity.Enabled = False
                                    cboSmbAlertDrive.Enabled = False
                                    cboSmbAlertFunction.Text = ""
                                    SetError(controlItem.Parent, "Select a valid item")
                            End Select
                            ' This also sets grpLPMOutputSelection, so whichever of the pin-alert
                            ' and SMB-alert combos is visited later decides whether that group
                            ' stays enabled. The text test here uses this combo's own existing
                            ' items.
                            If cboSmbAlertFunction.SelectedIndex >= 0 Then
                                If cboSmbAlertFunction.SelectedItem.ToString = "LPM#" Then
                                    grpLPMOutputSelection.Enabled = True
                                Else
                                    grpLPMOutputSelection.Enabled = False
                                End If
                            Else
                                SetError(cboSmbAlertFunction.Parent, "Select a valid item")
                            End If

                        ' The raw register value is used directly as the list index. A value
                        ' outside the items makes the SelectedIndex setter throw
                        ' ArgumentOutOfRangeException. The inner Try turns that into a blank box
                        ' with the fixed message, so the outer Catch never sees it.
                        Case cboVrEnSelectionLoopA.Name

                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                SelectedRegister = ControlDictionary(controlItem.Name)
                                temp = DirectCast(controlItem, ComboBox)
                                Try
                                    temp.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
                                Catch ex As Exception
                                    temp.SelectedIndex = -1
                                    temp.Text = ""
                                    SetError(temp.Parent, "Select a valid item")
                                End Try
                            End If


                        ' Seven registers are read before Clear, so if a read fails, the old list
                        ' stays in place. LP1_VR_EN_SEL = 0 selects AVR_EN; 2 means the enable
                        ' comes from another pin, found by looking for a pad select holding code
                        ' 1, or IMON code 8 with MDAC_EN = 0. For GP1, FAULT2, FAULT1 and IMON,
                        ' those are the codes the lists above show as BVR_EN.
                        Case cboVrEnSelectionLoopB.Name


                            Dim VR_EN_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VR_EN_SEL)
                            Dim GP0_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.GP0_PAD_SEL)
                            Dim GP1_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.GP1_PAD_SEL)
                            Dim FAULT2_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT2_PAD_SEL)
                            Dim FAULT1_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT1_PAD_SEL)
                            Dim IMON_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL)
                            Dim MDAC_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN)
                            cboVrEnSelectionLoopB.Items.Clear()

                            ' First part number: six choices. The ElseIf chain fixes the
                            ' precedence as GP0, GP1, FAULT2, FAULT1, then IMON. Example: if
                            ' GP1_PAD_SEL and FAULT1_PAD_SEL are both 1, index 2 (MP_BVREN) is
                            ' shown.
                            If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE14286A" Then

                                cboVrEnSelectionLoopB.Items.Add("AVR_EN")
                                cboVrEnSelectionLoopB.Items.Add("MP_BVRRDY")
                                cboVrEnSelectionLoopB.Items.Add("MP_BVREN")
                                cboVrEnSelectionLoopB.Items.Add("MP_FAULT2")
                                cboVrEnSelectionLoopB.Items.Add("MP_FAULT1")
                                cboVrEnSelectionLoopB.Items.Add("MP_IMON")

                                ' Any LP1_VR_EN_SEL other than 0 or 2, for example 1, blanks the
                                ' box in all three part branches.
                                If VR_EN_SEL = 0 Then
                                    cboVrEnSelectionLoopB.SelectedIndex = 0
                                ElseIf VR_EN_SEL = 2 Then
                                    If GP0_PAD_SEL = 1 Then
                                        cboVrEnSelectionLoopB.SelectedIndex = 1
                                    ElseIf GP1_PAD_SEL = 1 Then
                                        cboVrEnSelectionLoopB.SelectedIndex = 2
                                    ElseIf FAULT2_PAD_SEL = 1 Then
                                        cboVrEnSelectionLoopB.SelectedIndex = 3
                                    ElseIf FAULT1_PAD_SEL = 1 Then
                                        cboVrEnSelectionLoopB.SelectedIndex = 4
                                    ElseIf IMON_PAD_SEL = 8 And MDAC_EN = 0 Then
                                        cboVrEnSelectionLoopB.SelectedIndex = 5
                                    Else
                                        cboVrEnSelectionLoopB.SelectedIndex = -1
                                        cboVrEnSelectionLoopB.Text = ""
                                        SetError(cboVrEnSelectionLoopB.Parent, "Select a valid item")
                                    End If
                                Else
                                    cboVrEnSelectionLoopB.SelectedIndex = -1
                                    cboVrEnSelectionLoopB.Text = ""
                                    SetError(cboVrEnSelectionLoopB.Parent, "Select a valid item")
                                End If
                            ElseIf Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12250B" Or Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12250C" Then
                                cboVrEnSelectionLoopB.Items.Add("AVR_EN")
                                cboVrEnSelectionLoopB.Items.Add("MP_BVRRDY")
                                cboVrEnSelectionLoopB.Items.Add("MP_BVREN")
                                cboVrEnSelectionLoopB.Items.Add("MP_IMON")
                                If VR_EN_SEL = 0 Then
                                    cboVrEnSelectionLoopB.SelectedIndex = 0
                                ElseIf VR_EN_SEL = 2 Then
                                    If GP0_PAD_SEL = 1 Then
                                        cboVrEnSelectionLoopB.SelectedIndex = 1
                                    ElseIf GP1_PAD_SEL = 1 Then
                                        cboVrEnSelectionLoopB.SelectedIndex = 2
                                    ElseIf IMON_PAD_SEL = 8 And MDAC_EN = 0 Then
                                        cboVrEnSelectionLoopB.SelectedIndex = 3
                                    Else
                                        cboVrEnSelectionLoopB.SelectedIndex = -1
                                        cboVrEnSelectionLoopB.Text = ""
                                        SetError(cboVrEnSelectionLoopB.Parent, "Select a valid item")
                                    End If
                                Else
                                    cboVrEnSelectionLoopB.SelectedIndex = -1
                                    cboVrEnSelectionLoopB.Text = ""
                                    SetError(cboVrEnSelectionLoopB.Parent, "Select a valid item")
                                End If
                            Else
                                ' All other parts: index 2 is MP_FAULT1 instead of MP_BVREN and
                                ' GP1 is not checked, so the same index 2 means a different pin
                                ' than in the branch above.
                                cboVrEnSelectionLoopB.Items.Add("AVR_EN")
                                cboVrEnSelectionLoopB.Items.Add("MP_BVRRDY")
                                cboVrEnSelectionLoopB.Items.Add("MP_FAULT1")
                                cboVrEnSelectionLoopB.Items.Add("MP_IMON")

                                If VR_EN_SEL = 0 Then
                                    cboVrEnSelectionLoopB.SelectedIndex = 0
                                ElseIf VR_EN_SEL = 2 Then
                                    If GP0_PAD_SEL = 1 Then
                                        cboVrEnSelectionLoopB.SelectedIndex = 1
                                    ElseIf FAULT1_PAD_SEL = 1 Then
                                        cboVrEnSelectionLoopB.SelectedIndex = 2
                                    ElseIf IMON_PAD_SEL = 8 And MDAC_EN = 0 Then
                                        cboVrEnSelectionLoopB.SelectedIndex = 3
                                    Else
                                        cboVrEnSelectionLoopB.SelectedIndex = -1
                                        cboVrEnSelectionLoopB.Text = ""

                                        SetError(cboVrEnSelectionLoopB, "Select a valid item")
                                    End If
                                Else
                                    cboVrEnSelectionLoopB.SelectedIndex = -1
                                    cboVrEnSelectionLoopB.Text = ""
                                    SetError(cboVrEnSelectionLoopB.Parent, "Select a valid item")
                                End If
                            End If


                        ' Remaining combos use the raw value as the index, with the same inner Try
                        ' as the loop-A case; a combo with no dictionary entry keeps its state.
                        Case Else
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                SelectedRegister = ControlDictionary(controlItem.Name)
                                temp = DirectCast(controlItem, ComboBox)
                                Try
                                    temp.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
                                Catch ex As Exception
                                    temp.SelectedIndex = -1
                                    temp.Text = ""
                                    SetError(temp.Parent, "Select a valid item")
                                End Try

                            End If

                    End Select


                ElseIf (controlItem.GetType Is GetType(System.Windows.Forms.ListBox)) Then
                    Select Case controlItem.Name
                        Case lstFault1SignalMapping.Name

                            Dim FAULT1_MASK_15_0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT1_MASK_15_0)
                            Dim FAULT1_MASK_29_16 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT1_MASK_29_16)
                            ' The three mask registers are joined with the highest part first. The
                            ' loop below reads positions up to 35, so it expects the widths 6, 14
                            ' and 16 to give a 36-character string; a shorter string makes
                            ' Substring throw, and the outer Catch marks the list.
                            Dim bin As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT1_MASK_35_30), 6) & Int2Bin(FAULT1_MASK_29_16, 14) & Int2Bin(FAULT1_MASK_15_0, 16)

                            ' Bit i is the character at 35 - i, that is, i places from the right
                            ' end. Example: i = 0 reads the last character, from FAULT1_MASK_15_0;
                            ' i = 16 reads position 19, the rightmost character from
                            ' FAULT1_MASK_29_16; i = 30 reads position 5, the rightmost from
                            ' FAULT1_MASK_35_30.
                            For i = 0 To 35
                                ' ListboxIndexDict maps a mask bit to a list row, and bits without
                                ' an entry are skipped. Each mapped row is set to true or false
                                ' explicitly, so a row the user changed by hand is overwritten.
                                If ListboxIndexDict.ContainsKey(i) Then

                                    If bin.Substring(35 - i, 1) = "1" Then
                                        lstFault1SignalMapping.SetSelected(ListboxIndexDict(i), True)

                                    Else
                                        lstFault1SignalMapping.SetSelected(ListboxIndexDict(i), False)

                                    End If
                                End If
                            Next


                        ' Same layout and bit order as the Fault1 list, built from the three
                        ' FAULT2 mask registers and the same ListboxIndexDict, so both lists must
                        ' share one row order.
                        Case lstFault2SignalMapping.Name

                            Dim FAULT2_MASK_15_0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT2_MASK_15_0)
                            Dim FAULT2_MASK_29_16 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT2_MASK_29_16)
                            Dim bin As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT2_MASK_35_30), 6) & Int2Bin(FAULT2_MASK_29_16, 14) & Int2Bin(FAULT2_MASK_15_0, 16)

                            For i = 0 To 35
                                If ListboxIndexDict.ContainsKey(i) Then

                                    If bin.Substring(35 - i, 1) = "1" Then
                                        lstFault2SignalMapping.SetSelected(ListboxIndexDict(i), True)

                                    Else
                                        lstFault2SignalMapping.SetSelected(ListboxIndexDict(i), False)

                                    End If
                                End If

                            Next

                    End Select

                ElseIf (controlItem.GetType Is GetType(System.Windows.Forms.TextBox)) Then
                    Select Case controlItem.Name
                        ' Cleared first so repeated refreshes do not pile up lines. The pins
                        ' listed are those whose pad select holds the code the function lists
                        ' above show as Fault1: 2 for GP1 and FAULT1, and 1 for IMON.
                        Case txtFault1OutputPin.Name
                            txtFault1OutputPin.Text = ""
                            Dim GP1_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.GP1_PAD_SEL)
                            Dim FAULT1_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT1_PAD_SEL)
                            Dim IMON_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL)

                            If GP1_PAD_SEL = 2 Then
                                txtFault1OutputPin.AppendText("MP_BVREN" & Chr(13) + Chr(10))
                            End If
                            If FAULT1_PAD_SEL = 2 Then
                                txtFault1OutputPin.AppendText("MP_FAULT1" & Chr(13) + Chr(10))
                            End If
                            If IMON_PAD_SEL = 1 Then
                                ' Earlier lines end with CR LF and this one does not, so the text
                                ' ends with a line break unless IMON is listed.
                                txtFault1OutputPin.AppendText("MP_Imon")
                            End If
                        ' Fault2 pins: code 3 on GP0 and FAULT2, and code 2 on IMON. For FAULT2
                        ' and IMON, these are the codes the function lists above show as Fault2.
                        Case txtFault2OutputPin.Name
                            txtFault2OutputPin.Text = ""
                            Dim GP0_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.GP0_PAD_SEL)
                            Dim FAULT2_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT2_PAD_SEL)
                            Dim IMON_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL)

                            If GP0_PAD_SEL = 3 Then
                                txtFault2OutputPin.AppendText("MP_BVRRDY" & Chr(13) + Chr(10))
                            End If
                            If FAULT2_PAD_SEL = 3 Then
                                txtFault2OutputPin.AppendText("MP_FAULT2" & Chr(13) + Chr(10))
                            End If
                            If IMON_PAD_SEL = 2 Then
                                txtFault2OutputPin.AppendText("MP_Imon")
                            End If
                    End Select

                End If
            End If


        Catch ex As Exception
            ' Catches anything thrown in this call's body, including an exception from a nested
            ' call that escaped that call's own handler, and shows the message on the control this
            ' call was refreshing.
            SetError(controlItem, ex.Message)
        End Try
        ' Outside the Try, so it runs at the end of every call, once per visited control,
        ' including after a caught error.
        btnWrite.Text = "Write to device"

    End Sub


#End Region



End Class
