Partial Public Class SequoiaFeedbackLoop
    Inherits System.Windows.Forms.Form

    'Track the selected device/group for writing to a specific one.

    'Djob feedback loop consists of 3 tabs, power stage, control loop A, and control 
    'loop B. To minimize creating bugs the concept of binding registers on the form 
    'to a control library is used. This way one copy-paste job, no drag and drops or 
    'inheritance is necessary.

    'Key=Control name, Value=Register class

    ''' <summary>
    ''' Pass the top-level TabControl to refresh the whole form. Containers recurse, and TextBox,
    ''' CheckBox, NumericUpDown and ComboBox leaves are loaded from the selected device. A leaf with
    ''' no dictionary entry and no special case is left unchanged.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)

        'This routine sets up the form based on current device values and known register sizes.
        Dim CurrentRegister As RegisterClass
        Dim cast_control As ComboBox
        Dim nud_control As NumericUpDown
        Dim LoopAMax As Integer
        Dim LoopBMax As Integer
        Dim PhaseIndex As Integer
        Dim indx As Integer

        ' These two reads run on every recursive call, once for each control visited, not once per
        ' refresh.
        indx = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX)
        ' The Integer is converted to a string and back to Integer by implicit conversion.
        ' LoopAMax bounds the loop A phase dropdown, and LoopBMax bounds the loop B dropdown.
        LoopAMax = indx.ToString
        indx = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX)
        LoopBMax = indx.ToString

        ' Any exception in this call is swallowed here. That skips the button text reset but lets
        ' the recursive caller continue with the next sibling control.
        Try

            ' Select Case on GetType matches exact types only, so a control derived from
            ' TabControl, GroupBox or Panel (a FlowLayoutPanel, for example) matches no case and
            ' its children are never visited.
            Select Case controlItem.GetType

                    'Recursive cycling of all tab pages and groupboxes.
                Case GetType(TabControl)
                    For Each TabItem As TabPage In DirectCast(controlItem, TabControl).TabPages
                        For Each ChildItem As Control In TabItem.Controls
                            RefreshForm(ChildItem)
                        Next
                    Next
                Case GetType(GroupBox)
                    For Each ChildItem As Control In DirectCast(controlItem, GroupBox).Controls
                        RefreshForm(ChildItem)
                    Next
                Case GetType(Panel)
                    For Each ChildItem As Control In DirectCast(controlItem, Panel).Controls
                        RefreshForm(ChildItem)
                    Next

                Case GetType(TextBox)
                    'This is a control that has a corresponding entry in the control dictionary, 
                    'then it is generic and can be handled in a cookie cutter fashion.
                    If ControlDictionary.ContainsKey(controlItem.Name) Then
                        'This control is a generic control.
                        CurrentRegister = ControlDictionary(controlItem.Name)

                        ' Generic text boxes show the raw register value with no Delta or Offset
                        ' applied.
                        Dim cast_textbox = DirectCast(controlItem, TextBox)
                        indx = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister)
                        cast_textbox.Text = indx.ToString

                    Else
                        'These are oddball cases that need custom handling.
                        If controlItem.Name = txtLoopAFsw.Name Then
                            ' The switching frequency box has no dictionary entry and is computed
                            ' from NPH_MAX and OSRATE. If the control name were added to
                            ' ControlDictionary, the generic branch would take precedence and show
                            ' a raw register value instead.
                            Dim reg_value As Integer
                            'CUSTOM CASES

                            reg_value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX)

                            ' SequoiaFsw takes the NPH_MAX value first and the OSRATE value
                            ' second, read from the same group and device.
                            DirectCast(controlItem, TextBox).Text = SequoiaFsw(reg_value, _
                                GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_OSRATE))

                        ElseIf controlItem.Name = txtLoopBFsw.Name Then
                            Dim reg_value As Integer
                            'Handle unique textboxes here.

                            reg_value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX)

                            DirectCast(controlItem, TextBox).Text = SequoiaFsw(reg_value, _
                                GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_OSRATE))


                        End If
                    End If

                Case GetType(CheckBox)
                    'Generic bit controls.
                    If ControlDictionary.ContainsKey(controlItem.Name) Then
                        CurrentRegister = ControlDictionary(controlItem.Name)
                        DirectCast(controlItem, CheckBox).Checked = _
                            Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister))
                    End If

                Case GetType(NumericUpDown)
                    ' This is used for the nud, so need to get the correct data for min, max, 
                    ' increment, value and signed
                    'Grab a reference to the control and set the new settings.  

                    Select Case controlItem.Name

                            'Looping our through controls with unique register mappings/offsets.
                        Case nudLoopAPidReduction.Name
                            'LpKpidDeltaSSA
                            CurrentRegister = Sequoia.LP0_KPID_DELTA_SS
                            nud_control = nudLoopAPidReduction
                            With nud_control
                                ' Minimum and Maximum are set before the value so the value is
                                ' checked against this register's range. The range takes Min and
                                ' Max as given, while the value is raw times Delta with no Offset.
                                .Minimum = CurrentRegister.Min
                                .Maximum = CurrentRegister.Max
                                ' The PID reduction boxes step by 2 regardless of the register's
                                ' Delta.
                                .Increment = 2
                                SetValue(nud_control, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister) * CurrentRegister.Delta)
                            End With

                        Case nudLoopBPIDReduction.Name
                            CurrentRegister = Sequoia.LP1_KPID_DELTA_SS
                            nud_control = nudLoopBPIDReduction
                            With nud_control
                                .Minimum = CurrentRegister.Min
                                .Maximum = CurrentRegister.Max
                                .Increment = 2
                                SetValue(nud_control, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister) * CurrentRegister.Delta)
                            End With

                        Case Else
                            'Get the currentRegister 
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                'This control is a generic control.
                                CurrentRegister = ControlDictionary(controlItem.Name)

                                nud_control = DirectCast(controlItem, NumericUpDown)

                                ' One spin step moves the value by one register LSB.
                                nud_control.Increment = CurrentRegister.Delta

                                ' Generic decode is raw * Delta + Offset, using the signed form
                                ' when Signed is set. For example, raw 40 with Delta 0.5 and
                                ' Offset 0.2 gives 20.2.
                                Dim scaled_value As Single = 0
                                'Figure out decode by taking the register offset and delta too.
                                If CurrentRegister.Signed Then
                                    scaled_value = UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister), CurrentRegister.Length) * _
                                        CurrentRegister.Delta + CurrentRegister.Offset
                                Else
                                    scaled_value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister) * _
                                        CurrentRegister.Delta + CurrentRegister.Offset
                                End If
                                'Handle limitation
                                If scaled_value > Convert.ToSingle(nud_control.Maximum) Then
                                    scaled_value = Convert.ToSingle(nud_control.Maximum)
                                ElseIf scaled_value < Convert.ToSingle(nud_control.Minimum) Then
                                    scaled_value = Convert.ToSingle(nud_control.Minimum)
                                End If

                                SetValue(nud_control, scaled_value)
                            End If
                    End Select


                Case GetType(ComboBox)
                    cast_control = DirectCast(controlItem, ComboBox)

                    'THESE BLOCKS BLOCK USED TO CHANGE THE DROPDOWNS IN EACH COMBOBOX.
                    If cast_control.Name = cboLoopASelectedPhase.Name Then
                        'CREATE THE DROPDOWN FOR NPH MAX 
                        Dim CurrentSelected As Integer

                        ' SelectedIndex is saved before Items.Clear because clearing the list
                        ' resets the selection to -1. Index 0 is "1 Ph", so the saved index is the
                        ' phase count minus one.
                        CurrentSelected = cast_control.SelectedIndex
                        cast_control.Items.Clear()

                        ' If LoopAMax is 0 or less, no items are added. An uninitialized box then
                        ' takes the ElseIf path, and setting SelectedIndex = 0 on an empty list
                        ' throws, which the outer Catch absorbs.
                        For PhaseIndex = 1 To LoopAMax
                            cast_control.Items.Add((PhaseIndex.ToString & " Ph"))
                        Next

                        'Value beyond selection range.
                        If CurrentSelected + 1 > cast_control.Items.Count Then
                            cast_control.SelectedIndex = -1
                            ' The error is attached to the combobox's parent container, not to the
                            ' combobox itself.
                            Me.SetError(cast_control.Parent, "Highest selectable phase is " & LoopAMax)
                        ElseIf CurrentSelected = -1 Then
                            'Uninitialized control.
                            cast_control.SelectedIndex = 0
                        Else
                            cast_control.SelectedIndex = CurrentSelected
                            Me.SetError(cast_control.Parent, "")
                        End If


                    ElseIf cast_control.Name = cboLoopBSelectedPhase.Name Then


                        'CREATE THE DROPDOWN FOR NPH MAX 
                        Dim CurrentSelected As Integer

                        CurrentSelected = cast_control.SelectedIndex
                        cast_control.Items.Clear()

                        For PhaseIndex = 1 To LoopBMax
                            cast_control.Items.Add((PhaseIndex.ToString & " Ph"))
                        Next

                        'Value beyond selection range.
                        If CurrentSelected + 1 > cast_control.Items.Count Then
                            cast_control.SelectedIndex = -1
                            Me.SetError(cast_control.Parent, "Highest selectable phase is " & LoopBMax)
                        ElseIf CurrentSelected = -1 Then
                            'Uninitialized control.
                            cast_control.SelectedIndex = 0
                        Else
                            cast_control.SelectedIndex = CurrentSelected
                            Me.SetError(cast_control.Parent, "")
                        End If


                    Else
                        'ASSIGNMENTS FOR COMBOBOXES 
                        'Try and set the register number, if not, something is wrong.
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            'This control is a generic control.
                            CurrentRegister = ControlDictionary(controlItem.Name)

                            cast_control = DirectCast(controlItem, ComboBox)

                            ' The raw register value is used directly as the item index, so the
                            ' item order in the designer must match the register encoding. A value
                            ' at or beyond Items.Count throws and lands in the Catch.
                            Try
                                cast_control.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CurrentRegister)
                            Catch ex As Exception
                                cast_control.SelectedIndex = -1
                                Me.SetError(cast_control.Parent, "Select a valid item")
                            End Try

                        End If
                    End If

            End Select

            'Reset the button once a full form refresh has completed.
            Me.btnWrite.Text = "Write to device"
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The order is: copy the form values into the device properties, collect registers from the
    ''' controls, write the list, then read the same list back.
    ''' </summary>
    Private Sub UpdateRegisters()

        'This is the meat of the write functionality.  Read the controls in the control collection,
        'call feedback routines and update registers write the whole batch out.

        Dim RegisterCollection As New List(Of RegisterClass)

        Dim status As Integer

        'This updates the non-register variables that may or not be maintained in the form or used for other
        'calculations.  This mirror's the device class updating on the PC side and ensures that Djob instances
        'update on both routine writes and secondary dependant register changes.

        'ADD CONTROLS HERE TO SYNCHRONOUSLY SET THE DEVICE PROPERTIES.
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopAVinNormal = CSng(nudLoopAVinNormal.Value)
        ' These assignments come before the control walk and the write, so anything that reads the
        ' device properties during either step sees the values now in the controls.
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopAVout = CSng(nudLoopARecVout.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopARL2 = CSng(nudLoopARL2.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopAL2 = CSng(nudLoopAL2.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopAExtRfb = CSng(nudLoopAExtRfb.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopAExtCfb = CSng(nudLoopAExtCfb.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopALbuckDCR = CSng(nudLoopALbuckDCR.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopALbuck = CSng(nudLoopALbuck.Value)

        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank1Ncap = CSng(nudLoopABank1Ncap.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank1RC1 = CSng(nudLoopABank1Rc.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank1C1 = CSng(nudLoopABank1C.Value)

        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank2Ncap = CSng(nudLoopABank2Ncap.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank2RC1 = CSng(nudLoopABank2Rc.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank2C1 = CSng(nudLoopABank2C.Value)

        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank3Ncap = CSng(nudLoopABank3Ncap.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank3RC1 = CSng(nudLoopABank3Rc.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank3C1 = CSng(nudLoopABank3C.Value)

        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank4Ncap = CSng(nudLoopABank4Ncap.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank4RC1 = CSng(nudLoopABank4RC.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank4C1 = CSng(nudLoopABank4C.Value)

        ' Loop B mirrors loop A field for field. A new loop A property needs its loop B
        ' counterpart here as well.
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBVinNormal = CSng(nudLoopBVinNormal.Value)

        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBVout = CSng(nudLoopBRecVout.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBRL2 = CSng(nudLoopBRL2.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBL2 = CSng(nudLoopBL2.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBExtRfb = CSng(nudLoopBExtRfb.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBExtCfb = CSng(nudLoopBExtCfb.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBLbuckDCR = CSng(nudLoopBLbuckDCR.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBLbuck = CSng(nudLoopBLbuck.Value)

        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank1Ncap = CSng(nudLoopBBank1Ncap.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank1RC1 = CSng(nudLoopBBank1Rc.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank1C1 = CSng(nudLoopBBank1C.Value)

        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank2Ncap = CSng(nudLoopBBank2Ncap.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank2RC1 = CSng(nudLoopBBank2Rc.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank2C1 = CSng(nudLoopBBank2C.Value)

        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank3Ncap = CSng(nudLoopBBank3Ncap.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank3RC1 = CSng(nudLoopBBank3Rc.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank3C1 = CSng(nudLoopBBank3C.Value)

        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank4Ncap = CSng(nudLoopBBank4Ncap.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank4RC1 = CSng(nudLoopBBank4RC.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank4C1 = CSng(nudLoopBBank4C.Value)

        'This calls the control update routines.  It makes a list of registers that are modified and then
        'custom handles any non trivial cases.
        For Each tabitem As TabPage In Me.tbcTopLevel.TabPages
            ' Only the direct children of each tab page are passed in. Reaching controls inside
            ' group boxes or panels depends on the per-control overload.
            For Each ControlItem As Control In tabitem.Controls
                UpdateRegisters(ControlItem, RegisterCollection)
            Next
        Next


        ' Status 0 means success and -1 is reported as a USB problem. Any other nonzero value is
        ' reported as an I2C interruption.
        status = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegisterCollection)


        ' The read-back runs only after a successful write, so a failed write reports the write
        ' status and skips the read.
        If status = 0 Then
            status = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegisterCollection)
        End If

        If status = 0 Then
            ' An empty string clears the error icon beside the write button.
            Me.errWriteButton.SetError(Me.btnWrite, "")
        ElseIf status = -1 Then
            Me.errWriteButton.SetError(Me.btnWrite, "Check USB cable connections.")
        Else
            Me.errWriteButton.SetError(Me.btnWrite, "There was an interruption on the I2C bus during communication." & _
                                               " Please make sure that the I2C communication has no interruption, " & _
                                               "then click the Refresh button to update the GUI.")
        End If
    End Sub
End Class
