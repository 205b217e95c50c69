' Writes the form's control settings into the selected device's register values, sends them over
' I2C, and fills read-only text boxes for loops A and B with values derived from registers or
' numeric controls. The parameterless UpdateRegisters sets a few special registers itself. It then
' walks every tab page through the recursive overload, which converts each control's value
' according to its type and appends its register to one shared list. That list is written out and,
' only if the write succeeds, read back. The result sets the error shown on the write button.
' Every register access is keyed by SelectedGroupIndex and SelectedDeviceIndex, and the Action_1_x
' and Action_2_x pairs apply the same formulas to loop A and loop B.
Imports System.Math
Imports System.Drawing.Printing

Partial Public Class SequoiaOnOffSettings
    Inherits System.Windows.Forms.Form


#Region "GUI Module Specific functions"

    ''' <summary>
    ''' The order matters: the special registers are set and listed first, and then the recursive
    ''' walk adds the rest. The same list drives both the I2C write and the read-back, so any
    ''' register left off it is neither sent nor refreshed.
    ''' </summary>
    Private Sub UpdateRegisters()
        'sets up both a list to be applied to the GUI, plus all other forms and sets the values in the DLLs
        Dim ErrValue As Integer
        Dim UpdateCommandList As New List(Of RegisterClass)
        Dim CommandItem As RegisterClass

        'read all of the items into the "Update list" for access below
        'this is to manage special read conditions, such as toggle switch,
        'bit by bit entries, and any variables that need some additional
        'math applied to them prior to being applied to the control.

        CommandItem = ControlDictionary("cboVRShutdownOnFault")
        UpdateCommandList.Add(CommandItem)
        ' The combo box index is stored as the raw register value, so item order in the list must
        ' match the register encoding; index 2 stores 2.
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CommandItem, cboVRShutdownOnFault.SelectedIndex)

        CommandItem = ControlDictionary("nudConfigDelay")
        UpdateCommandList.Add(CommandItem)
        ' Converts the displayed value back to a register code as (value - Offset) / Delta, and
        ' CInt rounds halves to even. For example, with Offset 0 and Delta 0.5, a value of 3 gives
        ' 6.
        Dim ConfigDelayValue As Integer = CInt((Convert.ToSingle(nudConfigDelay.Value) - CommandItem.Offset) / CommandItem.Delta)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CommandItem, ConfigDelayValue)

        ' Rate option index 0 forces LP0_SS_RATE to 0, and Action_1_1 and Action_1_6 treat a zero
        ' rate as the cue to show the rate derived from LP0_DVID_SR_FAST instead. The recursive
        ' pass skips both the rate option combo and the rate index value, so this is the only
        ' place they reach the register.
        If cboLoopARateOption.SelectedIndex = 0 Then
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_SS_RATE, 0)
        Else
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_SS_RATE, Convert.ToInt32(nudLoopAStartUpShutdownRateIndex.Value))
        End If

        ' The register is listed whichever branch ran, so the zero that the first option forces is
        ' also written and read back.
        UpdateCommandList.Add(Sequoia.LP0_SS_RATE)

        If cboLoopBRateOption.SelectedIndex = 0 Then
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_SS_RATE, 0)
        Else
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_SS_RATE, Convert.ToInt32(nudLoopBStartUpShutdownRateIndex.Value))
        End If

        UpdateCommandList.Add(Sequoia.LP1_SS_RATE)

        'Add other non-special cases here in the same manner

        'add all normal registers here, use recursion for all others
        'start at the panel level in the tabcontrol
        For Each TabPageCollection As TabPage In tbcTopLevel.TabPages
            ' Only controls placed directly on each page are passed in here; anything nested
            ' deeper is reached by the overload's own recursion into containers.
            For Each ControlCollection As Control In TabPageCollection.Controls
                UpdateRegisters(ControlCollection, UpdateCommandList)
            Next
        Next

        'write out the whole list of registers on the I2C bus
        ErrValue = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, UpdateCommandList)

        ' The read-back is skipped when the write fails, so a failed write leaves the register
        ' values as they were after UpdateRegisterValue rather than as the device reports them.
        If ErrValue = 0 Then
            ErrValue = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, UpdateCommandList)
        End If

        ' WriteRegisterList or ReadRegisterList returns 0 on success, which clears the error with
        ' an empty string, and -1 selects the cable message. Any other nonzero code selects the
        ' bus-interruption message.
        If ErrValue = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf ErrValue = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub


    ''' <summary>
    ''' Dispatches on the exact runtime type using Is GetType, so a control whose class derives from
    ''' TabControl, GroupBox, Panel or the input controls matches no branch and is skipped with its
    ''' children. TextBoxes and any unlisted control types contribute nothing to the list.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim ItemType As Type = controlItem.GetType
        Dim ControlItemValue As Integer

        If ItemType Is GetType(TabControl) Then
            Dim tbcContainer As TabControl = CType(controlItem, TabControl)

            For Each TabPageCollection As TabPage In tbcContainer.TabPages
                For Each ControlCollection As Control In TabPageCollection.Controls
                    UpdateRegisters(ControlCollection, commandList)
                Next
            Next
        ElseIf ItemType Is GetType(GroupBox) Then
            Dim gbxContainer As GroupBox = CType(controlItem, GroupBox)

            For Each ControlCollection As Control In gbxContainer.Controls
                UpdateRegisters(ControlCollection, commandList)
            Next
        ElseIf ItemType Is GetType(Panel) Then
            Dim pnlContainer As Panel = CType(controlItem, Panel)

            For Each ControlCollection As Control In pnlContainer.Controls
                UpdateRegisters(ControlCollection, commandList)
            Next
        ElseIf ItemType Is GetType(RadioButton) Then

            ' The dictionary lookup runs for every radio button, including the four shutdown
            ' buttons handled by name below, so each one needs an entry in ControlDictionary.
            Dim rbType As RegisterClass = ControlDictionary(controlItem.Name)

            Select Case controlItem.Name
                ' Both buttons of a pair land in this case, so the same three registers are set
                ' and appended once for each button visited. With Hi-Z checked, all three are 0.
                ' With programmed shutdown checked, HIZ_SHUTDOWN_EN stays 0 and both NEGVREN
                ' fields become 3. If neither is checked, no value changes but the registers are
                ' still listed.
                Case radLoopAHiZShutdown.Name, radLoopAProgrammedShutdown.Name
                    If radLoopAHiZShutdown.Checked = True Then
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_HIZ_SHUTDOWN_EN, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NEGVREN_ACT_OTP, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NEGVREN_ACT, 0)
                    ElseIf radLoopAProgrammedShutdown.Checked Then
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_HIZ_SHUTDOWN_EN, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NEGVREN_ACT_OTP, 3) '"11" = pull down lower than 150 mohm
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NEGVREN_ACT, 3) '"11" = pull down lower than 150 mohm
                    End If
                    commandList.Add(Sequoia.LP0_HIZ_SHUTDOWN_EN)
                    commandList.Add(Sequoia.LP0_NEGVREN_ACT_OTP)
                    commandList.Add(Sequoia.LP0_NEGVREN_ACT)
                    Exit Sub

                ' This case mirrors the loop A shutdown pair, using the LP1 registers.
                Case radLoopBHiZShutdown.Name, radLoopBProgrammedShutdown.Name
                    If radLoopBHiZShutdown.Checked = True Then
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_HIZ_SHUTDOWN_EN, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NEGVREN_ACT_OTP, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NEGVREN_ACT, 0)
                    ElseIf radLoopBProgrammedShutdown.Checked Then
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_HIZ_SHUTDOWN_EN, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NEGVREN_ACT_OTP, 3) '"11" = pull down lower than 150 mohm
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NEGVREN_ACT, 3) '"11" = pull down lower than 150 mohm
                    End If
                    commandList.Add(Sequoia.LP1_HIZ_SHUTDOWN_EN)
                    commandList.Add(Sequoia.LP1_NEGVREN_ACT_OTP)
                    commandList.Add(Sequoia.LP1_NEGVREN_ACT)
                    Exit Sub

                Case Else 'keep this option as the general one 
                    'place the control in the command list for re-display
                    Dim rbControl As RadioButton = CType(controlItem, RadioButton)
                    ' Stores the negated Checked state through Bln2Int, using the same inverse
                    ' logic the checkbox branch describes, and lists the register so it is read
                    ' back after the write.
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rbType, Bln2Int(Not rbControl.Checked))
                    commandList.Add(rbType)
                    Exit Sub
            End Select
        ElseIf ItemType Is GetType(CheckBox) Then

            'almost all checkboxes applied bitwise are implemented
            'as inverse logic and need to be inverted before being applied
            'get the control type and put into both a storage location
            'storage of the command for the separate pages
            'and the other overall held command list for all pages
            Dim cbType As RegisterClass = ControlDictionary(controlItem.Name)

            'place the control in the command list for re-display
            commandList.Add(cbType)

            'get the value for the specific control to be applied
            Dim cbControl As CheckBox = CType(controlItem, CheckBox)

            'apply value back to the register collection that will then update the GUI
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cbType, Bln2Int(Not cbControl.Checked))
            ' The value must be inverted before it is stored, or the device bit would come out
            ' opposite to the checkbox.
            Exit Sub

        ElseIf ItemType Is GetType(NumericUpDown) Then
            ' Every NumericUpDown has its register appended before the Select runs, including the
            ' two rate index controls whose value this branch never writes.
            Dim numType As RegisterClass = ControlDictionary(controlItem.Name)
            commandList.Add(numType)
            Dim numControl As NumericUpDown = CType(controlItem, NumericUpDown)
            Select Case controlItem.Name
                ' This case is empty and has no Exit Sub, so it falls through to the end. The
                ' value for these two controls is written by the parameterless UpdateRegisters
                ' according to the rate option combo.
                Case nudLoopAStartUpShutdownRateIndex.Name, nudLoopBStartUpShutdownRateIndex.Name
                    'allow default assignment
                Case nudLoopATurnOnDelay.Name, nudLoopATurnOffDelay.Name, nudLoopBTurnOnDelay.Name, nudLoopBTurnOffDelay.Name
                    ' The turn-on and turn-off delays are stored as raw codes without Offset or
                    ' Delta scaling; Action_1_3 through Action_2_4 decode those codes for display.
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, numType, CInt(numControl.Value))
                    Exit Sub
                Case Else 'for all else, the values have to be normalized
                    ' The value is normalized as (value - Offset) / Delta. A negative result, such
                    ' as -3, goes to Int2UInt with the register's Length, so the field receives
                    ' the code that the existing comment calls two's complement.
                    ControlItemValue = CInt((Convert.ToSingle(numControl.Value) - numType.Offset) / numType.Delta)
                    If ControlItemValue < 0 Then  'apply twos complement
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, numType, Int2UInt(ControlItemValue, numType.Length))
                    Else
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, numType, ControlItemValue)
                    End If
                    Exit Sub
            End Select 'end for the case for the specific control

        ElseIf ItemType Is GetType(ComboBox) Then
            Dim cmbType As RegisterClass = ControlDictionary(controlItem.Name)
            Dim cmbControl As ComboBox = CType(controlItem, ComboBox)

            Select Case controlItem.Name
                ' This case is empty for the rate option combos, so their registers are neither
                ' written nor listed here. Their effect reaches the device only through
                ' LP0_SS_RATE and LP1_SS_RATE in the parameterless method.
                Case cboLoopARateOption.Name, cboLoopBRateOption.Name
                Case Else
                    'normal update case
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cmbType, cmbControl.SelectedIndex)
                    commandList.Add(cmbType)
                    Exit Sub
            End Select

        ElseIf ItemType Is GetType(TextBox) Then
            'nothing to update here

        End If
    End Sub

#End Region

    ''' <summary>
    ''' Shows loop A's startup rate and copies it to the shutdown rate. A nonzero LP0_SS_RATE is
    ''' divided by 2 raised to the startup rate combo index; for example, a value of 12 at index 2
    ''' shows 3.000. An index outside 0 to 6, such as -1 when nothing is selected, leaves the text
    ''' unchanged.
    ''' </summary>
    Private Sub Action_1_1()
        Dim temp As Integer
        Dim register As Integer
        Dim index As Integer

        temp = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_SS_RATE)
        If temp <> 0 Then
            index = cboLoopAStartupRate.SelectedIndex
            Select Case index
                Case 0 ' "8.000"
                    txtLoopAStartUpRate.Text = Format(temp, "0.000")
                Case 1 '"4.000"
                    txtLoopAStartUpRate.Text = Format(temp / 2, "0.000")
                Case 2 '"2.000"
                    txtLoopAStartUpRate.Text = Format(temp / 4, "0.000")
                Case 3 '"1.000"
                    txtLoopAStartUpRate.Text = Format(temp / 8, "0.000")
                Case 4 '"0.500"
                    txtLoopAStartUpRate.Text = Format(temp / 16, "0.000")
                Case 5 '"0.250"
                    txtLoopAStartUpRate.Text = Format(temp / 32, "0.000")
                Case 6 '"0.125"
                    txtLoopAStartUpRate.Text = Format(temp / 64, "0.000")
            End Select

        Else
            ' A zero rate instead falls back to LP0_DVID_SR_FAST, divided by 2, 4 or 8 for slow
            ' select 0, 1 or 2, and by 16 for any other value. For example, 10 with select 1 shows
            ' 2.500.
            register = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_DVID_SR_FAST)

            Select Case GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_SR_SLOW_SEL_OTP)
                Case 0
                    txtLoopAStartUpRate.Text = Format(register / 2, "0.000")
                Case 1
                    txtLoopAStartUpRate.Text = Format(register / 4, "0.000")
                Case 2
                    txtLoopAStartUpRate.Text = Format(register / 8, "0.000")
                Case Else
                    txtLoopAStartUpRate.Text = Format(register / 16, "0.000")
            End Select

        End If
        ' The shutdown rate always mirrors the startup rate, including any stale text left when no
        ' case matched.
        txtLoopAShutdownRate.Text = txtLoopAStartUpRate.Text
    End Sub
    ''' <summary>
    ''' Applies the same calculation as Action_1_1 to loop B's LP1 registers and its own combo box
    ''' and text boxes.
    ''' </summary>
    Private Sub Action_2_1()
        Dim temp As Integer
        Dim register As Integer
        Dim index As Integer

        temp = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_SS_RATE)
        If temp <> 0 Then
            index = cboLoopBStartupRate.SelectedIndex
            Select Case index
                Case 0 ' "8.000"
                    txtLoopBStartUpRate.Text = Format(temp, "0.000")
                Case 1 '"4.000"
                    txtLoopBStartUpRate.Text = Format(temp / 2, "0.000")
                Case 2 '"2.000"
                    txtLoopBStartUpRate.Text = Format(temp / 4, "0.000")
                Case 3 '"1.000"
                    txtLoopBStartUpRate.Text = Format(temp / 8, "0.000")
                Case 4 '"0.500"
                    txtLoopBStartUpRate.Text = Format(temp / 16, "0.000")
                Case 5 '"0.250"
                    txtLoopBStartUpRate.Text = Format(temp / 32, "0.000")
                Case 6 '"0.125"
                    txtLoopBStartUpRate.Text = Format(temp / 64, "0.000")
            End Select
        Else
            register = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_DVID_SR_FAST)

            Select Case GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_SR_SLOW_SEL_OTP)
                Case 0
                    txtLoopBStartUpRate.Text = Format(register / 2, "0.000")
                Case 1
                    txtLoopBStartUpRate.Text = Format(register / 4, "0.000")
                Case 2
                    txtLoopBStartUpRate.Text = Format(register / 8, "0.000")
                Case Else
                    txtLoopBStartUpRate.Text = Format(register / 16, "0.000")
            End Select
        End If
        txtLoopBShutdownRate.Text = txtLoopBStartUpRate.Text
    End Sub

    ''' <summary>
    ''' Uses the same divide-by-power-of-two table as Action_1_1, but reads the rate index control
    ''' instead of the register, so it shows the value before it is written. It has no zero branch:
    ''' an index of 0 displays 0.000 rather than the fast-slew fallback.
    ''' </summary>
    Private Sub Action_1_1UG()
        Select Case cboLoopAStartupRate.SelectedIndex
            Case 0 ' "8.000"
                txtLoopAStartUpRate.Text = Format(nudLoopAStartUpShutdownRateIndex.Value, "0.000")
            Case 1 '"4.000"
                txtLoopAStartUpRate.Text = Format(nudLoopAStartUpShutdownRateIndex.Value / 2, "0.000")
            Case 2 '"2.000"
                txtLoopAStartUpRate.Text = Format(nudLoopAStartUpShutdownRateIndex.Value / 4, "0.000")
            Case 3 '"1.000"
                txtLoopAStartUpRate.Text = Format(nudLoopAStartUpShutdownRateIndex.Value / 8, "0.000")
            Case 4 '"0.500"
                txtLoopAStartUpRate.Text = Format(nudLoopAStartUpShutdownRateIndex.Value / 16, "0.000")
            Case 5 '"0.250"
                txtLoopAStartUpRate.Text = Format(nudLoopAStartUpShutdownRateIndex.Value / 32, "0.000")
            Case 6 '"0.125"
                txtLoopAStartUpRate.Text = Format(nudLoopAStartUpShutdownRateIndex.Value / 64, "0.000")
        End Select
        txtLoopAShutdownRate.Text = txtLoopAStartUpRate.Text
    End Sub
    ''' <summary>
    ''' Applies the loop B version of Action_1_1UG, driven by nudLoopBStartUpShutdownRateIndex and
    ''' cboLoopBStartupRate.
    ''' </summary>
    Private Sub Action_2_1UG()
        Select Case cboLoopBStartupRate.SelectedIndex
            Case 0 ' "8.000"
                txtLoopBStartUpRate.Text = Format(nudLoopBStartUpShutdownRateIndex.Value, "0.000")
            Case 1 '"4.000"
                txtLoopBStartUpRate.Text = Format(nudLoopBStartUpShutdownRateIndex.Value / 2, "0.000")
            Case 2 '"2.000"
                txtLoopBStartUpRate.Text = Format(nudLoopBStartUpShutdownRateIndex.Value / 4, "0.000")
            Case 3 '"1.000"
                txtLoopBStartUpRate.Text = Format(nudLoopBStartUpShutdownRateIndex.Value / 8, "0.000")
            Case 4 '"0.500"
                txtLoopBStartUpRate.Text = Format(nudLoopBStartUpShutdownRateIndex.Value / 16, "0.000")
            Case 5 '"0.250"
                txtLoopBStartUpRate.Text = Format(nudLoopBStartUpShutdownRateIndex.Value / 32, "0.000")
            Case 6 '"0.125"
                txtLoopBStartUpRate.Text = Format(nudLoopBStartUpShutdownRateIndex.Value / 64, "0.000")
        End Select
        txtLoopBShutdownRate.Text = txtLoopBStartUpRate.Text
    End Sub


    ''' <summary>
    ''' Chooses loop A's enable source by priority. LP0_VR_EN_SEL equal to 0 or 1 wins first. After
    ''' that comes the first pad select equal to 1, in the order GP0, GP1, FAULT2, FAULT1. If
    ''' nothing matches, it shows Not Used.
    ''' </summary>
    Private Sub Action_1_2()
        Dim EnableControlSource As Integer
        Dim GP0PadSel As Integer
        Dim GP1PadSel As Integer
        Dim Fault1PadSel As Integer
        Dim Fault2PadSel As Integer

        EnableControlSource = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VR_EN_SEL)
        GP0PadSel = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.GP0_PAD_SEL)
        GP1PadSel = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.GP1_PAD_SEL)
        Fault1PadSel = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT1_PAD_SEL)
        Fault2PadSel = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT2_PAD_SEL)


        ' Several pad selects can equal 1 at once, and only the earliest in this chain is
        ' reported. FAULT2 is deliberately tested before FAULT1.
        If EnableControlSource = 0 Or EnableControlSource = 1 Then
            txtLoopAUsing.Text = "AVR_EN"
        ElseIf GP0PadSel = 1 Then
            txtLoopAUsing.Text = "MP_BVRRDY"
        ElseIf GP1PadSel = 1 Then
            txtLoopAUsing.Text = "MP_BVREN"
        ElseIf Fault2PadSel = 1 Then
            txtLoopAUsing.Text = "MP_FAULT2"
        ElseIf Fault1PadSel = 1 Then
            txtLoopAUsing.Text = "MP_FAULT1"
        Else
            txtLoopAUsing.Text = "Not Used"
        End If
    End Sub
    ''' <summary>
    ''' Uses the same priority chain as Action_1_2 but keyed on LP1_VR_EN_SEL. It adds one final
    ''' check, IMON_PAD_SEL equal to &amp;H8, before falling back to Not Used.
    ''' </summary>
    Private Sub Action_2_2()
        Dim EnableControlSource As Integer
        Dim GP0PadSel As Integer
        Dim GP1PadSel As Integer
        Dim Fault1PadSel As Integer
        Dim Fault2PadSel As Integer
        Dim ImonPadSel As Integer

        EnableControlSource = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VR_EN_SEL)
        GP0PadSel = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.GP0_PAD_SEL)
        GP1PadSel = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.GP1_PAD_SEL)
        Fault1PadSel = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT1_PAD_SEL)
        Fault2PadSel = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT2_PAD_SEL)
        ImonPadSel = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL)

        If EnableControlSource = 0 Or EnableControlSource = 1 Then
            txtLoopBUsing.Text = "AVR_EN"
        ElseIf GP0PadSel = 1 Then
            txtLoopBUsing.Text = "MP_BVRRDY"
        ElseIf GP1PadSel = 1 Then
            txtLoopBUsing.Text = "MP_BVREN"
        ElseIf Fault2PadSel = 1 Then
            txtLoopBUsing.Text = "MP_FAULT2"
        ElseIf Fault1PadSel = 1 Then
            txtLoopBUsing.Text = "MP_FAULT1"
        ElseIf ImonPadSel = &H8 Then
            txtLoopBUsing.Text = "MP_IMON"
        Else
            txtLoopBUsing.Text = "Not Used"
        End If
    End Sub

    ''' <summary>
    ''' Decodes loop A's turn-on delay code for display. Codes 0 to 3 show 0.2 times the code.
    ''' Larger codes split into a 2-bit mantissa A (low bits) and a 3-bit exponent B, giving 0.2 *
    ''' (4 + A) * 2^(B - 1). For example, code 9 gives A=1 and B=2, so 0.2 * 5 * 2 = 2.0; codes 3
    ''' and 4 give 0.6 and 0.8, so the scale runs on without a gap.
    ''' </summary>
    Private Sub Action_1_3()
        Dim Temp As Integer
        Dim TimeA As Integer
        Dim TimeB As Integer

        Temp = Convert.ToInt32(nudLoopATurnOnDelay.Value)
        TimeA = Temp And &H3
        ' Bits above the fifth are masked away. Code 32, for example, yields B=0 and displays 0.4.
        TimeB = (Temp \ 4) And &H7
        If Temp > 3 Then
            txtLoopATurnOnDelay.Text = Format(0.2 * (4 + TimeA) * (2 ^ (TimeB - 1)), "0.0")
        Else
            txtLoopATurnOnDelay.Text = Format(0.2 * TimeA, "0.0")
        End If
    End Sub
    ''' <summary>
    ''' Applies the Action_1_3 decoding to loop B's turn-on delay code.
    ''' </summary>
    Private Sub Action_2_3()
        Dim Temp As Integer
        Dim TimeA As Integer
        Dim TimeB As Integer

        Temp = Convert.ToInt32(nudLoopBTurnOnDelay.Value)
        TimeA = Temp And &H3
        TimeB = (Temp \ 4) And &H7
        If Temp > 3 Then
            txtLoopBTurnOnDelay.Text = Format(0.2 * (4 + TimeA) * (2 ^ (TimeB - 1)), "0.0")
        Else
            txtLoopBTurnOnDelay.Text = Format(0.2 * TimeA, "0.0")
        End If
    End Sub

    ''' <summary>
    ''' Applies the Action_1_3 decoding to loop A's turn-off delay code.
    ''' </summary>
    Private Sub Action_1_4()
        Dim Temp As Integer
        Dim TimeA As Integer
        Dim TimeB As Integer

        Temp = Convert.ToInt32(nudLoopATurnOffDelay.Value)
        TimeA = Temp And &H3
        TimeB = (Temp \ 4) And &H7
        If Temp > 3 Then
            txtLoopATurnOffDelay.Text = Format(0.2 * (4 + TimeA) * (2 ^ (TimeB - 1)), "0.0")
        Else
            txtLoopATurnOffDelay.Text = Format(0.2 * TimeA, "0.0")
        End If
    End Sub
    ''' <summary>
    ''' Applies the Action_1_3 decoding to loop B's turn-off delay code.
    ''' </summary>
    Private Sub Action_2_4()
        Dim Temp As Integer
        Dim TimeA As Integer
        Dim TimeB As Integer

        Temp = Convert.ToInt32(nudLoopBTurnOffDelay.Value)
        TimeA = Temp And &H3
        TimeB = (Temp \ 4) And &H7
        If Temp > 3 Then
            txtLoopBTurnOffDelay.Text = Format(0.2 * (4 + TimeA) * (2 ^ (TimeB - 1)), "0.0")
        Else
            txtLoopBTurnOffDelay.Text = Format(0.2 * TimeA, "0.0")
        End If
    End Sub

    ''' <summary>
    ''' Switches loop A's rate controls when the rate option changes. Option 0 hides the rate index
    ''' and startup rate selectors, zeroes the index, and shows the rate derived from
    ''' LP0_DVID_SR_FAST, using the same table as Action_1_1's fallback. Any other option shows
    ''' those selectors and raises the index minimum to 1.
    ''' </summary>
    Private Sub Action_1_6()
        Dim register As Integer
        Dim temp As Integer
        ' Both registers are read on every call, even though only the option 0 branch uses them.
        register = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_DVID_SR_FAST)
        temp = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_SR_SLOW_SEL_OTP)

        If cboLoopARateOption.SelectedIndex = 0 Then
            ' Minimum must drop to 0 before Value is set to 0. WinForms rejects a Value below
            ' Minimum, so reversing these two lines would throw when the minimum is still 1.
            nudLoopAStartUpShutdownRateIndex.Minimum = 0
            nudLoopAStartUpShutdownRateIndex.Value = 0
            lblLoopAStartUpShutdownRateIndex.Visible = False
            nudLoopAStartUpShutdownRateIndex.Visible = False
            lblLoopAStartupRateSelection.Visible = False
            cboLoopAStartupRate.Visible = False
            PanelcboLoopAStartupRate.Visible = False
            Select Case temp
                Case 0
                    txtLoopAStartUpRate.Text = Format(register / 2, "0.000")
                Case 1
                    txtLoopAStartUpRate.Text = Format(register / 4, "0.000")
                Case 2
                    txtLoopAStartUpRate.Text = Format(register / 8, "0.000")
                Case Else
                    txtLoopAStartUpRate.Text = Format(register / 16, "0.000")
            End Select
            txtLoopAShutdownRate.Text = txtLoopAStartUpRate.Text
        Else
            ' Raising Minimum to 1 lifts a current Value of 0 up to 1, because NumericUpDown
            ' clamps Value to its new Minimum. The rate text is not refreshed in this branch.
            nudLoopAStartUpShutdownRateIndex.Minimum = 1
            lblLoopAStartUpShutdownRateIndex.Visible = True
            nudLoopAStartUpShutdownRateIndex.Visible = True
            lblLoopAStartupRateSelection.Visible = True
            cboLoopAStartupRate.Visible = True
            PanelcboLoopAStartupRate.Visible = True
        End If

    End Sub
End Class
