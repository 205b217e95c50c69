' Turns the values of a form's input controls into register values for the device chosen by
' SelectedGroupIndex and SelectedDeviceIndex, and appends each register it touches to a list the
' caller supplies. UpdateRegisters walks the control tree recursively, then branches on the exact
' control type and on the control's name. Fields that share a register are written by reading the
' current value with GetRegisterValue, changing only their own bits and storing the result with
' UpdateRegisterValue. Later controls therefore see edits made by earlier ones in the walk. The
' list can hold a register more than once and keeps the order in which the registers were updated.
Imports TahoeGUI.SequoiaRegisterModule
Imports System.Runtime.CompilerServices
Imports System.Numerics
Imports System.Double
Imports System.Math
Imports TahoeGUI.UsbCommandModule
Imports TahoeGUI.UtilityModule
Imports System.Text


Partial Public Class SequoiaVR14
    Inherits Form

    ''' <summary>
    ''' This method is both the entry point and the recursion step. Containers pass their enabled
    ''' children back into it, and leaf controls update the register cache and append to
    ''' commandList. Type checks use GetType() Is, which is an exact match, so a control whose class
    ''' derives from a listed type (a FlowLayoutPanel derives from Panel) matches no branch and is
    ''' skipped. The Enabled test applies only to children; the control passed in at the top is
    ''' handled whether or not it is enabled.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))

        ' For a TabControl, every page is searched, including pages not currently shown. Only each
        ' child's own Enabled state decides whether it is visited; the page's state is not tested.
        If controlItem.GetType() Is GetType(TabControl) Then
            Dim tc As TabControl = CType(controlItem, TabControl)
            For Each tp As TabPage In tc.TabPages
                For Each ctl As Control In tp.Controls
                    ' The same commandList is passed down at every level, so entries from all
                    ' depths collect in one list in the order the controls are visited.
                    If ctl.Enabled = True Then UpdateRegisters(ctl, commandList)
                Next
            Next
        ElseIf controlItem.GetType() Is GetType(GroupBox) Then
            ' Group boxes and panels add no registers of their own. They only forward their
            ' enabled children, to any depth of nesting.
            Dim gb As GroupBox = CType(controlItem, GroupBox)
            For Each ctl As Control In gb.Controls
                If ctl.Enabled = True Then UpdateRegisters(ctl, commandList)
            Next
        ElseIf controlItem.GetType() Is GetType(Panel) Then
            Dim p As Panel = CType(controlItem, Panel)
            For Each ctl As Control In p.Controls
                If ctl.Enabled = True Then UpdateRegisters(ctl, commandList)
            Next
        ElseIf controlItem.GetType() Is GetType(Label) Then
        ElseIf controlItem.GetType() Is GetType(Button) Then
        ElseIf controlItem.GetType() Is GetType(PictureBox) Then
        ElseIf controlItem.GetType() Is GetType(TextBox) Then
            ' Text boxes are matched by name, and only two names do anything; any other text box
            ' changes no register, like the label, button and picture box branches above. VB's
            ' Select Case never falls through, so an empty Case such as txtBoxPwrInMaxRes does
            ' nothing and does not run the case below it.
            Select Case controlItem.Name
                Case txtLoopBCapability.Name
                    ' The text is read as hexadecimal by prefixing &H, so "1F" becomes 31. The
                    ' value is written to LP1_CAPABILITY before the register is queued.
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_CAPABILITY, CInt("&H" + txtLoopBCapability.Text))
                    commandList.Add(Sequoia.LP1_CAPABILITY)
                Case txtBoxPwrInMaxRes.Name
                ' This case handles the loop A input power maximum. With SVID index 0, the number
                ' is packed into a mantissa of at most 255 plus scale fields spread over several
                ' registers. Every other index writes half the number with no scale fields.
                Case txtBoxLoopAPwrInMax2Eh.Name

                    ' The combo's current selection is read directly, so the result follows
                    ' cboLoopASvidSupport even when that combo is disabled or is reached later in
                    ' the walk.
                    Dim svidOption As Integer = cboLoopASvidSupport.SelectedIndex

                    If svidOption = 0 Then  'VR14 Loop
                        ' The scale fields start at 0. An input above 8160 matches no band, so the
                        ' zeros are written, PIN_MAX receives the unscaled number, and the three
                        ' high-power registers are written back with the values just read.
                        Dim scaleCode As Integer = 0
                        Dim poutScale0 As Integer = 0
                        Dim poutScale1 As Integer = 0
                        Dim pinMaxScale As Integer = 0
                        Dim LP0HIGHPWRValue As Integer = 0
                        Dim LP1HIGHPWRValue As Integer = 0
                        Dim LP3HIGHPWRValue As Integer = 0


                        ' Each register is read from the cache and rendered by Int2Bin as a binary
                        ' string (asked for 16 characters here and 8 for the high-power
                        ' registers). A StringBuilder copy is then edited by character position
                        ' and converted back with Bin2Int, so positions a band does not name keep
                        ' the value that was read.
                        Dim pinMaxScale2Eh As String = Int2Bin(GetRegisterValue _
                        (SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_MAX_SCALE), 16)
                        Dim pinMaxScale2EhSB As StringBuilder = New StringBuilder(pinMaxScale2Eh)

                        ' All three high-power registers get the same edit in every band, at
                        ' string positions 3 to 5. The Psys current case and the loop B current
                        ' case edit positions 0 to 2 and 0 to 1 of these same registers, so the
                        ' positions do not overlap with this case.
                        Dim LP0HIGHPWRBin As String = Int2Bin(GetRegisterValue _
                        (SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_HIGH_PWR), 8)

                        Dim LP0HIGHPWRBinSB As StringBuilder = New StringBuilder(LP0HIGHPWRBin)

                        Dim LP1HIGHPWRBin As String = Int2Bin(GetRegisterValue _
                        (SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_HIGH_PWR), 8)

                        Dim LP1HIGHPWRBinSB As StringBuilder = New StringBuilder(LP1HIGHPWRBin)

                        Dim LP3HIGHPWRBin As String = Int2Bin(GetRegisterValue _
                        (SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_HIGH_PWR), 8)
                        Dim LP3HIGHPWRBinSB As StringBuilder = New StringBuilder(LP3HIGHPWRBin)

                        Dim scaledPwrInMax As Integer = 0
                        ' An empty box counts as 0. Any other text must parse as a whole number; a
                        ' non-numeric entry makes Convert.ToInt32 throw. This branch lies outside
                        ' the Try used for combo boxes, so that exception reaches whoever started
                        ' the walk.
                        If txtBoxLoopAPwrInMax2Eh.Text <> "" Then scaledPwrInMax = Convert.ToInt32(txtBoxLoopAPwrInMax2Eh.Text)


                        ' Each band halves the mantissa range again, so the stored value stays
                        ' within 0 to 255. For example, 500 / 2, 1000 / 4, 2000 / 8, 4000 / 16 and
                        ' 8000 / 32 all give 250. The band chosen also fixes the three scale codes
                        ' and the bit pattern written to the high-power registers.
                        If scaledPwrInMax <= 255 Then

                            ' The / operator yields a Double, and the assignment back to Integer
                            ' rounds half to even. So 255 becomes 127.5 and then 128, while 253
                            ' becomes 126.5 and then 126. The first two bands both divide by 2 and
                            ' differ only in the pout scale: 0 here, 1 in the next band.
                            scaledPwrInMax = scaledPwrInMax / 2
                            scaleCode = 0
                            poutScale0 = 0
                            poutScale1 = 0
                            For i As Integer = 0 To pinMaxScale2Eh.Length - 1
                                If i = 2 Or i = 3 Then
                                    pinMaxScale2EhSB(i) = "0"
                                Else
                                    pinMaxScale2EhSB(i) = pinMaxScale2Eh(i)
                                End If
                            Next
                            ' Positions 3 to 5 of each high-power copy are cleared in the two
                            ' lowest bands. Read left to right, the patterns over the six bands
                            ' are 000, 000, 001, 010, 011 and 100.
                            For i As Integer = 0 To LP0HIGHPWRBin.Length - 1
                                If i = 3 Or i = 4 Or i = 5 Then
                                    LP0HIGHPWRBinSB(i) = "0"
                                Else
                                    LP0HIGHPWRBinSB(i) = LP0HIGHPWRBin(i)
                                End If
                            Next
                            For i As Integer = 0 To LP1HIGHPWRBin.Length - 1
                                If i = 3 Or i = 4 Or i = 5 Then
                                    LP1HIGHPWRBinSB(i) = "0"
                                Else
                                    LP1HIGHPWRBinSB(i) = LP1HIGHPWRBin(i)
                                End If
                            Next
                            For i As Integer = 0 To LP3HIGHPWRBin.Length - 1
                                If i = 3 Or i = 4 Or i = 5 Then
                                    LP3HIGHPWRBinSB(i) = "0"
                                Else
                                    LP3HIGHPWRBinSB(i) = LP3HIGHPWRBin(i)
                                End If
                            Next
                        ElseIf scaledPwrInMax <= 510 Then

                            ' Band 256 to 510 uses the same divisor as the first band, so 400
                            ' becomes 200. Only poutScale0 and poutScale1 change, to 1.
                            ' pinMaxScale is set to 0 again, which is already its starting value.
                            scaledPwrInMax = scaledPwrInMax / 2
                            scaleCode = 0
                            poutScale0 = 1
                            poutScale1 = 1
                            pinMaxScale = 0

                            For i As Integer = 0 To pinMaxScale2Eh.Length - 1
                                If i = 2 Or i = 3 Then
                                    pinMaxScale2EhSB(i) = "0"
                                Else
                                    pinMaxScale2EhSB(i) = pinMaxScale2Eh(i)
                                End If
                            Next

                            For i As Integer = 0 To LP0HIGHPWRBin.Length - 1
                                If i = 3 Or i = 4 Or i = 5 Then
                                    LP0HIGHPWRBinSB(i) = "0"
                                Else
                                    LP0HIGHPWRBinSB(i) = LP0HIGHPWRBin(i)
                                End If
                            Next
                            For i As Integer = 0 To LP1HIGHPWRBin.Length - 1
                                If i = 3 Or i = 4 Or i = 5 Then
                                    LP1HIGHPWRBinSB(i) = "0"
                                Else
                                    LP1HIGHPWRBinSB(i) = LP1HIGHPWRBin(i)
                                End If
                            Next
                            For i As Integer = 0 To LP3HIGHPWRBin.Length - 1
                                If i = 3 Or i = 4 Or i = 5 Then
                                    LP3HIGHPWRBinSB(i) = "0"
                                Else
                                    LP3HIGHPWRBinSB(i) = LP3HIGHPWRBin(i)
                                End If
                            Next


                        ElseIf scaledPwrInMax <= 1020 Then

                            ' Band 511 to 1020 divides by 4, so 1000 becomes 250. PIN_MAX_SCALE_EN
                            ' becomes 1 here and stays 1 in every higher band, and both pout
                            ' scales become 2.
                            scaledPwrInMax = scaledPwrInMax / 4
                            scaleCode = 1
                            poutScale0 = 2
                            poutScale1 = 2
                            pinMaxScale = 0
                            For i As Integer = 0 To pinMaxScale2Eh.Length - 1
                                If i = 2 Or i = 3 Then
                                    pinMaxScale2EhSB(i) = "0"
                                Else
                                    pinMaxScale2EhSB(i) = pinMaxScale2Eh(i)
                                End If
                            Next
                            ' Position 5 alone is set, giving 001 across positions 3 to 5.
                            For i As Integer = 0 To LP0HIGHPWRBin.Length - 1
                                If i = 3 Or i = 4 Then
                                    LP0HIGHPWRBinSB(i) = "0"

                                ElseIf i = 5 Then
                                    LP0HIGHPWRBinSB(i) = "1"
                                Else
                                    LP0HIGHPWRBinSB(i) = LP0HIGHPWRBin(i)
                                End If
                            Next
                            For i As Integer = 0 To LP1HIGHPWRBin.Length - 1
                                If i = 3 Or i = 4 Then
                                    LP1HIGHPWRBinSB(i) = "0"
                                ElseIf i = 5 Then
                                    LP1HIGHPWRBinSB(i) = "1"
                                Else
                                    LP1HIGHPWRBinSB(i) = LP1HIGHPWRBin(i)
                                End If
                            Next
                            For i As Integer = 0 To LP3HIGHPWRBin.Length - 1
                                If i = 3 Or i = 4 Then
                                    LP3HIGHPWRBinSB(i) = "0"
                                ElseIf i = 5 Then
                                    LP3HIGHPWRBinSB(i) = "1"
                                Else
                                    LP3HIGHPWRBinSB(i) = LP3HIGHPWRBin(i)
                                End If
                            Next


                        ElseIf scaledPwrInMax <= 2040 Then

                            ' Band 1021 to 2040 divides by 8, so 2000 becomes 250 and 1021 becomes
                            ' 127.625, rounded to 128. pinMaxScale starts counting here at 1. The
                            ' pout scales reach 3 and keep that value in the two higher bands.
                            scaledPwrInMax = scaledPwrInMax / 8
                            scaleCode = 1
                            poutScale0 = 3
                            poutScale1 = 3
                            pinMaxScale = 1
                            For i As Integer = 0 To pinMaxScale2Eh.Length - 1
                                If i = 2 Then
                                    pinMaxScale2EhSB(i) = "0"
                                ElseIf i = 3 Then
                                    pinMaxScale2EhSB(i) = "1"
                                Else
                                    pinMaxScale2EhSB(i) = pinMaxScale2Eh(i)
                                End If
                            Next
                            ' Positions 3 to 5 become 010.
                            For i As Integer = 0 To LP0HIGHPWRBin.Length - 1
                                If i = 3 Then
                                    LP0HIGHPWRBinSB(i) = "0"
                                ElseIf i = 4 Then
                                    LP0HIGHPWRBinSB(i) = "1"
                                ElseIf i = 5 Then
                                    LP0HIGHPWRBinSB(i) = "0"
                                Else
                                    LP0HIGHPWRBinSB(i) = LP0HIGHPWRBin(i)
                                End If
                            Next
                            For i As Integer = 0 To LP1HIGHPWRBin.Length - 1
                                If i = 3 Then
                                    LP1HIGHPWRBinSB(i) = "0"
                                ElseIf i = 4 Then
                                    LP1HIGHPWRBinSB(i) = "1"
                                ElseIf i = 5 Then
                                    LP1HIGHPWRBinSB(i) = "0"
                                Else
                                    LP1HIGHPWRBinSB(i) = LP1HIGHPWRBin(i)
                                End If
                            Next
                            For i As Integer = 0 To LP3HIGHPWRBin.Length - 1
                                If i = 3 Then
                                    LP3HIGHPWRBinSB(i) = "0"
                                ElseIf i = 4 Then
                                    LP3HIGHPWRBinSB(i) = "1"
                                ElseIf i = 5 Then
                                    LP3HIGHPWRBinSB(i) = "0"
                                Else
                                    LP3HIGHPWRBinSB(i) = LP3HIGHPWRBin(i)
                                End If
                            Next


                        ElseIf scaledPwrInMax <= 4080 Then

                            ' Band 2041 to 4080 divides by 16, so 4000 becomes 250 and 4080
                            ' becomes 255. pinMaxScale becomes 2.
                            scaledPwrInMax = scaledPwrInMax / 16
                            scaleCode = 1
                            poutScale0 = 3
                            poutScale1 = 3
                            pinMaxScale = 2
                            For i As Integer = 0 To pinMaxScale2Eh.Length - 1
                                If i = 2 Then
                                    pinMaxScale2EhSB(i) = "1"
                                ElseIf i = 3 Then
                                    pinMaxScale2EhSB(i) = "0"
                                Else
                                    pinMaxScale2EhSB(i) = pinMaxScale2Eh(i)
                                End If
                            Next
                            ' Positions 3 to 5 become 011.
                            For i As Integer = 0 To LP0HIGHPWRBin.Length - 1
                                If i = 3 Then
                                    LP0HIGHPWRBinSB(i) = "0"
                                ElseIf i = 4 Or i = 5 Then
                                    LP0HIGHPWRBinSB(i) = "1"
                                Else
                                    LP0HIGHPWRBinSB(i) = LP0HIGHPWRBin(i)
                                End If
                            Next
                            For i As Integer = 0 To LP1HIGHPWRBin.Length - 1
                                If i = 3 Then
                                    LP1HIGHPWRBinSB(i) = "0"
                                ElseIf i = 4 Or i = 5 Then
                                    LP1HIGHPWRBinSB(i) = "1"
                                Else
                                    LP1HIGHPWRBinSB(i) = LP1HIGHPWRBin(i)
                                End If
                            Next
                            For i As Integer = 0 To LP3HIGHPWRBin.Length - 1
                                If i = 3 Then
                                    LP3HIGHPWRBinSB(i) = "0"
                                ElseIf i = 4 Or i = 5 Then
                                    LP3HIGHPWRBinSB(i) = "1"
                                Else
                                    LP3HIGHPWRBinSB(i) = LP3HIGHPWRBin(i)
                                End If
                            Next

                        ElseIf scaledPwrInMax <= 8160 Then

                            ' Band 4081 to 8160 divides by 32, so 8160 becomes 255 and 4081
                            ' becomes 127.53125, rounded to 128. pinMaxScale becomes 3.
                            scaledPwrInMax = scaledPwrInMax / 32

                            ' The pout scale stays at 3, as in the two bands below.
                            scaleCode = 1
                            poutScale0 = 3
                            poutScale1 = 3
                            pinMaxScale = 3


                            For i As Integer = 0 To pinMaxScale2Eh.Length - 1
                                If i = 2 Or i = 3 Then
                                    pinMaxScale2EhSB(i) = "1"
                                Else
                                    pinMaxScale2EhSB(i) = pinMaxScale2Eh(i)
                                End If
                            Next
                            ' Positions 3 to 5 become 100, the last pattern in the sequence the
                            ' bands use.
                            For i As Integer = 0 To LP0HIGHPWRBin.Length - 1
                                If i = 3 Then
                                    LP0HIGHPWRBinSB(i) = "1"
                                ElseIf i = 4 Or i = 5 Then
                                    LP0HIGHPWRBinSB(i) = "0"
                                Else
                                    LP0HIGHPWRBinSB(i) = LP0HIGHPWRBin(i)
                                End If
                            Next
                            For i As Integer = 0 To LP1HIGHPWRBin.Length - 1
                                If i = 3 Then
                                    LP1HIGHPWRBinSB(i) = "1"
                                ElseIf i = 4 Or i = 5 Then
                                    LP1HIGHPWRBinSB(i) = "0"
                                Else
                                    LP1HIGHPWRBinSB(i) = LP1HIGHPWRBin(i)
                                End If
                            Next
                            For i As Integer = 0 To LP3HIGHPWRBin.Length - 1
                                If i = 3 Then
                                    LP3HIGHPWRBinSB(i) = "1"
                                ElseIf i = 4 Or i = 5 Then
                                    LP3HIGHPWRBinSB(i) = "0"
                                Else
                                    LP3HIGHPWRBinSB(i) = LP3HIGHPWRBin(i)
                                End If
                            Next

                        End If

                        ' The five scalar results are written and queued before the three
                        ' high-power registers, and commandList keeps that order. PIN_MAX receives
                        ' the rounded mantissa, or the raw input when it exceeded 8160.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_MAX, scaledPwrInMax)
                        commandList.Add(Sequoia.PIN_MAX)

                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_MAX_SCALE_EN, scaleCode)
                        commandList.Add(Sequoia.PIN_MAX_SCALE_EN)

                        ' Both pout scale registers always receive the same value on this path.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_POUT_SCALE, poutScale0)
                        commandList.Add(Sequoia.LP0_POUT_SCALE)

                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_POUT_SCALE, poutScale1)
                        commandList.Add(Sequoia.LP1_POUT_SCALE)

                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_MAX_SCALE, pinMaxScale)
                        commandList.Add(Sequoia.PIN_MAX_SCALE)

                        ' Each edited string goes back through Bin2Int as unsigned and overwrites
                        ' the whole register. A change made earlier in the walk to another part of
                        ' the same register is kept, because it went through the same cache the
                        ' copy was read from.
                        LP0HIGHPWRBin = LP0HIGHPWRBinSB.ToString()
                        LP0HIGHPWRValue = Bin2Int(LP0HIGHPWRBin, False)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_HIGH_PWR, LP0HIGHPWRValue)
                        commandList.Add(Sequoia.LP0_HIGH_PWR)

                        LP1HIGHPWRBin = LP1HIGHPWRBinSB.ToString()
                        LP1HIGHPWRValue = Bin2Int(LP1HIGHPWRBin, False)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_HIGH_PWR, LP1HIGHPWRValue)
                        commandList.Add(Sequoia.LP1_HIGH_PWR)

                        LP3HIGHPWRBin = LP3HIGHPWRBinSB.ToString()
                        LP3HIGHPWRValue = Bin2Int(LP3HIGHPWRBin, False)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_HIGH_PWR, LP3HIGHPWRValue)
                        commandList.Add(Sequoia.LP3_HIGH_PWR)

                    Else 'VR12.5 Loop
                        ' This path handles every SVID index other than 0. As on the VR14 path,
                        ' an empty box counts as 0. An odd input leaves a .5 fraction in the
                        ' Double that is passed on, for example 301 / 2 = 150.5.
                        Dim pinMax2EhVal As Double = 0
                        ' CInt accepts text such as "300.6" and rounds it to 301 before the
                        ' halving. Non-numeric text throws here as well.
                        If txtBoxLoopAPwrInMax2Eh.Text <> "" Then pinMax2EhVal = CInt(txtBoxLoopAPwrInMax2Eh.Text) / 2
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_MAX, pinMax2EhVal)
                        commandList.Add(Sequoia.PIN_MAX)
                    End If

            End Select

        ElseIf controlItem.GetType() Is GetType(CheckBox) Then
            ' Check boxes are matched by name. The three write-enable boxes and the loop B Vboot
            ' box have empty bodies, so they change nothing and never reach the dictionary lookup
            ' in Case Else. The loop A Vboot box runs the same lookup as Case Else.
            Select Case controlItem.Name
                Case chkPsysEnableWrite.Name
                Case chkLoopAI2CEnabledWrite.Name
                Case chkLoopBI2CEnabledWrite.Name
                Case chkLoopATestVbootEnable.Name
                    ' ControlDictionary maps a control name to its register, and a box with no
                    ' entry is skipped silently. Here the register is queued before its value is
                    ' updated.
                    If ControlDictionary.ContainsKey(controlItem.Name) Then
                        Dim Reg As RegisterClass = ControlDictionary(controlItem.Name)
                        commandList.Add(Reg)
                        Dim chkBox As CheckBox = CType(controlItem, CheckBox)
                        ' Bln2Int turns the Checked state into the value stored in the register.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg, Bln2Int(chkBox.Checked))
                    End If
                Case chkLoopBTestVbootEnable.Name
                Case Else
                    ' Any other check box listed in ControlDictionary writes its checked state the
                    ' same way. Boxes not in the dictionary are ignored.
                    If ControlDictionary.ContainsKey(controlItem.Name) Then
                        Dim Reg As RegisterClass = ControlDictionary(controlItem.Name)
                        commandList.Add(Reg)
                        Dim chkBox As CheckBox = CType(controlItem, CheckBox)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg, Bln2Int(chkBox.Checked))
                    End If
            End Select
        ElseIf controlItem.GetType() Is GetType(NumericUpDown) Then
            ' Spin boxes are matched by name. Several have their own encodings below. The empty
            ' cases (the two max VID offsets and the Psys critical and warning levels) do nothing,
            ' and any name not listed falls to the generic Offset/Delta scaling in Case Else.
            Select Case controlItem.Name
                Case nudLoopAPinAlert.Name
                    ' Convert.ToInt32 on a Decimal rounds half to even, so 12.5 becomes 12 and
                    ' 13.5 becomes 14. All four pin-alert boxes are written as plain integers,
                    ' with no Offset or Delta applied.
                    Dim pinAlertThreshold As Integer = Convert.ToInt32(nudLoopAPinAlert.Value)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PIN_ALERT_THR, pinAlertThreshold)
                    commandList.Add(Sequoia.LP0_PIN_ALERT_THR)
                Case nudLoopAPinAlertAdd.Name
                    Dim pinAlertAdditional As Integer = Convert.ToInt32(nudLoopAPinAlertAdd.Value)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PIN_ALERT_ADD, pinAlertAdditional)
                    commandList.Add(Sequoia.LP0_PIN_ALERT_ADD)
                Case nudLoopBPinAlert.Name
                    Dim pinAlertThreshold As Integer = Convert.ToInt32(nudLoopBPinAlert.Value)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PIN_ALERT_THR, pinAlertThreshold)
                    commandList.Add(Sequoia.LP1_PIN_ALERT_THR)
                Case nudLoopBPinAlertAdd.Name
                    Dim pinAlertAdditional As Integer = Convert.ToInt32(nudLoopBPinAlertAdd.Value)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PIN_ALERT_ADD, pinAlertAdditional)
                    commandList.Add(Sequoia.LP1_PIN_ALERT_ADD)
                Case nudLoopAMaxVidOffset.Name
                Case nudLoopBMaxVidOffset.Name
                Case nudPsysCritical.Name
                Case nudPsysWarning1.Name
                Case nudPsysWarning2.Name
                Case nudLoopAPinMaxAdd.Name
                    If ControlDictionary.ContainsKey(controlItem.Name) Then
                        Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                        ' The physical value becomes a register code as (value − Offset) / Delta,
                        ' rounded by CInt. With an Offset of 0 and a Delta of 0.5, an entry of 10
                        ' gives 20. A signed register passes the code through Int2UInt with the
                        ' register's Length before it is stored.
                        Dim scaledValue As Integer = CInt((((Convert.ToSingle(DirectCast(controlItem, NumericUpDown).Value) - reg.Offset) / reg.Delta)))
                        If reg.Signed = True Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Int2UInt(scaledValue, reg.Length))
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, scaledValue)
                        End If
                        commandList.Add(reg)

                        ' Action_60_16 is called only for this box, and only when the box has a
                        ' dictionary entry. The call comes after the register has been updated and
                        ' queued.
                        Action_60_16()
                    End If
                Case nudPsysIccInMax.Name
                    ' This case picks a multiplier of 1, 2 or 4 so the stored Psys input current
                    ' fits in 0 to 255; for example, 600 gives scale 4 and a stored 150. A value
                    ' above 1020 keeps multiplier 1 and is stored unscaled. ICCIN_MAX_SCALE and
                    ' the high-power registers then get the scale-1 patterns.
                    Dim psysICCINmax As Integer = Convert.ToInt32(nudPsysIccInMax.Value)
                    Dim psysICCINmaxScale As Integer = 1
                    Dim psysICCINmaxVal As Integer
                    If psysICCINmax <= 255 Then
                        psysICCINmaxScale = 1
                    ElseIf psysICCINmax <= 510 Then
                        psysICCINmaxScale = 2
                    ElseIf psysICCINmax <= 1020 Then
                        psysICCINmaxScale = 4
                    End If
                    ' Dividing Integer by Integer gives a Double, which is rounded half to even on
                    ' assignment. So 301 / 2 = 150.5 becomes 150, and 303 / 2 = 151.5 becomes 152.
                    psysICCINmaxVal = psysICCINmax / psysICCINmaxScale
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ICC_IN_MAX, psysICCINmaxVal)
                    commandList.Add(Sequoia.ICC_IN_MAX)

                    ' Only string positions 6 and 7 of ICCIN_MAX_SCALE are edited: scale 1, 2 and
                    ' 4 give 00, 01 and 10. These loops assign only the listed positions; the
                    ' other characters already hold the copy of the cached value.
                    Dim iccInMaxScale As Integer = 0
                    Dim lpHighPwr As String = Int2Bin(GetRegisterValue _
                    (SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ICCIN_MAX_SCALE), 8)
                    Dim lpHighPwrSB As StringBuilder = New StringBuilder(lpHighPwr)

                    If psysICCINmaxScale = 1 Then
                        For i As Integer = 0 To lpHighPwr.Length - 1
                            If i = 6 Or i = 7 Then

                                lpHighPwrSB(i) = "0"
                            End If
                        Next
                    ElseIf psysICCINmaxScale = 2 Then
                        For i As Integer = 0 To lpHighPwr.Length - 1
                            If i = 6 Then
                                lpHighPwrSB(i) = "0"
                            ElseIf i = 7 Then
                                lpHighPwrSB(i) = "1"
                            End If
                        Next

                    ElseIf psysICCINmaxScale = 4 Then
                        For i As Integer = 0 To lpHighPwr.Length - 1
                            If i = 6 Then
                                lpHighPwrSB(i) = "1"
                            ElseIf i = 7 Then
                                lpHighPwrSB(i) = "0"
                            End If
                        Next
                    End If

                    lpHighPwr = lpHighPwrSB.ToString()
                    iccInMaxScale = Bin2Int(lpHighPwr, False)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ICCIN_MAX_SCALE, iccInMaxScale)
                    commandList.Add(Sequoia.ICCIN_MAX_SCALE)

                    ' All three high-power registers get one pattern at positions 0 to 2: 000 for
                    ' scale 1, 001 for scale 2 and 010 for scale 4. The loop B current case also
                    ' writes positions 0 and 1 of LP1_HIGH_PWR, so whichever of the two boxes is
                    ' reached later in the walk decides those two positions.
                    Dim lp0HighPwr As Integer = 0
                    Dim lp1HighPwr As Integer = 0
                    Dim lp3HighPwr As Integer = 0
                    Dim lp0HighPwrBin As String = Int2Bin(GetRegisterValue _
                    (SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_HIGH_PWR), 8)
                    Dim lp0HighPwrBinSB As StringBuilder = New StringBuilder(lp0HighPwrBin)
                    Dim lp1HighPwrBin As String = Int2Bin(GetRegisterValue _
                    (SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_HIGH_PWR), 8)
                    Dim lp1HighPwrBinSB As StringBuilder = New StringBuilder(lp1HighPwrBin)
                    Dim lp3HighPwrBin As String = Int2Bin(GetRegisterValue _
                    (SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_HIGH_PWR), 8)
                    Dim lp3HighPwrBinSB As StringBuilder = New StringBuilder(lp3HighPwrBin)

                    If psysICCINmaxScale = 1 Then
                        For i As Integer = 0 To lp0HighPwrBin.Length - 1
                            If i = 0 Or i = 1 Or i = 2 Then
                                lp0HighPwrBinSB(i) = "0"
                                lp1HighPwrBinSB(i) = "0"
                                lp3HighPwrBinSB(i) = "0"

                            End If
                        Next
                    ElseIf psysICCINmaxScale = 2 Then
                        For i As Integer = 0 To lp0HighPwrBin.Length - 1
                            If i = 0 Or i = 1 Then
                                lp0HighPwrBinSB(i) = "0"
                                lp1HighPwrBinSB(i) = "0"
                                lp3HighPwrBinSB(i) = "0"
                            ElseIf i = 2 Then
                                lp0HighPwrBinSB(i) = "1"
                                lp1HighPwrBinSB(i) = "1"
                                lp3HighPwrBinSB(i) = "1"
                            End If
                        Next

                    ElseIf psysICCINmaxScale = 4 Then
                        For i As Integer = 0 To lp0HighPwrBin.Length - 1
                            If i = 0 Or i = 2 Then
                                lp0HighPwrBinSB(i) = "0"
                                lp1HighPwrBinSB(i) = "0"
                                lp3HighPwrBinSB(i) = "0"
                            ElseIf i = 1 Then
                                lp0HighPwrBinSB(i) = "1"
                                lp1HighPwrBinSB(i) = "1"
                                lp3HighPwrBinSB(i) = "1"
                            End If
                        Next
                    End If

                    ' Each register is converted with Bin2Int as unsigned, written whole, and
                    ' queued in the order LP0, LP1, LP3.
                    lp0HighPwrBin = lp0HighPwrBinSB.ToString()
                    lp0HighPwr = Bin2Int(lp0HighPwrBin, False)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_HIGH_PWR, lp0HighPwr)
                    commandList.Add(Sequoia.LP0_HIGH_PWR)

                    lp1HighPwrBin = lp1HighPwrBinSB.ToString()
                    lp1HighPwr = Bin2Int(lp1HighPwrBin, False)

                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_HIGH_PWR, lp1HighPwr)
                    commandList.Add(Sequoia.LP1_HIGH_PWR)

                    lp3HighPwrBin = lp3HighPwrBinSB.ToString()
                    lp3HighPwr = Bin2Int(lp3HighPwrBin, False)

                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_HIGH_PWR, lp3HighPwr)
                    commandList.Add(Sequoia.LP3_HIGH_PWR)
                Case nudLoopAIccMax.Name
                    ' This case sets the loop A current limit. With SVID index 0, the value is
                    ' reduced by a scale of 1, 2 or 4, and the scale exponent is written both to
                    ' LP0_ICC_MAX_SCALE and to LP0_HIGH_PWR. Other indices write the raw number to
                    ' the limit and overclock registers and leave the scale fields untouched.
                    Dim loopAIccMax As Integer = Convert.ToInt32(nudLoopAIccMax.Value)
                    If cboLoopASvidSupport.SelectedIndex = 0 Then
                        Dim loopAIccMaxScale As Integer = 1
                        If loopAIccMax <= 255 Then
                            loopAIccMaxScale = 1
                        ElseIf loopAIccMax <= 510 Then
                            loopAIccMaxScale = 2
                        ElseIf loopAIccMax <= 1020 Then
                            loopAIccMaxScale = 4
                        End If


                        Dim iccMaxVal As Integer

                        ' For example, 700 falls in the 511 to 1020 band: scale 4, so 700 / 4 =
                        ' 175. Above 1020 the scale stays 1 and the number is written as is, for
                        ' example 1500, with exponent 0.
                        iccMaxVal = loopAIccMax / loopAIccMaxScale

                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ICC_MAX, iccMaxVal)
                        commandList.Add(Sequoia.LP0_ICC_MAX)
                        ' Log(scale, 2) turns 1, 2 and 4 into 0, 1 and 2, and CInt removes any
                        ' floating-point residue from the logarithm.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ICC_MAX_SCALE, CInt(Log(loopAIccMaxScale, 2)))
                        commandList.Add(Sequoia.LP0_ICC_MAX_SCALE)
                        ' Only bits 0-1 of LP0_HIGH_PWR take the scale code 0, 1 or 2. Two other
                        ' cases write it using read-modify-write on their own fields, and those
                        ' fields are kept here.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_HIGH_PWR, (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_HIGH_PWR) And Not 3) Or CInt(Log(loopAIccMaxScale, 2)))
                        commandList.Add(Sequoia.LP0_HIGH_PWR)

                        ' The overclock limit gets the same scaled value as LP0_ICC_MAX, computed
                        ' again from the same inputs.
                        Dim loopAIccMax2Eh As Integer = loopAIccMax / loopAIccMaxScale
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ICC_MAX_OVRCLK, loopAIccMax2Eh)
                        commandList.Add(Sequoia.LP0_ICC_MAX_OVRCLK)
                    Else
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ICC_MAX, loopAIccMax)
                        commandList.Add(Sequoia.LP0_ICC_MAX)
                        Dim loopAIccMax2Eh As Integer = loopAIccMax
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ICC_MAX_OVRCLK, loopAIccMax2Eh)
                        commandList.Add(Sequoia.LP0_ICC_MAX_OVRCLK)
                    End If
                Case nudLoopBICCMax.Name
                    ' This case sets the loop B current limit. With SVID index 0, the band's scale
                    ' code goes to LP1_ICC_MAX_SCALE and to string positions 0 and 1 of
                    ' LP1_HIGH_PWR. Read left to right, those positions become 00, 10 or 01 for
                    ' codes 0, 1 and 2.
                    Dim loopBIccMax As Integer = Convert.ToInt32(nudLoopBICCMax.Value)

                    If cboLoopBSvidSupport.SelectedIndex = 0 Then

                        Dim lpHighPwr As String = Int2Bin(GetRegisterValue _
                        (SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_HIGH_PWR), 8)
                        Dim lpHighPwrSB As StringBuilder = New StringBuilder(lpHighPwr)
                        Dim loopBIccMaxScale As Integer = 1
                        Dim loopBIccMaxScale2Eh As Integer = 0
                        ' The bands compare the Decimal from the spin box, not the rounded Integer
                        ' in loopBIccMax, so the boundaries are tested against the unrounded
                        ' entry.
                        If nudLoopBICCMax.Value <= 255 Then
                            loopBIccMaxScale = 1
                            loopBIccMaxScale2Eh = 0
                            For i As Integer = 0 To lpHighPwr.Length - 1
                                If i = 0 Or i = 1 Then

                                    lpHighPwrSB(i) = "0"
                                End If
                            Next
                        ElseIf nudLoopBICCMax.Value <= 510 Then
                            loopBIccMaxScale = 2
                            loopBIccMaxScale2Eh = 1
                            For i As Integer = 0 To lpHighPwr.Length - 1
                                If i = 0 Then
                                    lpHighPwrSB(i) = "1"
                                ElseIf i = 1 Then
                                    lpHighPwrSB(i) = "0"
                                End If
                            Next
                        ElseIf nudLoopBICCMax.Value <= 1020 Then
                            loopBIccMaxScale = 4
                            loopBIccMaxScale2Eh = 2
                            For i As Integer = 0 To lpHighPwr.Length - 1
                                If i = 0 Then
                                    lpHighPwrSB(i) = "0"
                                ElseIf i = 1 Then
                                    lpHighPwrSB(i) = "1"
                                End If
                            Next
                        Else
                            ' Above 1020 the divisor is 8, while loopBIccMaxScale2Eh stays 0 and
                            ' positions 0 and 1 of LP1_HIGH_PWR keep the value read. So 1600 is
                            ' stored as 200 with a scale code of 0.
                            loopBIccMaxScale = 8

                        End If
                        ' The quotient is rounded half to even on assignment, so 509 / 2 = 254.5
                        ' gives 254 and 1021 / 8 = 127.625 gives 128.
                        Dim loopBIccMax2Eh As Integer = loopBIccMax / loopBIccMaxScale


                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ICC_MAX, loopBIccMax2Eh)
                        commandList.Add(Sequoia.LP1_ICC_MAX)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ICC_MAX_SCALE, loopBIccMaxScale2Eh)
                        commandList.Add(Sequoia.LP1_ICC_MAX_SCALE)
                        ' The edited string goes back through Bin2Int and overwrites LP1_HIGH_PWR
                        ' whole. The overclock register then receives the same scaled value as
                        ' LP1_ICC_MAX.
                        lpHighPwr = lpHighPwrSB.ToString()
                        Dim lpHighPwr2Eh As Integer = Bin2Int(lpHighPwr, False)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_HIGH_PWR, lpHighPwr2Eh)
                        commandList.Add(Sequoia.LP1_HIGH_PWR)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ICC_MAX_OVRCLK, loopBIccMax2Eh)
                        commandList.Add(Sequoia.LP1_ICC_MAX_OVRCLK)
                    Else
                        ' For any other SVID index, the raw number goes to both limit registers
                        ' and no scale field is written.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ICC_MAX, loopBIccMax)
                        commandList.Add(Sequoia.LP1_ICC_MAX)
                        Dim loopBIccMax2Eh As Integer = loopBIccMax
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ICC_MAX_OVRCLK, loopBIccMax2Eh)
                        commandList.Add(Sequoia.LP1_ICC_MAX_OVRCLK)
                    End If
                Case nudPsysCapacity.Name
                    If ControlDictionary.ContainsKey(controlItem.Name) Then
                        Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                        ' Psys capacity is stored as the entry rounded half to even, with no
                        ' Offset or Delta applied.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Convert.ToInt32(nudPsysCapacity.Value))
                        commandList.Add(reg)
                    End If
                ' Assertion and deassertion levels share the Offset/Delta scaling. Here the sign
                ' of the computed code decides the conversion, not reg.Signed. A negative code
                ' goes through Int2UInt with the register Length; zero or a positive code is
                ' stored as is.
                Case nudPsysAssertion.Name, nudPsysDeassertion.Name
                    If ControlDictionary.ContainsKey(controlItem.Name) Then
                        Dim Reg As RegisterClass = ControlDictionary(controlItem.Name)
                        ' The % suffix declares pScale as Integer, so the CInt result is kept
                        ' whole.
                        Dim pScale% = CInt((((Convert.ToSingle(DirectCast(controlItem, NumericUpDown).Value) - Reg.Offset) / Reg.Delta)))
                        If pScale < 0 Then

                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg, Int2UInt(pScale, Reg.Length))

                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg, pScale)

                        End If
                        commandList.Add(Reg)
                    End If
                Case nudLoopAVoutFullScale.Name
                    ' The output full scale in volts becomes millivolt counts split over two
                    ' registers. For example, 1.8 V gives 1800, with a low part of 1800 Mod 256 =
                    ' 8 and a high part of 1800 \ 256 = 7. CInt rounds the quotient, which absorbs
                    ' a division result that lands slightly off a whole number.
                    Dim loopAVoutFSValue As Double = Convert.ToDouble(nudLoopAVoutFullScale.Value)
                    Dim loopAVoutFSResolution As Double = 0.001 'LSB is 0.001 Volts
                    Dim loopAVoutFSL As Integer = CInt(loopAVoutFSValue / loopAVoutFSResolution) Mod 256
                    Dim loopAVoutFSH As Integer = CInt(loopAVoutFSValue / loopAVoutFSResolution) \ 256   'integer divide

                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VOUT_FULLSCALE_L, loopAVoutFSL)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VOUT_FULLSCALE_H, loopAVoutFSH)
                    ' The low register is queued before the high register.
                    commandList.Add(Sequoia.LP0_VOUT_FULLSCALE_L)
                    commandList.Add(Sequoia.LP0_VOUT_FULLSCALE_H)
                Case nudLoopBVoutFullScale.Name
                    ' Loop B uses the same split: 1.25 V gives 1250, with a low part of 1250 Mod
                    ' 256 = 226 and a high part of 4.
                    Dim loopBVoutFSValue As Double = Convert.ToDouble(nudLoopBVoutFullScale.Value)
                    Dim loopBVoutFSResolution As Double = 0.001 'LSB is 0.001 Volts
                    Dim loopBVoutFSL As Integer = CInt(loopBVoutFSValue / loopBVoutFSResolution) Mod 256
                    Dim loopBVoutFSH As Integer = CInt(loopBVoutFSValue / loopBVoutFSResolution) \ 256   'integer divide

                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VOUT_FULLSCALE_L, loopBVoutFSL)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VOUT_FULLSCALE_H, loopBVoutFSH)
                    commandList.Add(Sequoia.LP1_VOUT_FULLSCALE_L)
                    commandList.Add(Sequoia.LP1_VOUT_FULLSCALE_H)
                ' For the loop A fast slew rate, the Offset/Delta code goes unchanged both to the
                ' dictionary register and to LP0_DVID_SR_FAST_OVRCLK, so the two registers hold
                ' the same number. reg.Signed is not consulted here.
                Case nudLoopASRFast.Name
                    If ControlDictionary.ContainsKey(controlItem.Name) Then
                        Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                        Dim scaledValue As Integer = CInt((((Convert.ToSingle(DirectCast(controlItem, NumericUpDown).Value) - reg.Offset) / reg.Delta)))
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, scaledValue)
                        commandList.Add(reg)

                        '' switch controlling Fast FW and GFX Slews for write loop FC etc to be consistant
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_DVID_SR_FAST_OVRCLK, scaledValue)
                        commandList.Add(Sequoia.LP0_DVID_SR_FAST_OVRCLK)
                    End If
                Case nudLoopBSRFast.Name
                    ' This is the same pairing for loop B, with LP1_DVID_SR_FAST_OVRCLK as the
                    ' second register.
                    If ControlDictionary.ContainsKey(controlItem.Name) Then
                        Dim reg As RegisterClass = ControlDictionary(controlItem.Name)

                        Dim scaledValue As Integer = CInt((((Convert.ToSingle(DirectCast(controlItem, NumericUpDown).Value) - reg.Offset) / reg.Delta)))
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, scaledValue)
                        commandList.Add(reg)

                        '' switch controlling Fast FW and GFX Slews for write loop FC etc to be consistant
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_DVID_SR_FAST_OVRCLK, scaledValue)
                        commandList.Add(Sequoia.LP1_DVID_SR_FAST_OVRCLK)
                    End If
                Case Else
                    ' This is the generic spin box path. The dictionary gives the register, the
                    ' code is (value − Offset) / Delta rounded by CInt, and a signed register goes
                    ' through Int2UInt with its Length. With an Offset of 0.5 and a Delta of 0.25,
                    ' an entry of 1.5 gives 4.
                    If ControlDictionary.ContainsKey(controlItem.Name) Then
                        Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                        commandList.Add(reg)

                        Dim scaledValue As Integer = CInt((((Convert.ToSingle(DirectCast(controlItem, NumericUpDown).Value) - reg.Offset) / reg.Delta)))
                        If reg.Signed = True Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Int2UInt(scaledValue, reg.Length))
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, scaledValue)
                        End If
                        commandList.Add(reg)
                    End If
            End Select
        ElseIf controlItem.GetType() Is GetType(ComboBox) Then
            ' Every combo-box case runs inside this Try. An exception in any of them is caught and
            ' dropped, so the walk moves on to the next control. Any register updates and list
            ' entries made before the failure stay in place.
            Try

                Select Case controlItem.Name
                    Case cboLoopASvidSupport.Name
                        ' SVID support for loop A sets five registers for each selection, and
                        ' LP0_HI_PRECISION_EN is 1 for all four choices. VR_RDY_MODE_SEL and
                        ' PD_IGNORE_PS are shared with loop B's combo, so whichever of the two
                        ' combos is reached later in the walk leaves its values there.
                        Select Case cboLoopASvidSupport.SelectedIndex
                            Case 0 'VR14 Loop
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VR14_ENABLE, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_HI_PRECISION_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_HC_SUPPORT, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.VR_RDY_MODE_SEL, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PD_IGNORE_PS, 1)
                            Case 1 'Haswell Loop
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VR14_ENABLE, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_HI_PRECISION_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_HC_SUPPORT, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.VR_RDY_MODE_SEL, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PD_IGNORE_PS, 1)
                            Case 2 'VR12.5 Loop
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VR14_ENABLE, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_HI_PRECISION_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_HC_SUPPORT, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.VR_RDY_MODE_SEL, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PD_IGNORE_PS, 1)
                            Case 3 'Atom/N450 Loop
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VR14_ENABLE, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_HI_PRECISION_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_HC_SUPPORT, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.VR_RDY_MODE_SEL, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PD_IGNORE_PS, 0)
                        End Select
                        ' All five registers are queued even when SelectedIndex is -1 or outside 0
                        ' to 3. In that case they carry their current cached values.
                        commandList.Add(Sequoia.LP0_VR14_ENABLE)
                        commandList.Add(Sequoia.LP0_HI_PRECISION_EN)
                        commandList.Add(Sequoia.LP0_HC_SUPPORT)
                        commandList.Add(Sequoia.VR_RDY_MODE_SEL)
                        commandList.Add(Sequoia.PD_IGNORE_PS)
                    Case cboLoopBSvidSupport.Name
                        ' Loop B follows loop A with the LP1 registers and the same two shared
                        ' registers.
                        Select Case cboLoopBSvidSupport.SelectedIndex
                            Case 0 'VR14 Loop
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VR14_ENABLE, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_HI_PRECISION_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_HC_SUPPORT, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.VR_RDY_MODE_SEL, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PD_IGNORE_PS, 1)
                            Case 1 'Haswell Loop
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VR14_ENABLE, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_HI_PRECISION_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_HC_SUPPORT, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.VR_RDY_MODE_SEL, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PD_IGNORE_PS, 1)
                            Case 2 'VR12.5 Loop
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VR14_ENABLE, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_HI_PRECISION_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_HC_SUPPORT, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.VR_RDY_MODE_SEL, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PD_IGNORE_PS, 1)
                            Case 3 'Atom/N450 Loop
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VR14_ENABLE, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_HI_PRECISION_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_HC_SUPPORT, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.VR_RDY_MODE_SEL, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PD_IGNORE_PS, 0)
                        End Select
                        commandList.Add(Sequoia.LP1_VR14_ENABLE)
                        commandList.Add(Sequoia.LP1_HI_PRECISION_EN)
                        commandList.Add(Sequoia.LP1_HC_SUPPORT)
                        commandList.Add(Sequoia.VR_RDY_MODE_SEL)
                        commandList.Add(Sequoia.PD_IGNORE_PS)

                    Case cboPsysProtocolID.Name
                        ' The stored protocol ID is the list index plus 12, so the first entry
                        ' writes 12 and the third writes 14.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PROT_ID, CInt(cboPsysProtocolID.SelectedIndex + 12))
                        commandList.Add(Sequoia.LP3_PROT_ID)
                    Case cboLoopANegvrenAct.Name
                        Dim negvrenActA As Integer
                        ' Index 0 writes 0 and index 1 writes 3. With no selection or any other
                        ' index, negvrenActA keeps its default of 0, so 0 is written.
                        If cboLoopANegvrenAct.SelectedIndex <> -1 Then
                            If cboLoopANegvrenAct.SelectedIndex = 0 Then
                                negvrenActA = 0
                            ElseIf cboLoopANegvrenAct.SelectedIndex = 1 Then
                                negvrenActA = 3
                            End If
                        End If

                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NEGVREN_ACT, negvrenActA)
                        commandList.Add(Sequoia.LP0_NEGVREN_ACT)

                    Case cboLoopBNegvrenAct.Name
                        Dim negvrenActB As Integer
                        ' Loop B uses the same mapping into LP1_NEGVREN_ACT.
                        If cboLoopBNegvrenAct.SelectedIndex <> -1 Then
                            If cboLoopBNegvrenAct.SelectedIndex = 0 Then
                                negvrenActB = 0
                            ElseIf cboLoopBNegvrenAct.SelectedIndex = 1 Then
                                negvrenActB = 3
                            End If
                        End If

                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NEGVREN_ACT, negvrenActB)
                        commandList.Add(Sequoia.LP1_NEGVREN_ACT)

                    ' The names from here through cboLoopBWpTableOtp have empty bodies, so these
                    ' combos write nothing. Listing them keeps them out of the Case Else mapping
                    ' at the end.
                    Case cboPsysSource.Name
                    Case cboLoopAAlertWp0.Name
                    Case cboLoopAAlertWp1.Name
                    Case cboLoopAAlertWp2.Name
                    Case cboLoopAAlertWp3.Name
                    Case cboLoopAAlertWp4.Name
                    Case cboLoopAAlertWp5.Name
                    Case cboLoopAAlertWp6.Name
                    Case cboLoopAAlertWp7.Name
                    Case cboLoopASlewRateWp0.Name
                    Case cboLoopASlewRateWp1.Name
                    Case cboLoopASlewRateWp2.Name
                    Case cboLoopASlewRateWp3.Name
                    Case cboLoopASlewRateWp4.Name
                    Case cboLoopASlewRateWp5.Name
                    Case cboLoopASlewRateWp6.Name
                    Case cboLoopASlewRateWp7.Name
                    Case cboLoopAWpFast.Name
                    Case cboLoopAWpSlow.Name
                    Case cboLoopAWpDecay.Name
                    Case cboLoopAWpTable.Name
                    Case cboLoopBAlertWp0.Name
                    Case cboLoopBAlertWp1.Name
                    Case cboLoopBAlertWp2.Name
                    Case cboLoopBAlertWp3.Name
                    Case cboLoopBAlertWp4.Name
                    Case cboLoopBAlertWp5.Name
                    Case cboLoopBAlertWp6.Name
                    Case cboLoopBAlertWp7.Name
                    Case cboLoopBSlewRateWp0.Name
                    Case cboLoopBSlewRateWp1.Name
                    Case cboLoopBSlewRateWp2.Name
                    Case cboLoopBSlewRateWp3.Name
                    Case cboLoopBSlewRateWp4.Name
                    Case cboLoopBSlewRateWp5.Name
                    Case cboLoopBSlewRateWp6.Name
                    Case cboLoopBSlewRateWp7.Name
                    Case cboLoopBWpFast.Name
                    Case cboLoopBWpSlow.Name
                    Case cboLoopBWpDecay.Name
                    Case cboLoopBWpTable.Name
                    Case cboLoopAVRSetAlertWp0.Name
                    Case cboLoopAVRSetAlertWp1.Name
                    Case cboLoopAVRSetAlertWp2.Name
                    Case cboLoopAVRSetAlertWp3.Name
                    Case cboLoopAVRSetAlertWp4.Name
                    Case cboLoopAVRSetAlertWp5.Name
                    Case cboLoopAVRSetAlertWp6.Name
                    Case cboLoopAVRSetAlertWp7.Name
                    Case cboLoopASRWp0.Name
                    Case cboLoopASRWp1.Name
                    Case cboLoopASRWp2.Name
                    Case cboLoopASRWp3.Name
                    Case cboLoopASRWp4.Name
                    Case cboLoopASRWp5.Name
                    Case cboLoopASRWp6.Name
                    Case cboLoopASRWp7.Name
                    Case cboLoopAWpFastOtp.Name
                    Case cboLoopAWpSlowOtp.Name
                    Case cboLoopAWpDecayOtp.Name
                    Case cboLoopAWpTableOtp.Name
                    Case cboLoopBVRSetAlertWp0.Name
                    Case cboLoopBVRSetAlertWp1.Name
                    Case cboLoopBVRSetAlertWp2.Name
                    Case cboLoopBVRSetAlertWp3.Name
                    Case cboLoopBVRSetAlertWp4.Name
                    Case cboLoopBVRSetAlertWp5.Name
                    Case cboLoopBVRSetAlertWp6.Name
                    Case cboLoopBVRSetAlertWp7.Name
                    Case cboLoopBSRWp0.Name
                    Case cboLoopBSRWp1.Name
                    Case cboLoopBSRWp2.Name
                    Case cboLoopBSRWp3.Name
                    Case cboLoopBSRWp4.Name
                    Case cboLoopBSRWp5.Name
                    Case cboLoopBSRWp6.Name
                    Case cboLoopBSRWp7.Name
                    Case cboLoopBWpFastOtp.Name
                    Case cboLoopBWpSlowOtp.Name
                    Case cboLoopBWpDecayOtp.Name
                    Case cboLoopBWpTableOtp.Name
                    Case cboLoopAI2CSlewRateSlow.Name
                        ' This is a read-modify-write. Bits under the &H70 mask are kept, all
                        ' others are cleared, and the single bit 2 ^ SelectedIndex is set. With an
                        ' old value of &H35 and index 2, the result is &H30 Or 4 = &H34. With no
                        ' selection, 2 ^ -1 = 0.5 and CInt rounds it to 0, leaving only the kept
                        ' bits.
                        Dim oldVal As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_DVID_SR_SLOW_SEL)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_DVID_SR_SLOW_SEL, _
                            (oldVal And &H70) Or CInt(2 ^ cboLoopAI2CSlewRateSlow.SelectedIndex))
                        commandList.Add(Sequoia.LP0_DVID_SR_SLOW_SEL)
                    Case cboLoopBI2CSlewRateSlow.Name
                        ' Loop B's slow slew register gets the same update.
                        Dim oldVal As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_DVID_SR_SLOW_SEL)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_DVID_SR_SLOW_SEL, _
                            (oldVal And &H70) Or CInt(2 ^ cboLoopBI2CSlewRateSlow.SelectedIndex))
                        commandList.Add(Sequoia.LP1_DVID_SR_SLOW_SEL)
                    Case cboLoopAProtocolID.Name, cboLoopBProtocolID.Name
                        ' Index 0 stores 4, and indices 1 to 4 store 7 to 10. Any other index
                        ' writes nothing, yet the register is still queued with its cached value.
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim combo As ComboBox = CType(controlItem, ComboBox)
                            Select Case combo.SelectedIndex
                                Case 0
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, 4)
                                Case 1, 2, 3, 4
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, combo.SelectedIndex + 6)
                            End Select
                            commandList.Add(reg)
                        End If
                    Case cboLoopAb0.Name, cboLoopBb0.Name, cboLoopASetVid0v.Name, cboLoopBSetVid0v.Name
                        ' Int2Bin renders the register as 4 characters. This case sets position 3
                        ' to "1" when index 1 is selected and to "0" otherwise, so having no
                        ' selection also clears it. The next three cases do the same for positions
                        ' 2, 1 and 0. Each reads the cache first, so when several of these combos
                        ' map to one register, each keeps the others' positions.
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim combo As ComboBox = CType(controlItem, ComboBox)
                            Dim registerValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                            Dim sResult = Int2Bin(registerValue, 4)
                            Dim sb As StringBuilder = New StringBuilder(sResult)
                            If combo.SelectedIndex = 1 Then
                                sb(3) = "1"
                            Else
                                sb(3) = "0"
                            End If
                            registerValue = Bin2Int(sb.ToString(), False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, registerValue)
                            commandList.Add(reg)
                        End If
                    Case cboLoopAb1.Name, cboLoopBb1.Name, cboLoopALockVid.Name, cboLoopBLockVid.Name
                        ' This case edits position 2 of the 4-character string by the same rule.
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim combo As ComboBox = CType(controlItem, ComboBox)
                            Dim registerValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                            Dim sResult = Int2Bin(registerValue, 4)
                            Dim sb As StringBuilder = New StringBuilder(sResult)
                            If combo.SelectedIndex = 1 Then
                                sb(2) = "1"
                            Else
                                sb(2) = "0"
                            End If
                            registerValue = Bin2Int(sb.ToString(), False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, registerValue)
                            commandList.Add(reg)
                        End If
                    Case cboLoopAb2.Name, cboLoopBb2.Name, cboLoopAb2FastPsysLoopUses.Name, cboLoopBb2FastPsysLoopUses.Name
                        ' This case edits position 1 of the 4-character string by the same rule.
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim combo As ComboBox = CType(controlItem, ComboBox)
                            Dim registerValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                            Dim sResult = Int2Bin(registerValue, 4)
                            Dim sb As StringBuilder = New StringBuilder(sResult)
                            If combo.SelectedIndex = 1 Then
                                sb(1) = "1"
                            Else
                                sb(1) = "0"
                            End If
                            registerValue = Bin2Int(sb.ToString(), False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, registerValue)
                            commandList.Add(reg)
                        End If
                    Case cboLoopAb3.Name, cboLoopBb3.Name, cboLoopAb3FastPsysLoopUses.Name, cboLoopBb3FastPsysLoopUses.Name
                        ' This case edits position 0 of the 4-character string by the same rule.
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim combo As ComboBox = CType(controlItem, ComboBox)
                            Dim registerValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                            Dim sResult = Int2Bin(registerValue, 4)
                            Dim sb As StringBuilder = New StringBuilder(sResult)
                            If combo.SelectedIndex = 1 Then
                                sb(0) = "1"
                            Else
                                sb(0) = "0"
                            End If

                            registerValue = Bin2Int(sb.ToString(), False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, registerValue)
                            commandList.Add(reg)
                        End If
                    Case cboLoopASetVid0vBehavior.Name

                        ' The combo index goes to its own register. Bit &H40 of LP0_NEGVREN_SUP
                        ' then follows it inversely: index 1 clears the bit, and any other index,
                        ' including no selection, sets it. For example, an old value of &H60 with
                        ' index 1 gives &H20.
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim combo As ComboBox = CType(controlItem, ComboBox)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, combo.SelectedIndex)
                            commandList.Add(reg)

                            Dim oldLP0_NEGVREN_SUP_Value As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NEGVREN_SUP)
                            If cboLoopASetVid0vBehavior.SelectedIndex = 1 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NEGVREN_SUP, oldLP0_NEGVREN_SUP_Value And Not &H40)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NEGVREN_SUP, oldLP0_NEGVREN_SUP_Value Or &H40)
                            End If
                            commandList.Add(Sequoia.LP0_NEGVREN_SUP)
                        End If

                    Case cboLoopBSetVid0vBehavior.Name
                        ' Loop B applies the same rule to bit &H40 of LP1_NEGVREN_SUP.
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim combo As ComboBox = CType(controlItem, ComboBox)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, combo.SelectedIndex)
                            commandList.Add(reg)


                            Dim oldLP1_NEGVREN_SUP_Value As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NEGVREN_SUP)
                            If cboLoopBSetVid0vBehavior.SelectedIndex = 1 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NEGVREN_SUP, oldLP1_NEGVREN_SUP_Value And Not &H40)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NEGVREN_SUP, oldLP1_NEGVREN_SUP_Value Or &H40)
                            End If
                            commandList.Add(Sequoia.LP1_NEGVREN_SUP)
                        End If
                    Case cboLoopASetVidFastBehavior.Name
                        ' Here the sense is reversed and the bit is &H20: index 0 clears it and
                        ' any other index sets it. Both behavior combos read LP0_NEGVREN_SUP from
                        ' the cache before writing, so neither disturbs the other's bit.
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim combo As ComboBox = CType(controlItem, ComboBox)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, combo.SelectedIndex)
                            commandList.Add(reg)

                            Dim oldLP0_NEGVREN_SUP_Value2 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NEGVREN_SUP)
                            If cboLoopASetVidFastBehavior.SelectedIndex = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NEGVREN_SUP, oldLP0_NEGVREN_SUP_Value2 And Not &H20)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NEGVREN_SUP, oldLP0_NEGVREN_SUP_Value2 Or &H20)
                            End If
                            commandList.Add(Sequoia.LP0_NEGVREN_SUP)
                        End If
                    Case cboLoopBSetVidFastBehavior.Name
                        ' Loop B applies the same rule to bit &H20 of LP1_NEGVREN_SUP.
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim combo As ComboBox = CType(controlItem, ComboBox)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, combo.SelectedIndex)
                            commandList.Add(reg)


                            Dim oldLP1_NEGVREN_SUP_Value2 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NEGVREN_SUP)
                            If cboLoopBSetVidFastBehavior.SelectedIndex = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NEGVREN_SUP, oldLP1_NEGVREN_SUP_Value2 And Not &H20)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NEGVREN_SUP, oldLP1_NEGVREN_SUP_Value2 Or &H20)
                            End If
                            commandList.Add(Sequoia.LP1_NEGVREN_SUP)
                        End If

                    Case cboSVIDAddressSetting.Name
                        ' Each index sets the modulo and offset registers, and one shift value is
                        ' written to both loops. Index 0 gives modulo 0, offset 0. Indices 1 to 3
                        ' give modulo/offset 1/1, 3/1 and 3/2 with shift 0, and 4 to 6 repeat them
                        ' with shift 1. Indices 7 to 9 give 0/1, 0/2 and 0/3 with shift 0, and 10
                        ' to 12 repeat them with shift 1. An index outside 0 to 12 writes and
                        ' queues nothing.
                        Select Case cboSVIDAddressSetting.SelectedIndex
                            Case 0 ''         SVID ADDRESS MODULO                  SVID ADDR OFFSET           LP0_XV_MODULO_SHIFT                   LP1_XV_MODULO_SHIFT
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_MODULO, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_OFFSET, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_XV_MODULO_SHIFT, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_XV_MODULO_SHIFT, 0)
                                commandList.Add(Sequoia.XV_VADDR_MODULO)
                                commandList.Add(Sequoia.XV_VADDR_OFFSET)
                                commandList.Add(Sequoia.LP0_XV_MODULO_SHIFT)
                                commandList.Add(Sequoia.LP1_XV_MODULO_SHIFT)
                            Case 1
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_MODULO, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_OFFSET, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_XV_MODULO_SHIFT, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_XV_MODULO_SHIFT, 0)
                                commandList.Add(Sequoia.XV_VADDR_MODULO)
                                commandList.Add(Sequoia.XV_VADDR_OFFSET)
                                commandList.Add(Sequoia.LP0_XV_MODULO_SHIFT)
                                commandList.Add(Sequoia.LP1_XV_MODULO_SHIFT)
                            Case 2
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_MODULO, 3)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_OFFSET, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_XV_MODULO_SHIFT, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_XV_MODULO_SHIFT, 0)
                                commandList.Add(Sequoia.XV_VADDR_MODULO)
                                commandList.Add(Sequoia.XV_VADDR_OFFSET)
                                commandList.Add(Sequoia.LP0_XV_MODULO_SHIFT)
                                commandList.Add(Sequoia.LP1_XV_MODULO_SHIFT)
                            Case 3
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_MODULO, 3)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_OFFSET, 2)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_XV_MODULO_SHIFT, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_XV_MODULO_SHIFT, 0)
                                commandList.Add(Sequoia.XV_VADDR_MODULO)
                                commandList.Add(Sequoia.XV_VADDR_OFFSET)
                                commandList.Add(Sequoia.LP0_XV_MODULO_SHIFT)
                                commandList.Add(Sequoia.LP1_XV_MODULO_SHIFT)
                            Case 4
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_MODULO, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_OFFSET, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_XV_MODULO_SHIFT, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_XV_MODULO_SHIFT, 1)
                                commandList.Add(Sequoia.XV_VADDR_MODULO)
                                commandList.Add(Sequoia.XV_VADDR_OFFSET)
                                commandList.Add(Sequoia.LP0_XV_MODULO_SHIFT)
                                commandList.Add(Sequoia.LP1_XV_MODULO_SHIFT)
                            Case 5
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_MODULO, 3)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_OFFSET, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_XV_MODULO_SHIFT, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_XV_MODULO_SHIFT, 1)
                                commandList.Add(Sequoia.XV_VADDR_MODULO)
                                commandList.Add(Sequoia.XV_VADDR_OFFSET)
                                commandList.Add(Sequoia.LP0_XV_MODULO_SHIFT)
                                commandList.Add(Sequoia.LP1_XV_MODULO_SHIFT)
                            Case 6
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_MODULO, 3)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_OFFSET, 2)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_XV_MODULO_SHIFT, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_XV_MODULO_SHIFT, 1)
                                commandList.Add(Sequoia.XV_VADDR_MODULO)
                                commandList.Add(Sequoia.XV_VADDR_OFFSET)
                                commandList.Add(Sequoia.LP0_XV_MODULO_SHIFT)
                                commandList.Add(Sequoia.LP1_XV_MODULO_SHIFT)
                            Case 7
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_MODULO, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_OFFSET, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_XV_MODULO_SHIFT, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_XV_MODULO_SHIFT, 0)
                                commandList.Add(Sequoia.XV_VADDR_MODULO)
                                commandList.Add(Sequoia.XV_VADDR_OFFSET)
                                commandList.Add(Sequoia.LP0_XV_MODULO_SHIFT)
                                commandList.Add(Sequoia.LP1_XV_MODULO_SHIFT)
                            Case 8
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_MODULO, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_OFFSET, 2)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_XV_MODULO_SHIFT, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_XV_MODULO_SHIFT, 0)
                                commandList.Add(Sequoia.XV_VADDR_MODULO)
                                commandList.Add(Sequoia.XV_VADDR_OFFSET)
                                commandList.Add(Sequoia.LP0_XV_MODULO_SHIFT)
                                commandList.Add(Sequoia.LP1_XV_MODULO_SHIFT)
                            Case 9
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_MODULO, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_OFFSET, 3)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_XV_MODULO_SHIFT, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_XV_MODULO_SHIFT, 0)
                                commandList.Add(Sequoia.XV_VADDR_MODULO)
                                commandList.Add(Sequoia.XV_VADDR_OFFSET)
                                commandList.Add(Sequoia.LP0_XV_MODULO_SHIFT)
                                commandList.Add(Sequoia.LP1_XV_MODULO_SHIFT)
                            Case 10
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_MODULO, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_OFFSET, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_XV_MODULO_SHIFT, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_XV_MODULO_SHIFT, 1)
                                commandList.Add(Sequoia.XV_VADDR_MODULO)
                                commandList.Add(Sequoia.XV_VADDR_OFFSET)
                                commandList.Add(Sequoia.LP0_XV_MODULO_SHIFT)
                                commandList.Add(Sequoia.LP1_XV_MODULO_SHIFT)
                            Case 11
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_MODULO, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_OFFSET, 2)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_XV_MODULO_SHIFT, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_XV_MODULO_SHIFT, 1)
                                commandList.Add(Sequoia.XV_VADDR_MODULO)
                                commandList.Add(Sequoia.XV_VADDR_OFFSET)
                                commandList.Add(Sequoia.LP0_XV_MODULO_SHIFT)
                                commandList.Add(Sequoia.LP1_XV_MODULO_SHIFT)
                            Case 12
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_MODULO, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_OFFSET, 3)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_XV_MODULO_SHIFT, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_XV_MODULO_SHIFT, 1)
                                commandList.Add(Sequoia.XV_VADDR_MODULO)
                                commandList.Add(Sequoia.XV_VADDR_OFFSET)
                                commandList.Add(Sequoia.LP0_XV_MODULO_SHIFT)
                                commandList.Add(Sequoia.LP1_XV_MODULO_SHIFT)

                        End Select
                    Case cboInputPowerSensorSVIDAddressOpt1.Name
                        ' The three sensor address options store the raw list index, so having no
                        ' selection stores -1.
                        Dim inputSensorAddr1 As Integer = cboInputPowerSensorSVIDAddressOpt1.SelectedIndex
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR1, inputSensorAddr1)
                        commandList.Add(Sequoia.XV_SPS_ADDR1)

                    Case cboInputPowerSensorSVIDAddressOpt2.Name
                        Dim inputSensorAddr2 As Integer = cboInputPowerSensorSVIDAddressOpt2.SelectedIndex
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR2, inputSensorAddr2)
                        commandList.Add(Sequoia.XV_SPS_ADDR2)

                    Case cboInputPowerSensorSVIDAddressOpt3.Name
                        Dim inputSensorAddr3 As Integer = cboInputPowerSensorSVIDAddressOpt3.SelectedIndex
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR3, inputSensorAddr3)
                        commandList.Add(Sequoia.XV_SPS_ADDR3)

                    Case cboLoopAVIDTable.Name
                        ' The VID table index maps to a table code and a VOUT mode: 0 gives 0 and
                        ' mode 2, 1 gives 1 and mode 1, and 2 gives 3 and mode 3. Both registers
                        ' are queued even when no case matched.
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Select Case cboLoopAVIDTable.SelectedIndex
                                Case 0
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VOUT_MODE, 2)
                                Case 1
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VOUT_MODE, 1)
                                Case 2
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VOUT_MODE, 3)
                            End Select

                            commandList.Add(reg)
                            commandList.Add(Sequoia.LP0_VOUT_MODE)
                        End If
                    Case cboLoopBVIDTable.Name
                        ' Loop B uses the same mapping, with LP1_VOUT_MODE.
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Select Case cboLoopBVIDTable.SelectedIndex
                                Case 0
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VOUT_MODE, 2)
                                Case 1
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VOUT_MODE, 1)
                                Case 2
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VOUT_MODE, 3)
                            End Select

                            commandList.Add(reg)
                            commandList.Add(Sequoia.LP1_VOUT_MODE)
                        End If
                    Case cboLoopAVoutMax.Name
                        ' The dictionary register takes the combo index. LP0_VOUT_MAX_OVRCLK takes
                        ' a code looked up by the item's text in the table picked by
                        ' cboLoopAVIDTable's current selection. If that dictionary is Nothing or
                        ' lacks the text, the overclock register keeps its cached value but is
                        ' still queued.
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim combo As ComboBox = CType(controlItem, ComboBox)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, combo.SelectedIndex)
                            commandList.Add(reg)
                            Dim registerValue As Integer
                            ' Selections 0, 1 and 2 pick vid10mvTableDictionary,
                            ' vid5mvTableDictionary and vid10mvImvp9TableDictionary, in that
                            ' order. Any other selection leaves the overclock register unchanged.
                            Select Case cboLoopAVIDTable.SelectedIndex
                                Case 0
                                    If vid10mvTableDictionary IsNot Nothing Then
                                        If vid10mvTableDictionary.ContainsKey(CStr(cboLoopAVoutMax.SelectedItem)) = True Then
                                            registerValue = vid10mvTableDictionary(CStr(cboLoopAVoutMax.SelectedItem))
                                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VOUT_MAX_OVRCLK, registerValue)
                                        End If
                                    End If
                                Case 1
                                    If vid5mvTableDictionary IsNot Nothing Then
                                        If vid5mvTableDictionary.ContainsKey(CStr(cboLoopAVoutMax.SelectedItem)) = True Then
                                            registerValue = vid5mvTableDictionary(CStr(cboLoopAVoutMax.SelectedItem))
                                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VOUT_MAX_OVRCLK, registerValue)
                                        End If
                                    End If
                                Case 2
                                    If vid10mvImvp9TableDictionary IsNot Nothing Then
                                        If vid10mvImvp9TableDictionary.ContainsKey(CStr(cboLoopAVoutMax.SelectedItem)) = True Then
                                            registerValue = vid10mvImvp9TableDictionary(CStr(cboLoopAVoutMax.SelectedItem))
                                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VOUT_MAX_OVRCLK, registerValue)
                                        End If
                                    End If
                            End Select
                            commandList.Add(Sequoia.LP0_VOUT_MAX_OVRCLK)
                        End If
                    Case cboLoopBVoutMax.Name
                        ' Loop B does the same, using cboLoopBVIDTable and LP1_VOUT_MAX_OVRCLK.
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim combo As ComboBox = CType(controlItem, ComboBox)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, combo.SelectedIndex)
                            commandList.Add(reg)
                            Dim registerValue As Integer
                            Select Case cboLoopBVIDTable.SelectedIndex
                                Case 0
                                    If vid10mvTableDictionary IsNot Nothing Then
                                        If vid10mvTableDictionary.ContainsKey(CStr(cboLoopBVoutMax.SelectedItem)) = True Then
                                            registerValue = vid10mvTableDictionary(CStr(cboLoopBVoutMax.SelectedItem))
                                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VOUT_MAX_OVRCLK, registerValue)
                                        End If
                                    End If
                                Case 1
                                    If vid5mvTableDictionary IsNot Nothing Then
                                        If vid5mvTableDictionary.ContainsKey(CStr(cboLoopBVoutMax.SelectedItem)) = True Then
                                            registerValue = vid5mvTableDictionary(CStr(cboLoopBVoutMax.SelectedItem))
                                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VOUT_MAX_OVRCLK, registerValue)
                                        End If
                                    End If
                                Case 2
                                    If vid10mvImvp9TableDictionary IsNot Nothing Then
                                        If vid10mvImvp9TableDictionary.ContainsKey(CStr(cboLoopBVoutMax.SelectedItem)) = True Then
                                            registerValue = vid10mvImvp9TableDictionary(CStr(cboLoopBVoutMax.SelectedItem))
                                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VOUT_MAX_OVRCLK, registerValue)
                                        End If
                                    End If
                            End Select
                            commandList.Add(Sequoia.LP1_VOUT_MAX_OVRCLK)
                        End If

                    Case cboLoopAHcActive.Name, cboLoopBHcActive.Name
                        ' Only string position 1 of the register's binary form is replaced, taking
                        ' the digit of the selected index, so index 0 or 1 writes "0" or "1". The
                        ' loop copies every other character unchanged, and Bin2Int turns the
                        ' result back into the stored value.
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim combo As ComboBox = CType(controlItem, ComboBox)
                            Dim ctrlResult = Int2Bin(GetRegisterValue _
                            (SelectedGroupIndex, SelectedDeviceIndex, reg), -1)
                            Dim cntrlRBSB As StringBuilder = New StringBuilder(ctrlResult)

                            For i As Integer = 0 To ctrlResult.Length - 1
                                If i = 1 Then
                                    ' The index is turned into text and stored as a single
                                    ' character, so only the first character of that text lands in
                                    ' the string.
                                    cntrlRBSB(i) = combo.SelectedIndex.ToString()
                                Else
                                    cntrlRBSB(i) = ctrlResult(i)
                                End If
                            Next


                            ctrlResult = cntrlRBSB.ToString()
                            Dim regValue As Integer = Bin2Int(ctrlResult, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, regValue)
                            commandList.Add(reg)
                        End If

                    Case Else
                        ' Any other combo listed in ControlDictionary stores its SelectedIndex
                        ' directly, which is -1 when nothing is selected. Names not in the
                        ' dictionary are ignored.
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            commandList.Add(reg)
                            Dim combo As ComboBox = CType(controlItem, ComboBox)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, combo.SelectedIndex)
                        End If
                End Select

            Catch ex As Exception

            End Try

        End If

    End Sub


End Class
