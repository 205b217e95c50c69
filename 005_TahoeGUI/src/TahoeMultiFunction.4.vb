' Loads register values for the device chosen by SelectedGroupIndex and SelectedDeviceIndex into
' the form's controls. RefreshForm recurses through tab controls and group boxes, descending only
' into enabled children, and updates each leaf control according to its exact runtime type. Plain
' register-backed controls are resolved through ControlDictionary and shown with that register's
' scaling. The pad-function combo boxes, fault mask lists and output-pin text boxes decode raw
' codes by hand, and several rebuild their item lists to suit the board customer. Every call ends
' by resetting the write button's caption.
Partial Public Class TahoeMultiFunction
    Inherits Form

    ''' <summary>
    ''' Refreshes one control and, for a container, everything enabled beneath it, so a caller can
    ''' pass a top-level control such as a TabControl. The argument is never reassigned, so ByRef
    ''' has no effect on the caller's variable. Types not listed in the Select Case, such as labels
    ''' or buttons, are left unchanged. The type comparison matches the exact class only, so a
    ''' subclass of ComboBox or CheckBox would fall through untouched.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim registerItem As RegisterClass
        Dim presentComboBox As ComboBox
        ' Read once on every call, even for controls that never use it. Only the BVREN and FAULT1
        ' function boxes test it: a value of 1 with the matching customer string selects their
        ' six-item list.
        Dim briveriaMode As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.BRIVERIA_MODE)

        Select Case controlItem.[GetType]()
            Case GetType(TabControl)
                Dim tabController As TabControl = DirectCast(controlItem, TabControl)

                ' Every page is visited, not just the selected one, so hidden tabs are refreshed
                ' too. A disabled control is skipped along with all of its children.
                For Each tabPageItem As TabPage In tabController.TabPages
                    For Each controlLoopItem As Control In tabPageItem.Controls
                        If controlLoopItem.Enabled Then
                            ' The recursive call handles containers nested to any depth, such as a
                            ' group box on a tab page.
                            RefreshForm(controlLoopItem)
                        End If
                    Next
                Next
            Case GetType(GroupBox)
                Dim groupBoxItem As GroupBox = DirectCast(controlItem, GroupBox)

                ' Same rule as for tab pages: a disabled control inside the group box is not
                ' refreshed, and neither is anything nested below it.
                For Each controlLoopItem As Control In groupBoxItem.Controls
                    If controlLoopItem.Enabled Then
                        RefreshForm(controlLoopItem)
                    End If
                Next
            ' The named cases below decode bits 0 and 1 of three shared registers. Any other check
            ' box maps to its own register through ControlDictionary.
            Case GetType(CheckBox)
                ' All three registers are read for every check box, including those handled by
                ' Case Else, because they are fetched before the name is tested.
                Dim phaseDoublerRegisterLoopA As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.PS4_OUT_LOOP_EN)
                Dim lpmRegisterLoopA As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.FAULT1_MASK_LP)
                Dim lpmRegisterLoopB As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.FAULT2_MASK_LP)

                Select Case controlItem.Name
                    ' These checkboxes are set by individual bits in a register.
                    Case chkLPMLoopA.Name
                        ' Bit 0 of the PS4_OUT_LOOP_EN value decides this box. An odd value such
                        ' as 3 checks it, and an even value such as 2 clears it.
                        If phaseDoublerRegisterLoopA Mod 2 = 1 Then
                            chkLPMLoopA.Checked = True
                        Else
                            chkLPMLoopA.Checked = False
                        End If

                    Case chkLPMLoopB.Name
                        ' The integer quotient must equal exactly 1, so the box is checked only
                        ' for raw values 2 and 3. For example, 3 \ 2 = 1 checks it, while 1 \ 2 =
                        ' 0 and 4 \ 2 = 2 both leave it cleared.
                        If phaseDoublerRegisterLoopA \ 2 = 1 Then
                            chkLPMLoopB.Checked = True
                        Else
                            chkLPMLoopB.Checked = False
                        End If

                    Case chkFault1LoopASelected.Name
                        ' Loop A selection for fault 1 comes from bit 0 of FAULT1_MASK_LP, using
                        ' the same odd/even test as above.
                        If lpmRegisterLoopA Mod 2 = 1 Then
                            chkFault1LoopASelected.Checked = True
                        Else
                            chkFault1LoopASelected.Checked = False
                        End If

                    Case chkFault1LoopBSelected.Name
                        ' As with chkLPMLoopB, only FAULT1_MASK_LP values 2 and 3 check this box.
                        If lpmRegisterLoopA \ 2 = 1 Then
                            chkFault1LoopBSelected.Checked = True
                        Else
                            chkFault1LoopBSelected.Checked = False
                        End If

                    Case chkFault2LoopASelected.Name
                        ' Loop A selection for fault 2 is bit 0 of FAULT2_MASK_LP; any odd value
                        ' checks it.
                        If lpmRegisterLoopB Mod 2 = 1 Then
                            chkFault2LoopASelected.Checked = True
                        Else
                            chkFault2LoopASelected.Checked = False
                        End If

                    Case chkFault2LoopBSelected.Name
                        ' Checked only when FAULT2_MASK_LP is 2 or 3, because the quotient of the
                        ' integer division must be exactly 1.
                        If lpmRegisterLoopB \ 2 = 1 Then
                            chkFault2LoopBSelected.Checked = True
                        Else
                            chkFault2LoopBSelected.Checked = False
                        End If


                    Case Else
                        ' Every other check box must have an entry in ControlDictionary keyed by
                        ' its Name. Int2Bin turns the register value into text and CBool converts
                        ' that text, so the box reflects the converted text rather than a bit test
                        ' made here.
                        registerItem = ControlDictionary(controlItem.Name)
                        Dim boolValue As Boolean = CBool(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem), -1))
                        DirectCast(controlItem, CheckBox).Checked = boolValue
                End Select
            Case GetType(NumericUpDown)
                ' The register description supplies the range, the step and the scaling. Any
                ' numeric box refreshed here must therefore be registered in ControlDictionary
                ' under its Name.
                registerItem = ControlDictionary(controlItem.Name)

                Dim numericValue As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                ' Minimum and Maximum are set before the value, so the value is placed against
                ' this register's range rather than the range left by the designer.
                numericValue.Minimum = registerItem.Min
                numericValue.Maximum = registerItem.Max
                numericValue.Increment = registerItem.Delta
                If registerItem.Signed Then
                    ' A signed register first passes its raw value through UInt2Int with the
                    ' register Length, and only then is scaled: shown value = converted * Delta +
                    ' Offset.
                    SetValue(numericValue, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem), registerItem.Length) * registerItem.Delta + registerItem.Offset)
                Else
                    ' Example: a raw value of 10 with Delta 0.5 and Offset 1 is shown as 10 * 0.5
                    ' + 1 = 6.
                    SetValue(numericValue, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem) * registerItem.Delta + registerItem.Offset)
                End If
            ' Combo boxes fall into two groups. Pad-function boxes have sparse raw codes, which
            ' are translated to item indices case by case. Ordinary boxes use the register value
            ' directly as the item index.
            Case GetType(ComboBox)
                Select Case controlItem.Name
                    Case cboBVRREADYFunction.Name
                        registerItem = ControlDictionary(controlItem.Name)

                        ' This box does not clear or rebuild its Items. Its item list must already
                        ' hold at least five entries in the order the indices below assume.
                        presentComboBox = DirectCast(controlItem, ComboBox)
                        Dim bvrReadyItem As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.GP0_PAD_SEL)

                        ' Raw codes 0 to 3 map to the same index, and code 5 maps to index 4
                        ' because code 4 has no entry. Any other code leaves the box empty with an
                        ' error. Code 0 disables both polarity and drive, code 1 enables polarity
                        ' only, and codes 2, 3 and 5 enable both.
                        Select Case bvrReadyItem
                            Case 0
                                presentComboBox.SelectedIndex = 0
                                cboBVRREADYPolarity.Enabled = False
                                cboBVRREADYDrive.Enabled = False
                            Case 1
                                presentComboBox.SelectedIndex = 1
                                cboBVRREADYPolarity.Enabled = True
                                cboBVRREADYDrive.Enabled = False
                            Case 2
                                presentComboBox.SelectedIndex = 2
                                cboBVRREADYPolarity.Enabled = True
                                cboBVRREADYDrive.Enabled = True
                            Case 3
                                presentComboBox.SelectedIndex = 3
                                cboBVRREADYPolarity.Enabled = True
                                cboBVRREADYDrive.Enabled = True
                            Case 5
                                presentComboBox.SelectedIndex = 4
                                cboBVRREADYPolarity.Enabled = True
                                cboBVRREADYDrive.Enabled = True
                            Case Else
                                ' Text is cleared together with SelectedIndex so that no earlier
                                ' entry is left showing beside the error marker.
                                presentComboBox.SelectedIndex = -1
                                cboBVRREADYPolarity.Enabled = False
                                cboBVRREADYDrive.Enabled = False
                                cboBVRREADYFunction.Text = ""
                                SetError(controlItem, "Select a valid item")
                        End Select
                    Case cboBVRENFunction.Name
                        ' Items are rebuilt on every refresh because the set of entries depends on
                        ' the customer string and the mode value. Clearing also drops any
                        ' selection, so every path below sets SelectedIndex again.
                        cboBVRENFunction.Items.Clear() ' fix for LPM vs Loop B_VR_READY field

                        ' Read before the item list is chosen. The same raw code maps to a
                        ' different index depending on which of the three lists is built below.
                        Dim bvrEnItem As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.GP1_PAD_SEL)

                        ' First customer string: six items. Codes 0 to 3 map to indices 0 to 3,
                        ' code 5 to index 4 and code 6 to index 5. Only code 0 disables polarity
                        ' and drive.
                        If GlobalVariables.Board.Customer = "NORRANO" Then
                            cboBVRENFunction.Items.Add("Unused")
                            cboBVRENFunction.Items.Add("Loop B VR_EN")
                            cboBVRENFunction.Items.Add("Fault1")
                            cboBVRENFunction.Items.Add("Loop B VR_READY")
                            cboBVRENFunction.Items.Add("Loop-0 DVID Rise/Fall")
                            cboBVRENFunction.Items.Add("PIP_CAL_ACTIVE")
                            Select Case bvrEnItem
                                Case 0
                                    cboBVRENFunction.SelectedIndex = 0
                                    cboBVRENPolarity.Enabled = False
                                    cboBVRENDrive.Enabled = False
                                Case 1
                                    cboBVRENFunction.SelectedIndex = 1
                                    cboBVRENPolarity.Enabled = True
                                    cboBVRENDrive.Enabled = True
                                Case 2
                                    cboBVRENFunction.SelectedIndex = 2
                                    cboBVRENPolarity.Enabled = True
                                    cboBVRENDrive.Enabled = True
                                Case 3
                                    cboBVRENFunction.SelectedIndex = 3
                                    cboBVRENPolarity.Enabled = True
                                    cboBVRENDrive.Enabled = True
                                Case 5
                                    cboBVRENFunction.SelectedIndex = 4
                                    cboBVRENPolarity.Enabled = True
                                    cboBVRENDrive.Enabled = True
                                Case 6
                                    cboBVRENFunction.SelectedIndex = 5
                                    cboBVRENPolarity.Enabled = True
                                    cboBVRENDrive.Enabled = True
                                Case Else
                                    cboBVRENFunction.SelectedIndex = -1
                                    cboBVRENPolarity.Enabled = False
                                    cboBVRENDrive.Enabled = False
                                    cboBVRENFunction.Text = ""
                                    SetError(controlItem, "Select a valid item")
                            End Select
                            ' Exit Select leaves the Select on the control name, so the lists
                            ' further down are never appended to the one just built.
                            Exit Select
                        End If
                        ' The other customer string gets this six-item list only when the value
                        ' read at the top of the call equals 1. Any other value falls through to
                        ' the default five-item list.
                        If (GlobalVariables.Board.Customer = "BRIVERIA") And (briveriaMode = 1) Then
                            cboBVRENFunction.Items.Add("Unused")
                            cboBVRENFunction.Items.Add("Loop B VR_EN")
                            cboBVRENFunction.Items.Add("Fault1")
                            cboBVRENFunction.Items.Add("Loop B VR_READY")
                            cboBVRENFunction.Items.Add("PIP_CAL_ACTIVE")
                            cboBVRENFunction.Items.Add("Phase Doubler EN")
                            ' Code 5 has no entry in this list; codes 6 and 7 take indices 4 and
                            ' 5, so a raw 5 is flagged as invalid in this mode.
                            Select Case bvrEnItem
                                Case 0
                                    cboBVRENFunction.SelectedIndex = 0
                                    cboBVRENPolarity.Enabled = False
                                    cboBVRENDrive.Enabled = False
                                Case 1
                                    cboBVRENFunction.SelectedIndex = 1
                                    cboBVRENPolarity.Enabled = True
                                    cboBVRENDrive.Enabled = True
                                Case 2
                                    cboBVRENFunction.SelectedIndex = 2
                                    cboBVRENPolarity.Enabled = True
                                    cboBVRENDrive.Enabled = True
                                Case 3
                                    cboBVRENFunction.SelectedIndex = 3
                                    cboBVRENPolarity.Enabled = True
                                    cboBVRENDrive.Enabled = True
                                Case 6
                                    cboBVRENFunction.SelectedIndex = 4
                                    cboBVRENPolarity.Enabled = True
                                    cboBVRENDrive.Enabled = True
                                Case 7
                                    cboBVRENFunction.SelectedIndex = 5
                                    cboBVRENPolarity.Enabled = True
                                    cboBVRENDrive.Enabled = True
                                Case Else
                                    cboBVRENFunction.SelectedIndex = -1
                                    cboBVRENPolarity.Enabled = False
                                    cboBVRENDrive.Enabled = False
                                    cboBVRENFunction.Text = ""
                                    ' Unrecognised codes clear the selection and the text and
                                    ' attach an error to the control.
                                    SetError(controlItem, "Select a valid item")
                            End Select
                            Exit Select
                        End If

                        ' Default list for every remaining board. Code 6 maps to index 4, and
                        ' codes 4, 5 and 7 are rejected.
                        cboBVRENFunction.Items.Add("Unused")
                        cboBVRENFunction.Items.Add("Loop B VR_EN")
                        cboBVRENFunction.Items.Add("Fault1")
                        cboBVRENFunction.Items.Add("Loop B VR_READY")
                        cboBVRENFunction.Items.Add("PIP_CAL_ACTIVE")
                        Select Case bvrEnItem
                            Case 0
                                cboBVRENFunction.SelectedIndex = 0
                                cboBVRENPolarity.Enabled = False
                                cboBVRENDrive.Enabled = False
                            Case 1
                                cboBVRENFunction.SelectedIndex = 1
                                cboBVRENPolarity.Enabled = True
                                cboBVRENDrive.Enabled = True
                            Case 2
                                cboBVRENFunction.SelectedIndex = 2
                                cboBVRENPolarity.Enabled = True
                                cboBVRENDrive.Enabled = True
                            Case 3
                                cboBVRENFunction.SelectedIndex = 3
                                cboBVRENPolarity.Enabled = True
                                cboBVRENDrive.Enabled = True
                            Case 6
                                cboBVRENFunction.SelectedIndex = 4
                                cboBVRENPolarity.Enabled = True
                                cboBVRENDrive.Enabled = True
                            Case Else
                                cboBVRENFunction.SelectedIndex = -1
                                cboBVRENPolarity.Enabled = False
                                cboBVRENDrive.Enabled = False
                                cboBVRENFunction.Text = ""
                                SetError(controlItem, "Select a valid item")
                        End Select
                    ' Follows the same clear-then-fill pattern as the BVREN box, so the item list
                    ' always matches the branch chosen on this refresh.
                    Case cboFAULT2Function.Name
                        cboFAULT2Function.Items.Clear() ' fix for LPM vs Loop B_VR_READY field

                        Dim faultItem2 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.FAULT2_PAD_SEL)

                        ' Unlike the BVREN and FAULT1 boxes, this choice depends only on the
                        ' customer string, not on the mode value read at the top.
                        If GlobalVariables.Board.Customer = "BRIVERIA" Then
                            cboFAULT2Function.Items.Add("Unused")
                            cboFAULT2Function.Items.Add("Loop B VR_EN")
                            cboFAULT2Function.Items.Add("LPM")
                            cboFAULT2Function.Items.Add("Fault2")
                            cboFAULT2Function.Items.Add("Loop B VR_READY")
                            cboFAULT2Function.Items.Add("GAMER_EN")

                            ' Codes 0 to 3 keep their index, code 5 maps to 4 and code 6 maps to 5
                            ' (GAMER_EN). Code 4 and codes above 6 are rejected.
                            Select Case faultItem2
                                Case 0
                                    cboFAULT2Function.SelectedIndex = 0
                                    cboFAULT2Polarity.Enabled = False
                                    cboFAULT2Drive.Enabled = False
                                Case 1
                                    cboFAULT2Function.SelectedIndex = 1
                                    cboFAULT2Polarity.Enabled = True
                                    cboFAULT2Drive.Enabled = True
                                Case 2
                                    cboFAULT2Function.SelectedIndex = 2
                                    cboFAULT2Polarity.Enabled = True
                                    cboFAULT2Drive.Enabled = True
                                Case 3
                                    cboFAULT2Function.SelectedIndex = 3
                                    cboFAULT2Polarity.Enabled = True
                                    cboFAULT2Drive.Enabled = True
                                Case 5
                                    cboFAULT2Function.SelectedIndex = 4
                                    cboFAULT2Polarity.Enabled = True
                                    cboFAULT2Drive.Enabled = True
                                Case 6
                                    cboFAULT2Function.SelectedIndex = 5
                                    cboFAULT2Polarity.Enabled = True
                                    cboFAULT2Drive.Enabled = True
                                Case Else
                                    cboFAULT2Function.SelectedIndex = -1
                                    cboFAULT2Polarity.Enabled = False
                                    cboFAULT2Drive.Enabled = False
                                    cboFAULT2Function.Text = ""
                                    SetError(controlItem, "Select a valid item")
                            End Select
                        Else
                            cboFAULT2Function.Items.Add("Unused")
                            cboFAULT2Function.Items.Add("Loop B VR_EN")
                            cboFAULT2Function.Items.Add("LPM")
                            cboFAULT2Function.Items.Add("Fault2")
                            cboFAULT2Function.Items.Add("Loop B VR_READY")

                            ' The same mapping without the last entry, so code 6 is rejected here.
                            Select Case faultItem2
                                Case 0
                                    cboFAULT2Function.SelectedIndex = 0
                                    cboFAULT2Polarity.Enabled = False
                                    cboFAULT2Drive.Enabled = False
                                Case 1
                                    cboFAULT2Function.SelectedIndex = 1
                                    cboFAULT2Polarity.Enabled = True
                                    cboFAULT2Drive.Enabled = True
                                Case 2
                                    cboFAULT2Function.SelectedIndex = 2
                                    cboFAULT2Polarity.Enabled = True
                                    cboFAULT2Drive.Enabled = True
                                Case 3
                                    cboFAULT2Function.SelectedIndex = 3
                                    cboFAULT2Polarity.Enabled = True
                                    cboFAULT2Drive.Enabled = True
                                Case 5
                                    cboFAULT2Function.SelectedIndex = 4
                                    cboFAULT2Polarity.Enabled = True
                                    cboFAULT2Drive.Enabled = True
                                Case Else
                                    cboFAULT2Function.SelectedIndex = -1
                                    cboFAULT2Polarity.Enabled = False
                                    cboFAULT2Drive.Enabled = False
                                    cboFAULT2Function.Text = ""
                                    SetError(controlItem, "Select a valid item")
                            End Select
                        End If
                    Case cboFAULT1Function.Name
                        cboFAULT1Function.Items.Clear() ' fix for LPM vs Loop B_VR_READY field

                        Dim faultItem1 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.FAULT1_PAD_SEL)

                        ' The same three-way choice as the BVREN box: first the first customer
                        ' string, then the other customer with mode value 1, then the default
                        ' list. Each earlier branch ends with Exit Select.
                        If GlobalVariables.Board.Customer = "NORRANO" Then
                            cboFAULT1Function.Items.Add("Unused")
                            cboFAULT1Function.Items.Add("Loop B VR_EN")
                            cboFAULT1Function.Items.Add("Fault1")
                            cboFAULT1Function.Items.Add("Loop B VR_READY")
                            cboFAULT1Function.Items.Add("Loop A DVID Rise/Fall")
                            cboFAULT1Function.Items.Add("PIP_CAL_ACTIVE")
                            ' In this list, codes 5 and 6 take indices 4 and 5.
                            Select Case faultItem1
                                Case 0
                                    cboFAULT1Function.SelectedIndex = 0
                                    cboFAULT1Polarity.Enabled = False
                                    cboFAULT1Drive.Enabled = False
                                Case 1
                                    cboFAULT1Function.SelectedIndex = 1
                                    cboFAULT1Polarity.Enabled = True
                                    cboFAULT1Drive.Enabled = True
                                Case 2
                                    cboFAULT1Function.SelectedIndex = 2
                                    cboFAULT1Polarity.Enabled = True
                                    cboFAULT1Drive.Enabled = True
                                Case 3
                                    cboFAULT1Function.SelectedIndex = 3
                                    cboFAULT1Polarity.Enabled = True
                                    cboFAULT1Drive.Enabled = True
                                Case 5
                                    cboFAULT1Function.SelectedIndex = 4
                                    cboFAULT1Polarity.Enabled = True
                                    cboFAULT1Drive.Enabled = True
                                Case 6
                                    cboFAULT1Function.SelectedIndex = 5
                                    cboFAULT1Polarity.Enabled = True
                                    cboFAULT1Drive.Enabled = True
                                Case Else
                                    cboFAULT1Function.SelectedIndex = -1
                                    cboFAULT1Polarity.Enabled = False
                                    cboFAULT1Drive.Enabled = False
                                    cboFAULT1Function.Text = ""
                                    SetError(controlItem, "Select a valid item")
                            End Select
                            Exit Select
                        End If
                        If (GlobalVariables.Board.Customer = "BRIVERIA") And (briveriaMode = 1) Then
                            cboFAULT1Function.Items.Add("Unused")
                            cboFAULT1Function.Items.Add("Loop B VR_EN")
                            cboFAULT1Function.Items.Add("Fault1")
                            cboFAULT1Function.Items.Add("Loop B VR_READY")
                            cboFAULT1Function.Items.Add("PIP_CAL_ACTIVE")
                            cboFAULT1Function.Items.Add("Phase Doubler Input")
                            ' Here code 7 selects Phase Doubler Input at index 5, and code 5 is
                            ' rejected.
                            Select Case faultItem1
                                Case 0
                                    cboFAULT1Function.SelectedIndex = 0
                                    cboFAULT1Polarity.Enabled = False
                                    cboFAULT1Drive.Enabled = False
                                Case 1
                                    cboFAULT1Function.SelectedIndex = 1
                                    cboFAULT1Polarity.Enabled = True
                                    cboFAULT1Drive.Enabled = True
                                Case 2
                                    cboFAULT1Function.SelectedIndex = 2
                                    cboFAULT1Polarity.Enabled = True
                                    cboFAULT1Drive.Enabled = True
                                Case 3
                                    cboFAULT1Function.SelectedIndex = 3
                                    cboFAULT1Polarity.Enabled = True
                                    cboFAULT1Drive.Enabled = True
                                Case 6
                                    cboFAULT1Function.SelectedIndex = 4
                                    cboFAULT1Polarity.Enabled = True
                                    cboFAULT1Drive.Enabled = True
                                Case 7
                                    cboFAULT1Function.SelectedIndex = 5
                                    cboFAULT1Polarity.Enabled = True
                                    cboFAULT1Drive.Enabled = True
                                Case Else
                                    cboFAULT1Function.SelectedIndex = -1
                                    cboFAULT1Polarity.Enabled = False
                                    cboFAULT1Drive.Enabled = False
                                    cboFAULT1Function.Text = ""
                                    SetError(controlItem, "Select a valid item")
                            End Select
                            Exit Select
                        End If

                        cboFAULT1Function.Items.Add("Unused")
                        cboFAULT1Function.Items.Add("Loop B VR_EN")
                        cboFAULT1Function.Items.Add("Fault1")
                        cboFAULT1Function.Items.Add("Loop B VR_READY")
                        cboFAULT1Function.Items.Add("PIP_CAL_ACTIVE")
                        ' Default list: code 6 at index 4. Codes 4 and 5, and codes 7 and above,
                        ' are rejected.
                        Select Case faultItem1
                            Case 0
                                cboFAULT1Function.SelectedIndex = 0
                                cboFAULT1Polarity.Enabled = False
                                cboFAULT1Drive.Enabled = False
                            Case 1
                                cboFAULT1Function.SelectedIndex = 1
                                cboFAULT1Polarity.Enabled = True
                                cboFAULT1Drive.Enabled = True
                            Case 2
                                cboFAULT1Function.SelectedIndex = 2
                                cboFAULT1Polarity.Enabled = True
                                cboFAULT1Drive.Enabled = True
                            Case 3
                                cboFAULT1Function.SelectedIndex = 3
                                cboFAULT1Polarity.Enabled = True
                                cboFAULT1Drive.Enabled = True
                            Case 6
                                cboFAULT1Function.SelectedIndex = 4
                                cboFAULT1Polarity.Enabled = True
                                cboFAULT1Drive.Enabled = True
                            Case Else
                                cboFAULT1Function.SelectedIndex = -1
                                cboFAULT1Polarity.Enabled = False
                                cboFAULT1Drive.Enabled = False
                                cboFAULT1Function.Text = ""
                                SetError(controlItem, "Select a valid item")
                        End Select
                    Case cboIMONFunction.Name
                        ' The IMON choice depends on three registers together. For the
                        ' pad-function entries, MDAC_EN and MDAC_IMON_SEL must both be 0. For the
                        ' Loop A Iout entry, both must be 1 and the pad select must be 0.
                        Dim imonItem As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.IMON_PAD_SEL)
                        Dim mdacEnItem As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.MDAC_EN)
                        Dim mdacImonSel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.MDAC_IMON_SEL)

                        ' Rebuilt on every refresh because the length of the list differs between
                        ' customers.
                        cboIMONFunction.Items.Clear()
                        If GlobalVariables.Board.Customer = "NORRANO" Then
                            cboIMONFunction.Items.Add("Disabled")
                            cboIMONFunction.Items.Add("Fault1")
                            cboIMONFunction.Items.Add("Fault2")
                            cboIMONFunction.Items.Add("Loop A DVID Rise/Fall")
                            cboIMONFunction.Items.Add("PIP_CAL_ACTIVE")
                            cboIMONFunction.Items.Add("Vdrive VR_RDY")
                            cboIMONFunction.Items.Add("Loop A Iout")

                            ' Example: IMON_PAD_SEL 6 with both MDAC values 0 selects index 4 in
                            ' this seven-item list but index 3 in the six-item list below, because
                            ' only this list has the Loop A DVID Rise/Fall entry.
                            If (imonItem = 0) And (mdacEnItem = 0) And (mdacImonSel = 0) Then
                                cboIMONFunction.SelectedIndex = 0
                                cboIMONPolarity.Enabled = False
                                cboIMONDrive.Enabled = False
                            ElseIf (imonItem = 1) And (mdacEnItem = 0) And (mdacImonSel = 0) Then
                                cboIMONFunction.SelectedIndex = 1
                                cboIMONPolarity.Enabled = True
                                cboIMONDrive.Enabled = True
                            ElseIf (imonItem = 2) And (mdacEnItem = 0) And (mdacImonSel = 0) Then
                                cboIMONFunction.SelectedIndex = 2
                                cboIMONPolarity.Enabled = True
                                cboIMONDrive.Enabled = True
                            ElseIf (imonItem = 3) And (mdacEnItem = 0) And (mdacImonSel = 0) Then
                                cboIMONFunction.SelectedIndex = 3
                                cboIMONPolarity.Enabled = True
                                cboIMONDrive.Enabled = True
                            ElseIf (imonItem = 6) And (mdacEnItem = 0) And (mdacImonSel = 0) Then
                                cboIMONFunction.SelectedIndex = 4
                                cboIMONPolarity.Enabled = True
                                cboIMONDrive.Enabled = True
                            ElseIf (imonItem = 7) And (mdacEnItem = 0) And (mdacImonSel = 0) Then
                                cboIMONFunction.SelectedIndex = 5
                                cboIMONPolarity.Enabled = True
                                cboIMONDrive.Enabled = False
                            ElseIf (imonItem = 0) And (mdacEnItem = 1) And (mdacImonSel = 1) Then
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
                        Else
                            cboIMONFunction.Items.Add("Disabled")
                            cboIMONFunction.Items.Add("Fault1")
                            cboIMONFunction.Items.Add("Fault2")
                            cboIMONFunction.Items.Add("PIP_CAL_ACTIVE")
                            cboIMONFunction.Items.Add("Vdrive VR_RDY")
                            cboIMONFunction.Items.Add("Loop A Iout")

                            ' Code 3 has no entry in this list, so it reaches the error branch.
                            If (imonItem = 0) And (mdacEnItem = 0) And (mdacImonSel = 0) Then
                                cboIMONFunction.SelectedIndex = 0
                                cboIMONPolarity.Enabled = False
                                cboIMONDrive.Enabled = False
                            ElseIf (imonItem = 1) And (mdacEnItem = 0) And (mdacImonSel = 0) Then
                                cboIMONFunction.SelectedIndex = 1
                                cboIMONPolarity.Enabled = True
                                cboIMONDrive.Enabled = True
                            ElseIf (imonItem = 2) And (mdacEnItem = 0) And (mdacImonSel = 0) Then
                                cboIMONFunction.SelectedIndex = 2
                                cboIMONPolarity.Enabled = True
                                cboIMONDrive.Enabled = True
                            ElseIf (imonItem = 6) And (mdacEnItem = 0) And (mdacImonSel = 0) Then
                                cboIMONFunction.SelectedIndex = 3
                                cboIMONPolarity.Enabled = True
                                cboIMONDrive.Enabled = True
                            ElseIf (imonItem = 7) And (mdacEnItem = 0) And (mdacImonSel = 0) Then
                                cboIMONFunction.SelectedIndex = 4
                                cboIMONPolarity.Enabled = True
                                cboIMONDrive.Enabled = False
                            ElseIf (imonItem = 0) And (mdacEnItem = 1) And (mdacImonSel = 1) Then
                                cboIMONFunction.SelectedIndex = 5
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
                    Case cboPINALERTFunction.Name
                        cboPINALERTFunction.Items.Clear()
                        ' Codes 0, 2, 3 and 5 map to indices 0 to 3. Code 1, code 4 and anything
                        ' above 5 are rejected. PIN_ALERT# (code 5) keeps polarity and drive
                        ' disabled, as Unused does.
                        Dim pinAlertItem As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.PIN_ALERT_PAD_SEL)

                        cboPINALERTFunction.Items.Add("Unused")
                        cboPINALERTFunction.Items.Add("LPM")
                        cboPINALERTFunction.Items.Add("Loop B VR_READY")
                        cboPINALERTFunction.Items.Add("PIN_ALERT#")
                        Select Case pinAlertItem
                            Case 0
                                cboPINALERTFunction.SelectedIndex = 0
                                cboPINALERTPolarity.Enabled = False
                                cboPINALERTDrive.Enabled = False
                            Case 2
                                cboPINALERTFunction.SelectedIndex = 1
                                cboPINALERTPolarity.Enabled = True
                                cboPINALERTDrive.Enabled = True
                            Case 3
                                cboPINALERTFunction.SelectedIndex = 2
                                cboPINALERTPolarity.Enabled = True
                                cboPINALERTDrive.Enabled = True
                            Case 5
                                cboPINALERTFunction.SelectedIndex = 3
                                cboPINALERTPolarity.Enabled = False
                                cboPINALERTDrive.Enabled = False
                            Case Else
                                cboPINALERTFunction.SelectedIndex = -1
                                cboPINALERTPolarity.Enabled = False
                                cboPINALERTDrive.Enabled = False
                                cboPINALERTFunction.Text = ""
                                SetError(controlItem, "Select a valid item")
                        End Select
                    Case cboVRENSelectionLoopA.Name
                        ' The register value maps straight onto the item index. The Try covers
                        ' only that assignment, so an out-of-range value lands in the Catch and
                        ' clears the box; the dictionary lookup above it is not inside the Try.
                        registerItem = ControlDictionary(controlItem.Name)
                        presentComboBox = DirectCast(controlItem, ComboBox)
                        Try
                            presentComboBox.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem)
                        Catch ex As Exception
                            presentComboBox.SelectedIndex = -1
                            presentComboBox.Text = ""
                            SetError(presentComboBox, "Select a valid item")
                        End Try
                    Case cboVRENSelectionLoopB.Name
                        ' Loop B's VR_EN source is found in two steps. LP1_VR_EN_SEL shows whether
                        ' a pad is used (code 2) or not (code 0), and the four pad selects then
                        ' show which pad carries it.
                        Dim loopBVREN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_VR_EN_SEL)
                        ' All four pad selects are read up front, even when LP1_VR_EN_SEL is 0 and
                        ' they are not consulted.
                        Dim GP0PADSEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.GP0_PAD_SEL)
                        Dim GP1PADSEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.GP1_PAD_SEL)
                        Dim FAULT2PADSEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.FAULT2_PAD_SEL)
                        Dim FAULT1PADSEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.FAULT1_PAD_SEL)

                        If loopBVREN = 0 Then
                            cboVRENSelectionLoopB.SelectedIndex = 0
                        ElseIf loopBVREN = 2 Then
                            ' Pads are tested in a fixed order and the first one holding code 1
                            ' wins. For example, if GP1_PAD_SEL and FAULT2_PAD_SEL are both 1,
                            ' index 2 is chosen. Indices 1 to 4 assume the box's items are ordered
                            ' GP0, GP1, FAULT2, FAULT1.
                            If GP0PADSEL = 1 Then
                                cboVRENSelectionLoopB.SelectedIndex = 1
                            ElseIf GP1PADSEL = 1 Then
                                cboVRENSelectionLoopB.SelectedIndex = 2
                            ElseIf FAULT2PADSEL = 1 Then
                                cboVRENSelectionLoopB.SelectedIndex = 3
                            ElseIf FAULT1PADSEL = 1 Then
                                cboVRENSelectionLoopB.SelectedIndex = 4
                            Else
                                ' If code 2 is set but no pad holds code 1, the box is cleared
                                ' and marked with an error.
                                cboVRENSelectionLoopB.SelectedIndex = -1
                                cboVRENSelectionLoopB.Text = ""
                                SetError(cboVRENSelectionLoopB, "Select a valid item")
                            End If
                        Else
                            ' Any LP1_VR_EN_SEL code other than 0 or 2 is shown as invalid.
                            cboVRENSelectionLoopB.SelectedIndex = -1
                            cboVRENSelectionLoopB.Text = ""
                            SetError(cboVRENSelectionLoopB, "Select a valid item")
                        End If
                    Case Else
                        ' Default for all other combo boxes: the raw value is used as the item
                        ' index, with the same Catch handling as the Loop A selection.
                        registerItem = ControlDictionary(controlItem.Name)
                        presentComboBox = DirectCast(controlItem, ComboBox)
                        Try
                            presentComboBox.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem)
                        Catch ex As Exception
                            presentComboBox.SelectedIndex = -1
                            presentComboBox.Text = ""
                            SetError(presentComboBox, "Select a valid item")
                        End Try
                End Select
            ' Only the two fault mask lists are handled; any other ListBox is left unchanged.
            Case GetType(ListBox)
                Select Case controlItem.Name
                    Case lstFault1SignalMapping.Name
                        Dim fault1signal15_0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.FAULT1_MASK_15_0)
                        ' The 30 mask bits are split over two registers. The 14-bit upper part is
                        ' placed first and the 16-bit lower part after it, giving a 30-character
                        ' string in which character 29 - i holds bit i.
                        Dim fault1SignalDouble As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.FAULT1_MASK_29_16), 14) + Int2Bin(fault1signal15_0, 16)

                        ' Example: i = 0 reads the last character (bit 0 of FAULT1_MASK_15_0), and
                        ' i = 16 reads character 13, the lowest bit of FAULT1_MASK_29_16.
                        ' ListboxIndexDict maps a bit number to a row index, so rows need not
                        ' follow bit order. Bits without an entry have no row and are skipped.
                        For i As Integer = 0 To 29
                            If ListboxIndexDict.ContainsKey(i) Then
                                ' SetSelected is called for both outcomes, so a bit that is clear
                                ' on the device also deselects a row that was selected earlier.
                                If fault1SignalDouble.Substring(29 - i, 1) = "1" Then
                                    lstFault1SignalMapping.SetSelected(ListboxIndexDict(i), True)
                                Else
                                    lstFault1SignalMapping.SetSelected(ListboxIndexDict(i), False)
                                End If
                            End If
                        Next
                    Case lstFault2SignalMapping.Name
                        Dim fault2signal15_0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.FAULT2_MASK_15_0)
                        ' Same layout and bit-to-row mapping as the fault 1 list, but read from
                        ' the FAULT2 mask registers; both lists share ListboxIndexDict.
                        Dim fault2SignalDouble As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.FAULT2_MASK_29_16), 14) + Int2Bin(fault2signal15_0, 16)

                        For i As Integer = 0 To 29
                            If ListboxIndexDict.ContainsKey(i) Then
                                If fault2SignalDouble.Substring(29 - i, 1) = "1" Then
                                    lstFault2SignalMapping.SetSelected(ListboxIndexDict(i), True)
                                Else
                                    lstFault2SignalMapping.SetSelected(ListboxIndexDict(i), False)
                                End If
                            End If
                        Next
                End Select
            ' Only the two output-pin boxes are filled; other text boxes are left as they are.
            Case GetType(TextBox)
                ' Shared by both text box branches, each of which assigns it before use.
                Dim imonItem As Integer

                Select Case controlItem.Name
                    Case txtFault1OutputPin.Name
                        ' Cleared first so that repeated refreshes do not pile up lines from
                        ' earlier calls.
                        txtFault1OutputPin.Text = ""
                        Dim bvrEnItem As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.GP1_PAD_SEL)
                        Dim faultItem1 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.FAULT1_PAD_SEL)
                        imonItem = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.IMON_PAD_SEL)

                        ' Lists each pad currently routed to fault 1, in this order: GP1 with code
                        ' 2, FAULT1 with code 2 and IMON with code 1. Each entry goes on its own
                        ' line, except the last, which has no trailing line break.
                        If bvrEnItem = 2 Then
                            txtFault1OutputPin.AppendText("MP_BVREN" + vbCrLf)
                        End If
                        If faultItem1 = 2 Then
                            txtFault1OutputPin.AppendText("MP_FAULT1" + vbCrLf)
                        End If
                        If imonItem = 1 Then
                            txtFault1OutputPin.AppendText("MP_Imon")
                        End If
                    Case txtFault2OutputPin.Name
                        ' Mirror of the fault 1 box for fault 2: GP0 with code 3, FAULT2 with code
                        ' 3 and IMON with code 2. If no pad matches, the box stays empty.
                        txtFault2OutputPin.Text = ""
                        Dim bvrRdyItem As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.GP0_PAD_SEL)
                        Dim faultItem2 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.FAULT2_PAD_SEL)
                        imonItem = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.IMON_PAD_SEL)

                        If bvrRdyItem = 3 Then
                            txtFault2OutputPin.AppendText("MP_BVRRDY" + vbCrLf)
                        End If
                        If faultItem2 = 3 Then
                            txtFault2OutputPin.AppendText("MP_FAULT2" + vbCrLf)
                        End If
                        If imonItem = 2 Then
                            txtFault2OutputPin.AppendText("MP_Imon")
                        End If
                End Select
        End Select

        ' Runs at the end of every call, including each recursive one, so the caption is set once
        ' per visited control. Changing this line affects every refresh path.
        btnWrite.Text = "Write to device"
    End Sub

End Class
