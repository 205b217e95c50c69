Partial Public Class SequoiaVR14
    Inherits Form

    ''' <summary>
    ''' Walks the control tree and loads each control from the registers of the selected group and
    ''' device. Cases match the exact runtime type, so a control subclassed from TextBox, ComboBox
    ''' and so on matches no case and is skipped. Each nested call has its own Try, so an exception
    ''' in one control shows a message box and the parent loop goes on to the next sibling. Several
    ''' cases read another control's SelectedIndex or SelectedItem, so that control must come
    ''' earlier in the Controls order to hold its value from this pass.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        ' Everything below runs inside this Try, so an exception from any branch stops work on
        ' this control at that point: a missing dictionary key, an index the combo cannot hold, a
        ' Nothing SelectedItem, or non-numeric text to convert. Values assigned earlier in the
        ' same branch stay on screen, and the rest of the branch is skipped. For example, if a
        ' combo's SelectedIndex setter throws, a SetError call after it in that branch does not
        ' run.
        Try
            ' Types are tested for equality and there is no outer Case Else. Labels, Buttons,
            ' RadioButtons, a TabPage passed in directly, and any other type therefore fall
            ' through with nothing loaded, and only the closing button-text update runs for them.
            Select Case controlItem.GetType
                Case GetType(TabControl)
                    Dim tabItem As TabControl = DirectCast(controlItem, TabControl)
                    ' Every TabPage is walked, including pages not currently shown, so hidden tabs
                    ' are loaded in the same pass. The pages themselves are not passed to this
                    ' method; only their child controls are filtered and visited.
                    For Each tabPageItem As TabPage In tabItem.TabPages
                        For Each objControl As Control In tabPageItem.Controls
                            ' A disabled control keeps whatever it showed before unless it is
                            ' listed in lstAlwaysUpdate.
                            If (objControl.Enabled = True) Or lstAlwaysUpdate.Contains(objControl) Then
                                ' The method never assigns controlItem, so passing the loop
                                ' variable ByRef leaves the loop unaffected.
                                RefreshForm(objControl)
                            End If
                        Next
                    Next
                Case GetType(GroupBox)
                    Dim groupboxItem As GroupBox = DirectCast(controlItem, GroupBox)
                    ' WinForms reports Enabled as False for a child whose container is disabled.
                    ' If a disabled group box is listed in lstAlwaysUpdate, its children still
                    ' read as disabled here, so each child that must refresh needs its own entry
                    ' in that list.
                    For Each objControl As Control In groupboxItem.Controls
                        If (objControl.Enabled = True) Or lstAlwaysUpdate.Contains(objControl) Then
                            RefreshForm(objControl)
                        End If
                    Next
                ' Only an exact Panel matches. FlowLayoutPanel, TableLayoutPanel and TabPage
                ' derive from Panel but have their own runtime types, so their children are not
                ' reached through this case.
                Case GetType(Panel)
                    Dim panelItem As Panel = DirectCast(controlItem, Panel)
                    For Each objControl As Control In panelItem.Controls
                        If (objControl.Enabled = True) Or lstAlwaysUpdate.Contains(objControl) Then
                            RefreshForm(objControl)
                        End If
                    Next
                Case GetType(CheckBox)
                    ' CheckBoxes are dispatched by Name. Renaming a control in the designer moves
                    ' it out of these cases and changes which dictionary entry it looks up.
                    Select Case controlItem.Name
                        ' These write checkboxes are never loaded from registers here.
                        Case chkLoopAI2CEnabledWrite.Name, chkLoopBI2CEnabledWrite.Name, chkPsysEnableWrite.Name

                        ' Setting Checked raises CheckedChanged when the state changes, so any
                        ' handler on these checkboxes runs during the refresh.
                        Case Else
                            ' A checkbox without a dictionary entry keeps its current state.
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                Dim objReg As RegisterClass = ControlDictionary.Item(controlItem.Name)
                                ' The register is read for the group and device currently selected
                                ' on the form, and Int2Bln decides how the integer becomes True or
                                ' False.
                                DirectCast(controlItem, CheckBox).Checked = Int2Bln(GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg))
                            End If
                    End Select
                Case GetType(PictureBox)
                    Dim objReg As RegisterClass
                    ' This lookup has no ContainsKey check. Every PictureBox that reaches here
                    ' needs an entry, or KeyNotFoundException goes to the outer handler.
                    objReg = ControlDictionary.Item(controlItem.Name)
                    ' Only the names listed below change their picture. A PictureBox that has a
                    ' dictionary entry but is not named here keeps its image, though the lookup
                    ' above still runs for it and still throws if the entry is missing.
                    Dim pbx As PictureBox = DirectCast(controlItem, PictureBox)
                    Select Case controlItem.Name
                        ' The red and green pictures are whole images from My.Resources that
                        ' replace the previous background on every visit. An indicator that was
                        ' red turns green again as soon as its character reads otherwise.
                        Case picLoopADataFrameError.Name
                            ' Each indicator tests one character of the 8-character string built
                            ' from its own register: index 6, 7 or 5. A "1" turns it red.
                            If Str2Bln(Int2Bin(GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg), 8).Substring(6, 1)) Then
                                pbx.BackgroundImage = My.Resources.WhiteRed
                            Else
                                pbx.BackgroundImage = My.Resources.WhiteGreen
                            End If
                        Case picLoopAParityError.Name
                            If Str2Bln(Int2Bin(GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg), 8).Substring(7, 1)) Then
                                pbx.BackgroundImage = My.Resources.WhiteRed
                            Else
                                pbx.BackgroundImage = My.Resources.WhiteGreen
                            End If
                        Case picLoopAICCMaxError.Name
                            If Str2Bln(Int2Bin(GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg), 8).Substring(5, 1)) Then
                                pbx.BackgroundImage = My.Resources.WhiteRed
                            Else
                                pbx.BackgroundImage = My.Resources.WhiteGreen
                            End If
                        ' Thermal alert checks position 6, the same as the data-frame error. The
                        ' two indicators are told apart only by the registers their dictionary
                        ' entries point to.
                        Case picLoopAThermalAlert.Name
                            If Str2Bln(Int2Bin(GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg), 8).Substring(6, 1)) Then
                                pbx.BackgroundImage = My.Resources.WhiteRed
                            Else
                                pbx.BackgroundImage = My.Resources.WhiteGreen
                            End If
                        Case picLoopAVRSettled.Name
                            ' The settled indicator is inverted: it turns red when the character
                            ' is "0".
                            If Str2Bln(Int2Bin(GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg), 8).Substring(7, 1)) = False Then
                                pbx.BackgroundImage = My.Resources.WhiteRed
                            Else
                                pbx.BackgroundImage = My.Resources.WhiteGreen
                            End If
                        ' Loop B repeats loop A's positions case for case: 6 for data frame, 7 for
                        ' parity, 5 for ICC max, 6 for thermal alert, and 7, inverted, for VR
                        ' settled.
                        Case picLoopBDataFrameError.Name
                            If Str2Bln(Int2Bin(GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg), 8).Substring(6, 1)) Then
                                pbx.BackgroundImage = My.Resources.WhiteRed
                            Else
                                pbx.BackgroundImage = My.Resources.WhiteGreen
                            End If
                        Case picLoopBParityError.Name
                            If Str2Bln(Int2Bin(GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg), 8).Substring(7, 1)) Then
                                pbx.BackgroundImage = My.Resources.WhiteRed
                            Else
                                pbx.BackgroundImage = My.Resources.WhiteGreen
                            End If
                        Case picLoopBICCMaxError.Name
                            If Str2Bln(Int2Bin(GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg), 8).Substring(5, 1)) Then
                                pbx.BackgroundImage = My.Resources.WhiteRed
                            Else
                                pbx.BackgroundImage = My.Resources.WhiteGreen
                            End If
                        Case picLoopBThermalAlert.Name
                            If Str2Bln(Int2Bin(GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg), 8).Substring(6, 1)) Then
                                pbx.BackgroundImage = My.Resources.WhiteRed
                            Else
                                pbx.BackgroundImage = My.Resources.WhiteGreen
                            End If
                        Case picLoopBVRSettled.Name
                            If Str2Bln(Int2Bin(GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg), 8).Substring(7, 1)) = False Then
                                pbx.BackgroundImage = My.Resources.WhiteRed
                            Else
                                pbx.BackgroundImage = My.Resources.WhiteGreen
                            End If
                    End Select
                ' Combos are dispatched by Name. A combo that is not listed and has a dictionary
                ' entry reaches Case Else at the bottom, where the register value itself becomes
                ' the index.
                Case GetType(ComboBox)
                    Select Case controlItem.Name
                        ' These combos are left untouched by this refresh.
                        Case cboPsysSource.Name, cboLoopAAlertWp0.Name, cboLoopAAlertWp1.Name, cboLoopAAlertWp2.Name, cboLoopAAlertWp3.Name, cboLoopAAlertWp4.Name, cboLoopAAlertWp5.Name, cboLoopAAlertWp6.Name, cboLoopAAlertWp7.Name, cboLoopASlewRateWp0.Name, cboLoopASlewRateWp1.Name, cboLoopASlewRateWp2.Name, cboLoopASlewRateWp3.Name, cboLoopASlewRateWp4.Name, cboLoopASlewRateWp5.Name, cboLoopASlewRateWp6.Name, cboLoopASlewRateWp7.Name, cboLoopAWpFast.Name, cboLoopAWpSlow.Name, cboLoopAWpDecay.Name, cboLoopAWpTable.Name, cboLoopBAlertWp0.Name, cboLoopBAlertWp1.Name, cboLoopBAlertWp2.Name, cboLoopBAlertWp3.Name, cboLoopBAlertWp4.Name, cboLoopBAlertWp5.Name, cboLoopBAlertWp6.Name, cboLoopBAlertWp7.Name, cboLoopBSlewRateWp0.Name, cboLoopBSlewRateWp1.Name, cboLoopBSlewRateWp2.Name, cboLoopBSlewRateWp3.Name, cboLoopBSlewRateWp4.Name, cboLoopBSlewRateWp5.Name, cboLoopBSlewRateWp6.Name, cboLoopBSlewRateWp7.Name, cboLoopBWpFast.Name, cboLoopBWpSlow.Name, cboLoopBWpDecay.Name, cboLoopBWpTable.Name

                        Case cboLoopASvidSupport.Name

                            ' VR_RDY_MODE_SEL and PD_IGNORE_PS carry no loop prefix and are read
                            ' by both SVID support combos. The two loops can therefore differ only
                            ' in the three LP-prefixed registers.
                            Dim lp0_vr14_en As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP0_VR14_ENABLE)
                            Dim lp0_hi_precision_en As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP0_HI_PRECISION_EN)
                            Dim lp0_hc_support As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP0_HC_SUPPORT)
                            Dim vr_rdy_mode_sel As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.VR_RDY_MODE_SEL)
                            Dim pd_ignore_ps As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.PD_IGNORE_PS)
                            ' Maps five registers to one of four SVID support presets, and all
                            ' five must match a row. Hi-precision is 1 in every row, and no two
                            ' rows can match at once. A combination that matches no row leaves the
                            ' selection as it was and sets no error, unlike the other combos.
                            If lp0_vr14_en = 1 And lp0_hi_precision_en = 1 And lp0_hc_support = 0 And vr_rdy_mode_sel = 0 And pd_ignore_ps = 1 Then
                                ' For example, VR14 0, hi-precision 1, HC support 1, ready mode 0
                                ' and ignore 1 match the second row and give index 1. A change of
                                ' SelectedIndex raises SelectedIndexChanged, so handlers on this
                                ' combo run during the refresh.
                                cboLoopASvidSupport.SelectedIndex = 0
                            ElseIf lp0_vr14_en = 0 And lp0_hi_precision_en = 1 And lp0_hc_support = 1 And vr_rdy_mode_sel = 0 And pd_ignore_ps = 1 Then
                                cboLoopASvidSupport.SelectedIndex = 1
                            ElseIf lp0_vr14_en = 0 And lp0_hi_precision_en = 1 And lp0_hc_support = 0 And vr_rdy_mode_sel = 0 And pd_ignore_ps = 1 Then
                                cboLoopASvidSupport.SelectedIndex = 2
                            ElseIf lp0_vr14_en = 0 And lp0_hi_precision_en = 1 And lp0_hc_support = 0 And vr_rdy_mode_sel = 1 And pd_ignore_ps = 0 Then
                                cboLoopASvidSupport.SelectedIndex = 3
                            End If

                        ' Loop B uses the same table with the LP1 registers. Preset 3 needs ready
                        ' mode 1 and ignore 0, while presets 0 to 2 need the opposite, and those
                        ' two registers are shared. So when loop A shows preset 3, loop B can show
                        ' only preset 3 or no match.
                        Case cboLoopBSvidSupport.Name

                            Dim lp1_vr14_en As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP1_VR14_ENABLE)
                            Dim lp1_hi_precision_en As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP1_HI_PRECISION_EN)
                            Dim lp1_hc_support As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP1_HC_SUPPORT)
                            Dim vr_rdy_mode_sel As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.VR_RDY_MODE_SEL)
                            Dim pd_ignore_ps As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.PD_IGNORE_PS)
                            If lp1_vr14_en = 1 And lp1_hi_precision_en = 1 And lp1_hc_support = 0 And vr_rdy_mode_sel = 0 And pd_ignore_ps = 1 Then
                                cboLoopBSvidSupport.SelectedIndex = 0
                            ElseIf lp1_vr14_en = 0 And lp1_hi_precision_en = 1 And lp1_hc_support = 1 And vr_rdy_mode_sel = 0 And pd_ignore_ps = 1 Then
                                cboLoopBSvidSupport.SelectedIndex = 1
                            ElseIf lp1_vr14_en = 0 And lp1_hi_precision_en = 1 And lp1_hc_support = 0 And vr_rdy_mode_sel = 0 And pd_ignore_ps = 1 Then
                                cboLoopBSvidSupport.SelectedIndex = 2
                            ElseIf lp1_vr14_en = 0 And lp1_hi_precision_en = 1 And lp1_hc_support = 0 And vr_rdy_mode_sel = 1 And pd_ignore_ps = 0 Then
                                cboLoopBSvidSupport.SelectedIndex = 3
                            End If


                        Case cboPsysProtocolID.Name
                            Dim lp3_prot_id As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP3_PROT_ID)
                            Select Case lp3_prot_id
                                ' Protocol 12 maps to index 0 and 13 to index 1; any other value
                                ' is flagged invalid.
                                Case 12
                                    cboPsysProtocolID.SelectedIndex = 0
                                Case 13
                                    cboPsysProtocolID.SelectedIndex = 1
                                Case Else
                                    cboPsysProtocolID.SelectedIndex = -1
                                    SetError(cboPsysProtocolID.Parent, "Select a valid item")
                            End Select

                        Case cboLoopAI2CSlewRateSlow.Name
                            ' Int2Bin is asked for width 7, and the tests below take substrings
                            ' starting at character 3, so the string must have at least seven
                            ' characters for every test to run.
                            Dim binString As String = Int2Bin(GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP0_DVID_SR_SLOW_SEL), 7)
                            ' Looks only at the last four of the seven characters; the first three
                            ' are ignored. The tests are ordered from longest to shortest, so the
                            ' leftmost "1" among the four decides the index: "0001" gives 0,
                            ' "001x" gives 1, "01xx" gives 2 and "1xxx" gives 3. For example, a
                            ' string ending in "0101" fails the first two tests and gets 2. If all
                            ' four are "0", the combo is flagged invalid.
                            If binString.Substring(3, 4) = "0001" Then
                                cboLoopAI2CSlewRateSlow.SelectedIndex = 0
                            ElseIf binString.Substring(3, 3) = "001" Then
                                cboLoopAI2CSlewRateSlow.SelectedIndex = 1
                            ElseIf binString.Substring(3, 2) = "01" Then
                                cboLoopAI2CSlewRateSlow.SelectedIndex = 2
                            ElseIf binString.Substring(3, 1) = "1" Then
                                cboLoopAI2CSlewRateSlow.SelectedIndex = 3
                            Else
                                cboLoopAI2CSlewRateSlow.SelectedIndex = -1
                                SetError(cboLoopAI2CSlewRateSlow.Parent, "Select a valid item")
                            End If
                        ' Loop B uses the same leftmost-one rule on LP1_DVID_SR_SLOW_SEL; a string
                        ' ending in "0011" fails the first test and gets index 1.
                        Case cboLoopBI2CSlewRateSlow.Name
                            Dim binString As String = Int2Bin(GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP1_DVID_SR_SLOW_SEL), 7)
                            If binString.Substring(3, 4) = "0001" Then
                                cboLoopBI2CSlewRateSlow.SelectedIndex = 0
                            ElseIf binString.Substring(3, 3) = "001" Then
                                cboLoopBI2CSlewRateSlow.SelectedIndex = 1
                            ElseIf binString.Substring(3, 2) = "01" Then
                                cboLoopBI2CSlewRateSlow.SelectedIndex = 2
                            ElseIf binString.Substring(3, 1) = "1" Then
                                cboLoopBI2CSlewRateSlow.SelectedIndex = 3
                            Else
                                cboLoopBI2CSlewRateSlow.SelectedIndex = -1
                                SetError(cboLoopBI2CSlewRateSlow.Parent, "Select a valid item")
                            End If

                        Case cboLoopANegvrenAct.Name
                            Dim lp0_negvren_act As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP0_NEGVREN_ACT)
                            ' 0 maps to index 0 and 3 to index 1; values 1, 2 and others are
                            ' flagged invalid.
                            Select Case lp0_negvren_act
                                Case 0
                                    cboLoopANegvrenAct.SelectedIndex = 0
                                Case 3
                                    cboLoopANegvrenAct.SelectedIndex = 1
                                Case Else
                                    cboLoopANegvrenAct.SelectedIndex = -1
                                    SetError(cboLoopANegvrenAct.Parent, "Select a valid item")
                            End Select
                        ' Loop B keeps loop A's mapping of 0 and 3 with LP1_NEGVREN_ACT.
                        Case cboLoopBNegvrenAct.Name
                            Dim lp1_negvren_act As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP1_NEGVREN_ACT)
                            Select Case lp1_negvren_act
                                Case 0
                                    cboLoopBNegvrenAct.SelectedIndex = 0
                                Case 3
                                    cboLoopBNegvrenAct.SelectedIndex = 1
                                Case Else
                                    cboLoopBNegvrenAct.SelectedIndex = -1
                                    SetError(cboLoopBNegvrenAct.Parent, "Select a valid item")
                            End Select
                        Case cboSVIDAddressSetting.Name
                            ' Each test below compares all four values at once. Modulo 3, offset 2
                            ' and both shifts 1 match only index 6, while modulo 3 with offset 3
                            ' matches no row and is flagged.
                            Dim xv_vaddr_modulo As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.XV_VADDR_MODULO)
                            Dim xv_vaddr_offset As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.XV_VADDR_OFFSET)


                            Dim lp0_xv_modulo_shift As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP0_XV_MODULO_SHIFT)
                            Dim lp1_xv_modulo_shift As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP1_XV_MODULO_SHIFT)

                            ' Maps register values to address schemes. Both loop shift registers
                            ' must be equal, both 0 or both 1; mixed shifts match nothing and are
                            ' flagged. Index 0 is all zero. Indices 1–3 are modulo/offset (1,1),
                            ' (3,1), (3,2) without shift, and 4–6 are the same pairs with shift.
                            ' Indices 7–9 are modulo 0 with offset 1–3 without shift, and 10–12
                            ' are the same with shift.
                            If xv_vaddr_modulo = 0 And xv_vaddr_offset = 0 And lp0_xv_modulo_shift = 0 And lp1_xv_modulo_shift = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 0
                            ElseIf xv_vaddr_modulo = 1 And xv_vaddr_offset = 1 And lp0_xv_modulo_shift = 0 And lp1_xv_modulo_shift = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 1


                            ElseIf xv_vaddr_modulo = 3 And xv_vaddr_offset = 1 And lp0_xv_modulo_shift = 0 And lp1_xv_modulo_shift = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 2

                            ElseIf xv_vaddr_modulo = 3 And xv_vaddr_offset = 2 And lp0_xv_modulo_shift = 0 And lp1_xv_modulo_shift = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 3

                            ElseIf xv_vaddr_modulo = 1 And xv_vaddr_offset = 1 And lp0_xv_modulo_shift = 1 And lp1_xv_modulo_shift = 1 Then
                                cboSVIDAddressSetting.SelectedIndex = 4

                            ElseIf xv_vaddr_modulo = 3 And xv_vaddr_offset = 1 And lp0_xv_modulo_shift = 1 And lp1_xv_modulo_shift = 1 Then
                                cboSVIDAddressSetting.SelectedIndex = 5


                            ElseIf xv_vaddr_modulo = 3 And xv_vaddr_offset = 2 And lp0_xv_modulo_shift = 1 And lp1_xv_modulo_shift = 1 Then
                                cboSVIDAddressSetting.SelectedIndex = 6
                            ElseIf xv_vaddr_modulo = 0 And xv_vaddr_offset = 1 And lp0_xv_modulo_shift = 0 And lp1_xv_modulo_shift = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 7
                            ElseIf xv_vaddr_modulo = 0 And xv_vaddr_offset = 2 And lp0_xv_modulo_shift = 0 And lp1_xv_modulo_shift = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 8
                            ElseIf xv_vaddr_modulo = 0 And xv_vaddr_offset = 3 And lp0_xv_modulo_shift = 0 And lp1_xv_modulo_shift = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 9

                            ElseIf xv_vaddr_modulo = 0 And xv_vaddr_offset = 1 And lp0_xv_modulo_shift = 1 And lp1_xv_modulo_shift = 1 Then
                                cboSVIDAddressSetting.SelectedIndex = 10


                            ElseIf xv_vaddr_modulo = 0 And xv_vaddr_offset = 2 And lp0_xv_modulo_shift = 1 And lp1_xv_modulo_shift = 1 Then
                                cboSVIDAddressSetting.SelectedIndex = 11

                            ElseIf xv_vaddr_modulo = 0 And xv_vaddr_offset = 3 And lp0_xv_modulo_shift = 1 And lp1_xv_modulo_shift = 1 Then
                                cboSVIDAddressSetting.SelectedIndex = 12
                            Else
                                cboSVIDAddressSetting.SelectedIndex = -1
                                SetError(cboSVIDAddressSetting.Parent, "Select a valid item")
                            End If
                            ' The grid is hidden only for index 0. An invalid setting (-1) still
                            ' shows the grid and runs Action_6_4.
                            If cboSVIDAddressSetting.SelectedIndex = 0 Then
                                ' Visibility is set on every visit, so a later refresh that reads
                                ' a nonzero setting shows the grid again.
                                dgvSvidAddress.Visible = False
                            Else
                                dgvSvidAddress.Visible = True
                                ' The call comes after Visible is set to True, so whatever it does
                                ' to the grid happens with the grid shown.
                                Action_6_4()
                            End If
                        Case cboInputPowerSensorSVIDAddressOpt1.Name
                            Dim xv_sps_addr1 As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.XV_SPS_ADDR1)
                            ' The address is used directly as the index, so the combo needs 16
                            ' items. With fewer items the SelectedIndex setter throws
                            ' ArgumentOutOfRangeException, and the outer handler shows it.
                            If xv_sps_addr1 >= 0 And xv_sps_addr1 <= 15 Then
                                ' For example, a register value of 10 selects the eleventh item
                                ' and 0 selects the first.
                                cboInputPowerSensorSVIDAddressOpt1.SelectedIndex = xv_sps_addr1
                            Else
                                cboInputPowerSensorSVIDAddressOpt1.SelectedIndex = -1
                                SetError(cboInputPowerSensorSVIDAddressOpt1.Parent, "Select a valid item")
                            End If
                        ' The second and third sensor address combos follow the same 0 to 15 rule,
                        ' each with its own register.
                        Case cboInputPowerSensorSVIDAddressOpt2.Name
                            Dim xv_sps_addr2 As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.XV_SPS_ADDR2)
                            If xv_sps_addr2 >= 0 And xv_sps_addr2 <= 15 Then
                                cboInputPowerSensorSVIDAddressOpt2.SelectedIndex = xv_sps_addr2
                            Else
                                cboInputPowerSensorSVIDAddressOpt2.SelectedIndex = -1
                                SetError(cboInputPowerSensorSVIDAddressOpt2.Parent, "Select a valid item")
                            End If
                        Case cboInputPowerSensorSVIDAddressOpt3.Name
                            Dim xv_sps_addr3 As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.XV_SPS_ADDR3)
                            If xv_sps_addr3 >= 0 And xv_sps_addr3 <= 15 Then
                                cboInputPowerSensorSVIDAddressOpt3.SelectedIndex = xv_sps_addr3
                            Else
                                cboInputPowerSensorSVIDAddressOpt3.SelectedIndex = -1
                                SetError(cboInputPowerSensorSVIDAddressOpt3.Parent, "Select a valid item")
                            End If
                        ' Vboot and Vout max pass the loop's table register straight to
                        ' PopulateVoutComboBox. The register is read first even on the I2C branch
                        ' that ignores it.
                        Case cboLoopAVboot.Name, cboLoopAVoutMax.Name, cboLoopAI2CVoutMax.Name
                            Dim intvalue As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP0_VID_TABLE)
                            ' When the emulator write flag is set, I2C Vout max follows the table
                            ' chosen in cboLoopAVIDTable instead of the register. Index 2 maps
                            ' back to table 3, the inverse of the register mapping below, and
                            ' index -1 is passed on unchanged.
                            If controlItem.Name = cboLoopAI2CVoutMax.Name And bIsLoopAWriteFuncEnabledInSVIDEmulator Then
                                If cboLoopAVIDTable.SelectedIndex = 2 Then
                                    ' For example, with the emulator flag set and the table combo
                                    ' on index 2, I2C Vout max is built for table 3. With the
                                    ' combo on index 1, it is built for table 1.
                                    PopulateVoutComboBox(controlItem, 3)
                                Else

                                    PopulateVoutComboBox(controlItem, cboLoopAVIDTable.SelectedIndex)
                                End If
                            Else
                                PopulateVoutComboBox(controlItem, intvalue)
                            End If
                        ' Loop B mirrors loop A with LP1_VID_TABLE, cboLoopBVIDTable and the loop
                        ' B emulator write flag.
                        Case cboLoopBVboot.Name, cboLoopBVoutMax.Name, cboLoopBI2CVoutMax.Name
                            Dim intvalue As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP1_VID_TABLE)
                            If controlItem.Name = cboLoopBI2CVoutMax.Name And bIsLoopBWriteFuncEnabledInSVIDEmulator Then
                                If cboLoopBVIDTable.SelectedIndex = 2 Then
                                    PopulateVoutComboBox(controlItem, 3)
                                Else

                                    PopulateVoutComboBox(controlItem, cboLoopBVIDTable.SelectedIndex)
                                End If
                            Else
                                PopulateVoutComboBox(controlItem, intvalue)
                            End If
                        Case cboLoopAVIDTable.Name
                            Dim lp0_vid_table As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP0_VID_TABLE)
                            ' Register tables 0 and 1 keep their number as the index, and table 3
                            ' shows as index 2. A value of 2 or any other is flagged invalid and
                            ' the text is cleared.
                            Select Case lp0_vid_table
                                Case 0, 1
                                    cboLoopAVIDTable.SelectedIndex = lp0_vid_table
                                    ' CheckVIDTableErrors is called only for a table that maps to
                                    ' an index, and only after SelectedIndex is set, so it sees
                                    ' the new selection.
                                    CheckVIDTableErrors()
                                Case 3
                                    cboLoopAVIDTable.SelectedIndex = 2
                                    CheckVIDTableErrors()
                                Case Else
                                    cboLoopAVIDTable.SelectedIndex = -1
                                    ' Text is cleared along with the index so the box shows
                                    ' nothing while its parent carries the error message.
                                    cboLoopAVIDTable.Text = ""
                                    SetError(cboLoopAVIDTable.Parent, "Select a valid item")
                            End Select
                            ' Each minimum is the value that code 0 gives in that table's max VID
                            ' offset formula (0.49, 0.245, 0.19). With no valid table the previous
                            ' minimum stays.
                            If cboLoopAVIDTable.SelectedIndex = 0 Then
                                ' NumericUpDown raises its Value to a new Minimum that is above
                                ' it. Switching from table 2 to table 0 can therefore move the
                                ' offset up to 0.49 before its own case reloads it.
                                nudLoopAMaxVidOffset.Minimum = 0.49
                            ElseIf cboLoopAVIDTable.SelectedIndex = 1 Then
                                nudLoopAMaxVidOffset.Minimum = 0.245
                            ElseIf cboLoopAVIDTable.SelectedIndex = 2 Then
                                nudLoopAMaxVidOffset.Minimum = 0.19
                            End If
                        Case cboLoopBVIDTable.Name
                            Dim lp1_vid_table As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP1_VID_TABLE)
                            Select Case lp1_vid_table
                                Case 0, 1
                                    cboLoopBVIDTable.SelectedIndex = lp1_vid_table
                                    CheckVIDTableErrors()
                                Case 3
                                    cboLoopBVIDTable.SelectedIndex = 2
                                    CheckVIDTableErrors()

                                Case Else
                                    cboLoopBVIDTable.SelectedIndex = -1
                                    cboLoopBVIDTable.Text = ""
                                    SetError(cboLoopBVIDTable.Parent, "Select a valid item")
                            End Select

                            ' The loop B minimum follows the same three values as loop A, keyed on
                            ' cboLoopBVIDTable.
                            If cboLoopBVIDTable.SelectedIndex = 0 Then
                                nudLoopBMaxVidOffset.Minimum = 0.49
                            ElseIf cboLoopBVIDTable.SelectedIndex = 1 Then
                                nudLoopBMaxVidOffset.Minimum = 0.245
                            ElseIf cboLoopBVIDTable.SelectedIndex = 2 Then
                                nudLoopBMaxVidOffset.Minimum = 0.19
                            End If
                        ' The SetVid0v combos share the b0 position, so each reads the rightmost
                        ' of the four characters built from its own register.
                        Case cboLoopAb0.Name, cboLoopBb0.Name, cboLoopASetVid0v.Name, cboLoopBSetVid0v.Name
                            Dim cboItem As ComboBox = DirectCast(controlItem, ComboBox)
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                Dim objReg As RegisterClass = ControlDictionary.Item(controlItem.Name)
                                ' This family reads one character of the 4-character string: index
                                ' 3 (rightmost) for b0, 2 for b1, 1 for b2 and 0 for b3. The
                                ' one-character string is converted implicitly on assignment to
                                ' SelectedIndex ("0" to 0, "1" to 1), so these combos need at
                                ' least two items.
                                Dim bin As String = Int2Bin(GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg), 4).Substring(3, 1)
                                cboItem.SelectedIndex = bin
                            End If
                        ' The LockVid combos share position 2 with the b1 combos, each reading its
                        ' own register.
                        Case cboLoopAb1.Name, cboLoopBb1.Name, cboLoopALockVid.Name, cboLoopBLockVid.Name
                            Dim cboItem As ComboBox = DirectCast(controlItem, ComboBox)
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                Dim objReg As RegisterClass = ControlDictionary.Item(controlItem.Name)
                                Dim bin As String = Int2Bin(GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg), 4).Substring(2, 1)
                                cboItem.SelectedIndex = bin
                            End If
                        ' The FastPsysLoopUses b2 combos share position 1 with the plain b2
                        ' combos.
                        Case cboLoopAb2.Name, cboLoopBb2.Name, cboLoopAb2FastPsysLoopUses.Name, cboLoopBb2FastPsysLoopUses.Name
                            Dim cboItem As ComboBox = DirectCast(controlItem, ComboBox)
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                Dim objReg As RegisterClass = ControlDictionary.Item(controlItem.Name)
                                Dim bin As String = Int2Bin(GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg), 4).Substring(1, 1)
                                cboItem.SelectedIndex = bin
                            End If
                        ' Position 0, the leftmost of the four characters, feeds b3 and its
                        ' FastPsysLoopUses twins.
                        Case cboLoopAb3.Name, cboLoopBb3.Name, cboLoopAb3FastPsysLoopUses.Name, cboLoopBb3FastPsysLoopUses.Name
                            Dim cboItem As ComboBox = DirectCast(controlItem, ComboBox)
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                Dim objReg As RegisterClass = ControlDictionary.Item(controlItem.Name)
                                Dim bin As String = Int2Bin(GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg), 4).Substring(0, 1)
                                cboItem.SelectedIndex = bin
                            End If
                        Case cboLoopAAddressBase.Name, cboLoopBAddressBase.Name
                            Dim cboItem As ComboBox = DirectCast(controlItem, ComboBox)
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                Dim objReg As RegisterClass = ControlDictionary.Item(controlItem.Name)
                                Dim intValue As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg)
                                ' 15 is the only register value rejected here. Every other value
                                ' goes straight to the index, so it must be within the combo's
                                ' item count.
                                If intValue = 15 Then
                                    cboItem.SelectedIndex = -1
                                    SetError(cboItem.Parent, "Select a valid item")
                                Else
                                    ' For example, a value of 3 selects the fourth item. A value
                                    ' at or beyond the item count throws in the setter, the outer
                                    ' handler shows a message box, and no SetError call is made.
                                    cboItem.SelectedIndex = intValue
                                End If
                            End If
                        Case cboLoopAHcActive.Name
                            Dim cboItem As ComboBox = DirectCast(controlItem, ComboBox)
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                Dim sMsg As String = ""
                                ' Reads the fixed register LP0_DVID_SR_SLOW_SEL, the same one the
                                ' slow slew-rate combo reads, but as an 8-character string. The
                                ' dictionary entry only decides whether the branch runs at all.
                                Dim objbin As String = Int2Bin(GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP0_DVID_SR_SLOW_SEL), 8)
                                ' Only character 1 of the eight is tested: "01000000" gives index
                                ' 1. A string whose second character is neither "0" nor "1" leaves
                                ' the combo at -1.
                                If objbin.Substring(1, 1) = "0" Then
                                    cboItem.SelectedIndex = 0
                                ElseIf objbin.Substring(1, 1) = "1" Then
                                    cboItem.SelectedIndex = 1
                                Else
                                    cboItem.SelectedIndex = -1
                                    sMsg = "Select a valid item"
                                End If
                                ' Unlike the other combos, SetError is called on both outcomes,
                                ' with an empty message when a value matched.
                                SetError(cboItem.Parent, sMsg)
                            End If
                        ' Loop B repeats the test on LP1_DVID_SR_SLOW_SEL and also clears or sets
                        ' its parent's error on every visit.
                        Case cboLoopBHcActive.Name
                            Dim cboItem As ComboBox = DirectCast(controlItem, ComboBox)
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                Dim sMsg As String = ""
                                Dim objbin As String = Int2Bin(GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP1_DVID_SR_SLOW_SEL), 8)
                                If objbin.Substring(1, 1) = "0" Then
                                    cboItem.SelectedIndex = 0
                                ElseIf objbin.Substring(1, 1) = "1" Then
                                    cboItem.SelectedIndex = 1
                                Else
                                    cboItem.SelectedIndex = -1
                                    sMsg = "Select a valid item"
                                End If
                                SetError(cboItem.Parent, sMsg)
                            End If
                        Case cboLoopAProtocolID.Name, cboLoopBProtocolID.Name
                            Dim cboItem As ComboBox = DirectCast(controlItem, ComboBox)
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                Dim objReg As RegisterClass = ControlDictionary.Item(controlItem.Name)
                                Dim intValue As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg)
                                ' 4 maps to index 0, and 7 through 10 map to 1 through 4 by
                                ' subtracting 6 (9 gives 3). 5, 6 and every other value are
                                ' flagged invalid.
                                Select Case intValue
                                    Case 4
                                        cboItem.SelectedIndex = 0
                                    Case 7 To 10
                                        cboItem.SelectedIndex = intValue - 6
                                    Case Else
                                        cboItem.SelectedIndex = -1
                                        cboItem.Text = ""
                                        SetError(cboItem.Parent, "Select a valid item")
                                End Select
                            End If
                        ' This is a second list of combos that the refresh skips. Naming a combo
                        ' here keeps it out of Case Else, where its register value would become
                        ' its index.
                        Case cboLoopAVRSetAlertWp0.Name, cboLoopAVRSetAlertWp1.Name, cboLoopAVRSetAlertWp2.Name, cboLoopAVRSetAlertWp3.Name, cboLoopAVRSetAlertWp4.Name, cboLoopAVRSetAlertWp5.Name, cboLoopAVRSetAlertWp6.Name, cboLoopAVRSetAlertWp7.Name, cboLoopASRWp0.Name, cboLoopASRWp1.Name, cboLoopASRWp2.Name, cboLoopASRWp3.Name, cboLoopASRWp4.Name, cboLoopASRWp5.Name, cboLoopASRWp6.Name, cboLoopASRWp7.Name, cboLoopAWpFastOtp.Name, cboLoopAWpSlowOtp.Name, cboLoopAWpDecayOtp.Name, cboLoopAWpTableOtp.Name, cboLoopBVRSetAlertWp0.Name, cboLoopBVRSetAlertWp1.Name, cboLoopBVRSetAlertWp2.Name, cboLoopBVRSetAlertWp3.Name, cboLoopBVRSetAlertWp4.Name, cboLoopBVRSetAlertWp5.Name, cboLoopBVRSetAlertWp6.Name, cboLoopBVRSetAlertWp7.Name, cboLoopBSRWp0.Name, cboLoopBSRWp1.Name, cboLoopBSRWp2.Name, cboLoopBSRWp3.Name, cboLoopBSRWp4.Name, cboLoopBSRWp5.Name, cboLoopBSRWp6.Name, cboLoopBSRWp7.Name, cboLoopBWpFastOtp.Name, cboLoopBWpSlowOtp.Name, cboLoopBWpDecayOtp.Name, cboLoopBWpTableOtp.Name

                        Case Else
                            ' A combo without a dictionary entry keeps its current selection, and
                            ' no error is set.
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                Dim objReg As RegisterClass = ControlDictionary.Item(controlItem.Name)
                                Dim cboItem As ComboBox = DirectCast(controlItem, ComboBox)
                                ' The register value is used as the index, and an out-of-range
                                ' value throws. The exception is handled here, so the combo is
                                ' marked invalid and no message box appears.
                                Try
                                    ' GetRegisterValue is called inside this inner Try as well, so
                                    ' a failure reading the register also ends in the
                                    ' invalid-value mark rather than a message box.
                                    cboItem.SelectedIndex = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg)
                                Catch ex As Exception
                                    cboItem.SelectedIndex = -1
                                    cboItem.Text = ""
                                    SetError(cboItem.Parent, "Please select a valid value")
                                End Try
                            End If
                    End Select
                Case GetType(NumericUpDown)
                    ' The whole NumericUpDown branch needs a dictionary entry, even for cases that
                    ' read fixed registers.
                    If ControlDictionary.ContainsKey(controlItem.Name) Then
                        Dim objReg As RegisterClass = ControlDictionary.Item(controlItem.Name)
                        ' objReg is fetched before the name switch. Cases that read fixed Sequoia
                        ' registers ignore it, but they still run only when the lookup key exists.
                        Dim nudItem As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                        Select Case controlItem.Name
                            ' Both up-downs are reloaded whenever either one is visited, so the
                            ' pair is set twice per pass. The actual alert is threshold + add only
                            ' when HC support is 1 (100 + 20 gives 120); otherwise it is the
                            ' threshold alone.
                            Case nudLoopAPinAlert.Name, nudLoopAPinAlertAdd.Name
                                Dim intValue1 As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP0_PIN_ALERT_THR)
                                ' Each half is loaded from its own fixed register, so visiting
                                ' either up-down also writes the other one and the actual-alert
                                ' text box.
                                SetValue(nudLoopAPinAlert, intValue1)
                                Dim intValue2 As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP0_PIN_ALERT_ADD)
                                SetValue(nudLoopAPinAlertAdd, intValue2)
                                ' HC support is read straight from LP0_HC_SUPPORT, not from the
                                ' SVID support combo, so the sum appears whenever that register
                                ' holds 1.
                                If GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP0_HC_SUPPORT) = 1 Then
                                    txtLoopAActualPinAlert.Text = (intValue1 + intValue2).ToString
                                Else
                                    txtLoopAActualPinAlert.Text = intValue1.ToString
                                End If
                            ' Loop B writes its sum to txtLoopBActualPin: thresholds 90 and 15
                            ' with HC support 1 show 105.
                            Case nudLoopBPinAlert.Name, nudLoopBPinAlertAdd.Name
                                Dim lp1_pin_alert_thr As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP1_PIN_ALERT_THR)
                                SetValue(nudLoopBPinAlert, lp1_pin_alert_thr)
                                Dim lp1_pin_alert_add As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP1_PIN_ALERT_ADD)
                                SetValue(nudLoopBPinAlertAdd, lp1_pin_alert_add)
                                If GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP1_HC_SUPPORT) = 1 Then
                                    txtLoopBActualPin.Text = (lp1_pin_alert_thr + lp1_pin_alert_add).ToString
                                Else
                                    txtLoopBActualPin.Text = lp1_pin_alert_thr.ToString
                                End If

                            ' nudPsysIccInMax is left untouched by this refresh.
                            Case nudPsysIccInMax.Name
                            Case nudLoopAPinMaxAdd.Name
                                ' Scaled value = raw × Delta + Offset; for example raw 10, Delta
                                ' 0.5 and Offset 1 give 6. The bounds are set first so the value
                                ' is checked against this register's range. Signed registers go
                                ' through UInt2Int with the register Length before scaling. Only
                                ' the unsigned path hands SetValue's result to SetWarning.
                                nudItem.Minimum = objReg.Min
                                nudItem.Maximum = objReg.Max
                                nudItem.Increment = objReg.Delta
                                If objReg.Signed Then
                                    SetValue(nudItem, UInt2Int(GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg), objReg.Length) * objReg.Delta + objReg.Offset)
                                Else
                                    Dim nVal As Single = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg) * objReg.Delta + objReg.Offset
                                    SetWarning(nudItem, SetValue(nudItem, nVal))
                                End If

                                ' Runs only after the value has been loaded.
                                Action_60_16()
                            Case nudLoopAMaxVidOffset.Name
                                ' Builds a 9-bit code: one character of the 8-character H_CAPA
                                ' string gives bit 8 (× 256), plus the 8-bit L register. For
                                ' example, H 1 and L 44 give code 300. In table 0 that is 0.49 +
                                ' 3.00 = 3.490, and in table 1 it is 0.245 + 1.5 = 1.745. Format
                                ' returns a string, which is converted back to Single on
                                ' assignment.
                                Dim intReg1 As Integer = Bin2Int(Int2Bin(GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP0_VIDOMAX_H_CAPA), 8).Substring(7, 1), False)
                                Dim intReg2 As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP0_VIDOMAX_L)
                                Dim intVid As Single
                                ' With no table selected, intVid stays 0 and 0 is passed to
                                ' SetValue.
                                If cboLoopAVIDTable.SelectedIndex = -1 Then

                                Else
                                    If cboLoopAVIDTable.SelectedIndex = 0 Then
                                        intVid = Format((0.49 + Convert.ToDecimal((intReg1 * 256) + intReg2) * 0.01), "0.000")
                                    ElseIf cboLoopAVIDTable.SelectedIndex = 1 Then
                                        intVid = Format((0.245 + Convert.ToDecimal((intReg1 * 256) + intReg2) * 0.005), "0.000")
                                    Else
                                        ' Any index other than -1, 0 and 1 uses this third
                                        ' formula, so code 300 gives 0.19 + 3.00 = 3.190.
                                        intVid = Format((0.19 + Convert.ToDecimal((intReg1 * 256) + intReg2) * 0.01), "0.000")
                                    End If

                                End If
                                ' SetValue receives the rounded Single. Any minimum set earlier in
                                ' the pass by the VID table case is already in force when it
                                ' arrives.
                                SetValue(nudLoopAMaxVidOffset, intVid)
                            ' Loop B builds the same 9-bit code from LP1_VIDOMAX_H_CAPA and
                            ' LP1_VIDOMAX_L and picks its formula from cboLoopBVIDTable.
                            Case nudLoopBMaxVidOffset.Name
                                Dim lp1_vidomax_h_capa As Integer = Bin2Int(Int2Bin(GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP1_VIDOMAX_H_CAPA), 8).Substring(7, 1), False)
                                Dim lp1_vidomax_l As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP1_VIDOMAX_L)
                                Dim intVid As Single
                                If cboLoopBVIDTable.SelectedIndex = -1 Then

                                Else
                                    If cboLoopBVIDTable.SelectedIndex = 0 Then
                                        intVid = Format((0.49 + Convert.ToDecimal((lp1_vidomax_h_capa * 256) + lp1_vidomax_l) * 0.01), "0.000")
                                    ElseIf cboLoopBVIDTable.SelectedIndex = 1 Then
                                        intVid = Format((0.245 + Convert.ToDecimal((lp1_vidomax_h_capa * 256) + lp1_vidomax_l) * 0.005), "0.000")
                                    Else
                                        intVid = Format((0.19 + Convert.ToDecimal((lp1_vidomax_h_capa * 256) + lp1_vidomax_l) * 0.01), "0.000")
                                    End If

                                End If
                                SetValue(nudLoopBMaxVidOffset, intVid)
                            ' The Psys critical and warning up-downs are left untouched.
                            Case nudPsysCritical.Name, nudPsysWarning1.Name, nudPsysWarning2.Name

                            Case nudLoopAIccMax.Name
                                ' Scaling follows the current selection of cboLoopASvidSupport, so
                                ' that combo must be refreshed earlier in the same pass for this
                                ' to match the device. Preset 0 uses a step of 2^scale over
                                ' 0..1020 (255 × 4); for example scale 2 and raw 200 give step 4
                                ' and value 800. Every other preset shows the raw value 1:1 in
                                ' 0..255.
                                Select Case cboLoopASvidSupport.SelectedIndex
                                    Case 0
                                        Dim lp0_icc_max_scale As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP0_ICC_MAX_SCALE)
                                        ' The ^ operator gives a Double, which is stored in an
                                        ' Integer; scale 3 gives a step of 8.
                                        Dim nudValue As Integer = 2 ^ lp0_icc_max_scale
                                        txtLoopAIccMaxResolution.Text = nudValue.ToString
                                        nudItem.Increment = nudValue
                                        ' Bounds and increment are set before SetValue so the
                                        ' value is checked against this mode's range, not the
                                        ' range left from the other mode.
                                        nudItem.Maximum = 1020
                                        nudItem.Minimum = 0
                                        ' For example, raw 255 at scale 2 gives 1020, the top of
                                        ' the range set just above.
                                        SetValue(nudItem, GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg) * nudValue)
                                    Case Else
                                        nudItem.Increment = 1
                                        nudItem.Maximum = 255
                                        nudItem.Minimum = 0
                                        SetValue(nudItem, GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg))
                                        ' Action_60_22 runs only on the non-preset-0 path, after
                                        ' the raw value has been loaded.
                                        Action_60_22()
                                End Select


                            ' Loop B uses cboLoopBSvidSupport and LP1_ICC_MAX_SCALE, and calls
                            ' Action_60_1_22 on the non-preset-0 path.
                            Case nudLoopBICCMax.Name
                                Select Case cboLoopBSvidSupport.SelectedIndex
                                    Case 0
                                        Dim lp1_icc_max_scale As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP1_ICC_MAX_SCALE)
                                        Dim nudValue As Integer = 2 ^ lp1_icc_max_scale
                                        txtLoopBIccMaxResolution.Text = nudValue.ToString
                                        nudItem.Increment = nudValue
                                        nudItem.Maximum = 1020
                                        nudItem.Minimum = 0
                                        SetValue(nudItem, GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg) * nudValue)
                                    Case Else
                                        nudItem.Increment = 1
                                        nudItem.Maximum = 255
                                        nudItem.Minimum = 0
                                        SetValue(nudItem, GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg))
                                        Action_60_1_22()
                                End Select
                            Case nudLoopASRFast.Name, nudLoopBSRFast.Name
                                nudItem.Minimum = objReg.Min
                                nudItem.Maximum = objReg.Max
                                nudItem.Increment = objReg.Delta
                                ' Overrides the register's maximum, so this control is capped at
                                ' 55 whatever objReg.Max holds.
                                nudItem.Maximum = 55
                                ' The value uses the register's Delta and Offset, but the Signed
                                ' flag is not checked here, so the raw value is treated as
                                ' unsigned. A value that scales past 55 is handed to SetValue
                                ' against that cap.
                                Dim nVal As Single = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg) * objReg.Delta + objReg.Offset
                                SetWarning(nudItem, SetValue(nudItem, nVal))

                            Case nudPsysCapacity.Name
                                ' Capacity is shown raw over 0..255, without Delta or Offset.
                                nudItem.Increment = 1
                                nudItem.Minimum = 0
                                nudItem.Maximum = 255
                                SetValue(nudItem, GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg))
                            ' The Psys assertion and deassertion up-downs are left untouched.
                            Case nudPsysAssertion.Name, nudPsysDeassertion.Name
                            Case nudLoopAVoutFullScale.Name
                                Dim intVal1 As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP0_VOUT_FULLSCALE_H)
                                Dim intVal2 As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP0_VOUT_FULLSCALE_L)
                                ' Combines the H and L registers into a 16-bit code at 0.001 per
                                ' count: H 4 and L 176 give 1200, shown as 1.2.
                                SetValue(nudLoopAVoutFullScale, ((intVal1 * 256) + intVal2) * 0.001)
                            ' Loop B uses the same 256 × H + L code, at 0.001 per count, from its
                            ' LP1 registers.
                            Case nudLoopBVoutFullScale.Name
                                Dim intVal1 As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP1_VOUT_FULLSCALE_H)
                                Dim intVal2 As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP1_VOUT_FULLSCALE_L)
                                SetValue(nudLoopBVoutFullScale, ((intVal1 * 256) + intVal2) * 0.001)
                            ' Every up-down that has a dictionary entry and is not named above is
                            ' loaded here with its register's own bounds, step, sign and scale.
                            ' This matches the nudLoopAPinMaxAdd path, without an action call
                            ' afterwards.
                            Case Else


                                nudItem.Minimum = objReg.Min
                                nudItem.Maximum = objReg.Max
                                nudItem.Increment = objReg.Delta
                                If objReg.Signed Then
                                    SetValue(nudItem, UInt2Int(GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg), objReg.Length) * objReg.Delta + objReg.Offset)
                                Else
                                    Dim nVal As Single = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg) * objReg.Delta + objReg.Offset
                                    SetWarning(nudItem, SetValue(nudItem, nVal))
                                End If
                        End Select
                    End If
                Case GetType(TextBox)

                    ' These four registers are read for every TextBox visited, whether or not its
                    ' case uses them.
                    Dim lp0_vr14_en As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP0_VR14_ENABLE)
                    Dim lp0_hc_active As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP0_HC_ACTIVE)


                    Dim lp1_vr14_en As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP1_VR14_ENABLE)
                    Dim lp1_hc_active As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP1_HC_ACTIVE)
                    ' The VR14 enable and HC active copies read above are what the Iin, Pin, Iout
                    ' and Pout cases below test, rather than reading those registers again.
                    Dim txtItem As TextBox = DirectCast(controlItem, TextBox)
                    ' intValue holds the raw register from the dictionary entry. It is the input
                    ' to most readouts below, such as Vin, Pin, Iout, Vout and the hex boxes.
                    Dim intValue As Integer
                    Dim objReg As RegisterClass = Nothing
                    ' Without a dictionary entry, objReg stays Nothing and intValue stays 0. Cases
                    ' below that use objReg depend on the entry existing.
                    If ControlDictionary.ContainsKey(controlItem.Name) Then
                        objReg = ControlDictionary.Item(controlItem.Name)
                        intValue = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg)
                    End If
                    Select Case controlItem.Name
                        Case txtLoopAManualVid.Name, txtLoopAVIDSetting31h.Name, txtLoopBManualVid.Name, txtLoopBVIDSetting31h.Name
                            Dim tableValue As Integer
                            ' The loop B manual and 31h VID boxes decode with LP1_VID_TABLE; the
                            ' other two names in this case use LP0_VID_TABLE.
                            If controlItem.Name = txtLoopBManualVid.Name Or controlItem.Name = txtLoopBVIDSetting31h.Name Then
                                tableValue = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP1_VID_TABLE)
                            Else
                                tableValue = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP0_VID_TABLE)
                            End If
                            ' Code 0 shows 0.000 in every table. In table 0, code v gives 0.5 +
                            ' 0.01 × (v − 1), so 101 gives 1.500. In table 1 it is 0.25 + 0.005 ×
                            ' (v − 1), so 101 gives 0.750. Any other table uses v × 0.00625, so
                            ' 160 gives 1.000.
                            If tableValue = 0 Then
                                If intValue = 0 Then
                                    txtItem.Text = "0.000"
                                Else
                                    txtItem.Text = Format(0.5 + (0.01 * (intValue - 1)), "0.000")
                                End If
                            ElseIf tableValue = 1 Then
                                If intValue = 0 Then
                                    txtItem.Text = "0.000"
                                Else
                                    txtItem.Text = Format(0.25 + (0.005 * (intValue - 1)), "0.000")
                                End If
                            Else
                                If intValue = 0 Then
                                    txtItem.Text = "0.000"
                                Else
                                    txtItem.Text = Format(intValue * 0.00625, "0.000")
                                End If

                            End If


                        ' Hex adds no padding here, so 10 shows A and 255 shows FF, unlike the
                        ' loop B readouts padded to two digits.
                        Case txtLoopAManualVidHex.Name, txtLoopBManualVidHex.Name, txtLoopAVIDSetting31hHex.Name, txtLoopBVIDSetting31hHex.Name
                            txtItem.Text = Hex(intValue)
                        ' objReg is used directly, so this box needs a dictionary entry. The
                        ' threshold test rereads the register, while the hex text uses intValue
                        ' read earlier from the same entry.
                        Case txtLoopASVIDAddress.Name
                            ' Values of 14 and above show N/A. Lower values show as hex without
                            ' padding.
                            If GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg) >= 14 Then
                                txtLoopASVIDAddress.Text = "N/A"
                            Else
                                txtLoopASVIDAddress.Text = Hex(intValue)
                            End If
                        Case txtLoopAVin.Name
                            ' Vin is 0.125 per count, so 96 shows 12.000.
                            txtLoopAVin.Text = Format(intValue * 0.125, "0.000")
                        Case txtBoxIccInMaxResolution.Name
                            ' Takes the last two characters of the 8-character string, giving
                            ' 0..3. Values 0, 1 and 2 show 1, 2 and 4. A value of 3 matches no
                            ' branch, so the box shows 0.
                            Dim lp0_iccin_max As Integer = Bin2Int(Int2Bin(GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.ICCIN_MAX_SCALE), 8).Substring(6, 2), False)
                            Dim inticcin_max_scale As Integer

                            If lp0_iccin_max = 0 Then
                                inticcin_max_scale = 1
                            ElseIf lp0_iccin_max = 1 Then
                                inticcin_max_scale = 2
                            ElseIf lp0_iccin_max = 2 Then
                                inticcin_max_scale = 4

                            End If
                            txtBoxIccInMaxResolution.Text = inticcin_max_scale.ToString

                        Case txtLoopAIin.Name

                            ' Current and scale come from fixed LP0 registers, not from the box's
                            ' dictionary entry.
                            Dim lp0_sv_inp_curr As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP0_SV_INP_CURR)
                            Dim lp0_icc_max_scale As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP0_ICC_MAX_SCALE)
                            If lp0_vr14_en = 1 Then
                                ' ToString applies only to the power, so the product multiplies an
                                ' Integer by a String through implicit conversion, which Option
                                ' Strict Off allows. For example current 50 at scale 2 shows 200.
                                ' With VR14 off the raw value is shown.
                                txtLoopAIin.Text = lp0_sv_inp_curr * (2 ^ lp0_icc_max_scale).ToString
                            Else
                                ' The Integer is assigned to Text by implicit conversion, so a
                                ' current of 50 shows 50.
                                txtLoopAIin.Text = lp0_sv_inp_curr
                            End If
                        Case txtLoopAPin.Name

                            Dim lp0_pin_max As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.PIN_MAX)
                            Dim lp0_pin_max_add As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.PIN_MAX_ADD)
                            Dim lp0_pin_max_scale As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.PIN_MAX_SCALE)
                            Dim pin_max_scale_en As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.PIN_MAX_SCALE_EN)
                            Dim intmax As Integer

                            ' Chooses the full scale for the Pin readout, and HC active takes
                            ' priority: then it is pin_max × 2 + add × 4. Otherwise, with VR14 on
                            ' and scaling enabled, it is pin_max × 2^(scale + 2); in all remaining
                            ' cases it is pin_max × 2. The PIN_MAX registers are shared by both
                            ' loops.
                            If lp0_hc_active = 1 Then
                                ' For example, pin_max 100 and add 10 with HC active give 100 × 2
                                ' + 10 × 4 = 240, whatever VR14 and the scale flags hold.
                                intmax = lp0_pin_max * 2 + lp0_pin_max_add * 4

                            Else
                                If lp0_vr14_en = 1 Then
                                    If pin_max_scale_en = 0 Then
                                        intmax = lp0_pin_max * 2

                                    Else


                                        ' Scale 0 with scaling enabled gives a factor of 4, and
                                        ' scale 3 gives 32.
                                        intmax = lp0_pin_max * (2 ^ (lp0_pin_max_scale + 2))
                                    End If
                                Else
                                    intmax = lp0_pin_max * 2
                                End If
                            End If

                            ' Shows raw/255 of full scale. For example pin_max 100 with scaling
                            ' enabled at scale 1 gives 800, and raw 128 then shows 401.6.
                            txtLoopAPin.Text = Format((intValue / 255) * intmax, "0.0")
                        Case txtLoopAVout.Name
                            ' Decodes Vout by table. Table 0 is v × 0.01 + 0.49 (51 gives 1), and
                            ' table 1 is v × 0.005 + 0.245. Table 2 counts down, 1.55 − v ×
                            ' 0.00625, reaching 0.2 at v 216; above 216 it shows N/A. Any other
                            ' table uses a 0.19 offset. Only table 2 is formatted to three
                            ' decimals.
                            Select Case GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP0_VID_TABLE)
                                Case 0
                                    txtLoopAVout.Text = ((intValue * 0.01) + 0.49).ToString
                                Case 1
                                    txtLoopAVout.Text = ((intValue * 0.005) + 0.245).ToString
                                Case 2
                                    If intValue <= 216 Then
                                        ' For example, v 40 gives 1.55 − 0.25 = 1.300, and v 216
                                        ' gives 0.200, the last value shown before N/A.
                                        txtLoopAVout.Text = Format(1.55 - (intValue * 0.00625), "0.000")
                                    Else
                                        txtLoopAVout.Text = "N/A"
                                    End If

                                Case Else
                                    txtLoopAVout.Text = ((intValue * 0.01) + 0.19).ToString
                            End Select
                        Case txtLoopAIout.Name
                            Dim lp0_icc_max As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP0_ICC_MAX)
                            Dim lp0_icc_max_add As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP0_ICC_MAX_ADD)
                            Dim intmax As Integer
                            ' With HC active the full scale is icc_max + add × 2, so 200 and 25
                            ' give 250, and raw 51 then shows 50.0.
                            If lp0_hc_active = 1 Then
                                intmax = lp0_icc_max + (lp0_icc_max_add * 2)
                            Else
                                intmax = lp0_icc_max
                            End If
                            ' Without HC active, icc_max 200 and raw 128 give 128 / 255 × 200,
                            ' shown as 100.4.
                            txtLoopAIout.Text = Format((intValue / 255) * intmax, "0.0")
                        Case txtLoopAPout.Name

                            Dim lp0_sv_outp_power As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP0_SV_OUTP_POWER)
                            Dim lp0_pout_scale As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP0_POUT_SCALE)

                            If lp0_vr14_en = 1 Then

                                Dim outputIntValue As Integer

                                ' Scale 3 is treated as 1, giving a factor of 2. For example power
                                ' 40 shows 160 at scale 2 but 80 at scale 3. ToString binds to the
                                ' power only, as in the Iin readout.
                                If lp0_pout_scale = 3 Then
                                    outputIntValue = 1
                                Else
                                    outputIntValue = lp0_pout_scale
                                End If
                                txtLoopAPout.Text = lp0_sv_outp_power * (2 ^ outputIntValue).ToString
                            Else
                                txtLoopAPout.Text = lp0_sv_outp_power.ToString
                            End If

                        Case txtLoopATemperature.Name

                            ' Temperature is the raw register in decimal, with no scaling.
                            txtLoopATemperature.Text = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg).ToString
                        Case txtLoopASRSlow.Name
                            ' CalculateSRSlowIndex turns the raw register into the text shown, and
                            ' its result is assigned to Text directly.
                            txtLoopASRSlow.Text = CalculateSRSlowIndex(GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg))
                        Case txtLoopAEnableToSvidReady.Name
                            Dim lp0_max_shift_stg As String = Int2Bin(GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg), 8)
                            ' The first four characters are the shift and the last four the count;
                            ' the time is (count / 16) × 2^shift. For example "00111000" gives
                            ' shift 3 and count 8, so 4.
                            Dim max_shift As Integer = Bin2Int(lp0_max_shift_stg.Substring(0, 4), False)
                            Dim count As Integer = Bin2Int(lp0_max_shift_stg.Substring(4, 4), False)
                            ' The Double result is converted to text on assignment: count 1 at
                            ' shift 0 shows 0.0625.
                            txtLoopAEnableToSvidReady.Text = (count / 16) * (2 ^ max_shift)
                        Case txtLoopAHighPwr.Name

                            ' Both high-power boxes show their register in hex without padding.
                            txtLoopAHighPwr.Text = Hex(intValue)
                        Case txtLoopBHighPwr.Name

                            txtLoopBHighPwr.Text = Hex(intValue)
                        Case txtLoopBSVIDAddress.Name
                            ' Loop B's SVID address uses the same cutoff of 14, so 13 shows D.
                            If GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg) >= 14 Then
                                txtLoopBSVIDAddress.Text = "N/A"
                            Else
                                txtLoopBSVIDAddress.Text = Hex(intValue)
                            End If
                        Case txtLoopBVinHex.Name, txtLoopBIinHex.Name, txtLoopBPinHex.Name, txtLoopBIoutHex.Name, txtLoopBVoutHex.Name, txtLoopBPoutHex.Name, txtLoopBTemperatureHEX.Name, txtLoopBTemperatureZoneHEX.Name
                            ' Padded to two hex digits, as in the default TextBox case.
                            txtItem.Text = Hex(intValue).PadLeft(2, "0")

                        Case txtLoopBVin.Name

                            ' Loop B's Vin uses loop A's step of 0.125, so 96 shows 12.000.
                            txtLoopBVin.Text = Format(intValue * 0.125, "0.000")
                        ' Shows the raw value, then runs Action_60_1_16.
                        Case txtBoxLoopBPinMaxAdd.Name
                            ' The raw value is written before Action_60_1_16 runs, so the action
                            ' sees the updated text.
                            txtBoxLoopBPinMaxAdd.Text = intValue.ToString
                            Action_60_1_16()
                        Case txtLoopBIin.Name
                            Dim lp1_sv_inp_curr As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP1_SV_INP_CURR)
                            Dim lp1_icc_max_scale As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP1_ICC_MAX_SCALE)
                            If lp1_vr14_en = 1 Then
                                ' Loop B's Iin uses the LP1 current and scale. With VR14 off, the
                                ' raw value is shown through ToString.
                                txtLoopBIin.Text = lp1_sv_inp_curr * (2 ^ lp1_icc_max_scale).ToString
                            Else
                                txtLoopBIin.Text = lp1_sv_inp_curr.ToString
                            End If
                        ' Loop B's Pin reads the same PIN_MAX registers as loop A but decides with
                        ' LP1 HC active and LP1 VR14 enable. The two Pin readouts can therefore
                        ' use different full scales for the same PIN_MAX.
                        Case txtLoopBPin.Name
                            Dim pin_max As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.PIN_MAX)
                            Dim pin_max_add As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.PIN_MAX_ADD)
                            Dim pin_max_scale As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.PIN_MAX_SCALE)
                            Dim pin_max_scale_en As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.PIN_MAX_SCALE_EN)
                            Dim intmax As Integer
                            If lp1_hc_active = 1 Then
                                intmax = pin_max * 2 + pin_max_add * 4

                            Else
                                If lp1_vr14_en = 1 Then
                                    If pin_max_scale_en = 0 Then
                                        intmax = pin_max * 2

                                    Else


                                        intmax = pin_max * (2 ^ (pin_max_scale + 2))
                                    End If
                                Else
                                    intmax = pin_max * 2
                                End If
                            End If
                            txtLoopBPin.Text = Format((intValue / 255) * intmax, "0.0")
                        Case txtLoopBVout.Name
                            ' Loop B's Vout decodes with LP1_VID_TABLE using the same four rules
                            ' as loop A.
                            Select Case GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP1_VID_TABLE)
                                Case 0
                                    txtLoopBVout.Text = ((intValue * 0.01) + 0.49).ToString
                                Case 1
                                    txtLoopBVout.Text = ((intValue * 0.005) + 0.245).ToString
                                Case 2
                                    If intValue <= 216 Then
                                        txtLoopBVout.Text = Format(1.55 - (intValue * 0.00625), "0.000")
                                    Else
                                        txtLoopBVout.Text = "N/A"
                                    End If

                                Case Else
                                    txtLoopBVout.Text = ((intValue * 0.01) + 0.19).ToString

                            End Select

                        Case txtLoopBIout.Name
                            ' For example, icc_max 100 and add 10 with HC active give 120, and raw
                            ' 255 then shows 120.0.
                            Dim lp1_icc_max As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP1_ICC_MAX)
                            Dim lp1_icc_max_add As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP1_ICC_MAX_ADD)
                            Dim intmax As Integer
                            If lp1_hc_active = 1 Then
                                intmax = lp1_icc_max + (lp1_icc_max_add * 2)
                            Else
                                intmax = lp1_icc_max
                            End If
                            txtLoopBIout.Text = Format((intValue / 255) * intmax, "0.0")
                        Case txtLoopBPout.Name
                            ' Loop B's Pout keeps loop A's remapping of scale 3 to 1 and the same
                            ' VR14 test.
                            Dim lp1_sv_outp_power As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP1_SV_OUTP_POWER)
                            Dim lp1_pout_scale As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP1_POUT_SCALE)
                            If lp1_vr14_en = 1 Then

                                Dim outputIntValue As Integer

                                If lp1_pout_scale = 3 Then
                                    outputIntValue = 1
                                Else
                                    outputIntValue = lp1_pout_scale
                                End If
                                txtLoopBPout.Text = lp1_sv_outp_power * (2 ^ outputIntValue).ToString
                            Else
                                txtLoopBPout.Text = lp1_sv_outp_power.ToString
                            End If
                        Case txtLoopBTemperature.Name
                            ' Loop B's temperature, slow slew rate and enable-to-ready boxes
                            ' repeat loop A's decoding with their own dictionary entries.
                            txtLoopBTemperature.Text = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg).ToString

                        Case txtLoopBSRSlow.Name
                            txtLoopBSRSlow.Text = CalculateSRSlowIndex(GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg))

                        Case txtLoopBEnableToSvidReady.Name
                            Dim lp1_max_shift_stg As String = Int2Bin(GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg), 8)
                            Dim max_shift As Integer = Bin2Int(lp1_max_shift_stg.Substring(0, 4), False)
                            Dim count As Integer = Bin2Int(lp1_max_shift_stg.Substring(4, 4), False)
                            txtLoopBEnableToSvidReady.Text = (count / 16) * (2 ^ max_shift)
                        Case txtLoopAPoutResolution.Name
                            Dim lp0_pout_scale As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP0_POUT_SCALE)
                            ' Scale is used as is here (3 shows 8), unlike the Pout readout, which
                            ' remaps 3 to 1.
                            txtLoopAPoutResolution.Text = 2 ^ lp0_pout_scale
                        ' Loop B's resolution also uses the scale as is, so scale 2 shows 4.
                        Case txtLoopBPoutResolution.Name
                            Dim lp1_pout_scale As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP1_POUT_SCALE)
                            txtLoopBPoutResolution.Text = 2 ^ lp1_pout_scale

                        ' These Psys text boxes are left as they are; a name repeated in the list
                        ' selects the same empty case.
                        Case txtPsysCounter1.Name, txtPsysCounter2.Name, txtPsysCounter1Hex.Name, txtPsysCounter2Hex.Name, txtPsysAssertion.Name, txtPsysCounter1.Name, txtPsysCounter2.Name, txtPsysWarning1.Name, txtPsysWarning2.Name, txtPsysCritical.Name, txtPsysDeassertion.Name
                        Case txtLoopALoadlineSlope.Name
                            ' Raw × Delta to three decimals; the register Offset is not added
                            ' here.
                            txtLoopALoadlineSlope.Text = Format(GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg) * objReg.Delta, "0.000")
                        ' The table and VID setting come from fixed LP0 registers and are passed
                        ' to GetVidValue, which produces the text. The dictionary entry is not
                        ' used.
                        Case txtLoopAI2cVid.Name
                            Dim iTable As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP0_VID_TABLE)
                            Dim iRegValue As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP0_VID_SETTING)
                            txtLoopAI2cVid.Text = GetVidValue(iTable, iRegValue)
                        ' Loop B passes LP1_VID_TABLE and LP1_VID_SETTING to the same GetVidValue.
                        Case txtLoopBI2CVID.Name
                            Dim iTable As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP1_VID_TABLE)
                            Dim iRegValue As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.LP1_VID_SETTING)
                            txtLoopBI2CVID.Text = GetVidValue(iTable, iRegValue)
                        ' Loop B's loadline slope uses the same raw × Delta rule with its own
                        ' entry.
                        Case txtLoopBLoadlineSlope.Name
                            txtLoopBLoadlineSlope.Text = Format(GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg) * objReg.Delta, "0.000")
                        Case txtLoopBVidDacHigh.Name
                            ' Loop B shows the selection of the loop A combo. That combo must
                            ' already have an item selected. Otherwise SelectedItem is Nothing,
                            ' ToString throws, and the outer handler shows the exception text.
                            txtLoopBVidDacHigh.Text = cboLoopAVidDacHigh.SelectedItem.ToString
                        Case txtLoopBAlertAtVboot.Name
                            ' Loop B's alert-at-Vboot and PS4 ready boxes copy loop A combos as
                            ' well, and need those combos to have an item selected in the same
                            ' way.
                            txtLoopBAlertAtVboot.Text = cboLoopAAlertAtVboot.SelectedItem.ToString
                        Case txtLoopBPs4VrReady.Name
                            txtLoopBPs4VrReady.Text = cboLoopAPs4VrReady.SelectedItem.ToString
                        Case txtBoxLoopAPwrInMax2Eh.Name
                            ' The Pin resolution matches the Pin full-scale rule: 2 with scaling
                            ' disabled, and 2^(scale + 2) with scaling enabled, so 4, 8, 16, 32
                            ' for scale 0 to 3. Disabled scaling with a nonzero scale keeps the
                            ' default 2. The box shows PIN_MAX × resolution, for example 100 × 8 =
                            ' 800. Other presets use a fixed 2.
                            Select Case cboLoopASvidSupport.SelectedIndex
                                Case 0
                                    ' Note3LoopA is called with True in preset 0 and with False in
                                    ' every other preset, before the resolution is worked out.
                                    Note3LoopA(True)
                                    Dim lp0_pin_max_scale_en As Integer
                                    Dim lp0_pin_max_scale As Integer
                                    lp0_pin_max_scale_en = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.PIN_MAX_SCALE_EN)
                                    lp0_pin_max_scale = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.PIN_MAX_SCALE)

                                    Dim intPInResolution As Integer = 2
                                    If lp0_pin_max_scale_en = 0 And lp0_pin_max_scale = 0 Then

                                        intPInResolution = 2
                                    ElseIf lp0_pin_max_scale_en = 1 And lp0_pin_max_scale = 0 Then
                                        intPInResolution = 4
                                    ElseIf lp0_pin_max_scale_en = 1 And lp0_pin_max_scale = 1 Then

                                        intPInResolution = 8

                                    ElseIf lp0_pin_max_scale_en = 1 And lp0_pin_max_scale = 2 Then
                                        intPInResolution = 16
                                    ElseIf lp0_pin_max_scale_en = 1 And lp0_pin_max_scale = 3 Then
                                        intPInResolution = 32

                                    End If
                                    ' In preset 0 the resolution box is also written here, as well
                                    ' as in its own case. Whichever is visited later sets the
                                    ' final text, and both use the same table.
                                    txtLoopAPinMaxResolution.Text = intPInResolution
                                    Dim nudValue As Integer = (GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.PIN_MAX) * intPInResolution)
                                    txtBoxLoopAPwrInMax2Eh.Text = nudValue.ToString
                                Case Else
                                    Note3LoopA(False)
                                    ' Other presets show PIN_MAX × 2 and leave the resolution box
                                    ' alone; 100 shows 200.
                                    Dim nudValue As Integer = (GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.PIN_MAX) * 2)
                                    txtBoxLoopAPwrInMax2Eh.Text = nudValue.ToString
                            End Select
                        Case txtLoopBPinMax.Name
                            ' Uses the same resolution table as loop A and reads the same shared
                            ' PIN_MAX registers.
                            Select Case cboLoopBSvidSupport.SelectedIndex
                                Case 0
                                    ' Loop B's preset-0 path also calls Note3LoopA, the same
                                    ' routine as loop A. The argument passed from whichever of the
                                    ' two boxes is visited later is the last one it receives.
                                    Note3LoopA(True)
                                    Dim lp1_pin_max_scale_en As Integer
                                    Dim lp1_pin_max_scale As Integer
                                    lp1_pin_max_scale_en = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.PIN_MAX_SCALE_EN)
                                    lp1_pin_max_scale = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.PIN_MAX_SCALE)

                                    Dim intPInResolution As Integer = 2
                                    If lp1_pin_max_scale_en = 0 And lp1_pin_max_scale = 0 Then

                                        intPInResolution = 2
                                    ElseIf lp1_pin_max_scale_en = 1 And lp1_pin_max_scale = 0 Then
                                        intPInResolution = 4
                                    ElseIf lp1_pin_max_scale_en = 1 And lp1_pin_max_scale = 1 Then

                                        intPInResolution = 8

                                    ElseIf lp1_pin_max_scale_en = 1 And lp1_pin_max_scale = 2 Then
                                        intPInResolution = 16
                                    ElseIf lp1_pin_max_scale_en = 1 And lp1_pin_max_scale = 3 Then
                                        intPInResolution = 32

                                    End If
                                    txtLoopBPinMaxResolution.Text = intPInResolution
                                    Dim nudValue As Integer = (GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.PIN_MAX) * intPInResolution)
                                    txtLoopBPinMax.Text = nudValue.ToString
                                Case Else
                                    Note3LoopA(False)
                                    Dim nudValue As Integer = (GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.PIN_MAX) * 2)
                                    txtLoopBPinMax.Text = nudValue.ToString
                            End Select
                        ' Same resolution table as above, applied whatever SVID preset is
                        ' selected.
                        Case txtLoopAPinMaxResolution.Name
                            ' This box is recomputed on each visit from PIN_MAX_SCALE_EN and
                            ' PIN_MAX_SCALE, with no dependence on the SVID preset.
                            Dim lp0_pin_max_scale_en As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.PIN_MAX_SCALE_EN)
                            Dim lp0_pin_max_scale As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.PIN_MAX_SCALE)

                            Dim intPInResolution As Integer = 2
                            If lp0_pin_max_scale_en = 0 And lp0_pin_max_scale = 0 Then

                                intPInResolution = 2
                            ElseIf lp0_pin_max_scale_en = 1 And lp0_pin_max_scale = 0 Then
                                intPInResolution = 4
                            ElseIf lp0_pin_max_scale_en = 1 And lp0_pin_max_scale = 1 Then

                                intPInResolution = 8

                            ElseIf lp0_pin_max_scale_en = 1 And lp0_pin_max_scale = 2 Then
                                intPInResolution = 16
                            ElseIf lp0_pin_max_scale_en = 1 And lp0_pin_max_scale = 3 Then
                                intPInResolution = 32

                            End If
                            txtLoopAPinMaxResolution.Text = intPInResolution

                        Case txtLoopBPinMaxResolution.Name
                            ' Loop B reads the same two registers with the same table, so both
                            ' resolution boxes show the same number for the same register values.
                            Dim lp1_pin_max_scale_en As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.PIN_MAX_SCALE_EN)
                            Dim lp1_pin_max_scale As Integer = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, Sequoia.PIN_MAX_SCALE)

                            Dim intPInResolution As Integer = 2
                            If lp1_pin_max_scale_en = 0 And lp1_pin_max_scale = 0 Then

                                intPInResolution = 2
                            ElseIf lp1_pin_max_scale_en = 1 And lp1_pin_max_scale = 0 Then
                                intPInResolution = 4
                            ElseIf lp1_pin_max_scale_en = 1 And lp1_pin_max_scale = 1 Then

                                intPInResolution = 8

                            ElseIf lp1_pin_max_scale_en = 1 And lp1_pin_max_scale = 2 Then
                                intPInResolution = 16
                            ElseIf lp1_pin_max_scale_en = 1 And lp1_pin_max_scale = 3 Then
                                intPInResolution = 32

                            End If
                            txtLoopBPinMaxResolution.Text = intPInResolution
                        Case txtBoxPwrInMaxRes.Name
                            Dim intPinMaxValue As Integer = 0
                            ' txtPsysMaxPin is read as text and holds whatever it showed when this
                            ' box is visited. It must be refreshed earlier in the pass to reflect
                            ' the device.
                            If txtPsysMaxPin.Text <> "" Then
                                intPinMaxValue = Convert.ToInt32(txtPsysMaxPin.Text)
                            End If
                            ' Picks the smallest resolution at which 255 steps cover the value:
                            ' 510 = 255 × 2, on up to 8160 = 255 × 32. For example 1500 gives 8.
                            ' Empty text counts as 0 and gives 2. Above 8160 the text is left
                            ' unchanged. Non-numeric text makes Convert.ToInt32 throw, and the
                            ' outer handler shows it.
                            If intPinMaxValue <= 510 Then
                                txtBoxPwrInMaxRes.Text = "2"
                            ElseIf intPinMaxValue <= 1020 Then
                                txtBoxPwrInMaxRes.Text = "4"
                            ElseIf intPinMaxValue <= 2040 Then
                                txtBoxPwrInMaxRes.Text = "8"
                            ElseIf intPinMaxValue <= 4080 Then
                                txtBoxPwrInMaxRes.Text = "16"
                            ElseIf intPinMaxValue <= 8160 Then
                                txtBoxPwrInMaxRes.Text = "32"

                            End If
                        Case Else
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                ' objReg and intValue are reloaded here, and the register is read
                                ' again for the text: 10 shows 0A and 300 shows 12C.
                                objReg = ControlDictionary.Item(controlItem.Name)
                                intValue = GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg)
                                ' The default readout is the raw register as at least two hex
                                ' digits.
                                DirectCast(controlItem, TextBox).Text = Hex(GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, objReg)).PadLeft(2, "0")
                            End If
                    End Select

            End Select
        Catch ex As Exception
            ' ex.ToString includes the exception type, message and stack trace, so the box shows
            ' all three. Work on this control then ends, and the caller's loop moves on.
            MsgBox(ex.ToString)
        End Try
        ' Runs at the end of every call, nested ones included, and also after an exception was
        ' caught.
        btnWrite.Text = "Write to device"


    End Sub


End Class
