' Loads the selected device's register values into this form's controls and writes the edited
' values back. RefreshForm and the two-argument UpdateRegisters both walk the control tree through
' nested TabControl and GroupBox containers. ControlDictionary maps control names to registers,
' and values are scaled by each register's Delta and Offset. Both use SelectedGroupIndex and
' SelectedDeviceIndex. Writing happens in two stages: the recursive walk stages raw values with
' UpdateRegisterValue and collects their registers in a list, and the parameterless
' UpdateRegisters then writes that list and reads it back. Loop A uses the LP0 registers and Loop
' B uses the LP1 registers.
Option Explicit On
Option Infer Off

Partial Public Class TahoeFeedbackLoop

    Inherits System.Windows.Forms.Form

    ' The loop number CalculateAPC takes: 0 Loop A, 1 Loop B.
    Private Enum LoopType
        LOOP_A = 0
        LOOP_B = 1
    End Enum

#Region "Form population"

    ''' <summary>
    ''' Recursive, so each child control is handled in its own call. An exception inside a child
    ''' call is swallowed by that call's empty Catch, and the other controls are still refreshed.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim register As RegisterClass
        ' The phase limits are read on every call, including every recursive call. Option Strict
        ' is off, so the ToString result is converted back to Integer. The two limits set how many
        ' entries the phase combos hold.
        Dim myno_ph_max As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_NPH_MAX).ToString
        Dim myno_ph_max1 As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_NPH_MAX).ToString

        Try
            ' GetType comparison matches only the exact type, not subclasses. Only TabControl and
            ' GroupBox are walked into, so a control inside any other container is never
            ' refreshed.
            Select Case controlItem.GetType()
                Case GetType(TabControl)
                    Dim tabItem As TabControl = CType(controlItem, TabControl)
                    For Each tabPage As TabPage In tabItem.TabPages
                        For Each myControl As Control In tabPage.Controls
                            RefreshForm(myControl)
                        Next
                    Next
                Case GetType(GroupBox)
                    Dim groupItem As GroupBox = CType(controlItem, GroupBox)
                    For Each myControl As Control In groupItem.Controls
                        RefreshForm(myControl)
                    Next
                Case GetType(TextBox)
                    ' A mapped TextBox shows the raw register value in decimal, with no Delta or
                    ' Offset scaling.
                    If ControlDictionary.ContainsKey(controlItem.Name) Then
                        register = ControlDictionary(controlItem.Name)
                        DirectCast(controlItem, TextBox).Text = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register).ToString
                    ElseIf controlItem.Name = txtLoopAFsw.Name Then
                        Dim muxCfgLoopA As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_NPH_MAX)
                        CType(controlItem, TextBox).Text = TahoeFsw(muxCfgLoopA, UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_OSRATE))
                    ElseIf controlItem.Name = txtLoopBFsw.Name Then
                        Dim muxCfgLoopB As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_NPH_MAX)
                        CType(controlItem, TextBox).Text = TahoeFsw(muxCfgLoopB, UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_OSRATE))
                    End If
                Case GetType(CheckBox)
                    If ControlDictionary.ContainsKey(controlItem.Name) Then
                        register = ControlDictionary(controlItem.Name)
                        CType(controlItem, CheckBox).Checked = Int2Bln(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register))
                    End If
                Case GetType(NumericUpDown)
                    Select Case controlItem.Name
                        ' The PID reduction boxes use a fixed register. Their range comes from the
                        ' register's Min and Max, and they step by 2. Unlike the generic case, the
                        ' display is raw times Delta with no Offset and no clamping.
                        Case nudLoopAPidReduction.Name
                            register = TahoeRegisterModule.Tahoe.LP0_KPID_DELTA_SS
                            With nudLoopAPidReduction
                                .Minimum = register.Min
                                .Maximum = register.Max
                                .Increment = 2
                                SetValue(nudLoopAPidReduction, UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register) * register.Delta)
                            End With
                        Case nudLoopBPIDReduction.Name
                            register = TahoeRegisterModule.Tahoe.LP1_KPID_DELTA_SS
                            With nudLoopBPIDReduction
                                .Minimum = register.Min
                                .Maximum = register.Max
                                .Increment = 2
                                SetValue(nudLoopBPIDReduction, UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register) * register.Delta)
                            End With
                        Case Else
                            ' Indexed without a ContainsKey check, so an unmapped NumericUpDown
                            ' throws here and the enclosing Catch silently skips it.
                            register = ControlDictionary(controlItem.Name)
                            With CType(controlItem, NumericUpDown)
                                .Increment = register.Delta
                                Dim myval As Single = 0.0!
                                ' Signed registers are first reinterpreted with UInt2Int over
                                ' register.Length bits. Display = raw * Delta + Offset. For
                                ' example, raw 10 with Delta 0.5 and Offset 1 shows 6.
                                If register.Signed Then
                                    myval = UInt2Int(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register), register.Length) * register.Delta + register.Offset
                                Else
                                    myval = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register) * register.Delta + register.Offset
                                End If
                                ' Clamps to the control's range, because assigning a NumericUpDown
                                ' a Value outside Minimum..Maximum raises
                                ' ArgumentOutOfRangeException.
                                If myval > Convert.ToSingle(.Maximum) Then
                                    myval = Convert.ToSingle(.Maximum)
                                ElseIf myval < Convert.ToSingle(.Minimum) Then
                                    myval = Convert.ToSingle(.Minimum)
                                End If
                                SetValue(CType(controlItem, NumericUpDown), myval)
                            End With
                    End Select
                Case GetType(ComboBox)
                    With CType(controlItem, ComboBox)
                        ' The phase list is rebuilt as "1 Ph".."N Ph", with N taken from the
                        ' loop's NPH_MAX. The previous selection is kept only if it still fits in
                        ' the new list.
                        If .Name = cboLoopASelectedPhase.Name Then
                            Dim indexSelected As Integer
                            indexSelected = cboLoopASelectedPhase.SelectedIndex
                            .Items.Clear()
                            For i As Integer = 1 To myno_ph_max
                                CType(controlItem, ComboBox).Items.Add(i.ToString + " Ph")
                            Next
                            ' Example: "6 Ph" was selected (index 5) and NPH_MAX is now 4, so 6 >
                            ' 4; the selection is cleared and "Highest selectable phase is 4" is
                            ' shown. An empty selection (-1) also shows the message.
                            If (indexSelected + 1 > .Items.Count) Or (indexSelected = -1) Then
                                .SelectedIndex = -1
                                SetError(CType(controlItem, ComboBox), "Highest selectable phase is " & myno_ph_max)
                            Else
                                .SelectedIndex = indexSelected
                                SetError(CType(controlItem, ComboBox), "")
                            End If
                        ElseIf .Name = cboLoopBSelectedPhase.Name Then
                            Dim indexSelected As Integer
                            indexSelected = cboLoopBSelectedPhase.SelectedIndex
                            .Items.Clear()
                            For i As Integer = 1 To myno_ph_max1
                                CType(controlItem, ComboBox).Items.Add(i.ToString + " Ph")
                            Next
                            If (indexSelected + 1 > .Items.Count) Or (indexSelected = -1) Then
                                .SelectedIndex = -1
                                SetError(CType(controlItem, ComboBox), "Highest selectable phase is " & myno_ph_max1)
                            Else
                                .SelectedIndex = indexSelected
                                SetError(CType(controlItem, ComboBox), "")
                            End If
                        ElseIf ControlDictionary.ContainsKey(controlItem.Name) Then
                            register = ControlDictionary(controlItem.Name)
                            With CType(controlItem, ComboBox)
                                Try
                                    ' The raw register value is used directly as the item index. A
                                    ' value at or above the item count makes SelectedIndex throw,
                                    ' and the Catch clears the selection and flags the combo.
                                    .SelectedIndex = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register)
                                Catch ex As Exception
                                    .SelectedIndex = -1
                                    SetError(CType(controlItem, ComboBox), "Select a valid item")
                                End Try
                            End With
                        End If
                    End With
            End Select
            ' Runs at the end of every call, including each recursive call.
            btnWrite.Text = "Write to device"

        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region "Write to device"


    ''' <summary>
    ''' Copies the entered values into the Board model for the current device, stages every
    ''' control's register value, then sends the list. myState 0 means success, -1 means a USB
    ''' problem, and any other value is reported as an I2C interruption. The read-back runs only
    ''' after a successful write, so the message reflects the first failing step.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim myState As Integer
        Dim commandList As New List(Of RegisterClass)

        ' Update loop A values
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopAVinNormal = Convert.ToSingle(nudLoopAVinNormal.Value)
        ' NumericUpDown.Value is Decimal, so each value is converted to Single before it is stored
        ' on the device object.
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopAVout = Convert.ToSingle(nudLoopARecVout.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopARL2 = Convert.ToSingle(nudLoopARL2.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopAL2 = Convert.ToSingle(nudLoopAL2.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopAExtRfb = Convert.ToSingle(nudLoopAExtRfb.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopAExtCfb = Convert.ToSingle(nudLoopAExtCfb.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopALbuckDCR = Convert.ToSingle(nudLoopALbuckDCR.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopALbuck = Convert.ToSingle(nudLoopALbuck.Value)

        ' The four capacitor banks per loop each store a count, an RC value and a C value taken
        ' from the matching controls.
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

        ' Update loop B values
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

        ' Registers are appended in the order the controls are visited, and that order is the
        ' order they are written.
        For Each tabItem As TabPage In tbcTopLevel.TabPages
            For Each myControl As Control In tabItem.Controls
                UpdateRegisters(myControl, commandList)
            Next
        Next
        ' Sends the values that the recursive walk staged with UpdateRegisterValue for each
        ' register in commandList.
        myState = UsbCommandModule.WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        If myState = 0 Then
            myState = UsbCommandModule.ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        End If
        If myState = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf myState = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub

    ''' <summary>
    ''' Recursive counterpart of RefreshForm. Each leaf control stages a new raw value and appends
    ''' its register to commandList; nothing is sent to the device here. TextBoxes are not handled,
    ''' so the raw and frequency text boxes are never written from the form.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim register As RegisterClass

        Select Case controlItem.GetType()
            Case GetType(TabControl)
                Dim tabItem As TabControl = CType(controlItem, TabControl)
                For Each tabPage As TabPage In tabItem.TabPages
                    For Each myControl As Control In tabPage.Controls
                        UpdateRegisters(myControl, commandList)
                    Next
                Next
            Case GetType(GroupBox)
                Dim groupItem As GroupBox = CType(controlItem, GroupBox)
                For Each myControl As Control In groupItem.Controls
                    UpdateRegisters(myControl, commandList)
                Next
            Case GetType(CheckBox)
                If ControlDictionary.ContainsKey(controlItem.Name) Then
                    register = ControlDictionary(controlItem.Name)
                    commandList.Add(register)
                    With CType(controlItem, CheckBox)
                        ' Bln2Int turns the check state into the register's raw value.
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, Bln2Int(.Checked))
                    End With
                End If
            Case GetType(NumericUpDown)
                Select Case controlItem.Name
                    ' Lbuck is not written directly through ControlDictionary. Instead three
                    ' derived registers are staged: ONE_OVER_L, L_DIV_TCLK and KSLOPE_DIDV.
                    ' inputVinDC holds the entered Lbuck value rounded to a whole multiple of
                    ' LP0_L_DIV_TCLK.Delta. CInt rounds to nearest, with halves going to even.
                    Case nudLoopALbuck.Name
                        Dim inputVinDC As Single
                        inputVinDC = CInt(Convert.ToSingle(nudLoopALbuck.Value) / TahoeRegisterModule.Tahoe.LP0_L_DIV_TCLK.Delta) * TahoeRegisterModule.Tahoe.LP0_L_DIV_TCLK.Delta
                        Dim initial_100term As Single
                        ' Needs a nonzero rounded value. A zero would make the Single division
                        ' infinite, and the later CInt would overflow.
                        initial_100term = 327680.0! / inputVinDC
                        Dim kSlope_DIdv_binary As String
                        ' Packs the term as a 4-bit exponent e and a 5-bit mantissa m, where term
                        ' is about (32 + m) * 2^e. e is chosen so that term / 2^e falls in the
                        ' 32..64 band. Math.Min caps m at 31 when rounding at the top of a band
                        ' would reach 32. Example: a rounded value of 100 gives term 3276.8, which
                        ' selects e = 6; 3276.8 / 64 - 32 = 19.2, so m = 19.
                        If initial_100term > 8191 Then
                            kSlope_DIdv_binary = Int2Bin(8, 4) + Int2Bin(Math.Min(31, CInt(initial_100term / 256 - 32)), 5)
                        ElseIf initial_100term > 4095 Then
                            kSlope_DIdv_binary = Int2Bin(7, 4) + Int2Bin(Math.Min(31, CInt(initial_100term / 128 - 32)), 5)
                        ElseIf initial_100term > 2047 Then
                            kSlope_DIdv_binary = Int2Bin(6, 4) + Int2Bin(Math.Min(31, CInt(initial_100term / 64 - 32)), 5)
                        ElseIf initial_100term > 1023 Then
                            kSlope_DIdv_binary = Int2Bin(5, 4) + Int2Bin(Math.Min(31, CInt(initial_100term / 32 - 32)), 5)
                        ElseIf initial_100term > 511 Then
                            kSlope_DIdv_binary = Int2Bin(4, 4) + Int2Bin(Math.Min(31, CInt(initial_100term / 16 - 32)), 5)
                        ElseIf initial_100term > 255 Then
                            kSlope_DIdv_binary = Int2Bin(3, 4) + Int2Bin(Math.Min(31, CInt(initial_100term / 8 - 32)), 5)
                        ElseIf initial_100term > 127 Then
                            kSlope_DIdv_binary = Int2Bin(2, 4) + Int2Bin(Math.Min(31, CInt(initial_100term / 4 - 32)), 5)
                        ElseIf initial_100term > 63 Then
                            kSlope_DIdv_binary = Int2Bin(1, 4) + Int2Bin(Math.Min(31, CInt(initial_100term / 2 - 32)), 5)
                        Else
                            ' For terms of 63 or less the mantissa is term - 32, taken as is with
                            ' no cap.
                            kSlope_DIdv_binary = Int2Bin(0, 4) + Int2Bin(CInt(initial_100term / 1 - 32), 5)
                        End If
                        Dim kSlope_DIdv_int As Integer
                        ' The 9-character bit string, exponent first, is parsed back to an
                        ' unsigned integer and staged as LP0_ONE_OVER_L.
                        kSlope_DIdv_int = Bin2Int(kSlope_DIdv_binary, False)
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_ONE_OVER_L, kSlope_DIdv_int)
                        commandList.Add(TahoeRegisterModule.Tahoe.LP0_ONE_OVER_L)

                        ' Stages the same rounded count of Delta steps that produced inputVinDC,
                        ' so LP0_L_DIV_TCLK and LP0_ONE_OVER_L agree.
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_L_DIV_TCLK, CInt(Convert.ToSingle(nudLoopALbuck.Value) / TahoeRegisterModule.Tahoe.LP0_L_DIV_TCLK.Delta))
                        commandList.Add(TahoeRegisterModule.Tahoe.LP0_L_DIV_TCLK)
                        Dim kSlope_dIdV As Single
                        ' CalculateAPC's result is a divisor below. A zero result would make the
                        ' quotient infinite and CInt would throw.
                        kSlope_dIdV = CalculateAPC(LoopType.LOOP_A)
                        Dim PWM_CMD As Object
                        ' PWM_CMD = 3276.8 / (inputVinDC * kSlope_dIdV) when the doubler register
                        ' reads 1; otherwise the denominator has an extra factor of 4. Example:
                        ' 100 and 0.5 give 65.536, so 66; the other path gives 16.384, so 16.
                        If UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_DOUBLER_MODE_N_CFG) = 1 Then
                            PWM_CMD = CInt(32768 / 10 / (inputVinDC * kSlope_dIdV))
                        Else
                            PWM_CMD = CInt(32768 / 10 / (inputVinDC * kSlope_dIdV * 4))
                        End If
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_KSLOPE_DIDV, PWM_CMD)
                        commandList.Add(TahoeRegisterModule.Tahoe.LP0_KSLOPE_DIDV)
                    ' Mirror of the Loop A case using the LP1 registers and LOOP_B. Any change to
                    ' one case must be made to the other.
                    Case nudLoopBLbuck.Name
                        Dim inputVin0DC As Single
                        inputVin0DC = CInt(Convert.ToSingle(nudLoopBLbuck.Value) / TahoeRegisterModule.Tahoe.LP1_L_DIV_TCLK.Delta) * TahoeRegisterModule.Tahoe.LP1_L_DIV_TCLK.Delta
                        Dim initial_1000term As Single
                        initial_1000term = 327680.0! / inputVin0DC
                        Dim kSlope_DIdV_binary As String
                        If initial_1000term > 8191 Then
                            kSlope_DIdV_binary = Int2Bin(8, 4) + Int2Bin(Math.Min(31, CInt(initial_1000term / 256 - 32)), 5)
                        ElseIf initial_1000term > 4095 Then
                            kSlope_DIdV_binary = Int2Bin(7, 4) + Int2Bin(Math.Min(31, CInt(initial_1000term / 128 - 32)), 5)
                        ElseIf initial_1000term > 2047 Then
                            kSlope_DIdV_binary = Int2Bin(6, 4) + Int2Bin(Math.Min(31, CInt(initial_1000term / 64 - 32)), 5)
                        ElseIf initial_1000term > 1023 Then
                            kSlope_DIdV_binary = Int2Bin(5, 4) + Int2Bin(Math.Min(31, CInt(initial_1000term / 32 - 32)), 5)
                        ElseIf initial_1000term > 511 Then
                            kSlope_DIdV_binary = Int2Bin(4, 4) + Int2Bin(Math.Min(31, CInt(initial_1000term / 16 - 32)), 5)
                        ElseIf initial_1000term > 255 Then
                            kSlope_DIdV_binary = Int2Bin(3, 4) + Int2Bin(Math.Min(31, CInt(initial_1000term / 8 - 32)), 5)
                        ElseIf initial_1000term > 127 Then
                            kSlope_DIdV_binary = Int2Bin(2, 4) + Int2Bin(Math.Min(31, CInt(initial_1000term / 4 - 32)), 5)
                        ElseIf initial_1000term > 63 Then
                            kSlope_DIdV_binary = Int2Bin(1, 4) + Int2Bin(Math.Min(31, CInt(initial_1000term / 2 - 32)), 5)
                        Else
                            kSlope_DIdV_binary = Int2Bin(0, 4) + Int2Bin(CInt(initial_1000term / 1 - 32), 5)
                        End If
                        Dim kSlope_DIdV_int As Integer
                        kSlope_DIdV_int = Bin2Int(kSlope_DIdV_binary, False)
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_ONE_OVER_L, kSlope_DIdV_int)
                        commandList.Add(TahoeRegisterModule.Tahoe.LP1_ONE_OVER_L)

                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_L_DIV_TCLK, CInt(Convert.ToSingle(nudLoopBLbuck.Value) / TahoeRegisterModule.Tahoe.LP1_L_DIV_TCLK.Delta))
                        commandList.Add(TahoeRegisterModule.Tahoe.LP1_L_DIV_TCLK)
                        Dim kSlope_dIdV As Single
                        kSlope_dIdV = CalculateAPC(LoopType.LOOP_B)
                        Dim PWM_CMD As Object
                        If UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_DOUBLER_MODE_N_CFG) = 1 Then
                            PWM_CMD = CInt(32768 / 10 / (inputVin0DC * kSlope_dIdV))
                        Else
                            PWM_CMD = CInt(32768 / 10 / (inputVin0DC * kSlope_dIdV * 4))
                        End If
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_KSLOPE_DIDV, PWM_CMD)
                        commandList.Add(TahoeRegisterModule.Tahoe.LP1_KSLOPE_DIDV)
                    Case Else
                        ' Inverse of RefreshForm's generic path: raw = round((value - Offset) /
                        ' Delta). Example: 6 with Offset 1 and Delta 0.5 gives 10. Unmapped
                        ' controls are skipped here rather than throwing.
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            register = ControlDictionary(controlItem.Name)
                            commandList.Add(register)
                            Dim myval As Integer
                            With CType(controlItem, NumericUpDown)
                                myval = CInt((Convert.ToSingle(.Value) - register.Offset) / register.Delta)
                                ' A negative raw value is converted by Int2UInt to its
                                ' register.Length-bit unsigned form before staging.
                                If myval < 0 Then
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, Int2UInt(myval, register.Length))
                                Else
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, myval)
                                End If
                            End With
                        End If
                End Select
            Case GetType(ComboBox)
                If ControlDictionary.ContainsKey(controlItem.Name) AndAlso CType(controlItem, ComboBox).SelectedIndex <> -1 Then
                    register = ControlDictionary(controlItem.Name)
                    commandList.Add(register)
                    With CType(controlItem, ComboBox)
                        ' The selected index is stored as the raw value. A combo with nothing
                        ' selected is skipped and its register is not written.
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, .SelectedIndex)
                    End With
                End If
        End Select
    End Sub

#End Region

#Region "Obsolete"

    ''' <summary>
    ''' Searches powerVal from 0 to 7 and takes the first p for which n = round(kfp * 2^(12 - p) -
    ''' 8) lies in 0..7, so kfp is about (8 + n) / 2^(12 - p). It returns p as 3 bits followed by n
    ''' as 3 bits. Example: kfp = 0.01 fails at p = 0 (33) and p = 1 (12), then p = 2 gives n = 2.
    ''' If no p fits, both fields stay 0. Math.Round rounds halves to even.
    ''' </summary>
    Private Function CalculateKfpNph(ByVal kfp As Single) As Integer
        Dim kfp_intermediate As Single
        Dim pow_int As Integer
        Dim NPH_VAL As Integer
        For powerVal As Integer = 0 To 7
            kfp_intermediate = Math.Round(kfp * 2 ^ (12 - powerVal) - 8)
            If (kfp_intermediate) < 8 And kfp_intermediate >= 0 Then
                pow_int = powerVal
                NPH_VAL = kfp_intermediate
                Exit For
            End If
        Next
        Dim kfp_PnpH_binary As String = Int2Bin(pow_int, 3) + Int2Bin(NPH_VAL, 3)
        CalculateKfpNph = Bin2Int(kfp_PnpH_binary, False)
    End Function


    ''' <summary>
    ''' Same search and packing as CalculateKfpNph, but with exponent 15 - p. Example: kp = 0.001
    ''' fails at p = 0 (25) and p = 1 (8 is not below 8), then p = 2 gives 8.192 - 8, which rounds
    ''' to n = 0.
    ''' </summary>
    Private Function CalculateKpNph(ByVal kp As Single) As Integer
        Dim kp_intermediate As Single
        Dim pow_int As Integer
        Dim NPH_VAL As Integer
        For powerVal As Integer = 0 To 7
            kp_intermediate = Math.Round(kp * 2 ^ (15 - powerVal) - 8)
            If (kp_intermediate) < 8 And kp_intermediate >= 0 Then
                pow_int = powerVal
                NPH_VAL = kp_intermediate
                Exit For
            End If
        Next
        Dim kp_PnpH_binary As String = Int2Bin(pow_int, 3) + Int2Bin(NPH_VAL, 3)
        CalculateKpNph = Bin2Int(kp_PnpH_binary, False)
    End Function

#End Region

End Class
