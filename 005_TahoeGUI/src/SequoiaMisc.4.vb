' Keeps the form's controls and the selected device's register values in step, in both directions.
' RefreshForm walks tab pages, group boxes and panels recursively and sets each leaf control from
' the values GetRegisterValue returns. It uses ControlDictionary to map a control name to its
' RegisterClass, and hand-coded register pairs for the open-loop and address combo boxes.
' UpdateRegisters goes the other way: it may first rewrite the address base and the stored I2C
' address, then gathers registers from every tab into one list, writes that list, reads it back
' and reports the outcome on the Write button. Both methods act only on the device chosen by
' SelectedGroupIndex and SelectedDeviceIndex.
Partial Public Class SequoiaMisc
    Inherits System.Windows.Forms.Form

#Region "Form for GUI user input "
    ''' <summary>
    ''' Sets one control from the current register values, or, for a container, calls itself for
    ''' each enabled child. A control whose name has no entry in ControlDictionary is left
    ''' untouched, except for the combo boxes handled by name below.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim regClass As RegisterClass
        Dim chkControl As CheckBox
        Dim cboControl As ComboBox
        Dim numControl As NumericUpDown
        Dim txtControl As TextBox
        Dim lp_mode As Integer
        Dim ch1_hi, ch1_lo As Integer
        Dim LP_FORCE_DUTY_EN, LP_PWM_FORCE_SOURCE As Integer
        ' Read on every call, including each recursive one, although only the loop B phase 1 and
        ' phase 2 combo boxes use it to choose which channel pair to show.
        lp_mode = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LOOP_MODE)
        ' Select Case on a Type compares for exact equality, so a control whose type derives from
        ' one of these classes matches no case and is skipped.
        Select Case controlItem.GetType
            Case GetType(TabControl)
                Dim tab As TabControl = controlItem
                For Each page As TabPage In tab.TabPages
                    For Each control As Control In page.Controls
                        ' Disabled children, and everything inside a disabled container, keep
                        ' whatever they showed before.
                        If control.Enabled Then
                            RefreshForm(control)
                        End If
                    Next
                Next

            Case GetType(GroupBox)
                Dim group As GroupBox = controlItem
                For Each control As Control In group.Controls
                    If control.Enabled Then
                        RefreshForm(control)
                    End If
                Next

            Case GetType(Panel)
                Dim pnl As Panel = controlItem
                For Each control As Control In pnl.Controls
                    If control.Enabled Then
                        RefreshForm(control)
                    End If
                Next

            Case GetType(CheckBox)
                ' Checkboxes with no ControlDictionary entry are skipped.
                If ControlDictionary.ContainsKey(controlItem.Name) Then
                    regClass = ControlDictionary(controlItem.Name)
                    chkControl = controlItem
                    Select Case controlItem.Name
                        Case Me.chkLoopAUseDoubleDriver.Name, Me.chkLoopBUseDoubleDriver.Name
                            ' These two checkboxes show the inverse of their register bit, so a
                            ' register value of 0 checks the box and 1 clears it.
                            chkControl.Checked = Not Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regClass))
                        Case Else
                            chkControl.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regClass))
                    End Select
                End If

            Case GetType(NumericUpDown)
                If ControlDictionary.ContainsKey(controlItem.Name) Then
                    regClass = ControlDictionary(controlItem.Name)
                    numControl = controlItem
                    ' Range and step are reloaded on each refresh so that SetValue places the
                    ' value against the limits of this register's RegisterClass.
                    numControl.Minimum = regClass.Min
                    numControl.Maximum = regClass.Max
                    numControl.Increment = regClass.Delta

                    ' The shown value is the raw register count scaled by Delta and shifted by
                    ' Offset; for example raw 10 with Delta 2 and Offset 100 shows 120. Signed
                    ' registers first pass through UInt2Int with the field Length, so the sign
                    ' comes from that many bits before scaling.
                    If regClass.Signed Then
                        SetValue(numControl, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regClass), regClass.Length) * regClass.Delta + regClass.Offset)
                    Else
                        SetValue(numControl, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regClass) * regClass.Delta + regClass.Offset)
                    End If
                End If

            ' Combo boxes are matched by name first, so the address and open-loop boxes work
            ' without a ControlDictionary entry, unlike checkboxes, numeric boxes and text boxes.
            Case GetType(ComboBox)
                cboControl = controlItem
                Select Case controlItem.Name
                    Case Me.cboBaseAddress.Name
                        ' The combo box index is the position of the register value within
                        ' addrOptions, and PopulateAddress receives that same index;
                        ' UpdateRegisters maps the index back through an identical list, so both
                        ' lists must keep the same order.
                        Dim nvmbaseAddr As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SADDR_BASE)
                        Dim addrOptions() As Integer = {&H18, &H19, &H38, &H39, &H58, &H59, &H78, &H79}
                        Dim errMsg As String = ""
                        Try
                            ' Array.IndexOf returns -1 when the value is not in the list; the
                            ' Catch branch clears the selection and sets the error text if setting
                            ' the index or PopulateAddress throws.
                            Dim find As Integer = Array.IndexOf(addrOptions, nvmbaseAddr)
                            cboBaseAddress.SelectedIndex = find
                            PopulateAddress(find)
                        Catch ex As Exception
                            cboBaseAddress.SelectedIndex = -1
                            errMsg = "Select a valid item"
                        End Try
                        ' An empty message clears a previous error on the control, so SetError is
                        ' called on every refresh, not only on failure.
                        SetError(cboControl, errMsg)

                    ' The two register bits map to three entries: both 0 gives index 0,
                    ' FORCE_SOURCE alone gives 1, FORCE_DUTY_EN alone gives 2; both set has no
                    ' entry, so the selection is cleared and flagged.
                    Case Me.cboLoopAOpenLoopBehavior.Name
                        LP_FORCE_DUTY_EN = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_FORCE_DUTY_EN)
                        LP_PWM_FORCE_SOURCE = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PWM_FORCE_SOURCE)
                        Dim errMsg As String = ""
                        If LP_FORCE_DUTY_EN = 0 And LP_PWM_FORCE_SOURCE = 0 Then
                            cboControl.SelectedIndex = 0
                        ElseIf LP_FORCE_DUTY_EN = 0 And LP_PWM_FORCE_SOURCE = 1 Then
                            cboControl.SelectedIndex = 1
                        ElseIf LP_FORCE_DUTY_EN = 1 And LP_PWM_FORCE_SOURCE = 0 Then
                            cboControl.SelectedIndex = 2
                        Else
                            cboControl.SelectedIndex = -1
                            errMsg = "Select a valid item"
                        End If
                        SetError(cboControl, errMsg)


                    ' Each loop A phase box mirrors one channel's pair of force bits, which must
                    ' agree: both 0 selects index 0, both 1 selects index 1, and a mixed pair
                    ' clears the selection and shows an error. Phases 1 to 8 read channels 1 to 8
                    ' in order.
                    Case Me.cboLoopAOpenLoopPh1.Name
                        ch1_hi = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_PWM_FORCE_HI_BIF)
                        ch1_lo = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_PWM_FORCE_LO_BIF)
                        Dim errMsg As String = ""
                        If ch1_hi = 0 And ch1_lo = 0 Then
                            cboControl.SelectedIndex = 0
                        ElseIf ch1_hi = 1 And ch1_lo = 1 Then
                            cboControl.SelectedIndex = 1
                        Else
                            cboControl.SelectedIndex = -1
                            errMsg = "Select a valid item"
                        End If
                        SetError(cboControl, errMsg)

                    Case Me.cboLoopAOpenLoopPh2.Name
                        ch1_hi = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_PWM_FORCE_HI_BIF)
                        ch1_lo = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_PWM_FORCE_LO_BIF)
                        Dim errMsg As String = ""
                        If ch1_hi = 0 And ch1_lo = 0 Then
                            cboControl.SelectedIndex = 0
                        ElseIf ch1_hi = 1 And ch1_lo = 1 Then
                            cboControl.SelectedIndex = 1
                        Else
                            cboControl.SelectedIndex = -1
                            errMsg = "Select a valid item"
                        End If
                        SetError(cboControl, errMsg)

                    Case Me.cboLoopAOpenLoopPh3.Name
                        ch1_hi = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH3_PWM_FORCE_HI_BIF)
                        ch1_lo = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH3_PWM_FORCE_LO_BIF)
                        Dim errMsg As String = ""
                        If ch1_hi = 0 And ch1_lo = 0 Then
                            cboControl.SelectedIndex = 0
                        ElseIf ch1_hi = 1 And ch1_lo = 1 Then
                            cboControl.SelectedIndex = 1
                        Else
                            cboControl.SelectedIndex = -1
                            errMsg = "Select a valid item"
                        End If
                        SetError(cboControl, errMsg)

                    Case Me.cboLoopAOpenLoopPh4.Name
                        ch1_hi = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_PWM_FORCE_HI_BIF)
                        ch1_lo = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_PWM_FORCE_LO_BIF)
                        Dim errMsg As String = ""
                        If ch1_hi = 0 And ch1_lo = 0 Then
                            cboControl.SelectedIndex = 0
                        ElseIf ch1_hi = 1 And ch1_lo = 1 Then
                            cboControl.SelectedIndex = 1
                        Else
                            cboControl.SelectedIndex = -1
                            errMsg = "Select a valid item"
                        End If
                        SetError(cboControl, errMsg)

                    Case Me.cboLoopAOpenLoopPh5.Name
                        ch1_hi = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_PWM_FORCE_HI_BIF)
                        ch1_lo = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_PWM_FORCE_LO_BIF)
                        Dim errMsg As String = ""
                        If ch1_hi = 0 And ch1_lo = 0 Then
                            cboControl.SelectedIndex = 0
                        ElseIf ch1_hi = 1 And ch1_lo = 1 Then
                            cboControl.SelectedIndex = 1
                        Else
                            cboControl.SelectedIndex = -1
                            errMsg = "Select a valid item"
                        End If
                        SetError(cboControl, errMsg)

                    Case Me.cboLoopAOpenLoopPh6.Name
                        ch1_hi = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH6_PWM_FORCE_HI_BIF)
                        ch1_lo = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH6_PWM_FORCE_LO_BIF)
                        Dim errMsg As String = ""
                        If ch1_hi = 0 And ch1_lo = 0 Then
                            cboControl.SelectedIndex = 0
                        ElseIf ch1_hi = 1 And ch1_lo = 1 Then
                            cboControl.SelectedIndex = 1
                        Else
                            cboControl.SelectedIndex = -1
                            errMsg = "Select a valid item"
                        End If
                        SetError(cboControl, errMsg)

                    Case Me.cboLoopAOpenLoopPh7.Name
                        ch1_hi = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH7_PWM_FORCE_HI_BIF)
                        ch1_lo = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH7_PWM_FORCE_LO_BIF)
                        Dim errMsg As String = ""
                        If ch1_hi = 0 And ch1_lo = 0 Then
                            cboControl.SelectedIndex = 0
                        ElseIf ch1_hi = 1 And ch1_lo = 1 Then
                            cboControl.SelectedIndex = 1
                        Else
                            cboControl.SelectedIndex = -1
                            errMsg = "Select a valid item"
                        End If
                        SetError(cboControl, errMsg)

                    Case Me.cboLoopAOpenLoopPh8.Name
                        ch1_hi = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH8_PWM_FORCE_HI_BIF)
                        ch1_lo = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH8_PWM_FORCE_LO_BIF)
                        Dim errMsg As String = ""
                        If ch1_hi = 0 And ch1_lo = 0 Then
                            cboControl.SelectedIndex = 0
                        ElseIf ch1_hi = 1 And ch1_lo = 1 Then
                            cboControl.SelectedIndex = 1
                        Else
                            cboControl.SelectedIndex = -1
                            errMsg = "Select a valid item"
                        End If
                        SetError(cboControl, errMsg)

                    ' Same mapping as loop A, using the LP1 registers, except that an unmatched
                    ' pair is flagged only while this combo box is enabled; otherwise the
                    ' selection stays as it was and the error text is cleared.
                    Case Me.cboLoopBOpenLoopBehavior.Name
                        LP_FORCE_DUTY_EN = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_FORCE_DUTY_EN)
                        LP_PWM_FORCE_SOURCE = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PWM_FORCE_SOURCE)
                        Dim errMsg As String = ""
                        If LP_FORCE_DUTY_EN = 0 And LP_PWM_FORCE_SOURCE = 0 Then
                            cboControl.SelectedIndex = 0
                        ElseIf LP_FORCE_DUTY_EN = 0 And LP_PWM_FORCE_SOURCE = 1 Then
                            cboControl.SelectedIndex = 1
                        ElseIf LP_FORCE_DUTY_EN = 1 And LP_PWM_FORCE_SOURCE = 0 Then
                            cboControl.SelectedIndex = 2
                        Else
                            If cboControl.Enabled Then
                                cboControl.SelectedIndex = -1
                                errMsg = "Select a valid item"
                            End If
                        End If
                        SetError(cboControl, errMsg)

                    ' The channel behind this box depends on lp_mode: 7 or 3 reads channel 5, and
                    ' any other value reads channel 8. The hi and lo bits follow the same matching
                    ' rule as the loop A phases.
                    Case Me.cboLoopBOpenLoopPh1.Name
                        Dim ch5_hi As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_PWM_FORCE_HI_BIF)
                        Dim ch5_lo As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_PWM_FORCE_LO_BIF)
                        Dim ch8_hi As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH8_PWM_FORCE_HI_BIF)
                        Dim ch8_lo As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH8_PWM_FORCE_LO_BIF)
                        Dim errMsg As String = ""
                        If lp_mode = 7 Or lp_mode = 3 Then
                            If ch5_hi = 0 And ch5_lo = 0 Then
                                cboControl.SelectedIndex = 0
                            ElseIf ch5_hi = 1 And ch5_lo = 1 Then
                                cboControl.SelectedIndex = 1
                            Else
                                cboControl.SelectedIndex = -1
                                errMsg = "Select a valid item"
                            End If
                        Else
                            If ch8_hi = 0 And ch8_lo = 0 Then
                                cboControl.SelectedIndex = 0
                            ElseIf ch8_hi = 1 And ch8_lo = 1 Then
                                cboControl.SelectedIndex = 1
                            Else
                                cboControl.SelectedIndex = -1
                                errMsg = "Select a valid item"
                            End If
                        End If
                        SetError(cboControl, errMsg)

                    ' Uses the same lp_mode split as phase 1: 7 or 3 reads channel 4, and anything
                    ' else reads channel 7.
                    Case Me.cboLoopBOpenLoopPh2.Name
                        Dim ch4_hi As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_PWM_FORCE_HI_BIF)
                        Dim ch4_lo As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_PWM_FORCE_LO_BIF)
                        Dim ch7_hi As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH7_PWM_FORCE_HI_BIF)
                        Dim ch7_lo As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH7_PWM_FORCE_LO_BIF)
                        Dim errMsg As String = ""
                        If lp_mode = 7 Or lp_mode = 3 Then
                            If ch4_hi = 0 And ch4_lo = 0 Then
                                cboControl.SelectedIndex = 0
                            ElseIf ch4_hi = 1 And ch4_lo = 1 Then
                                cboControl.SelectedIndex = 1
                            Else
                                cboControl.SelectedIndex = -1
                                errMsg = "Select a valid item"
                            End If
                        Else
                            If ch7_hi = 0 And ch7_lo = 0 Then
                                cboControl.SelectedIndex = 0
                            ElseIf ch7_hi = 1 And ch7_lo = 1 Then
                                cboControl.SelectedIndex = 1
                            Else
                                cboControl.SelectedIndex = -1
                                errMsg = "Select a valid item"
                            End If
                        End If
                        SetError(cboControl, errMsg)

                    ' Loop B phase 3 always reads channel 6, whatever lp_mode holds, so it shares
                    ' its registers with the loop A phase 6 box.
                    Case Me.cboLoopBOpenLoopPh3.Name
                        ch1_hi = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH6_PWM_FORCE_HI_BIF)
                        ch1_lo = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH6_PWM_FORCE_LO_BIF)
                        Dim errMsg As String = ""
                        If ch1_hi = 0 And ch1_lo = 0 Then
                            cboControl.SelectedIndex = 0
                        ElseIf ch1_hi = 1 And ch1_lo = 1 Then
                            cboControl.SelectedIndex = 1
                        Else
                            cboControl.SelectedIndex = -1
                            errMsg = "Select a valid item"
                        End If
                        SetError(cboControl, errMsg)

                    ' Always reads channel 5, which the loop A phase 5 box also reads, as does
                    ' loop B phase 1 when lp_mode is 7 or 3.
                    Case Me.cboLoopBOpenLoopPh4.Name
                        ch1_hi = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_PWM_FORCE_HI_BIF)
                        ch1_lo = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_PWM_FORCE_LO_BIF)
                        Dim errMsg As String = ""
                        If ch1_hi = 0 And ch1_lo = 0 Then
                            cboControl.SelectedIndex = 0
                        ElseIf ch1_hi = 1 And ch1_lo = 1 Then
                            cboControl.SelectedIndex = 1
                        Else
                            cboControl.SelectedIndex = -1
                            errMsg = "Select a valid item"
                        End If
                        SetError(cboControl, errMsg)

                    ' The raw register value is used directly as the item index, so the items must
                    ' be listed in register-value order starting at 0.
                    Case Me.cboLoopAMinPulseWidth.Name
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            regClass = ControlDictionary(controlItem.Name)
                            cboControl.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regClass)
                        End If

                    ' Same direct mapping as loop A, and the error text is cleared afterwards.
                    Case Me.cboLoopBMinPulseWidth.Name
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            regClass = ControlDictionary(controlItem.Name)
                            cboControl.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regClass)
                            SetError(cboControl, "")
                        End If

                    ' Any other mapped combo box also uses the register value as its index. A
                    ' value past the last item makes the ComboBox setter throw
                    ' ArgumentOutOfRangeException, which lands in the Catch, clears the selection
                    ' and flags it.
                    Case Else
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            Try
                                regClass = ControlDictionary(controlItem.Name)
                                cboControl.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regClass)
                                SetError(cboControl, "")
                            Catch ex As Exception
                                cboControl.SelectedIndex = -1
                                SetError(cboControl, "Select a valid item")
                            End Try
                        End If
                End Select

            ' Only txtNvmAddress has handling here; other mapped text boxes are looked up but not
            ' changed.
            Case GetType(TextBox)
                Try
                    If ControlDictionary.ContainsKey(controlItem.Name) Then
                        regClass = ControlDictionary(controlItem.Name)
                        txtControl = controlItem
                        Select Case txtControl.Name
                            Case Me.txtNvmAddress.Name
                                ' The register holds half the address, so it is doubled before
                                ' being shown in hex; for example a register value of &H0C shows
                                ' as "18", which the check below then flags.
                                Dim shadowAddr As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regClass) * 2
                                txtControl.Text = Hex(shadowAddr).ToString
                                If Me.txtNvmAddress.Text <> "" Then
                                    ' Prefixing "&H" lets the implicit String-to-Integer
                                    ' conversion parse the text as hexadecimal. Text that is not
                                    ' hex throws, and the empty Catch below absorbs it so the
                                    ' method still reaches the button caption.
                                    Dim addr As Integer = "&H" & Me.txtNvmAddress.Text
                                    ' A raw 0 is refused only while the NVM address is in use
                                    ' (XV_SADDR_OVERRIDE 1); a new device holds 0 with pinset encoding.
                                    If (addr = 0 And GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SADDR_OVERRIDE) = 1) Or txtNvmAddress.Text = "18" Or txtNvmAddress.Text = "EE" Or addr > 255 Then
                                        ' Because the register is doubled, a register value of 128
                                        ' or more gives an address above 255 and lands here.
                                        SetError(txtNvmAddress, "Please enter a valid address between [02- 16] and [19-FE] other than 00, 18, and EE")
                                    End If
                                End If
                        End Select
                    End If
                Catch ex As Exception

                End Try
        End Select
        ' Runs at the end of every call, recursive ones included, so any refresh restores the
        ' button caption.
        Me.btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' Pushes the form's state to the selected device in one batch write, then reads the same
    ''' registers back. The outcome is reported only through the error provider on btnWrite, and
    ''' nothing is rethrown to the caller.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim returnValue As Integer
        Dim registersToSend As New List(Of RegisterClass)

        Try
            ' The address base is rewritten only for parts other than the excluded part number,
            ' and only when cboAddressSelection is not on index 0.
            If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber <> "XDPE14286A" And Me.cboAddressSelection.SelectedIndex <> 0 Then
                Dim baseAddresses() As Integer = {&H18, &H19, &H38, &H39, &H58, &H59, &H78, &H79}
                ' An unselected base combo box has index -1, which throws here; the outer Catch
                ' shows that message on the Write button and nothing is written.
                Dim sAddr_base As Integer = baseAddresses(Me.cboBaseAddress.SelectedIndex)
                ' The old base is read before UpdateRegisterValue replaces it, because the new I2C
                ' address is derived from the old base.
                Dim nvm_sAddr_base As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SADDR_BASE)
                Dim shadowAddress As Byte = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SADDR_BASE, sAddr_base)
                ' The base register is written on its own, ahead of the batch list. The stored I2C
                ' address then keeps its offset from the base: for example address &H1A with old
                ' base &H18 and new base &H38 becomes &H3A, and Mod 128 keeps the result within 7
                ' bits.
                WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SADDR_BASE)
                'Update new shadow I2C address
                GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress = (shadowAddress - nvm_sAddr_base + sAddr_base) Mod 128
            End If

            ' Action_19_3 receives the empty list before the tab walk, so anything it adds to the
            ' list comes before the registers collected from the controls.
            Action_19_3(registersToSend)

            ' Every top-level control on every tab page is passed, together with the shared list,
            ' to the overload of UpdateRegisters; unlike RefreshForm, no Enabled check is made at
            ' this level.
            For Each page As TabPage In tbcTopLevel.TabPages
                For Each control As Control In page.Controls
                    UpdateRegisters(control, registersToSend)
                Next
            Next

            ' The flag is cleared before each batch write.
            shutdown_mask_previous_updated = False
            ' The read-back runs only when the write returned 0, and its result replaces the write
            ' result, so a failed read-back is reported even after a good write.
            returnValue = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, registersToSend)
            If returnValue = 0 Then
                returnValue = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, registersToSend)
            End If
            ' A result of 0 clears the button error, -1 is reported as a cable problem, and any
            ' other value as an interrupted I2C transfer.
            If returnValue = 0 Then
                errWriteButton.SetError(btnWrite, "")
            ElseIf returnValue = -1 Then
                errWriteButton.SetError(btnWrite, "Check USB cable connections.")
            Else
                errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
            End If

        Catch ex As Exception
            ' Any exception from the steps above, including an invalid base selection, stops the
            ' update and shows its message on the Write button.
            errWriteButton.SetError(btnWrite, ex.Message)
        End Try
    End Sub
#End Region

End Class
