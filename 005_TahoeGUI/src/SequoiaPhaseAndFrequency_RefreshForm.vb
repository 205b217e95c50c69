' Loads a phase-and-frequency form from the selected device's register values and writes edited
' values back. RefreshForm() copies the shared group and device indices, rebuilds the loop-mode,
' loop B phase and operation-mode lists from the part number and registers, and sets loop A's
' phase count. It then passes every control to the RefreshForm(Control) overload, which recurses
' into tab pages, group boxes and panels and fills check boxes, numeric boxes and combo boxes from
' their ControlDictionary register entries. The switching-frequency lists built in that walk
' depend on values set in the first pass, so that pass must finish first. UpdateRegisters goes the
' other way: it gathers register entries from the controls, writes them, reads them back and
' reports the result on the write button.
Partial Public Class SequoiaPhaseAndFrequency
    Inherits System.Windows.Forms.Form

    Private Sub RefreshForm()
        ' The indices are copied into form fields because the overload and UpdateRegisters use
        ' these fields, not the globals, so they all stay on the device chosen when the refresh
        ' started.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        Try
            'set global
            If SelectedDeviceIndex <> -1 Then
                ' Mod 2 keeps only the lowest bit of the register.
                Dim BondOptionTrim As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.BOND_OPTION_TRIM) Mod 2
                Dim LoopMode As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LOOP_MODE)
                Dim LP0_NPH_MAX As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX)
                Dim LP1_NPH_MAX As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX)

                If GlobalVariables.Use8BitAddress Then
                    ' In 8-bit mode the address is doubled, which shifts it left by one bit: an
                    ' address of &H30 shows as "0x60", and &H5 shows as "0x0A" because of the
                    ' two-digit padding.
                    Me.Text = "Phase and Frequency - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
                Else
                    Me.Text = "Phase and Frequency - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
                End If
                If LP1_NPH_MAX = 0 Then
                    grpLoopB.Enabled = False
                Else
                    grpLoopB.Enabled = True
                End If

                'loop mode:loop A to loop B
                'check the number of the phases
                cboLoopMode.Items.Clear()
                ' Both lists are cleared before items are added, so repeated refreshes do not
                ' stack duplicate items.
                cboLoopBNphMax.Items.Clear()

                Dim LP0_OFFD_T_SELECT As Integer
                Dim LP1_OFFD_T_SELECT As Integer
                ' The part number decides which loop splits are offered, and LOOP_MODE picks one
                ' of them. Each valid case sets loop A's phase maximum and fills the loop B list
                ' with "Disabled" followed by "1" up to loop B's phase count. The item index
                ' therefore equals the loop B phase count, and the overload relies on that when it
                ' reads SelectedIndex back as a phase count.
                Select Case GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber
                    Case "XDPE12254B"
                        cboLoopMode.Items.Add("4 + 1")
                        Select Case LoopMode
                            Case 4
                                nudLoopANphMax.Maximum = 4
                                cboLoopBNphMax.Items.Add("Disabled")
                                cboLoopBNphMax.Items.Add("1")
                                cboLoopMode.SelectedIndex = 0
                                grpLoopA.Enabled = True
                                grpLoopB.Enabled = True
                            ' An unrecognised LOOP_MODE leaves no split selected, offers only
                            ' "Disabled" for loop B, limits loop A to one phase and disables both
                            ' loop groups until a valid split is chosen.
                            Case Else
                                nudLoopANphMax.Maximum = 1
                                SetError(cboLoopMode.Parent, "Select a valid item")
                                cboLoopBNphMax.Items.Add("Disabled")
                                cboLoopBNphMax.SelectedIndex = 0
                                cboLoopMode.SelectedIndex = -1
                                grpLoopA.Enabled = False
                                grpLoopB.Enabled = False
                        End Select
                    Case "XDPE12250B"
                        cboLoopMode.Items.Add("5 + 0")
                        cboLoopMode.Items.Add("4 + 1")
                        cboLoopMode.Items.Add("3 + 2")

                        ' In this branch the register codes do not follow list order: 6 selects "5
                        ' + 0", 7 selects "4 + 1" and 3 selects "3 + 2".
                        Select Case LoopMode
                            Case 6
                                nudLoopANphMax.Maximum = 5
                                cboLoopBNphMax.Items.Add("Disabled")
                                cboLoopMode.SelectedIndex = 0
                                grpLoopA.Enabled = True
                                grpLoopB.Enabled = False
                            Case 7
                                nudLoopANphMax.Maximum = 4
                                cboLoopBNphMax.Items.Add("Disabled")
                                cboLoopBNphMax.Items.Add("1")
                                cboLoopMode.SelectedIndex = 1
                                grpLoopA.Enabled = True
                                grpLoopB.Enabled = True
                            Case 3
                                nudLoopANphMax.Maximum = 3
                                cboLoopBNphMax.Items.Add("Disabled")
                                cboLoopBNphMax.Items.Add("1")
                                cboLoopBNphMax.Items.Add("2")
                                cboLoopMode.SelectedIndex = 2
                                grpLoopA.Enabled = True
                                grpLoopB.Enabled = True
                            Case Else
                                cboLoopMode.SelectedIndex = -1
                                SetError(cboLoopMode.Parent, "Select a valid item")
                                cboLoopBNphMax.Items.Add("Disabled")
                                cboLoopBNphMax.SelectedIndex = 0
                                nudLoopANphMax.Maximum = 1
                                grpLoopA.Enabled = False
                                grpLoopB.Enabled = False
                        End Select

                    Case "XDPE14243A" '7_1 mode
                        nudLoopANphMax.Maximum = 3
                        cboLoopMode.Items.Add("7 + 1")
                        Select Case LoopMode
                            Case 4
                                cboLoopBNphMax.Items.Add("Disabled")
                                cboLoopBNphMax.Items.Add("1")
                                cboLoopMode.SelectedIndex = 0
                                grpLoopA.Enabled = True
                                grpLoopB.Enabled = True
                            Case Else
                                SetError(cboLoopMode.Parent, "Select a valid item")
                                cboLoopBNphMax.Items.Add("Disabled")
                                cboLoopBNphMax.SelectedIndex = 0
                                cboLoopMode.SelectedIndex = -1
                                grpLoopA.Enabled = False
                                grpLoopB.Enabled = False
                        End Select

                    Case Else
                        cboLoopMode.Items.Add("8 + 0")
                        cboLoopMode.Items.Add("7 + 1")
                        cboLoopMode.Items.Add("6 + 2")
                        cboLoopMode.Items.Add("5 + 3")
                        cboLoopMode.Items.Add("4 + 4")

                        ' Default branch mapping, traced from the cases: register 1 selects "8 +
                        ' 0", 4 selects "7 + 1", 0 selects "6 + 2", 5 selects "5 + 3" and 2
                        ' selects "4 + 4". Each case also sets loop A's maximum to the first
                        ' number of the split.
                        Select Case LoopMode
                            Case 1
                                nudLoopANphMax.Maximum = 8
                                cboLoopBNphMax.Items.Add("Disabled")
                                cboLoopMode.SelectedIndex = 0
                                grpLoopA.Enabled = True
                                grpLoopB.Enabled = False
                            Case 4
                                nudLoopANphMax.Maximum = 7
                                cboLoopBNphMax.Items.Add("Disabled")
                                cboLoopBNphMax.Items.Add("1")
                                cboLoopMode.SelectedIndex = 1
                                grpLoopA.Enabled = True
                                grpLoopB.Enabled = True
                            Case 0
                                nudLoopANphMax.Maximum = 6
                                cboLoopBNphMax.Items.Add("Disabled")
                                cboLoopBNphMax.Items.Add("1")
                                cboLoopBNphMax.Items.Add("2")
                                cboLoopMode.SelectedIndex = 2
                                grpLoopA.Enabled = True
                                grpLoopB.Enabled = True
                            Case 5
                                nudLoopANphMax.Maximum = 5
                                cboLoopBNphMax.Items.Add("Disabled")
                                cboLoopBNphMax.Items.Add("1")
                                cboLoopBNphMax.Items.Add("2")
                                cboLoopBNphMax.Items.Add("3")
                                cboLoopMode.SelectedIndex = 3
                                grpLoopA.Enabled = True
                                grpLoopB.Enabled = True
                            Case 2
                                nudLoopANphMax.Maximum = 4
                                cboLoopBNphMax.Items.Add("Disabled")
                                cboLoopBNphMax.Items.Add("1")
                                cboLoopBNphMax.Items.Add("2")
                                cboLoopBNphMax.Items.Add("3")
                                cboLoopBNphMax.Items.Add("4")
                                cboLoopMode.SelectedIndex = 4
                                grpLoopA.Enabled = True
                                grpLoopB.Enabled = True
                            Case Else
                                cboLoopMode.SelectedIndex = -1
                                SetError(cboLoopMode.Parent, "Select a valid item")
                                cboLoopBNphMax.Items.Add("Disabled")
                                cboLoopBNphMax.SelectedIndex = 0
                                nudLoopANphMax.Maximum = 1
                                grpLoopA.Enabled = False
                                grpLoopB.Enabled = False
                        End Select

                End Select

                ' These two registers, together with the two bits taken below, are the inputs the
                ' operation-mode decoding compares.
                LP0_OFFD_T_SELECT = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SVI2_ENABLE_CFG)
                LP1_OFFD_T_SELECT = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PWM_VID_EN)

                ' Only the first two characters of the 16-character binary text are kept, and they
                ' are compared with "00" and "01" below.
                Dim BinVal As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_SPARE_CFG5), 16)
                BinVal = BinVal.Substring(0, 2)

                'operation mode
                cboOperationMode.Items.Clear()
                ' The operation mode is decoded from three values: the two register values and the
                ' two-character bit string. Any combination that matches no listed pattern leaves
                ' nothing selected and places an error on the list's parent.
                Select Case GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber
                    Case "XDPE14286A"
                        cboOperationMode.Items.Add("Intel")
                        cboOperationMode.Items.Add("LANLETRA SVI2")
                        cboOperationMode.Items.Add("PWM-VID")
                        cboOperationMode.Items.Add("POL/Telecom")
                        If LP0_OFFD_T_SELECT = 0 And LP1_OFFD_T_SELECT = 0 And BinVal = "00" Then 'Intel
                            cboOperationMode.SelectedIndex = 0
                        ElseIf LP0_OFFD_T_SELECT = 1 And LP1_OFFD_T_SELECT = 0 And BinVal = "00" Then 'LANLETRA SVI2
                            cboOperationMode.SelectedIndex = 1
                        ElseIf LP0_OFFD_T_SELECT = 1 And LP1_OFFD_T_SELECT = 1 And BinVal = "00" Then 'PWM-VID
                            cboOperationMode.SelectedIndex = 2
                        ElseIf LP0_OFFD_T_SELECT = 0 And LP1_OFFD_T_SELECT = 0 And BinVal = "01" Then 'POL/Telecom
                            cboOperationMode.SelectedIndex = 3
                        Else
                            cboOperationMode.SelectedIndex = -1
                            SetError(cboOperationMode.Parent, "Select an operation mode")
                        End If
                    ' This list leaves out the first option of the full list, so the same register
                    ' patterns select indices one lower than in the branch above.
                    Case "XDPE14283A", "XDPE14243A", "XDPE18287A"
                        'no intel mode
                        cboOperationMode.Items.Add("LANLETRA SVI2")
                        cboOperationMode.Items.Add("PWM-VID")
                        cboOperationMode.Items.Add("POL/Telecom")
                        If LP0_OFFD_T_SELECT = 1 And LP1_OFFD_T_SELECT = 0 And BinVal = "00" Then 'LANLETRA SVI2
                            cboOperationMode.SelectedIndex = 0
                        ElseIf LP0_OFFD_T_SELECT = 1 And LP1_OFFD_T_SELECT = 1 And BinVal = "00" Then 'PWM-VID
                            cboOperationMode.SelectedIndex = 1
                        ElseIf LP0_OFFD_T_SELECT = 0 And LP1_OFFD_T_SELECT = 0 And BinVal = "01" Then 'POL/Telecom
                            cboOperationMode.SelectedIndex = 2
                        Else
                            cboOperationMode.SelectedIndex = -1
                            SetError(cboOperationMode.Parent, "Select an operation mode")
                        End If
                    ' Only two options are listed here, and both require the two registers to be
                    ' 0; the bit string alone tells them apart.
                    Case Else
                        '10261 and 15287. no LANLETRA SVI2
                        cboOperationMode.Items.Add("Intel")
                        cboOperationMode.Items.Add("POL/Telecom")
                        If LP0_OFFD_T_SELECT = 0 And LP1_OFFD_T_SELECT = 0 And BinVal = "00" Then
                            cboOperationMode.SelectedIndex = 0
                        ElseIf LP0_OFFD_T_SELECT = 0 And LP1_OFFD_T_SELECT = 0 And BinVal = "01" Then
                            cboOperationMode.SelectedIndex = 1
                        Else
                            cboOperationMode.SelectedIndex = -1
                            SetError(cboOperationMode.Parent, "Select an operation mode")
                        End If
                End Select

                'operation mode
                Action_7_11_Note45()

                'n-ph 
                If LP0_NPH_MAX > nudLoopANphMax.Maximum Then
                    LP0_NPH_MAX = CInt(nudLoopANphMax.Maximum)
                ElseIf LP0_NPH_MAX = 0 Then
                    LP0_NPH_MAX = 1
                End If
                SetWarning(nudLoopANphMax, SetValue(nudLoopANphMax, LP0_NPH_MAX))
                ' The loop B list is set from LP1_NPH_MAX, and the text SetValue returns is shown
                ' as an error on the list's parent.
                SetError(cboLoopBNphMax.Parent, SetValue(cboLoopBNphMax, LP1_NPH_MAX))

                ' Each top-level control goes through the overload, which descends into containers
                ' by itself.
                For Each objctl As Control In Me.Controls
                    RefreshForm(objctl)
                Next

                'how many phase the controller has is related to the Loop B
                If cboLoopBNphMax.SelectedIndex = 0 Then
                    pnlLoopBPsState.Enabled = False
                    cboLoopBFsw.Enabled = False
                    nudLoopBMaxDutyCycle.Enabled = False
                    SetValue(nudLoopBPS0State, 0)
                    SetValue(nudLoopBPS1State, 0)
                    SetValue(nudLoopBPS2State, 0)
                    SetValue(nudLoopBPS3State, 0)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_XV_VADDR_BASE, 14)
                Else
                    pnlLoopBPsState.Enabled = True
                    cboLoopBFsw.Enabled = True
                    nudLoopBMaxDutyCycle.Enabled = True
                    ' When forced duty is enabled for loop B, its frequency list stays locked even
                    ' though loop B is active.
                    If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_FORCE_DUTY_EN) = 1 Then
                        cboLoopBFsw.Enabled = False
                    Else
                        cboLoopBFsw.Enabled = True
                    End If
                End If
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Fills one control from its register, matching the exact runtime type. A control whose class
    ''' derives from Panel, GroupBox or TabControl matches none of these branches and is not
    ''' descended into. This method is called once for each control visited, so the register reads
    ''' at the top are repeated for every control.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        ' Simple Controls - MyControl
        Dim rc As RegisterClass
        Dim objNumericUpDown As NumericUpDown
        Dim objCheckBox As CheckBox
        Dim objComboBox As ComboBox
        Dim nLoopANphMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX)
        Dim LoopBNphMax As Integer
        Dim nLoopBNphMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX)
        Dim errMsg As String

        Dim BondOptionTrim As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.BOND_OPTION_TRIM) Mod 2
        Dim LoopMode As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LOOP_MODE)

        Try
            Dim ctlType As Type
            ctlType = controlItem.GetType()
            ' Containers are walked recursively. For a TabControl every page is visited, not only
            ' the selected one.
            If ctlType = GetType(TabControl) Then
                Dim tc As TabControl = CType(controlItem, TabControl)
                For Each tp As TabPage In tc.TabPages
                    For Each obj2 As Control In tp.Controls
                        RefreshForm(obj2)
                    Next
                Next

            ElseIf ctlType = GetType(GroupBox) Then
                Dim tc As GroupBox = CType(controlItem, GroupBox)
                For Each gb As Control In tc.Controls
                    RefreshForm(gb)
                Next
            ElseIf ctlType = GetType(Panel) Then
                Dim tc As Panel = CType(controlItem, Panel)
                For Each pan As Control In tc.Controls
                    RefreshForm(pan)
                Next

            ElseIf ctlType = GetType(CheckBox) Then
                ' Only controls named in ControlDictionary are bound. The two doubler boxes show
                ' the inverse of their register bit, so a register value of 0 appears checked.
                If ControlDictionary.ContainsKey(controlItem.Name) Then
                    rc = ControlDictionary(controlItem.Name)
                    objCheckBox = CType(controlItem, CheckBox)
                    Select Case controlItem.Name
                        Case chkLoopAUseDoubler.Name, chkLoopBUseDoubler.Name
                            objCheckBox.Checked = Not Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc))
                        Case Else
                            objCheckBox.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc))
                    End Select
                End If
            ElseIf ctlType = GetType(NumericUpDown) Then
                If ControlDictionary.ContainsKey(controlItem.Name) Then
                    rc = ControlDictionary(controlItem.Name)
                    objNumericUpDown = CType(controlItem, NumericUpDown)
                End If
                Select Case controlItem.Name
                    ' Left empty on purpose: loop A's phase count was already clamped and set
                    ' before the walk, and reloading it here would undo that clamp.
                    Case nudLoopANphMax.Name 'get the information in the case control
                    ' The power-state boxes show the raw register value, without the Delta and
                    ' Offset scaling used below.
                    Case nudLoopAPS0State.Name, nudLoopAPS1State.Name, nudLoopAPS2State.Name '0~255
                        SetWarning(objNumericUpDown, SetValue(objNumericUpDown, CSng(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc))))
                    Case Else
                        ' Other numeric boxes show the raw register value times Delta plus Offset.
                        ' For example, a raw value of 10 with Delta 0.5 and Offset 1 shows 6.
                        objNumericUpDown.Minimum = rc.Min
                        objNumericUpDown.Increment = rc.Delta
                        Try
                            objNumericUpDown.Maximum = rc.Max
                            SetValue(objNumericUpDown, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc) * rc.Delta + rc.Offset)
                        Catch sex As Exception
                            SetValue(objNumericUpDown, CSng(objNumericUpDown.Maximum))
                            SetError(objNumericUpDown, "register value exceeds the maximum")
                        End Try
                End Select
            ElseIf ctlType = GetType(ComboBox) Then
                Select Case controlItem.Name
                    ' These two lists were already filled and selected before the walk, so they
                    ' are skipped here.
                    Case cboLoopMode.Name, cboOperationMode.Name
                    Case cboLoopAFsw.Name
                        cboLoopAFsw.Items.Clear()
                        ' The phase count comes from the numeric box, which the first pass has
                        ' already set. Frequency tables are indexed by 8 minus the phase count, so
                        ' 8 phases use table 0 and 6 phases use table 2.
                        nLoopANphMax = CInt(nudLoopANphMax.Value)
                        Dim LP0_OSRATE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_OSRATE)
                        Dim n As Integer = -1
                        If nLoopANphMax >= 1 And nLoopANphMax <= 8 Then
                            For Each value In SequoiaFswList(8 - nLoopANphMax).Values
                                cboLoopAFsw.Items.Add(value)
                            Next
                            Try
                                Dim Fsw As String = CStr(SequoiaFswList(8 - nLoopANphMax).Item(LP0_OSRATE))
                                ' FindString selects the first item that begins with the looked-up
                                ' text. Any exception during the lookup, such as an OSRATE value
                                ' not present in the table, leaves nothing selected.
                                n = cboLoopAFsw.FindString(Fsw)
                            Catch ex As Exception
                                n = -1
                            End Try
                        End If
                        cboLoopAFsw.SelectedIndex = n
                        If cboLoopAFsw.SelectedIndex = -1 Then
                            ' The missing-selection error is only shown while the list is enabled.
                            ' That Enabled state was set at the end of the previous call to this
                            ' method, so it reflects that call's setting rather than this one's.
                            If cboLoopAFsw.Enabled Then
                                SetError(cboLoopAFsw.Parent, "Select a switching frequency")
                            Else
                                SetError(cboLoopAFsw.Parent, "")
                            End If
                        End If
                    Case cboLoopBFsw.Name
                        cboLoopBFsw.Items.Clear()
                        ' Unlike loop A, loop B's phase count is read from the register here, and
                        ' only counts from 1 to 4 build a list. An unprogrammed count leaves the
                        ' list empty with no selection.
                        nLoopBNphMax = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX)
                        Dim LP1_OSRATE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_OSRATE)
                        Dim n As Integer = -1
                        'check for a unit that is not programmed
                        If nLoopBNphMax >= 1 And nLoopBNphMax <= 4 Then
                            For Each value In SequoiaFswList(8 - nLoopBNphMax).Values
                                cboLoopBFsw.Items.Add(value)
                            Next

                            Try
                                Dim Fsw As String = CStr(SequoiaFswList(8 - nLoopBNphMax).Item(LP1_OSRATE))
                                n = cboLoopBFsw.FindString(Fsw)
                            Catch ex As Exception
                                n = -1
                            End Try
                        End If
                        cboLoopBFsw.SelectedIndex = n

                    ' This case also rebuilds the loop B frequency list, this time from the
                    ' selected phase count. Whichever of the two loop B cases is visited later in
                    ' the Controls order decides the final list.
                    Case cboLoopBNphMax.Name
                        If cboLoopBNphMax.SelectedIndex > 0 Then
                            cboLoopBFsw.Items.Clear()
                            LoopBNphMax = cboLoopBNphMax.SelectedIndex

                            Dim LP1_OSRATE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_OSRATE)
                            Dim n As Integer = -1
                            If LoopBNphMax >= 1 And LoopBNphMax <= 4 Then
                                For Each value In SequoiaFswList(8 - LoopBNphMax).Values
                                    cboLoopBFsw.Items.Add(value)
                                Next
                                ' The OSRATE value is found by its position among the table's
                                ' keys. That position lines up with the item index because the
                                ' items were added in the same order the table's values are
                                ' enumerated.
                                n = System.Array.IndexOf(SequoiaFswList(8 - LoopBNphMax).Keys.ToArray, LP1_OSRATE)

                                If n = -1 Then
                                    errMsg = "Select a switching frequency"
                                Else
                                    errMsg = ""
                                End If

                                cboLoopBFsw.SelectedIndex = n
                                ' The frequency error is shown only while loop B is in use and its
                                ' group is enabled; otherwise any previous error is cleared.
                                If cboLoopBNphMax.SelectedIndex > 0 And grpLoopB.Enabled = True Then
                                    SetError(cboLoopBFsw.Parent, errMsg)
                                Else
                                    SetError(cboLoopBFsw.Parent, "")
                                End If
                            End If
                        End If

                        ' Index -1 means no valid phase setting, index 0 ("Disabled") turns off
                        ' loop B's power-state and frequency panels, and any higher index turns
                        ' them on and re-checks the power-state settings.
                        If cboLoopBNphMax.SelectedIndex = -1 Then
                            errMsg = "Select a phase setting"
                            SetError(cboLoopBNphMax.Parent, errMsg)
                        ElseIf cboLoopBNphMax.SelectedIndex = 0 Then
                            pnlLoopBPsState.Enabled = False
                            pnlLoopBFsw.Enabled = False
                            errMsg = ""
                            SetError(cboLoopBNphMax.Parent, errMsg)
                        Else
                            If cboOperationMode.SelectedIndex <> -1 Then
                                ' In the "POL/Telecom" operation mode, loop B's power-state panel
                                ' stays disabled even when loop B has phases.
                                If cboOperationMode.SelectedItem.ToString = "POL/Telecom" Then
                                    pnlLoopBPsState.Enabled = False
                                Else
                                    pnlLoopBPsState.Enabled = True
                                End If
                            End If
                            pnlLoopBFsw.Enabled = True
                            cboLoopBFsw.Enabled = True
                            nudLoopBMaxDutyCycle.Enabled = True
                            CheckLoopBPsSettings()
                        End If

                    Case Else
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            rc = ControlDictionary(controlItem.Name)
                            objComboBox = CType(controlItem, ComboBox)
                            Try
                                ' The raw register value is used directly as the item index. A
                                ' value outside the list throws, which leaves nothing selected and
                                ' shows an error.
                                objComboBox.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc)
                            Catch sex As Exception
                                objComboBox.SelectedIndex = -1
                                SetError(objComboBox.Parent, "Select a valid item")
                            End Try
                        End If

                End Select
            ElseIf ctlType = GetType(TextBox) Then
                'Simple Controls - MyControl
            End If
        Catch ex As Exception
            ' Any other failure for this control is shown in a message box, and the method still
            ' continues to the lines below.
            MsgBox(ex.ToString)
        End Try
        ' This runs after every control, container calls included, so loop A's frequency list is
        ' locked whenever forced duty is enabled for loop A.
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_FORCE_DUTY_EN) = 1 Then
            cboLoopAFsw.Enabled = False
        Else
            cboLoopAFsw.Enabled = True
        End If
        ' Resetting the button caption here means it reads "Write to device" after any refresh.
        btnWrite.Text = "Write to device"

    End Sub

    ''' <summary>
    ''' Collects the register entries from every control, writes them as one list, and reads them
    ''' back only if the write returned 0. As a result, a failed write keeps its own error code.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim ret As Integer
        Dim rl As New List(Of RegisterClass)

        For Each objctl As Control In Me.Controls
            UpdateRegisters(objctl, rl)
        Next

        ret = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, rl)
        If ret = 0 Then
            ret = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, rl)
        End If

        ' A result of 0 clears the error, -1 points to the USB connection, and any other value is
        ' reported as an interrupted I2C transfer.
        If ret = 0 Then
            errWriteButton.SetError(Me.btnWrite, "")
        ElseIf ret = -1 Then
            errWriteButton.SetError(Me.btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(Me.btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If


    End Sub

End Class
