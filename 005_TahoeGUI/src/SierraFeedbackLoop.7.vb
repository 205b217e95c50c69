' Copies values between the form's controls and a device's register cache, and sends changed
' registers over USB. RefreshForm walks the control tree recursively and fills each control from
' the cached register value. It finds that register through ControlDictionary by control name, or
' through a fixed register for a few named controls. UpdateRegisters works the other way: it
' copies the board-model entries into the selected device, walks the same tree to stage register
' values, and collects them into one list that is written and then read back. SelectedGroupIndex
' and SelectedDeviceIndex pick the device in every call. CalculateKfpNph and CalculateKpNph pack a
' gain into a 6-bit shift-and-step code.
Imports Microsoft.VisualBasic
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class SierraFeedbackLoop
    Inherits System.Windows.Forms.Form

#Region "Form functions"


    ''' <summary>
    ''' Recurses through tab pages and group boxes, so the caller only needs to pass the top
    ''' container. Each call has its own Try, so an exception while handling one control ends only
    ''' that call, and the siblings are still visited by the parent loop.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim tempControl As RegisterClass
        ' Both loops' NPH_MAX registers are read on every call, including each recursive one,
        ' because the two phase combo boxes need the counts. These reads sit outside the Try, so
        ' an exception here reaches the caller.
        Dim maxFrequency As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_MAX)
        Dim maxPhases As Integer = CInt(maxFrequency.ToString)

        Dim maxFrequency1 As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX)
        Dim maxPhases1 As Integer = CInt(maxFrequency1.ToString)

        ' These hold a phase combo box's selection from before its item list is rebuilt, so the
        ' selection can be restored or checked afterwards.
        Dim cboLoopACurrentSelectedPhase As Integer
        Dim cboLoopBCurrentSelectedPhase As Integer

        Try
            ' Select Case on a Type compares for exact equality, so subclasses of these controls
            ' don't match. Any other control type, such as a label or a button, is left untouched.
            Select Case controlItem.GetType
                Case GetType(TabControl)
                    For Each tabControlItem As TabPage In DirectCast(controlItem, TabControl).TabPages
                        For Each item As Control In tabControlItem.Controls
                            RefreshForm(item)
                        Next
                    Next
                Case GetType(GroupBox)
                    For Each groupControls As Control In DirectCast(controlItem, GroupBox).Controls
                        RefreshForm(groupControls)
                    Next
                Case GetType(TextBox)
                    ' Text boxes in ControlDictionary show the raw register number with no Delta
                    ' or Offset. The two switching-frequency boxes are not looked up there:
                    ' SierraFsw computes their text from the loop's NPH_MAX and OSRATE registers.
                    If ControlDictionary.ContainsKey(controlItem.Name) Then
                        tempControl = ControlDictionary(controlItem.Name)
                        DirectCast(controlItem, TextBox).Text = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempControl).ToString
                    ElseIf controlItem.Name = txtLoopAFsw.Name Then
                        Dim fnph As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_MAX)
                        DirectCast(controlItem, TextBox).Text = SierraFsw(fnph, UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_OSRATE))
                    ElseIf controlItem.Name = txtLoopBFsw.Name Then
                        Dim fnph As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX)
                        DirectCast(controlItem, TextBox).Text = SierraFsw(fnph, UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_OSRATE))
                    End If
                Case GetType(CheckBox)
                    If ControlDictionary.ContainsKey(controlItem.Name) Then
                        tempControl = ControlDictionary(controlItem.Name)
                        ' Int2Bln turns the register integer into the check state; UpdateRegisters
                        ' uses Bln2Int for the reverse.
                        DirectCast(controlItem, CheckBox).Checked = Int2Bln(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempControl))
                    End If

                Case GetType(NumericUpDown)
                    Select Case controlItem.Name
                        ' The PID reduction boxes take their limits from the register's Min and
                        ' Max with a fixed step of 2. They show raw times Delta, with no Offset
                        ' and no clamping to the control's range. UpdateRegisters has no special
                        ' case for these names, so when writing they go through its generic
                        ' numeric path.
                        Case nudLoopAPidReduction.Name
                            tempControl = Sierra.LP0_KPID_DELTA_SS
                            With DirectCast(nudLoopAPidReduction, NumericUpDown)
                                .Minimum = tempControl.Min
                                .Maximum = tempControl.Max
                                .Increment = 2
                                SetValue(DirectCast(nudLoopAPidReduction, NumericUpDown), UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempControl) * (tempControl.Delta))
                            End With
                        Case nudLoopBPIDReduction.Name
                            tempControl = Sierra.LP1_KPID_DELTA_SS
                            With DirectCast(nudLoopBPIDReduction, NumericUpDown)
                                .Minimum = tempControl.Min
                                .Maximum = tempControl.Max
                                .Increment = 2
                                SetValue(DirectCast(nudLoopBPIDReduction, NumericUpDown), UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempControl) * (tempControl.Delta))
                            End With

                        Case Else
                            ' The generic path indexes ControlDictionary without checking, so the
                            ' control must be registered there. Otherwise the lookup throws, and
                            ' the empty Catch leaves the control and the button caption as they
                            ' were.
                            tempControl = ControlDictionary(controlItem.Name)
                            With DirectCast(controlItem, NumericUpDown)
                                .Increment = tempControl.Delta
                                Dim tempSingle As Single = 0
                                ' The displayed value is steps times Delta plus Offset, with
                                ' UInt2Int first applied to signed registers using the field
                                ' Length. For example, raw 20 with Delta 0.5 and Offset 1 shows
                                ' 11.
                                If tempControl.Signed = True Then
                                    tempSingle = UInt2Int(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempControl), tempControl.Length) * tempControl.Delta + tempControl.Offset
                                Else
                                    tempSingle = (UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempControl) * (tempControl.Delta) + tempControl.Offset)
                                End If
                                ' Clamping to the control's own range makes an out-of-range
                                ' register show as the nearest limit rather than be rejected.
                                If tempSingle > .Maximum Then
                                    tempSingle = .Maximum
                                ElseIf tempSingle < .Minimum Then
                                    tempSingle = .Minimum
                                End If
                                SetValue(DirectCast(controlItem, NumericUpDown), tempSingle)
                            End With
                    End Select

                Case GetType(ComboBox)
                    With DirectCast(controlItem, ComboBox)
                        Select Case .Name
                            ' The list is rebuilt as "1 Ph" up to "N Ph" from LP0_NPH_MAX. For
                            ' example, if "6 Ph" (index 5) was selected and N is now 4, then 5+1 >
                            ' 4, so the selection is cleared and the limit error is shown. If
                            ' nothing was selected, the first item is picked.
                            Case cboLoopASelectedPhase.Name

                                cboLoopACurrentSelectedPhase = .SelectedIndex
                                .Items.Clear()
                                Dim totalPhases As Integer
                                Dim i As Integer
                                totalPhases = maxPhases
                                For i = 1 To totalPhases
                                    .Items.Add(i.ToString + " Ph")
                                Next

                                ' With N of zero the list is empty; an earlier index of -1 then
                                ' reaches the assignment of index 0, which throws and is absorbed
                                ' by the outer Catch.
                                If cboLoopACurrentSelectedPhase + 1 > .Items.Count Then
                                    .SelectedIndex = -1
                                    SetError(DirectCast(controlItem, ComboBox), "Highest selectable phase is " & maxPhases)
                                ElseIf cboLoopACurrentSelectedPhase = -1 Then
                                    .SelectedIndex = 0
                                Else
                                    .SelectedIndex = cboLoopACurrentSelectedPhase
                                    SetError(DirectCast(controlItem, ComboBox), "")
                                End If
                            ' Mirrors the loop A phase box, using LP1_NPH_MAX.
                            Case cboLoopBSelectedPhase.Name
                                cboLoopBCurrentSelectedPhase = .SelectedIndex
                                .Items.Clear()
                                Dim i As Integer
                                Dim totalPhases As Integer
                                totalPhases = maxPhases1
                                For i = 1 To totalPhases
                                    .Items.Add(i.ToString + " Ph")
                                Next
                                If cboLoopBCurrentSelectedPhase + 1 > .Items.Count Then
                                    .SelectedIndex = -1
                                    SetError(DirectCast(controlItem, ComboBox), "Highest selectable phase is " & maxPhases1)
                                ElseIf cboLoopBCurrentSelectedPhase = -1 Then
                                    .SelectedIndex = 0
                                Else
                                    .SelectedIndex = cboLoopBCurrentSelectedPhase
                                    SetError(DirectCast(controlItem, ComboBox), "")
                                End If
                            Case Else
                                If ControlDictionary.ContainsKey(controlItem.Name) Then
                                    tempControl = ControlDictionary(controlItem.Name)
                                    With DirectCast(controlItem, ComboBox)
                                        Try
                                            ' For other mapped combo boxes, the register value is
                                            ' used directly as the item index. A value past the
                                            ' last item throws ArgumentOutOfRangeException, and
                                            ' the local Catch clears the selection and flags the
                                            ' box.
                                            .SelectedIndex = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempControl)
                                        Catch ex As Exception
                                            .SelectedIndex = -1
                                            SetError(DirectCast(controlItem, ComboBox), "Select a valid item")
                                        End Try
                                    End With
                                End If
                        End Select
                    End With

            End Select

            ' This runs at the end of every call that didn't throw, so the caption is reset once
            ' per visited control, not once per refresh.
            btnWrite.Text = "Write to device"
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' The board-model entries are stored before the register walk, so the Lbuck conversions, which
    ''' call CalculateAPC, run after the device model holds the current entries.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim Result As Integer
        ' This collects every register staged during the walk. The whole list goes to the device
        ' in one write and one read-back, even when it is empty.
        Dim commandList As New List(Of RegisterClass)

        '''''''''''''''''''''''''
        'Update Variables used in registers calculations.
        '''''''''''''''''''''''''
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopAVinNormal = Convert.ToSingle(nudLoopAVinNormal.Value)
        ' Note the control feeding PidLoopAVout is the recommended-Vout box; loop B does the same
        ' below.
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopAVout = Convert.ToSingle(nudLoopARecVout.Value)

        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopARL2 = Convert.ToSingle(nudLoopARL2.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopAL2 = Convert.ToSingle(nudLoopAL2.Value)

        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopAExtRfb = Convert.ToSingle(nudLoopAExtRfb.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopAExtCfb = Convert.ToSingle(nudLoopAExtCfb.Value)

        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopALbuckDCR = Convert.ToSingle(nudLoopALbuckDCR.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopALbuck = Convert.ToSingle(nudLoopALbuck.Value)

        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank1Ncap = Convert.ToSingle(nudLoopABank1Ncap.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank1RC1 = Convert.ToSingle(nudLoopABank1Rc.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank1C1 = Convert.ToSingle(nudLoopABank1C.Value)

        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank2Ncap = Convert.ToSingle(nudLoopABank2Ncap.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank2RC1 = Convert.ToSingle(nudLoopABank2Rc.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank2C1 = Convert.ToSingle(nudLoopABank2C.Value)

        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank3Ncap = Convert.ToSingle(nudLoopABank3Ncap.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank3RC1 = Convert.ToSingle(nudLoopABank3Rc.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank3C1 = Convert.ToSingle(nudLoopABank3C.Value)


        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank4Ncap = Convert.ToSingle(nudLoopABank4Ncap.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank4RC1 = Convert.ToSingle(nudLoopABank4RC.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank4C1 = Convert.ToSingle(nudLoopABank4C.Value)


        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBVinNormal = Convert.ToSingle(nudLoopBVinNormal.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBVout = Convert.ToSingle(nudLoopBRecVout.Value)

        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBRL2 = Convert.ToSingle(nudLoopBRL2.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBL2 = Convert.ToSingle(nudLoopBL2.Value)

        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBExtRfb = Convert.ToSingle(nudLoopBExtRfb.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBExtCfb = Convert.ToSingle(nudLoopBExtCfb.Value)

        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBLbuckDCR = Convert.ToSingle(nudLoopBLbuckDCR.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBLbuck = Convert.ToSingle(nudLoopBLbuck.Value)

        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank1Ncap = Convert.ToSingle(nudLoopBBank1Ncap.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank1RC1 = Convert.ToSingle(nudLoopBBank1Rc.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank1C1 = Convert.ToSingle(nudLoopBBank1C.Value)

        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank2Ncap = Convert.ToSingle(nudLoopBBank2Ncap.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank2RC1 = Convert.ToSingle(nudLoopBBank2Rc.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank2C1 = Convert.ToSingle(nudLoopBBank2C.Value)

        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank3Ncap = Convert.ToSingle(nudLoopBBank3Ncap.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank3RC1 = Convert.ToSingle(nudLoopBBank3Rc.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank3C1 = Convert.ToSingle(nudLoopBBank3C.Value)


        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank4Ncap = Convert.ToSingle(nudLoopBBank4Ncap.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank4RC1 = Convert.ToSingle(nudLoopBBank4RC.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank4C1 = Convert.ToSingle(nudLoopBBank4C.Value)


        '''''''''''''''''''''''''
        'Update registers with new values
        '''''''''''''''''''''''''
        For Each tabControlItem As TabPage In tbcTopLevel.TabPages
            ' Only controls under tbcTopLevel are visited; a control placed elsewhere on the form
            ' is never staged or written.
            For Each item As Control In tabControlItem.Controls
                UpdateRegisters(item, commandList)
            Next
        Next

        ' The read-back runs only when the write returned 0, so the cached values match the device
        ' after a successful write.
        Result = UsbCommandModule.WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        If Result = 0 Then Result = UsbCommandModule.ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)

        ' In the result code, 0 means success, -1 is reported as a USB link problem, and any other
        ' value as an I2C bus interruption.
        If Result = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf Result = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

    End Sub

    ''' <summary>
    ''' Recursive helper: for each mapped control it stages the new value in the register cache
    ''' through UpdateRegisterValue and appends that register to commandList. Nothing is sent to the
    ''' device here.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim tempControl As RegisterClass

        Select Case controlItem.GetType
            Case GetType(TabControl)
                For Each tabControlItem As TabPage In DirectCast(controlItem, TabControl).TabPages
                    For Each item As Control In tabControlItem.Controls
                        UpdateRegisters(item, commandList)
                    Next
                Next
            Case GetType(GroupBox)
                For Each groupControls As Control In DirectCast(controlItem, GroupBox).Controls
                    UpdateRegisters(groupControls, commandList)
                Next
            Case GetType(CheckBox)
                If ControlDictionary.ContainsKey(controlItem.Name) Then
                    tempControl = ControlDictionary(controlItem.Name)
                    ' The register is added to the list here and its value staged next; the actual
                    ' transfer happens later as one batch.
                    commandList.Add(tempControl)
                    With DirectCast(controlItem, CheckBox)
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempControl, Bln2Int(.Checked))
                    End With
                End If

            Case GetType(NumericUpDown)
                Select Case controlItem.Name
                    ' One inductance entry yields three registers: LP0_ONE_OVER_L, LP0_L_DIV_TCLK
                    ' and LP0_KSLOPE_DIDV. This control is never looked up in ControlDictionary.
                    Case nudLoopALbuck.Name
                        Dim numberOfDelta As Int32
                        Dim tempLlocAuck As Single
                        Dim tempOneOverL As Single
                        Dim tempOneOverLStr As String
                        Dim FirstHalfBin As String
                        Dim SecondHalfBin As String
                        Dim LastRegister As Integer

                        ' Assigning to an Int32 rounds the quotient to the nearest whole step, so
                        ' tempLlocAuck is the entry snapped to the register's Delta grid. For
                        ' example, with Delta 10, an entry of 333 gives 33 steps and 330.
                        numberOfDelta = Convert.ToSingle(nudLoopALbuck.Value) / Sierra.LP0_L_DIV_TCLK.Delta
                        tempLlocAuck = numberOfDelta * Sierra.LP0_L_DIV_TCLK.Delta
                        ' The reciprocal is encoded as a float: 4-bit exponent e and 5-bit
                        ' mantissa m, with the value ≈ (32+m)·2^e. The branch chosen is the
                        ' largest e with the value ≥ 2^(e+5). Math.Min holds m at 31 when rounding
                        ' reaches 32.
                        tempOneOverL = 327680 / tempLlocAuck
                        'Set 1/L value
                        If (tempOneOverL > (2 ^ 13 - 1)) Then
                            FirstHalfBin = Int2Bin(8, 4)
                            SecondHalfBin = Int2Bin(Math.Min(31, CInt(tempOneOverL / 256 - 32)), 5)
                        ElseIf (tempOneOverL > (2 ^ 12 - 1)) Then
                            FirstHalfBin = Int2Bin(7, 4)
                            SecondHalfBin = Int2Bin(Math.Min(31, CInt(tempOneOverL / 128 - 32)), 5)
                        ElseIf (tempOneOverL > (2 ^ 11 - 1)) Then
                            FirstHalfBin = Int2Bin(6, 4)
                            SecondHalfBin = Int2Bin(Math.Min(31, CInt(tempOneOverL / 64 - 32)), 5)
                        ElseIf (tempOneOverL > (2 ^ 10 - 1)) Then
                            FirstHalfBin = Int2Bin(5, 4)
                            SecondHalfBin = Int2Bin(Math.Min(31, CInt(tempOneOverL / 32 - 32)), 5)
                        ElseIf (tempOneOverL > (2 ^ 9 - 1)) Then
                            FirstHalfBin = Int2Bin(4, 4)
                            SecondHalfBin = Int2Bin(Math.Min(31, CInt(tempOneOverL / 16 - 32)), 5)
                        ElseIf (tempOneOverL > (2 ^ 8 - 1)) Then
                            FirstHalfBin = Int2Bin(3, 4)
                            SecondHalfBin = Int2Bin(Math.Min(31, CInt(tempOneOverL / 8 - 32)), 5)
                        ElseIf (tempOneOverL > (2 ^ 7 - 1)) Then
                            FirstHalfBin = Int2Bin(2, 4)
                            SecondHalfBin = Int2Bin(Math.Min(31, CInt(tempOneOverL / 4 - 32)), 5)
                        ElseIf (tempOneOverL > (2 ^ 6 - 1)) Then
                            FirstHalfBin = Int2Bin(1, 4)
                            SecondHalfBin = Int2Bin(Math.Min(31, CInt(tempOneOverL / 2 - 32)), 5)
                        Else
                            FirstHalfBin = Int2Bin(0, 4)
                            SecondHalfBin = Int2Bin(tempOneOverL / 1 - 32, 5)
                        End If

                        ' Joining 4 bits and 5 bits gives e·32+m. For example, e=6 and m=15 give
                        ' "011001111", which is 207.
                        tempOneOverLStr = FirstHalfBin & SecondHalfBin
                        LastRegister = Bin2Int(tempOneOverLStr, False)
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_ONE_OVER_L, LastRegister)
                        commandList.Add(Sierra.LP0_ONE_OVER_L)

                        ' L_DIV_TCLK is staged from the entry divided by Delta, the same step
                        ' count that was snapped above.
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_L_DIV_TCLK, Convert.ToSingle(nudLoopALbuck.Value) / Sierra.LP0_L_DIV_TCLK.Delta)
                        commandList.Add(Sierra.LP0_L_DIV_TCLK)

                        'Set ksloared
                        Dim tempApc As Single = CalculateAPC(0)
                        Dim tempKsloaredInt As Integer
                        UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_L_DIV_TCLK)
                        ' The slope term is 3276.8/(L·APC), converted to Integer and capped at 127
                        ' (7 bits). For example, L=40 and APC=2 give 40.96, which becomes 41. If L
                        ' snaps to zero steps, these quotients become infinite, and converting
                        ' infinity to Integer throws OverflowException out of this method.
                        tempKsloaredInt = 3276.8 / (tempLlocAuck * tempApc)
                        If tempKsloaredInt > 2 ^ 7 - 1 Then tempKsloaredInt = 2 ^ 7 - 1

                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_KSLOPE_DIDV, tempKsloaredInt)
                        commandList.Add(Sierra.LP0_KSLOPE_DIDV)

                    ' Same conversion as loop A, using the LP1 registers and CalculateAPC(1).
                    Case nudLoopBLbuck.Name
                        Dim numberOfDelta As Int32
                        Dim tempLlocAuck As Single
                        Dim tempOneOverL As Single
                        Dim tempOneOverLStr As String
                        Dim FirstHalfBin As String
                        Dim SecondHalfBin As String
                        Dim LastRegister As Integer

                        numberOfDelta = Convert.ToSingle(nudLoopBLbuck.Value) / Sierra.LP1_L_DIV_TCLK.Delta
                        tempLlocAuck = numberOfDelta * Sierra.LP1_L_DIV_TCLK.Delta
                        tempOneOverL = 327680 / tempLlocAuck
                        'Set 1/L value
                        If (tempOneOverL > (2 ^ 13 - 1)) Then
                            FirstHalfBin = Int2Bin(8, 4)
                            SecondHalfBin = Int2Bin(Math.Min(31, CInt(tempOneOverL / 256 - 32)), 5)
                        ElseIf (tempOneOverL > (2 ^ 12 - 1)) Then
                            FirstHalfBin = Int2Bin(7, 4)
                            SecondHalfBin = Int2Bin(Math.Min(31, CInt(tempOneOverL / 128 - 32)), 5)
                        ElseIf (tempOneOverL > (2 ^ 11 - 1)) Then
                            FirstHalfBin = Int2Bin(6, 4)
                            SecondHalfBin = Int2Bin(Math.Min(31, CInt(tempOneOverL / 64 - 32)), 5)
                        ElseIf (tempOneOverL > (2 ^ 10 - 1)) Then
                            FirstHalfBin = Int2Bin(5, 4)
                            SecondHalfBin = Int2Bin(Math.Min(31, CInt(tempOneOverL / 32 - 32)), 5)
                        ElseIf (tempOneOverL > (2 ^ 9 - 1)) Then
                            FirstHalfBin = Int2Bin(4, 4)
                            SecondHalfBin = Int2Bin(Math.Min(31, CInt(tempOneOverL / 16 - 32)), 5)
                        ElseIf (tempOneOverL > (2 ^ 8 - 1)) Then
                            FirstHalfBin = Int2Bin(3, 4)
                            SecondHalfBin = Int2Bin(Math.Min(31, CInt(tempOneOverL / 8 - 32)), 5)
                        ElseIf (tempOneOverL > (2 ^ 7 - 1)) Then
                            FirstHalfBin = Int2Bin(2, 4)
                            SecondHalfBin = Int2Bin(Math.Min(31, CInt(tempOneOverL / 4 - 32)), 5)
                        ElseIf (tempOneOverL > (2 ^ 6 - 1)) Then
                            FirstHalfBin = Int2Bin(1, 4)
                            SecondHalfBin = Int2Bin(Math.Min(31, CInt(tempOneOverL / 2 - 32)), 5)
                        Else
                            FirstHalfBin = Int2Bin(0, 4)
                            SecondHalfBin = Int2Bin(tempOneOverL / 1 - 32, 5)
                        End If

                        tempOneOverLStr = FirstHalfBin & SecondHalfBin
                        LastRegister = Bin2Int(tempOneOverLStr, False)
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ONE_OVER_L, LastRegister)
                        commandList.Add(Sierra.LP1_ONE_OVER_L)

                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_L_DIV_TCLK, Convert.ToSingle(nudLoopBLbuck.Value) / Sierra.LP1_L_DIV_TCLK.Delta)
                        commandList.Add(Sierra.LP1_L_DIV_TCLK)

                        'Set ksloared
                        Dim tempApc As Single = CalculateAPC(1)
                        Dim tempKsloaredInt As Integer
                        UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_L_DIV_TCLK)
                        tempKsloaredInt = 3276.8 / (tempLlocAuck * tempApc)
                        If tempKsloaredInt > 2 ^ 7 - 1 Then tempKsloaredInt = 2 ^ 7 - 1

                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_KSLOPE_DIDV, tempKsloaredInt)
                        commandList.Add(Sierra.LP1_KSLOPE_DIDV)
                    Case Else

                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            tempControl = ControlDictionary(controlItem.Name)
                            commandList.Add(tempControl)
                            With DirectCast(controlItem, NumericUpDown)
                                ' This inverts the refresh mapping: steps = (Value−Offset)/Delta,
                                ' rounded to Integer. Signedness comes from the sign of the
                                ' result, not from the register's Signed flag. A negative step
                                ' count, for example −1.5 with Delta 0.5 giving −3, is converted
                                ' by Int2UInt to a Length-bit field pattern.
                                Dim value As Integer = (Convert.ToSingle(.Value) - tempControl.Offset) / tempControl.Delta

                                If value < 0 Then
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempControl, Int2UInt(value, tempControl.Length))
                                Else
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempControl, value)
                                End If
                            End With
                        End If
                End Select

            Case GetType(ComboBox)
                If ControlDictionary.ContainsKey(controlItem.Name) AndAlso DirectCast(controlItem, ComboBox).SelectedIndex >= 0 Then
                    tempControl = ControlDictionary(controlItem.Name)
                    commandList.Add(tempControl)
                    With DirectCast(controlItem, ComboBox)
                        ' The item index is sent as the register code, so item order must match
                        ' code order. A combo box with nothing selected is skipped.
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempControl, .SelectedIndex)
                    End With
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Scans the shift k from 0 to 7 for the first k where round(kfp·2^(12−k)−8) falls in 0..7.
    ''' That value is n, so kfp ≈ (8+n)/2^(12−k). For example, kfp 0.01 fails at k=0 (33) and k=1
    ''' (12), then gives 2 at k=2.
    ''' </summary>
    Private Function CalculateKfpNph(ByVal kfp As Single) As Integer
        Dim tempSingle As Single
        Dim tempNph As Integer
        Dim tempKfsw As Integer
        Dim selectedKfsw As Integer

        'Calculate Kfsw and Npho values
        For tempKfsw = 0 To 7
            tempSingle = Math.Round(kfp * 2 ^ (12 - tempKfsw) - 8)
            ' And evaluates both sides here; both are cheap comparisons, so the lack of
            ' short-circuiting has no effect.
            If ((tempSingle < 8) And (tempSingle >= 0)) Then
                selectedKfsw = tempKfsw
                tempNph = tempSingle
                Exit For
            End If
        Next
        ' The result is k·8+n in 6 bits; the 0.01 example gives "010010", which is 18. If no k
        ' fits, both parts stay 0 and the result is 0.
        Return Bin2Int(Int2Bin(selectedKfsw, 3) & Int2Bin(tempNph, 3), False)
    End Function

    ''' <summary>
    ''' Same search as CalculateKfpNph with a base exponent of 15, so kp ≈ (8+n)/2^(15−k). For
    ''' example, kp 0.002 gives 58, 25 and 8 (all rejected) for k = 0, 1 and 2, then 0 at k=3, so
    ''' the result is "011000", which is 24.
    ''' </summary>
    Private Function CalculateKpNph(ByVal kp As Single) As Integer
        Dim tempSingle As Single
        Dim tempNph As Integer
        Dim tempKfsw As Integer
        Dim selectedKfsw As Integer

        'Calculate Kfsw and Npho values
        For tempKfsw = 0 To 7
            ' Math.Round rounds halves to even, so a product landing exactly on .5 picks the even
            ' step.
            tempSingle = Math.Round(kp * 2 ^ (15 - tempKfsw) - 8)
            If ((tempSingle < 8) And (tempSingle >= 0)) Then
                selectedKfsw = tempKfsw
                tempNph = tempSingle
                Exit For
            End If
        Next
        ' Same packing as CalculateKfpNph; if no shift fits, the result is 0.
        Return Bin2Int(Int2Bin(selectedKfsw, 3) & Int2Bin(tempNph, 3), False)
    End Function


#End Region

End Class
