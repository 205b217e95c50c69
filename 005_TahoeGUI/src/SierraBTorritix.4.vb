' Keeps the form's controls in step with the registers of the selected device, in both directions.
' RefreshForm walks the control tree recursively through tab pages and group boxes. For each
' CheckBox, NumericUpDown, ComboBox or TextBox it reads the register value for SelectedGroupIndex
' and SelectedDeviceIndex and converts it to what the control shows. Most controls find their
' register in ControlDictionary under their Name, and the ComboBox special cases read fixed
' SierraB registers. UpdateRegisters goes the other way: it gathers registers from the top-level
' controls into one list, writes that list to the device, reads it back only after a good write,
' and reports the result on the write button. Both act on the device chosen by the two selected
' indexes, so those must point at the device being shown before either runs.
Partial Public Class SierraBTorritix
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dispatches on the control's exact runtime type, so a subclass of a listed type, or any other
    ''' control such as a Label or Button, matches no case and is left untouched apart from the
    ''' caption reset at the end. Containers recurse into their children, so calling this on each
    ''' top-level control refreshes the whole form.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As System.Windows.Forms.Control)

        Select Case controlItem.GetType

            ' A TabControl refreshes the controls on every tab page, not only the visible one, so
            ' hidden pages are brought up to date as well.
            Case GetType(TabControl)
                Dim I As TabControl
                I = controlItem
                For Each Tab As TabPage In I.TabPages
                    For Each item As Control In Tab.Controls
                        RefreshForm(item)
                    Next
                Next
            ' GroupBoxes may sit inside tab pages or other group boxes, and the recursion handles
            ' any depth of nesting.
            Case GetType(GroupBox)
                Dim I As GroupBox
                I = controlItem
                For Each item As Control In I.Controls
                    RefreshForm(item)
                Next

            Case GetType(CheckBox)

                ' Every CheckBox that reaches here needs an entry in ControlDictionary under its
                ' Name, and the register found there feeds every branch below.
                Dim Reg As RegisterClass
                Reg = ControlDictionary.Item(controlItem.Name)
                Dim chk As CheckBox
                chk = controlItem

                ' Four driver checkboxes share one register, and each one shows a single bit of
                ' it. Integer division by 1, 2, 4 or 8 followed by Mod 2 picks bits 0 to 3,
                ' because \ binds tighter than Mod. For a raw value of 6 (binary 110) the four
                ' boxes get 0, 1, 1 and 0.
                Select Case controlItem.Name
                    Case chkDriverId0V.Name
                        chk.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg) Mod 2)
                    Case chkDriverId1v2.Name
                        chk.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg) \ 2 Mod 2)
                    Case chkDriverId2v1.Name
                        chk.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg) \ 4 Mod 2)
                    Case chkDriverId3v3.Name
                        chk.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg) \ 8 Mod 2)

                    Case Else
                        ' Any other checkbox passes the whole register value to Int2Bln, so the
                        ' full value, not a single bit, decides the checked state.
                        chk.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg))
                End Select


            Case GetType(NumericUpDown)
                Dim Reg As RegisterClass
                ' As with checkboxes, each NumericUpDown must have a ControlDictionary entry under
                ' its Name.
                Reg = ControlDictionary.Item(controlItem.Name)

                Dim updn As NumericUpDown = controlItem
                Select Case controlItem.Name
                    ' The two gain controls display values 1000 times smaller than the register's
                    ' Delta/Offset scale. Limits and step are divided by 1000, and the shown value
                    ' is (raw × Delta + Offset) / 1000. With raw 10, Delta 50 and Offset 0, the
                    ' box shows 0.5.
                    Case nudLoopAIsenGain.Name, nudLoopBIsenGain.Name
                        ' Minimum, Maximum and Increment are set before SetValue, so the range for
                        ' this register is already in place when the value is applied rather than
                        ' one left over from before.
                        updn.Minimum = Reg.Min / 1000
                        updn.Maximum = Reg.Max / 1000
                        updn.Increment = Reg.Delta / 1000

                        GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg)

                        SetValue(updn, (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg) * Reg.Delta + Reg.Offset) / 1000)
                    ' The TC controls pass the raw value and Reg.Length through UInt2Int, then
                    ' scale by 0.012207031 and by 10000. The fixed Increment of 122.07031 is that
                    ' same product, so one click of the arrows equals one raw step. A raw value of
                    ' 2 shows 244.14062.
                    Case nudLoopAIsenGainTc.Name, nudLoopBIsenGainTC.Name
                        updn.Minimum = Reg.Min * 10000
                        updn.Maximum = Reg.Max * 10000
                        updn.Increment = 122.07031D

                        GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg)
                        SetValue(updn, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg), Reg.Length) * 0.012207031 * 10000)

                    Case Else
                        ' This is the generic rule: shown value = raw × Delta + Offset, with the
                        ' range taken directly from Min and Max. With Delta 0.5, Offset 1 and raw
                        ' 20, the box shows 11.
                        updn.Minimum = Reg.Min
                        updn.Maximum = Reg.Max
                        updn.Increment = Reg.Delta
                        ' Signed registers pass the raw value and the register's Length through
                        ' UInt2Int before scaling; unsigned ones are scaled exactly as read.
                        If Reg.Signed Then
                            SetValue(updn, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg), Reg.Length) * Reg.Delta + Reg.Offset)
                        Else
                            SetValue(updn, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg) * Reg.Delta + Reg.Offset)

                        End If

                End Select


                ' After the value is shown, the eight Ktrack controls of both loops are checked.
                ' Any of them showing more than 1 gets a warning, but its value is left unchanged.
                ' Or evaluates every comparison here, which only costs time.
                If controlItem.Name = nudLoopAKtrackOff.Name Or controlItem.Name = nudLoopAKtrackTr.Name Or controlItem.Name = nudLoopAKtrackHiz.Name Or controlItem.Name = nudLoopAKtrackOn.Name Or controlItem.Name = nudLoopBKtrackOff.Name Or controlItem.Name = nudLoopBKtrackTr.Name Or controlItem.Name = nudLoopBKtrackHiz.Name Or controlItem.Name = nudLoopBKtrackOn.Name Then
                    If updn.Value > 1 Then
                        SetWarning(updn, "This value is internally clamped to 1.0")
                    End If

                End If

            ' All eleven registers below are read before the control name is checked. Every
            ' ComboBox refresh therefore pays for these reads, including combos handled only by
            ' the Case Else branch.
            Case GetType(ComboBox)
                Dim cbo As ComboBox
                Dim iMON_reg As Integer
                Dim Mdac_En_reg As Integer
                Dim MDAC_IMON_SEL_reg As Integer
                Dim PMB_TORRITIX_EN_reg As Integer
                Dim MDAC_OUT_SIGN_FORMAT_reg As Integer
                Dim MDAC_IN_UNSIGNED_FORMAT_reg As Integer
                Dim MDAC_NEG_IGNORE_reg As Integer
                Dim MDAC_SHIFT_reg As Integer
                Dim TBUS_SUBBLK_reg As Integer
                Dim TBUS_BLK_reg As Integer
                Dim TBUS_SEL_reg As Integer
                iMON_reg = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IMON_PAD_SEL)
                Mdac_En_reg = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_EN)
                MDAC_IMON_SEL_reg = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_IMON_SEL)
                PMB_TORRITIX_EN_reg = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PMB_TORRITIX_EN)
                MDAC_OUT_SIGN_FORMAT_reg = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_OUT_SIGN_FORMAT)
                MDAC_IN_UNSIGNED_FORMAT_reg = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_IN_UNSIGNED_FORMAT)
                MDAC_NEG_IGNORE_reg = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_NEG_IGNORE)
                MDAC_SHIFT_reg = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_SHIFT)
                TBUS_SUBBLK_reg = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TBUS_SUBBLK)
                TBUS_BLK_reg = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TBUS_BLK)
                TBUS_SEL_reg = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TBUS_SEL)


                Select Case controlItem.Name
                    Case cboImonFunction.Name
                        'Disabled
                        SetError(controlItem, "")
                        ' Indexes 0 to 10 need both MDAC_EN and MDAC_IMON_SEL at 0. They map
                        ' IMON_PAD_SEL codes 0, 1, 2, 4, 5, 6, 8, 9, 11, 12 and 13 in that order.
                        ' Codes 3, 7 and 10 have no entry and reach the error branch. Polarity and
                        ' drive are enabled only for indexes 1 to 10.
                        If iMON_reg = 0 And Mdac_En_reg = 0 And MDAC_IMON_SEL_reg = 0 Then
                            cboImonFunction.SelectedIndex = 0
                            cboImonPolarity.Enabled = False
                            cboImonDrive.Enabled = False
                            ' Analog Vout SR Driver High
                        ElseIf iMON_reg = 1 And Mdac_En_reg = 0 And MDAC_IMON_SEL_reg = 0 Then
                            cboImonFunction.SelectedIndex = 1
                            cboImonPolarity.Enabled = True
                            cboImonDrive.Enabled = True
                            ' Analog Vout SR Driver Low
                        ElseIf iMON_reg = 2 And Mdac_En_reg = 0 And MDAC_IMON_SEL_reg = 0 Then
                            cboImonFunction.SelectedIndex = 2
                            cboImonPolarity.Enabled = True
                            cboImonDrive.Enabled = True
                            ' Analog Vout SR Ctrl
                        ElseIf iMON_reg = 4 And Mdac_En_reg = 0 And MDAC_IMON_SEL_reg = 0 Then
                            cboImonFunction.SelectedIndex = 3
                            cboImonPolarity.Enabled = True
                            cboImonDrive.Enabled = True
                            ' IMON
                        ElseIf iMON_reg = 5 And Mdac_En_reg = 0 And MDAC_IMON_SEL_reg = 0 Then
                            cboImonFunction.SelectedIndex = 4
                            cboImonPolarity.Enabled = True
                            cboImonDrive.Enabled = True
                            ' Cycle by Cycle
                        ElseIf iMON_reg = 6 And Mdac_En_reg = 0 And MDAC_IMON_SEL_reg = 0 Then
                            cboImonFunction.SelectedIndex = 5
                            cboImonPolarity.Enabled = True
                            cboImonDrive.Enabled = True
                            ' Cycle by Cycle Timer
                        ElseIf iMON_reg = 8 And Mdac_En_reg = 0 And MDAC_IMON_SEL_reg = 0 Then
                            cboImonFunction.SelectedIndex = 6
                            cboImonPolarity.Enabled = True
                            cboImonDrive.Enabled = True
                            ' Buck Pulse
                        ElseIf iMON_reg = 9 And Mdac_En_reg = 0 And MDAC_IMON_SEL_reg = 0 Then
                            cboImonFunction.SelectedIndex = 7
                            cboImonPolarity.Enabled = True
                            cboImonDrive.Enabled = True
                            ' OT Current
                        ElseIf iMON_reg = 11 And Mdac_En_reg = 0 And MDAC_IMON_SEL_reg = 0 Then
                            cboImonFunction.SelectedIndex = 8
                            cboImonPolarity.Enabled = True
                            cboImonDrive.Enabled = True
                            ' SR FET delay 
                        ElseIf iMON_reg = 12 And Mdac_En_reg = 0 And MDAC_IMON_SEL_reg = 0 Then
                            cboImonFunction.SelectedIndex = 9
                            cboImonPolarity.Enabled = True
                            cboImonDrive.Enabled = True
                        ElseIf iMON_reg = 13 And Mdac_En_reg = 0 And MDAC_IMON_SEL_reg = 0 Then
                            cboImonFunction.SelectedIndex = 10
                            cboImonPolarity.Enabled = True
                            cboImonDrive.Enabled = True
                            ' Temp Monitor 
                        ElseIf iMON_reg = 0 And Mdac_En_reg = 1 And MDAC_IMON_SEL_reg = 1 Then
                            cboImonFunction.SelectedIndex = 11
                            cboImonPolarity.Enabled = False
                            cboImonDrive.Enabled = False
                            'PMB_TORRITIX
                        ElseIf iMON_reg = 0 And Mdac_En_reg = 1 And MDAC_IMON_SEL_reg = 0 And MDAC_OUT_SIGN_FORMAT_reg = 1 And MDAC_IN_UNSIGNED_FORMAT_reg = 0 And MDAC_NEG_IGNORE_reg = 0 And MDAC_SHIFT_reg = 0 And TBUS_SUBBLK_reg = 1 And TBUS_BLK_reg = 5 And TBUS_SEL_reg = 8 Then
                            cboImonFunction.SelectedIndex = 12
                            cboImonPolarity.Enabled = False
                            cboImonDrive.Enabled = False
                        ElseIf iMON_reg = 0 And Mdac_En_reg = 1 And MDAC_IMON_SEL_reg = 0 And MDAC_OUT_SIGN_FORMAT_reg = 1 And MDAC_IN_UNSIGNED_FORMAT_reg = 0 And MDAC_NEG_IGNORE_reg = 0 And MDAC_SHIFT_reg = 0 And TBUS_SUBBLK_reg = 2 And TBUS_BLK_reg = 5 And TBUS_SEL_reg = 8 Then
                            cboImonFunction.SelectedIndex = 13
                            cboImonPolarity.Enabled = False
                            cboImonDrive.Enabled = False
                        ElseIf iMON_reg = 0 And Mdac_En_reg = 1 And MDAC_IMON_SEL_reg = 0 And MDAC_OUT_SIGN_FORMAT_reg = 1 And MDAC_IN_UNSIGNED_FORMAT_reg = 0 And MDAC_NEG_IGNORE_reg = 0 And MDAC_SHIFT_reg = 0 And TBUS_SUBBLK_reg = 3 And TBUS_BLK_reg = 5 And TBUS_SEL_reg = 8 Then
                            cboImonFunction.SelectedIndex = 14
                            cboImonPolarity.Enabled = False
                            cboImonDrive.Enabled = False
                        ElseIf iMON_reg = 0 And Mdac_En_reg = 1 And MDAC_IMON_SEL_reg = 0 And MDAC_OUT_SIGN_FORMAT_reg = 1 And MDAC_IN_UNSIGNED_FORMAT_reg = 0 And MDAC_NEG_IGNORE_reg = 0 And MDAC_SHIFT_reg = 0 And TBUS_SUBBLK_reg = 4 And TBUS_BLK_reg = 5 And TBUS_SEL_reg = 8 Then
                            cboImonFunction.SelectedIndex = 15
                            cboImonPolarity.Enabled = False
                            cboImonDrive.Enabled = False
                        ElseIf iMON_reg = 0 And Mdac_En_reg = 1 And MDAC_IMON_SEL_reg = 0 And MDAC_OUT_SIGN_FORMAT_reg = 1 And MDAC_IN_UNSIGNED_FORMAT_reg = 0 And MDAC_NEG_IGNORE_reg = 0 And MDAC_SHIFT_reg = 0 And TBUS_SUBBLK_reg = 5 And TBUS_BLK_reg = 5 And TBUS_SEL_reg = 8 Then
                            cboImonFunction.SelectedIndex = 16
                            cboImonPolarity.Enabled = False
                            cboImonDrive.Enabled = False
                        ElseIf iMON_reg = 0 And Mdac_En_reg = 1 And MDAC_IMON_SEL_reg = 0 And MDAC_OUT_SIGN_FORMAT_reg = 1 And MDAC_IN_UNSIGNED_FORMAT_reg = 0 And MDAC_NEG_IGNORE_reg = 0 And MDAC_SHIFT_reg = 0 And TBUS_SUBBLK_reg = 6 And TBUS_BLK_reg = 5 And TBUS_SEL_reg = 8 Then
                            cboImonFunction.SelectedIndex = 17
                            cboImonPolarity.Enabled = False
                            cboImonDrive.Enabled = False
                        ElseIf iMON_reg = 0 And Mdac_En_reg = 1 And MDAC_IMON_SEL_reg = 0 And MDAC_OUT_SIGN_FORMAT_reg = 1 And MDAC_IN_UNSIGNED_FORMAT_reg = 0 And MDAC_NEG_IGNORE_reg = 0 And MDAC_SHIFT_reg = 0 And TBUS_SUBBLK_reg = 7 And TBUS_BLK_reg = 5 And TBUS_SEL_reg = 8 Then
                            cboImonFunction.SelectedIndex = 18
                            cboImonPolarity.Enabled = False
                            cboImonDrive.Enabled = False
                        ElseIf iMON_reg = 0 And Mdac_En_reg = 1 And MDAC_IMON_SEL_reg = 0 And MDAC_OUT_SIGN_FORMAT_reg = 1 And MDAC_IN_UNSIGNED_FORMAT_reg = 0 And MDAC_NEG_IGNORE_reg = 0 And MDAC_SHIFT_reg = 0 And TBUS_SUBBLK_reg = 8 And TBUS_BLK_reg = 5 And TBUS_SEL_reg = 8 Then
                            cboImonFunction.SelectedIndex = 19
                            cboImonPolarity.Enabled = False
                            cboImonDrive.Enabled = False
                        Else
                            ' Any other combination leaves the list with no selection and empty
                            ' text, disables both dependent lists, and flags the control so the
                            ' user picks a valid entry.
                            cboImonFunction.SelectedIndex = -1
                            cboImonPolarity.Enabled = False
                            cboImonDrive.Enabled = False
                            cboImonFunction.Text = ""
                            SetError(controlItem, "Select a valid item")
                        End If

                    Case cboPhaseSelection.Name
                        ' The phase list is rebuilt on every refresh because its items depend on
                        ' LOOP_MODE. Clearing it first stops items from piling up across repeated
                        ' refreshes.
                        cboPhaseSelection.Items.Clear()
                        Dim LOOP_MODE_reg As Integer   '0 To 4
                        Dim TMUXB_SUBBLK_reg_PS As Integer '0 to 8

                        ' LOOP_MODE chooses which phases are listed, and TMUXB_SUBBLK holds the
                        ' stored choice, which each mode translates into a list position.
                        LOOP_MODE_reg = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LOOP_MODE)
                        TMUXB_SUBBLK_reg_PS = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TMUXB_SUBBLK)

                        'Loop Mode = 0
                        '// 00 - 0 Phase A, 0 Phase B 
                        '// 01 - 6 Phase A, 0 Phase B 
                        '// 02 - 4 Phase A, 4 Phase B 
                        '// 03 - 3 Phase A, 3 Phase B 
                        cbo = cboPhaseSelection
                        ' Each loop mode has its own item list and its own mapping from
                        ' TMUXB_SUBBLK to list position. Loop A codes map straight across, while
                        ' Loop B codes are placed per mode. A SelectedIndex outside the list
                        ' raises an exception, and the Catch turns that into the same no-selection
                        ' error state.
                        Select Case LOOP_MODE_reg
                            Case 0
                                cboPhaseSelection.Items.Add("Disabled")
                                cboPhaseSelection.Items.Add("Loop A Phase 1")
                                cboPhaseSelection.Items.Add("Loop A Phase 2")
                                cboPhaseSelection.Items.Add("Loop A Phase 3")
                                cboPhaseSelection.Items.Add("Loop A Phase 4")
                                cboPhaseSelection.Items.Add("Loop A Phase 5")
                                cboPhaseSelection.Items.Add("Loop A Phase 6")
                                cboPhaseSelection.Items.Add("Loop B Phase 1")
                                cboPhaseSelection.Items.Add("Loop B Phase 2")

                                ' A negative code passes the first test: -1 just clears the
                                ' selection, and lower values throw and land in the Catch.
                                Try
                                    ' In mode 0, codes 0 to 6 map straight across. Code 8 selects
                                    ' Loop B Phase 1 and code 7 selects Loop B Phase 2, so the two
                                    ' B codes are swapped relative to list order.
                                    If TMUXB_SUBBLK_reg_PS <= 6 Then
                                        cboPhaseSelection.SelectedIndex = TMUXB_SUBBLK_reg_PS
                                    ElseIf TMUXB_SUBBLK_reg_PS = 8 Then
                                        cboPhaseSelection.SelectedIndex = 7
                                    ElseIf TMUXB_SUBBLK_reg_PS = 7 Then
                                        cboPhaseSelection.SelectedIndex = 8
                                    Else
                                        cboPhaseSelection.SelectedIndex = -1
                                        SetError(cbo, "Select a valid item")
                                    End If
                                Catch ex As Exception
                                    cboPhaseSelection.SelectedIndex = -1
                                    SetError(cbo, "Select a valid item")
                                End Try

                            Case 1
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
                                    ' Mode 1 lists only Loop A phases and maps codes 0 to 8
                                    ' directly; for example, code 8 is Loop A Phase 8.
                                    If TMUXB_SUBBLK_reg_PS <= 8 Then
                                        cboPhaseSelection.SelectedIndex = TMUXB_SUBBLK_reg_PS
                                    Else
                                        cboPhaseSelection.SelectedIndex = -1
                                        SetError(cbo, "Select a valid item")
                                    End If
                                Catch ex As Exception
                                    cboPhaseSelection.SelectedIndex = -1
                                    SetError(cbo, "Select a valid item")
                                End Try

                            Case 2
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
                                    ' Mode 2 maps Loop B in reverse: code 8 is Loop B Phase 1 at
                                    ' index 5, down to code 5 as Loop B Phase 4 at index 8.
                                    If TMUXB_SUBBLK_reg_PS <= 4 Then
                                        cboPhaseSelection.SelectedIndex = TMUXB_SUBBLK_reg_PS
                                    ElseIf TMUXB_SUBBLK_reg_PS = 5 Then
                                        cboPhaseSelection.SelectedIndex = 8
                                    ElseIf TMUXB_SUBBLK_reg_PS = 6 Then
                                        cboPhaseSelection.SelectedIndex = 7
                                    ElseIf TMUXB_SUBBLK_reg_PS = 7 Then
                                        cboPhaseSelection.SelectedIndex = 6
                                    ElseIf TMUXB_SUBBLK_reg_PS = 8 Then
                                        cboPhaseSelection.SelectedIndex = 5
                                    Else
                                        cboPhaseSelection.SelectedIndex = -1
                                        SetError(cbo, "Select a valid item")
                                    End If
                                Catch ex As Exception
                                    cboPhaseSelection.SelectedIndex = -1
                                    SetError(cbo, "Select a valid item")
                                End Try

                            Case 3
                                cboPhaseSelection.Items.Add("Disabled")
                                cboPhaseSelection.Items.Add("Loop A Phase 1")
                                cboPhaseSelection.Items.Add("Loop A Phase 2")
                                cboPhaseSelection.Items.Add("Loop A Phase 3")
                                cboPhaseSelection.Items.Add("Loop B Phase 1")
                                cboPhaseSelection.Items.Add("Loop B Phase 2")

                                Try
                                    ' In mode 3, code 5 is Loop B Phase 1 at index 4 and code 4 is
                                    ' Loop B Phase 2 at index 5; codes above 5 are flagged.
                                    If TMUXB_SUBBLK_reg_PS <= 3 Then
                                        cboPhaseSelection.SelectedIndex = TMUXB_SUBBLK_reg_PS
                                    ElseIf TMUXB_SUBBLK_reg_PS = 4 Then
                                        cboPhaseSelection.SelectedIndex = 5
                                    ElseIf TMUXB_SUBBLK_reg_PS = 5 Then
                                        cboPhaseSelection.SelectedIndex = 4
                                    Else
                                        cboPhaseSelection.SelectedIndex = -1
                                        SetError(cbo, "Select a valid item")

                                    End If
                                Catch ex As Exception
                                    cboPhaseSelection.SelectedIndex = -1
                                    SetError(cbo, "Select a valid item")
                                End Try

                            Case 4
                                ''Loop Mode = 4
                                ''// 00 - 5 Phase A, 1 Phase B 
                                ''// 01 - 4 Phase A, 2 Phase B 
                                ''// 02 - 3 Phase A, 3 Phase B 
                                ''// 03 - 2 Phase A, 4 Phase B 
                                ''// 08 - 1 Phase A, 5 Phase 

                                If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12254B" Or GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12254C" Then

                                    ' Mode 4 depends on the device's PartNumber. For the two
                                    ' listed part strings, the list holds four Loop A phases plus
                                    ' Loop B Phase 1, and code 8 selects Loop B Phase 1. Codes 5
                                    ' to 7 are flagged.
                                    cboPhaseSelection.Items.Add("Disabled")
                                    cboPhaseSelection.Items.Add("Loop A Phase 1")
                                    cboPhaseSelection.Items.Add("Loop A Phase 2")
                                    cboPhaseSelection.Items.Add("Loop A Phase 3")
                                    cboPhaseSelection.Items.Add("Loop A Phase 4")
                                    cboPhaseSelection.Items.Add("Loop B Phase 1")

                                    Try
                                        If TMUXB_SUBBLK_reg_PS <= 4 Then
                                            cboPhaseSelection.SelectedIndex = TMUXB_SUBBLK_reg_PS
                                        ElseIf TMUXB_SUBBLK_reg_PS = 8 Then
                                            cboPhaseSelection.SelectedIndex = 5
                                        Else
                                            cboPhaseSelection.SelectedIndex = -1
                                            SetError(cbo, "Select a valid item")
                                        End If
                                    Catch ex As Exception
                                        cboPhaseSelection.SelectedIndex = -1
                                        SetError(cbo, "Select a valid item")
                                    End Try

                                Else

                                    ' For any other part, mode 4 shows seven Loop A phases and
                                    ' Loop B Phase 1 and maps codes 0 to 8 directly, so code 8
                                    ' lands on Loop B Phase 1.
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
                                        If TMUXB_SUBBLK_reg_PS <= 8 Then
                                            cboPhaseSelection.SelectedIndex = TMUXB_SUBBLK_reg_PS
                                        Else
                                            cboPhaseSelection.SelectedIndex = -1
                                            SetError(cbo, "Select a valid item")
                                        End If
                                    Catch ex As Exception
                                        cboPhaseSelection.SelectedIndex = -1
                                        SetError(cbo, "Select a valid item")
                                    End Try

                                End If

                            Case 5
                                ''Loop Mode = 5
                                ''// 00 - 4 Phase A, 2 Phase B 
                                ''// 01 - 3 Phase A, 3 Phase B 
                                ''// 02 - 2 Phase A, 4 Phase B 
                                ''// 03 - 1 Phase A, 5 Phase 

                                cboPhaseSelection.Items.Add("Disabled")
                                ' Mode 5 reverses Loop B as mode 2 does: code 8 is Loop B Phase 1
                                ' at index 6, code 7 is Phase 2, and code 6 is Phase 3 at index 8.
                                cboPhaseSelection.Items.Add("Loop A Phase 1")
                                cboPhaseSelection.Items.Add("Loop A Phase 2")
                                cboPhaseSelection.Items.Add("Loop A Phase 3")
                                cboPhaseSelection.Items.Add("Loop A Phase 4")
                                cboPhaseSelection.Items.Add("Loop A Phase 5")
                                cboPhaseSelection.Items.Add("Loop B Phase 1")
                                cboPhaseSelection.Items.Add("Loop B Phase 2")
                                cboPhaseSelection.Items.Add("Loop B Phase 3")

                                Try
                                    If TMUXB_SUBBLK_reg_PS <= 5 Then
                                        cboPhaseSelection.SelectedIndex = TMUXB_SUBBLK_reg_PS
                                    ElseIf TMUXB_SUBBLK_reg_PS = 6 Then
                                        cboPhaseSelection.SelectedIndex = 8
                                    ElseIf TMUXB_SUBBLK_reg_PS = 7 Then
                                        cboPhaseSelection.SelectedIndex = 7

                                    ElseIf TMUXB_SUBBLK_reg_PS = 8 Then
                                        cboPhaseSelection.SelectedIndex = 6
                                    Else
                                        cboPhaseSelection.SelectedIndex = -1
                                        SetError(cbo, "Select a valid item")
                                    End If
                                Catch ex As Exception
                                    cboPhaseSelection.SelectedIndex = -1
                                    SetError(cbo, "Select a valid item")
                                End Try
                            Case 6
                                ''loop_mode=6
                                ''// 00  5 A phases
                                ''// Others is reserved
                                cboPhaseSelection.Items.Add("Disabled")
                                cboPhaseSelection.Items.Add("Loop A Phase 1")
                                cboPhaseSelection.Items.Add("Loop A Phase 2")
                                cboPhaseSelection.Items.Add("Loop A Phase 3")
                                cboPhaseSelection.Items.Add("Loop A Phase 4")
                                cboPhaseSelection.Items.Add("Loop A Phase 5")

                                Try
                                    ' Mode 6 lists Loop A phases only. Codes 0 to 5 map directly,
                                    ' and any higher code is flagged.
                                    If TMUXB_SUBBLK_reg_PS <= 5 Then
                                        cboPhaseSelection.SelectedIndex = TMUXB_SUBBLK_reg_PS
                                    Else
                                        cboPhaseSelection.SelectedIndex = -1
                                        SetError(cbo, "Select a valid item")
                                    End If
                                Catch ex As Exception
                                    cboPhaseSelection.SelectedIndex = -1
                                    SetError(cbo, "Select a valid item")
                                End Try
                            Case Else
                                ' Any other mode falls back to four Loop A phases plus Loop B
                                ' Phase 1, and code 5 lands on Loop B Phase 1.
                                cboPhaseSelection.Items.Add("Disabled")
                                cboPhaseSelection.Items.Add("Loop A Phase 1")
                                cboPhaseSelection.Items.Add("Loop A Phase 2")
                                cboPhaseSelection.Items.Add("Loop A Phase 3")
                                cboPhaseSelection.Items.Add("Loop A Phase 4")
                                cboPhaseSelection.Items.Add("Loop B Phase 1")

                                Try
                                    If TMUXB_SUBBLK_reg_PS <= 5 Then
                                        cboPhaseSelection.SelectedIndex = TMUXB_SUBBLK_reg_PS
                                    Else
                                        cboPhaseSelection.SelectedIndex = -1
                                        SetError(cbo, "Select a valid item")
                                    End If
                                Catch ex As Exception
                                    cboPhaseSelection.SelectedIndex = -1
                                    SetError(cbo, "Select a valid item")
                                End Try

                        End Select

                    Case Else
                        'Other Register    
                        Dim Reg As RegisterClass
                        ' The remaining combos need a ControlDictionary entry and use the raw
                        ' register value directly as the list position, so their item order must
                        ' follow the register encoding. For example, a value of 2 selects the
                        ' third item. A value past the last item raises an exception and is
                        ' flagged instead.
                        Reg = ControlDictionary.Item(controlItem.Name)
                        Dim cb As ComboBox
                        cb = controlItem
                        Try
                            cb.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg)
                        Catch ex As Exception
                            cb.SelectedIndex = -1
                            SetError(cb, "Select a valid item")
                        End Try
                End Select

            Case GetType(TextBox)

                ' TextBoxes are display only here. Each one needs a ControlDictionary entry, which
                ' is looked up before the name check even for the special cases below.
                Dim Reg As RegisterClass = ControlDictionary.Item(controlItem.Name)
                Dim TB As TextBox
                TB = controlItem

                Select Case controlItem.Name

                    Case txtDriverID.Name
                        ' The raw value indexes a nine-entry table. Only values 1 to 4 give a
                        ' voltage, while 0 and 5 to 8 show the disabled text.
                        Dim vDriver(8) As String
                        vDriver(0) = "N/A Disabled"
                        vDriver(1) = "0V"
                        vDriver(2) = "1.2V"
                        vDriver(3) = "2.1V"
                        vDriver(4) = "3.3V"
                        vDriver(5) = "N/A Disabled"
                        vDriver(6) = "N/A Disabled"
                        vDriver(7) = "N/A Disabled"
                        vDriver(8) = "N/A Disabled"
                        TB.Text = vDriver(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg))
                    Case txtLoopAScalingEff.Name, txtLoopBScalingEff.Name
                        ' Raw values 0 to 7 map to fixed percentages that are not evenly spaced;
                        ' for example, 4 shows 70%.
                        Dim ScalingE(7) As String
                        ScalingE(0) = "0%"
                        ScalingE(1) = "20%"
                        ScalingE(2) = "50%"
                        ScalingE(3) = "60%"
                        ScalingE(4) = "70%"
                        ScalingE(5) = "85%"
                        ScalingE(6) = "90%"
                        ScalingE(7) = "100%"
                        TB.Text = ScalingE(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg))
                    Case txtLoopALoadlineEff.Name, txtLoopBLoadlineEff.Name
                        ' The raw value is scaled by 0.009765625 and shown with four decimals, so
                        ' raw 100 gives 0.9765625, displayed as 0.9766.
                        TB.Text = Format(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg) * 0.009765625, "0.0000")

                    Case Else
                        ' Any other textbox shows the raw value in uppercase hexadecimal without
                        ' leading zeros, for example 255 as FF.
                        TB.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg))

                End Select
        End Select

        ' This runs at the end of every call, recursive ones included, so the caption is reset
        ' once for each control visited, even for controls that matched no case.
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' Writes the registers gathered from the whole form to the selected device in a single list.
    ''' The same list is read back only when the write returned 0, so a failed write is never
    ''' followed by a read.
    ''' </summary>
    Private Sub UpdateRegisters()

        Dim RegisterList As List(Of RegisterClass) = New List(Of RegisterClass)
        ' Only top-level controls are iterated here. Each one is handed to the two-argument
        ' overload together with the one shared list.
        For Each item As Control In Controls
            UpdateRegisters(item, RegisterList)
        Next
        Dim ErrSatus As Integer
        ' The same variable holds the write status and then the read status, so the message below
        ' reflects whichever step failed first.
        ErrSatus = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegisterList)
        If ErrSatus = 0 Then
            ErrSatus = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegisterList)
        End If
        ' Status 0 clears the button's error. A status of -1 points at the cable connection, and
        ' any other nonzero code shows the bus-interruption message asking for a refresh.
        If ErrSatus = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf ErrSatus = -1 Then

            errWriteButton.SetError(btnWrite, "Check USB cable connections.")

        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")

        End If

    End Sub


End Class
