' Loads register values for the selected group and device into the form's controls, and sends
' edited values back to the device. RefreshForm walks tab controls and group boxes recursively.
' For each leaf control it finds the register through ControlDictionary by the control's name and
' converts the raw value into a check state, a scaled number, a combo index or hex text. A few
' combo boxes and one spinner bypass the dictionary: they pick a channel register from the bond
' option trim and loop mode, or turn a pair of bits into one selection. UpdateRegisters gathers
' registers from every control on tbcTopLevel's pages, writes the list, reads it back only when
' the write succeeds, and reports the result on btnWrite's error provider. SelectedGroupIndex and
' SelectedDeviceIndex choose the device for both directions.
Imports PowerClient.GUIPlugin

Partial Public Class TahoeMisc
    Inherits System.Windows.Forms.Form

#Region "Refresh Form Code"
    ''' <summary>
    ''' Refreshes one control, or a container and everything inside it, from the device's stored
    ''' register values. It is called on a TabControl or GroupBox to refresh a whole area, and calls
    ''' itself for each child it descends into.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim registerValue As RegisterClass
        Dim theComboBox As ComboBox
        Dim theNumericUpDown As NumericUpDown
        Dim hiBit, loBit, chargeRegister, dischargeRegister As Integer
        ' This is read again on every call, recursive ones included. The Loop B Ph2 gain
        ' spinner and open-loop box use it, together with the bond option trim.
        Dim loopMode As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LOOP_MODE)

        ' Select Case compares exact runtime types. A control whose type is not listed here,
        ' including a subclass of a listed type or a container such as a Panel, is neither
        ' refreshed nor descended into.
        Select Case controlItem.GetType
            Case GetType(TabControl)
                Dim theTabControl As TabControl = DirectCast(controlItem, TabControl)
                For Each page As TabPage In theTabControl.TabPages
                    For Each control As Control In page.Controls
                        ' Only enabled children are refreshed. A disabled control keeps whatever
                        ' value it showed before, and a disabled group box hides its whole subtree
                        ' from this pass.
                        If control.Enabled Then
                            RefreshForm(control)
                        End If
                    Next
                Next
            Case GetType(System.Windows.Forms.GroupBox)
                Dim theGroupBox As GroupBox = DirectCast(controlItem, GroupBox)
                For Each control As Control In theGroupBox.Controls
                    If control.Enabled Then
                        RefreshForm(control)
                    End If
                Next
            Case GetType(Windows.Forms.CheckBox)
                ' The control's name is the lookup key for its register. Int2Bln turns the stored
                ' integer into the check state.
                registerValue = ControlDictionary.Item(controlItem.Name)
                DirectCast(controlItem, CheckBox).Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerValue))
            Case GetType(Windows.Forms.NumericUpDown)
                Select Case controlItem.Name
                    ' These gain spinners show the register in thousandths. Min, Max and Delta are
                    ' divided by 1000, and the raw value is multiplied by the resulting increment
                    ' rather than by Delta and Offset.
                    Case nudLoopAIsenGainPh1.Name,
                         nudLoopAIsenGainPh2.Name,
                         nudLoopAIsenGainPh3.Name,
                         nudLoopAIsenGainPh4.Name,
                         nudLoopAIsenGainPh5.Name,
                         nudLoopAIsenGainPh6.Name,
                         nudLoopAIsenGainPh7.Name,
                         nudLoopAIsenGainPh8.Name,
                         nudLoopBIsenGainPh1.Name,
                         nudLoopBIsenGainPh3.Name,
                         nudLoopBIsenGainPh4.Name
                        registerValue = ControlDictionary.Item(controlItem.Name)
                        theNumericUpDown = CType(controlItem, NumericUpDown)
                        With theNumericUpDown
                            ' Example: a register with Delta 5 gets Increment 0.005. A raw value
                            ' of 200 then displays as 200 * 0.005 = 1.0, and Offset is not applied
                            ' on this path.
                            .Minimum = registerValue.Min / 1000
                            .Maximum = registerValue.Max / 1000
                            .Increment = registerValue.Delta / 1000
                            SetValue(theNumericUpDown, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerValue) * Convert.ToSingle(.Increment))
                        End With
                    ' No dictionary entry is used here. BOND_OPTION_TRIM 1 with loop mode 3 maps
                    ' this spinner to CH4_APC, and anything else maps it to CH7_APC.
                    Case nudLoopBIsenGainPh2.Name
                        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.BOND_OPTION_TRIM) = 1 And loopMode = 3 Then
                            registerValue = Tahoe.CH4_APC
                        Else
                            registerValue = Tahoe.CH7_APC
                        End If
                        ' The same thousandths scaling as the other gain spinners, applied to
                        ' whichever of CH4_APC or CH7_APC was chosen above.
                        theNumericUpDown = CType(controlItem, NumericUpDown)
                        With theNumericUpDown
                            .Minimum = registerValue.Min / 1000
                            .Maximum = registerValue.Max / 1000
                            .Increment = registerValue.Delta / 1000
                            SetValue(theNumericUpDown, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerValue) * Convert.ToSingle(.Increment))
                        End With
                    Case Else
                        ' For a general spinner the displayed value is raw * Delta + Offset, while
                        ' Minimum and Maximum are copied from the register unchanged. Example: raw
                        ' 10, Delta 2, Offset -5 displays 15.
                        registerValue = ControlDictionary.Item(controlItem.Name)
                        theNumericUpDown = CType(controlItem, NumericUpDown)
                        With theNumericUpDown
                            .Minimum = registerValue.Min
                            .Maximum = registerValue.Max
                            .Increment = registerValue.Delta
                            ' For a signed register, UInt2Int reinterprets the raw field using the
                            ' register's Length before the Delta and Offset scaling is applied.
                            If registerValue.Signed Then
                                SetValue(theNumericUpDown, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerValue), registerValue.Length) * registerValue.Delta + registerValue.Offset)
                            Else
                                SetValue(theNumericUpDown, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerValue) * registerValue.Delta + registerValue.Offset)
                            End If

                        End With

                End Select
            Case GetType(Windows.Forms.ComboBox)
                ' Several combo boxes have no single register behind them. Their selection comes
                ' from a pair of register bits read directly, with SetError marking any
                ' combination that has no matching item.
                theComboBox = CType(controlItem, ComboBox)
                Dim errorString As String
                If controlItem.Name = cboLoopAOpenLoopBehavior.Name Then
                    ' The behavior boxes map (force duty enable, force source) as follows: (0,0)
                    ' selects item 0, (0,1) selects item 1 and (1,0) selects item 2. Any other
                    ' pair, including (1,1), clears the selection and shows an error.
                    chargeRegister = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_FORCE_DUTY_EN)
                    dischargeRegister = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_PWM_FORCE_SOURCE)
                    errorString = ""
                    If chargeRegister = 0 And dischargeRegister = 0 Then
                        theComboBox.SelectedIndex = 0
                    ElseIf chargeRegister = 0 And dischargeRegister = 1 Then
                        theComboBox.SelectedIndex = 1
                    ElseIf chargeRegister = 1 And dischargeRegister = 0 Then
                        theComboBox.SelectedIndex = 2
                    Else
                        ' An index of -1 leaves the box with no item selected, so the user must
                        ' choose one before writing.
                        theComboBox.SelectedIndex = -1
                        errorString = "Select a valid item"
                    End If
                    ' Passing an empty string clears any error shown earlier, so a box that now
                    ' holds a valid pair loses its old error mark.
                    SetError(theComboBox, errorString)

                ElseIf controlItem.Name = cboLoopAOpenLoopPh1.Name Then
                    ' Each open-loop phase box needs the hi and lo force bits to agree: both 0
                    ' selects item 0 and both 1 selects item 1. A mixed pair clears the selection
                    ' and flags an error.
                    hiBit = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH1_PWM_FORCE_HI_BIF)
                    loBit = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH1_PWM_FORCE_LO_BIF)
                    errorString = ""
                    If hiBit = 0 And loBit = 0 Then
                        theComboBox.SelectedIndex = 0
                    ElseIf hiBit = 1 And loBit = 1 Then
                        theComboBox.SelectedIndex = 1
                    Else
                        theComboBox.SelectedIndex = -1
                        errorString = "Select a valid item"
                    End If
                    SetError(theComboBox, errorString)
                ElseIf controlItem.Name = cboLoopAOpenLoopPh2.Name Then
                    hiBit = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH2_PWM_FORCE_HI_BIF)
                    loBit = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH2_PWM_FORCE_LO_BIF)
                    errorString = ""
                    If hiBit = 0 And loBit = 0 Then
                        theComboBox.SelectedIndex = 0
                    ElseIf hiBit = 1 And loBit = 1 Then
                        theComboBox.SelectedIndex = 1
                    Else
                        theComboBox.SelectedIndex = -1
                        errorString = "Select a valid item"
                    End If
                    SetError(theComboBox, errorString)
                ElseIf controlItem.Name = cboLoopAOpenLoopPh3.Name Then
                    hiBit = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH3_PWM_FORCE_HI_BIF)
                    loBit = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH3_PWM_FORCE_LO_BIF)
                    errorString = ""
                    If hiBit = 0 And loBit = 0 Then
                        theComboBox.SelectedIndex = 0
                    ElseIf hiBit = 1 And loBit = 1 Then
                        theComboBox.SelectedIndex = 1
                    Else
                        theComboBox.SelectedIndex = -1
                        errorString = "Select a valid item"
                    End If
                    SetError(theComboBox, errorString)
                ElseIf controlItem.Name = cboLoopAOpenLoopPh4.Name Then
                    hiBit = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH4_PWM_FORCE_HI_BIF)
                    loBit = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH4_PWM_FORCE_LO_BIF)
                    errorString = ""
                    If hiBit = 0 And loBit = 0 Then
                        theComboBox.SelectedIndex = 0
                    ElseIf hiBit = 1 And loBit = 1 Then
                        theComboBox.SelectedIndex = 1
                    Else
                        theComboBox.SelectedIndex = -1
                        errorString = "Select a valid item"
                    End If
                    SetError(theComboBox, errorString)
                ElseIf controlItem.Name = cboLoopAOpenLoopPh5.Name Then
                    hiBit = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH5_PWM_FORCE_HI_BIF)
                    loBit = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH5_PWM_FORCE_LO_BIF)
                    errorString = ""
                    If hiBit = 0 And loBit = 0 Then
                        theComboBox.SelectedIndex = 0
                    ElseIf hiBit = 1 And loBit = 1 Then
                        theComboBox.SelectedIndex = 1
                    Else
                        theComboBox.SelectedIndex = -1
                        errorString = "Select a valid item"
                    End If
                    SetError(theComboBox, errorString)
                ElseIf controlItem.Name = cboLoopAOpenLoopPh6.Name Then
                    hiBit = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH6_PWM_FORCE_HI_BIF)
                    loBit = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH6_PWM_FORCE_LO_BIF)
                    errorString = ""
                    If hiBit = 0 And loBit = 0 Then
                        theComboBox.SelectedIndex = 0
                    ElseIf hiBit = 1 And loBit = 1 Then
                        theComboBox.SelectedIndex = 1
                    Else
                        theComboBox.SelectedIndex = -1
                        errorString = "Select a valid item"
                    End If
                    SetError(theComboBox, errorString)
                ElseIf controlItem.Name = cboLoopAOpenLoopPh7.Name Then
                    hiBit = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH7_PWM_FORCE_HI_BIF)
                    loBit = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH7_PWM_FORCE_LO_BIF)
                    errorString = ""
                    If hiBit = 0 And loBit = 0 Then
                        theComboBox.SelectedIndex = 0
                    ElseIf hiBit = 1 And loBit = 1 Then
                        theComboBox.SelectedIndex = 1
                    Else
                        theComboBox.SelectedIndex = -1
                        errorString = "Select a valid item"
                    End If
                    SetError(theComboBox, errorString)
                ElseIf controlItem.Name = cboLoopAOpenLoopPh8.Name Then
                    hiBit = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH8_PWM_FORCE_HI_BIF)
                    loBit = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH8_PWM_FORCE_LO_BIF)
                    errorString = ""
                    If hiBit = 0 And loBit = 0 Then
                        theComboBox.SelectedIndex = 0
                    ElseIf hiBit = 1 And loBit = 1 Then
                        theComboBox.SelectedIndex = 1
                    Else
                        theComboBox.SelectedIndex = -1
                        errorString = "Select a valid item"
                    End If
                    SetError(theComboBox, errorString)
                ElseIf controlItem.Name = cboLoopBOpenLoopBehavior.Name Then
                    ' Same mapping as the Loop A behavior box, with one difference. When the pair
                    ' is invalid and the box is disabled, the selection is left as it was and the
                    ' error is cleared.
                    chargeRegister = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_FORCE_DUTY_EN)
                    dischargeRegister = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_PWM_FORCE_SOURCE)
                    errorString = ""
                    If chargeRegister = 0 And dischargeRegister = 0 Then
                        theComboBox.SelectedIndex = 0
                    ElseIf chargeRegister = 0 And dischargeRegister = 1 Then
                        theComboBox.SelectedIndex = 1
                    ElseIf chargeRegister = 1 And dischargeRegister = 0 Then
                        theComboBox.SelectedIndex = 2
                    ElseIf theComboBox.Enabled = True Then
                        theComboBox.SelectedIndex = -1
                        errorString = "Select a valid item"
                    End If
                    SetError(theComboBox, errorString)
                ElseIf controlItem.Name = cboLoopBOpenLoopPh1.Name Then
                    ' The Loop B phase boxes read these channels: Ph1 uses CH8, Ph2 uses CH4 or
                    ' CH7, Ph3 uses CH6 and Ph4 uses CH5.
                    hiBit = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH8_PWM_FORCE_HI_BIF)
                    loBit = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH8_PWM_FORCE_LO_BIF)
                    errorString = ""
                    If hiBit = 0 And loBit = 0 Then
                        theComboBox.SelectedIndex = 0
                    ElseIf hiBit = 1 And loBit = 1 Then
                        theComboBox.SelectedIndex = 1
                    Else
                        theComboBox.SelectedIndex = -1
                        errorString = "Select a valid item"
                    End If
                    SetError(theComboBox, errorString)
                ElseIf controlItem.Name = cboLoopBOpenLoopPh2.Name Then
                    ' Channel 4 is used only when BOND_OPTION_TRIM is 1 and the loop mode is 3.
                    ' The Ph2 gain spinner checks the same two conditions.
                    If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.BOND_OPTION_TRIM) = 1 And loopMode = 3 Then
                        hiBit = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH4_PWM_FORCE_HI_BIF)
                        loBit = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH4_PWM_FORCE_LO_BIF)
                        errorString = ""
                        If hiBit = 0 And loBit = 0 Then
                            theComboBox.SelectedIndex = 0
                        ElseIf hiBit = 1 And loBit = 1 Then
                            theComboBox.SelectedIndex = 1
                        Else
                            theComboBox.SelectedIndex = -1
                            errorString = "Select a valid item"
                        End If
                        SetError(theComboBox, errorString)
                    Else
                        hiBit = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH7_PWM_FORCE_HI_BIF)
                        loBit = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH7_PWM_FORCE_LO_BIF)
                        errorString = ""
                        If hiBit = 0 And loBit = 0 Then
                            theComboBox.SelectedIndex = 0
                        ElseIf hiBit = 1 And loBit = 1 Then
                            theComboBox.SelectedIndex = 1
                        Else
                            theComboBox.SelectedIndex = -1
                            errorString = "Select a valid item"
                        End If
                        SetError(theComboBox, errorString)
                    End If
                ElseIf controlItem.Name = cboLoopBOpenLoopPh3.Name Then
                    hiBit = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH6_PWM_FORCE_HI_BIF)
                    loBit = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH6_PWM_FORCE_LO_BIF)
                    errorString = ""
                    If hiBit = 0 And loBit = 0 Then
                        theComboBox.SelectedIndex = 0
                    ElseIf hiBit = 1 And loBit = 1 Then
                        theComboBox.SelectedIndex = 1
                    Else
                        theComboBox.SelectedIndex = -1
                        errorString = "Select a valid item"
                    End If
                    SetError(theComboBox, errorString)
                ElseIf controlItem.Name = cboLoopBOpenLoopPh4.Name Then
                    hiBit = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH5_PWM_FORCE_HI_BIF)
                    loBit = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH5_PWM_FORCE_LO_BIF)
                    errorString = ""
                    If hiBit = 0 And loBit = 0 Then
                        theComboBox.SelectedIndex = 0
                    ElseIf hiBit = 1 And loBit = 1 Then
                        theComboBox.SelectedIndex = 1
                    Else
                        theComboBox.SelectedIndex = -1
                        errorString = "Select a valid item"
                    End If
                    SetError(theComboBox, errorString)
                ElseIf controlItem.Name = cboLoopAMinPulseWidth.Name Then
                    ' The register value is used directly as the item index. This branch has no
                    ' Try, so a value past the end of the item list raises an exception out of
                    ' RefreshForm.
                    registerValue = ControlDictionary.Item(controlItem.Name)
                    theComboBox.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerValue)
                    SetError(theComboBox, "")
                    ' Indexes 0 through 2 show the warning and any higher index clears it. The
                    ' error is cleared first, so only the warning marker can remain.
                    If theComboBox.SelectedIndex < 3 Then
                        SetWarning(theComboBox, "Loop A Min Pulse Width can not be less than 40nS if you Power Stage is Traveler/Voyager/BigRock")
                    Else
                        SetWarning(theComboBox, "")
                    End If
                ElseIf controlItem.Name = cboLoopBMinPulseWidth.Name Then
                    registerValue = ControlDictionary.Item(controlItem.Name)
                    theComboBox.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerValue)
                    SetError(theComboBox, "")
                    If theComboBox.SelectedIndex < 3 Then
                        SetWarning(theComboBox, "Loop B Min Pulse Width can not be less than 40nS if you Power Stage is Traveler/Voyager/BigRock")
                    Else
                        SetWarning(theComboBox, "")
                    End If
                Else
                    ' A missing dictionary entry, or a register value that is not a valid item
                    ' index, ends up in the Catch. Setting SelectedIndex out of range throws
                    ' ArgumentOutOfRangeException, and the box is then cleared and flagged.
                    Try
                        registerValue = ControlDictionary.Item(controlItem.Name)
                        theComboBox.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerValue)
                        SetError(theComboBox, "")
                    Catch ex As Exception
                        theComboBox.SelectedIndex = -1
                        SetError(theComboBox, "Select a valid item")
                    End Try
                End If
            Case GetType(Windows.Forms.TextBox)
                registerValue = ControlDictionary.Item(controlItem.Name)
                ' Hex gives uppercase digits with no prefix, so 255 shows as FF.
                DirectCast(controlItem, TextBox).Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerValue))
        End Select
        ' This runs at the end of every call, including each recursive one, so one refresh of a
        ' container sets the text many times.
        btnWrite.Text = "Write to device"
    End Sub
#End Region

#Region "Class Update Code"
    ''' <summary>
    ''' Collects the registers behind every control, writes them to the selected device as one list,
    ''' and reads the same list back so stored values match the hardware.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim errorCode As Integer
        Dim theRegisterStack As New List(Of RegisterClass)

        ' Only the controls placed directly on each top-level tab page go to the two-argument
        ' overload, together with the shared list that it adds registers to.
        For Each page As TabPage In tbcTopLevel.TabPages
            For Each theControl As Control In page.Controls
                UpdateRegisters(theControl, theRegisterStack)
            Next
        Next

        ' This flag is cleared before every write attempt, whether or not the write later
        ' succeeds.
        shutdown_mask_previous_updated = False
        ' A nonzero code from the write skips the read-back, so stored values are not refreshed
        ' after a failed write.
        errorCode = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, theRegisterStack)
        If errorCode = 0 Then
            errorCode = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, theRegisterStack)
        End If
        ' Code 0 clears the button's error and -1 points to the USB link. Any other nonzero code,
        ' from the write or the read, gets the I2C interruption message.
        If errorCode = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf errorCode = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub
#End Region

End Class
