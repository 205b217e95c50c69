' Walks a form's control tree and turns each control's current setting into register values for
' the selected group and device, appending every affected RegisterClass to a caller-supplied list.
' Container controls (TabControl, GroupBox, Panel) recurse into their children and pass the same
' list down, so one call on a top-level container gathers the registers for the whole tree. Check
' boxes, numeric up-downs and most combo boxes find their register in ControlDictionary by control
' name and write a converted value through UpdateRegisterValue. Named exceptions skip the lookup
' and instead compute values from other controls, or read-modify-write shared bit registers
' fetched with GetRegisterValue so that one control's change keeps the bits owned by another.
' Entries are appended to commandList without checking for ones already present, and
' SelectedGroupIndex and SelectedDeviceIndex pick the target of every write.
Imports System.Math



Partial Public Class SierraBNonLinearControl
    Inherits Form

#Region "Register Read/Write"

    '******************************************************************************
    'Name:UpdateRegisters 
    'Purpose: This function is used for the parameters that can't be obtained from
    '         SierraBRegisterModule()
    'Inputs: controlItem as System.Windows.Forms.Control
    '            controlItem is an item from the collection of Controls on a
    '            Windows form. (See the NonLinearControlSierraB form for examples.
    '        commandList is a List of RegisterClass items. This list is created in the
    '            calling Sub and is used (in concert with the ControlDictionary 
    '            to keep track of which control values have changed and need to be
    '            updated on the PSoC 
    'Outputs: none
    'Dependencies: none
    '******************************************************************************

    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))

        ' Set only in the check box branch, the numeric up-down branch and the combo box Case
        ' Else; the fixed-register combo branches use SierraB members directly instead.
        Dim regName As RegisterClass                             'used to pull register name from ControlDictionary

        ' Select Case on GetType compares exact types, so a control whose type only derives from
        ' one listed here matches no branch, falls to Case Else and has none of its children
        ' visited.
        Select Case controlItem.GetType
            ' Each nested call adds to the same commandList, so registers from the whole tree
            ' collect in one list; an Exit Sub inside a nested call returns only to this loop,
            ' which then moves on to the next sibling.
            Case GetType(TabControl)
                Dim tc As TabControl = DirectCast(controlItem, TabControl)
                ' Every page is walked, not just the selected one, so controls on hidden tabs are
                ' written as well.
                For Each page As TabPage In tc.TabPages
                    For Each c As Control In page.Controls
                        UpdateRegisters(c, commandList)
                    Next
                Next
            Case GetType(GroupBox)
                Dim gb As GroupBox = DirectCast(controlItem, GroupBox)
                For Each c As Control In gb.Controls
                    UpdateRegisters(c, commandList)
                Next
            Case GetType(Panel)
                Dim pnl As Panel = DirectCast(controlItem, Panel)
                For Each c As Control In pnl.Controls
                    UpdateRegisters(c, commandList)
                Next
            ' In Visual Basic an empty Case body ends the Select; PictureBox and Button do not
            ' fall through into the CheckBox branch and write nothing.
            Case GetType(System.Windows.Forms.PictureBox)
            Case GetType(System.Windows.Forms.Button)
            Case GetType(System.Windows.Forms.CheckBox)
                Select Case controlItem.Name
                    ' These check boxes have no register of their own; matching them here keeps
                    ' them out of the dictionary lookup in Case Else.
                    Case (chkLoopADvidAdvancedSettings.Name)
                    Case (chkLoopBDvidAdvancedSettings.Name)
                    Case Else
                        ' Any other check box must have an entry keyed by its Name; there is no
                        ' error handling here, so a failed lookup propagates out through every
                        ' recursion level to the first caller.
                        regName = ControlDictionary(controlItem.Name)  'retrieve RegisterClass from ControlDictionary based on GUI
                        commandList.Add(regName)                                    'add the register to the list of registers to be updated
                        Dim cb As CheckBox = DirectCast(controlItem, CheckBox)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regName, bln2int(cb.Checked))                            'rewrite register value
                End Select
            Case GetType(System.Windows.Forms.NumericUpDown)
                ' The lookup and the queueing happen before the name switch, so every numeric
                ' up-down, including the special cases below, queues its own register even when
                ' its value is computed from other controls.
                regName = ControlDictionary(controlItem.Name)  'retrieve RegisterClass from ControlDictionary based on GUI
                commandList.Add(regName)                                            'add the register to the list of registers to be updated
                Dim nud As System.Windows.Forms.NumericUpDown = DirectCast(controlItem, System.Windows.Forms.NumericUpDown)
                ' Each branch turns the displayed value into a count of the control's Increment
                ' steps; the branches differ in whether Offset is subtracted, whether the count is
                ' negated and which rounding call is used.
                Select Case controlItem.Name
                    Case nudLoopAAtrlKiDelta.Name, nudLoopBAtrlKiDelta.Name
                        ' Subtracts Offset, divides by Increment, rounds and negates; e.g. value
                        ' 0.5, Offset 0 and Increment 0.125 give 4 steps, stored as -4. Signed
                        ' registers then go through Int2UInt with the field Length before the
                        ' write.
                        Dim regVal As Int32 = -Round((Convert.ToSingle(nud.Value) - regName.Offset) / Convert.ToSingle(nud.Increment))
                        If regName.Signed = True Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regName, Int2UInt(regVal, regName.Length))  'rewrite register value, convert to uint
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regName, regVal)   'rewrite register value, do not convert to uint
                        End If
                    Case (nudLoopAAtrlOnThreshold.Name)
                        ' Convert.ToInt32 on a Decimal rounds to the nearest integer with ties to
                        ' even; e.g. value 12 with Increment 0.5 stores 24.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regName, Convert.ToInt32(nudLoopAAtrlOnThreshold.Value / nudLoopAAtrlOnThreshold.Increment))
                    Case (nudLoopAAtrlHysteresis.Name)
                        ' The register gets the on-threshold count minus the hysteresis count,
                        ' e.g. 12/0.5 = 24 minus 2/0.5 = 4 gives 20, so the written value depends
                        ' on the threshold control's current value as well as this one.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regName, Convert.ToInt32(nudLoopAAtrlOnThreshold.Value / nudLoopAAtrlOnThreshold.Increment - nudLoopAAtrlHysteresis.Value / nudLoopAAtrlHysteresis.Increment))
                    Case (nudLoopBAtrlOnThreshold.Name)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regName, Convert.ToInt32(nudLoopBAtrlOnThreshold.Value / nudLoopBAtrlOnThreshold.Increment))
                    Case (nudLoopBAtrlHysteresis.Name)
                        ' Loop B counterpart of the calculation above, reading the Loop B
                        ' threshold and hysteresis controls.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regName, Convert.ToInt32(nudLoopBAtrlOnThreshold.Value / nudLoopBAtrlOnThreshold.Increment - nudLoopBAtrlHysteresis.Value / nudLoopBAtrlHysteresis.Increment))
                    Case nudLoopAFatrKpDelta.Name, nudLoopAFatrKdDelta.Name, nudLoopAFatrKfp1Delta.Name, nudLoopAFatrKfp2Delta.Name
                        ' Negated step count with no Offset: value 2 with Increment 0.5 gives -4,
                        ' passed to UpdateRegisterValue as an Int32 without the Signed check that
                        ' the default branch makes.
                        Dim regVal As System.Int32 = Convert.ToInt32(-nud.Value / nud.Increment)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regName, regVal)
                    Case nudLoopBFatrKpDelta.Name, nudLoopBFatrKdDelta.Name, nudLoopBFatrKfp1Delta.Name, nudLoopBFatrKfp2Delta.Name
                        Dim regVal As System.Int32 = Convert.ToInt32(-nud.Value / nud.Increment)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regName, regVal)
                    Case (nudLoopANonLinearPositiveVerror.Name)
                        ' Positive error limits and their Ki deltas are stored as the plain
                        ' positive step count, with no Offset and no negation.
                        Dim regVal As System.Int32 = Convert.ToInt32((nud.Value / nud.Increment))
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regName, regVal)
                    Case (nudLoopANlPosVerrKiDelta.Name)
                        Dim regVal As System.Int32 = Convert.ToInt32((nud.Value / nud.Increment))
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regName, regVal)
                    Case (nudLoopANonLinearNegativeVerror.Name)
                        ' Negative error limits are stored as the negated step count, e.g. 0.1
                        ' with Increment 0.05 gives -2.
                        Dim regVal As System.Int32 = Convert.ToInt32(-nud.Value / nud.Increment)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regName, regVal)
                    Case (nudLoopANlNegVerrKiDelta.Name)
                        Dim regVal As System.Int32 = Convert.ToInt32((nud.Value / nud.Increment))
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regName, regVal)
                    Case (nudLoopBNonLinearPositiveVerror.Name)
                        Dim regVal As System.Int32 = Convert.ToInt32((nud.Value / nud.Increment))
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regName, regVal)
                    Case (nudLoopBNlPosVerrKiDelta.Name)
                        Dim regVal As System.Int32 = Convert.ToInt32((nud.Value / nud.Increment))
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regName, regVal)
                    Case (nudLoopBNonLinearNegativeVerror.Name)
                        Dim regVal As System.Int32 = Convert.ToInt32(-nud.Value / nud.Increment)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regName, regVal)
                    Case (nudLoopBNlNegVerrKiDelta.Name)
                        Dim regVal As System.Int32 = Convert.ToInt32((nud.Value / nud.Increment))
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regName, regVal)
                    Case (nudLoopADvidOvershootCurrentGain.Name)
                        ' Same Offset formula as the default branch, without negation; e.g. 3.0
                        ' with Offset 1.0 and Increment 0.5 gives 4.
                        Dim regVal As Int32 = Round((Convert.ToSingle(nud.Value) - regName.Offset) / Convert.ToSingle(nud.Increment))
                        If regName.Signed = True Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regName, Int2UInt(regVal, regName.Length))  'rewrite register value, convert to uint
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regName, regVal)   'rewrite register value, do not convert to uint
                        End If
                    Case Else
                        ' Default conversion: the Single operands widen to Math.Round's Double
                        ' overload, which rounds ties to even (2.5 becomes 2), and the Double
                        ' result is converted implicitly to Int32.
                        Dim regVal As Int32 = Round((Convert.ToSingle(nud.Value) - regName.Offset) / Convert.ToSingle(nud.Increment))
                        ' Only registers flagged Signed pass through Int2UInt with their bit
                        ' Length; unsigned ones receive the raw count.
                        If regName.Signed = True Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regName, Int2UInt(regVal, regName.Length))  'rewrite register value, convert to uint
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regName, regVal)   'rewrite register value, do not convert to uint
                        End If
                End Select
            Case GetType(System.Windows.Forms.ComboBox)
                Select Case controlItem.Name
                    ' Phase count selectors are matched so that they produce no write and skip the
                    ' dictionary lookup.
                    Case cboLoopAAtrPhaseCount.Name, cboLoopAAtrPhaseCount.Name
                    Case (cboLoopAAtrh1Control.Name)
                        ' LP0_ATRH_EN carries two enable bits, one driven by this selector and one
                        ' by the ATRH2 selector; reading the stored value first lets this branch
                        ' change its own bit and keep the other as stored. LP0_PD_EN_ADD_FAST_ATRH
                        ' is read for the same reason.
                        Dim g As Int32 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ATRH_EN)
                        ' Int2Bin at width 2 gives a two-character string whose first character is
                        ' the upper bit and whose second is the LSB, e.g. stored 2 becomes "10".
                        Dim gb As String = Int2Bin(g, 2)
                        Dim f As Int32 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PD_EN_ADD_FAST_ATRH)
                        Dim fb As String = Int2Bin(f, 2)
                        ' Index 0 clears this selector's bit; indexes 1 to 4 set it and write
                        ' LP0_ATRH1_GAIN as index minus 1 (0 to 3). An index of -1 or above 4
                        ' matches nothing, so nothing is written or queued.
                        Select Case cboLoopAAtrh1Control.SelectedIndex
                            Case 0  'disable
                                ' Only the LSB is cleared, e.g. "11" becomes "10" and then 2; the
                                ' gain register and LP0_PD_EN_ADD_FAST_ATRH keep their stored
                                ' values and are not queued.
                                gb = gb.Substring(0, 1) & "0"
                                g = Bin2Int(gb, False)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ATRH_EN, g)
                                commandList.Add(SierraB.LP0_ATRH_EN)

                                ' Leaves only this recursion level; the parent container loop
                                ' carries on with the next control.
                                Exit Sub
                            Case 1  '20 MHz
                                ' Setting the LSB keeps the ATRH2 bit, e.g. "10" becomes "11",
                                ' which converts back to 3.
                                gb = gb.Substring(0, 1) & "1"            'change LSB to 1
                                g = Bin2Int(gb, False)                  'convert back to integer
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ATRH_EN, g)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ATRH1_GAIN, 0)
                                commandList.Add(SierraB.LP0_ATRH_EN)
                                commandList.Add(SierraB.LP0_ATRH1_GAIN)
                                ' The LSB of LP0_PD_EN_ADD_FAST_ATRH is set whenever this selector
                                ' enables its bit; no branch of this selector clears it.
                                fb = fb.Substring(0, 1) & "1"
                                f = Bin2Int(fb, False)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PD_EN_ADD_FAST_ATRH, f)
                                commandList.Add(SierraB.LP0_PD_EN_ADD_FAST_ATRH)
                                Exit Sub
                            Case 2  '40 MHz
                                gb = gb.Substring(0, 1) & "1"            'change LSB to 1
                                g = Bin2Int(gb, False)                  'convert back to integer
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ATRH_EN, g)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ATRH1_GAIN, 1)
                                commandList.Add(SierraB.LP0_ATRH_EN)
                                commandList.Add(SierraB.LP0_ATRH1_GAIN)
                                fb = fb.Substring(0, 1) & "1"
                                f = Bin2Int(fb, False)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PD_EN_ADD_FAST_ATRH, f)
                                commandList.Add(SierraB.LP0_PD_EN_ADD_FAST_ATRH)
                                Exit Sub
                            Case 3  '80 MHz
                                gb = gb.Substring(0, 1) & "1"            'change LSB to 1
                                g = Bin2Int(gb, False)                  'convert back to integer
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ATRH_EN, g)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ATRH1_GAIN, 2)
                                commandList.Add(SierraB.LP0_ATRH_EN)
                                commandList.Add(SierraB.LP0_ATRH1_GAIN)
                                fb = fb.Substring(0, 1) & "1"
                                f = Bin2Int(fb, False)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PD_EN_ADD_FAST_ATRH, f)
                                commandList.Add(SierraB.LP0_PD_EN_ADD_FAST_ATRH)
                                Exit Sub
                            Case 4  '160 MHz
                                gb = gb.Substring(0, 1) & "1"            'change LSB to 1
                                g = Bin2Int(gb, False)                  'convert back to integer
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ATRH_EN, g)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ATRH1_GAIN, 3)
                                commandList.Add(SierraB.LP0_ATRH_EN)
                                commandList.Add(SierraB.LP0_ATRH1_GAIN)
                                fb = fb.Substring(0, 1) & "1"
                                f = Bin2Int(fb, False)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PD_EN_ADD_FAST_ATRH, f)
                                commandList.Add(SierraB.LP0_PD_EN_ADD_FAST_ATRH)
                                Exit Sub
                        End Select
                    ' This selector owns the upper character of LP0_ATRH_EN; index 1 also sets the
                    ' upper bit of LP0_PD_EN_ADD_FAST_ATRH, while index 0 leaves that register
                    ' unchanged and unqueued.
                    Case (cboLoopAAtrh2Control.Name)
                        Dim g As Int32 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ATRH_EN)
                        Dim gb As String = Int2Bin(g, 2)
                        Dim f As Int32 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PD_EN_ADD_FAST_ATRH)
                        Dim fb As String = Int2Bin(f, 2)
                        Select Case cboLoopAAtrh2Control.SelectedIndex
                            Case 0
                                ' Clears the upper bit and keeps the LSB, e.g. "11" becomes "01",
                                ' which is 1.
                                gb = "0" & gb.Substring(1, 1)
                                g = Bin2Int(gb, False)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ATRH_EN, g)
                            Case 1
                                gb = "1" & gb.Substring(1, 1)
                                g = Bin2Int(gb, False)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ATRH_EN, g)
                                fb = "1" & fb.Substring(1, 1)
                                f = Bin2Int(fb, False)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PD_EN_ADD_FAST_ATRH, f)
                                commandList.Add(SierraB.LP0_PD_EN_ADD_FAST_ATRH)
                        End Select
                        ' Queued after the inner Select, so LP0_ATRH_EN is added for any
                        ' SelectedIndex, including -1, when no bit was changed.
                        commandList.Add(SierraB.LP0_ATRH_EN)
                    Case (cboLoopAAtrlControlMethod.Name)
                        ' Current based writes 1 to both ATRL_EN and ATRLZ_EN, voltage based
                        ' writes 0 to ATRL_EN only, and both based writes ATRL_EN 1 and ATRLZ_EN
                        ' 0. Both registers are queued in every case, so in the voltage case
                        ' ATRLZ_EN goes out with its stored value.
                        Select Case cboLoopAAtrlControlMethod.SelectedIndex
                            Case 0 'current based
                                commandList.Add(SierraB.LP0_ATRL_EN)
                                commandList.Add(SierraB.LP0_ATRLZ_EN)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ATRL_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ATRLZ_EN, 1)
                                Exit Sub
                            Case 1 'voltage based
                                commandList.Add(SierraB.LP0_ATRL_EN)
                                commandList.Add(SierraB.LP0_ATRLZ_EN)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ATRL_EN, 0)
                                Exit Sub
                            Case 2 'both based
                                commandList.Add(SierraB.LP0_ATRL_EN)
                                commandList.Add(SierraB.LP0_ATRLZ_EN)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ATRL_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ATRLZ_EN, 0)
                                Exit Sub
                        End Select
                    Case (cboLoopAFatrPhaseCount.Name)
                    Case (cboLoopALoadline.Name)
                        ' Index 0 writes KLOW 0 and KMID 16; any other index, including -1, writes
                        ' KLOW 16 and KMID 0, so the pair is always written as opposite values.
                        If cboLoopALoadline.SelectedIndex = 0 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_KLOW_AVP, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_KMID_AVP, 16)
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_KLOW_AVP, 16)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_KMID_AVP, 0)
                        End If
                        commandList.Add(SierraB.LP0_KLOW_AVP)
                        commandList.Add(SierraB.LP0_KMID_AVP)
                        Exit Sub
                    Case cboLoopBAtrPhaseCount.Name, cboLoopBAtrPhaseCount.Name
                    ' Loop B counterpart of the ATRH1 selector on the LP1 registers. Here the
                    ' registers are queued before their values are written, and index 0 likewise
                    ' leaves the gain and fast-path registers untouched.
                    Case (cboLoopBAtrh1Control.Name)
                        Dim g As Int32 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ATRH_EN)
                        Dim gb As String = Int2Bin(g, 2)
                        Dim f As Int32 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_EN_ADD_FAST_ATRH)
                        Dim fb As String = Int2Bin(f, 2)
                        Select Case cboLoopBAtrh1Control.SelectedIndex
                            Case 0  'disable
                                commandList.Add(SierraB.LP1_ATRH_EN)
                                gb = gb.Substring(0, 1) & "0"
                                g = Bin2Int(gb, False)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ATRH_EN, g)
                                Exit Sub
                            Case 1  '20 MHz
                                commandList.Add(SierraB.LP1_ATRH_EN)
                                commandList.Add(SierraB.LP1_ATRH1_GAIN)
                                commandList.Add(SierraB.LP1_ATRH_EN)
                                gb = gb.Substring(0, 1) & "1"            'change LSB to 1
                                g = Bin2Int(gb, False)                  'convert back to integer
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ATRH_EN, g)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ATRH1_GAIN, 0)
                                fb = fb.Substring(0, 1) & "1"
                                f = Bin2Int(fb, False)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_EN_ADD_FAST_ATRH, f)
                                commandList.Add(SierraB.LP1_PD_EN_ADD_FAST_ATRH)
                                Exit Sub
                            Case 2  '40 MHz
                                commandList.Add(SierraB.LP1_ATRH_EN)
                                commandList.Add(SierraB.LP1_ATRH1_GAIN)
                                commandList.Add(SierraB.LP1_ATRH_EN)
                                gb = gb.Substring(0, 1) & "1"            'change LSB to 1
                                g = Bin2Int(gb, False)                  'convert back to integer
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ATRH_EN, g)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ATRH1_GAIN, 1)
                                fb = fb.Substring(0, 1) & "1"
                                f = Bin2Int(fb, False)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_EN_ADD_FAST_ATRH, f)
                                commandList.Add(SierraB.LP1_PD_EN_ADD_FAST_ATRH)
                                Exit Sub
                            Case 3  '80 MHz
                                commandList.Add(SierraB.LP1_ATRH_EN)
                                commandList.Add(SierraB.LP1_ATRH1_GAIN)
                                commandList.Add(SierraB.LP1_ATRH_EN)
                                gb = gb.Substring(0, 1) & "1"            'change LSB to 1
                                g = Bin2Int(gb, False)                  'convert back to integer
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ATRH_EN, g)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ATRH1_GAIN, 2)
                                fb = fb.Substring(0, 1) & "1"
                                f = Bin2Int(fb, False)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_EN_ADD_FAST_ATRH, f)
                                commandList.Add(SierraB.LP1_PD_EN_ADD_FAST_ATRH)
                                Exit Sub
                            Case 4  '160 MHz
                                commandList.Add(SierraB.LP1_ATRH_EN)
                                commandList.Add(SierraB.LP1_ATRH1_GAIN)
                                commandList.Add(SierraB.LP1_ATRH_EN)
                                gb = gb.Substring(0, 1) & "1"            'change LSB to 1
                                g = Bin2Int(gb, False)                  'convert back to integer
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ATRH_EN, g)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ATRH1_GAIN, 3)
                                fb = fb.Substring(0, 1) & "1"
                                f = Bin2Int(fb, False)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_EN_ADD_FAST_ATRH, f)
                                commandList.Add(SierraB.LP1_PD_EN_ADD_FAST_ATRH)
                                Exit Sub
                        End Select
                    ' LP1_ATRH_EN is queued before the inner Select, so it is added for any
                    ' SelectedIndex; index 1 also sets the upper bit of LP1_PD_EN_ADD_FAST_ATRH.
                    Case (cboLoopBAtrh2Control.Name)
                        Dim g As Int32 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ATRH_EN)
                        Dim gb As String = Int2Bin(g, 2)
                        commandList.Add(SierraB.LP1_ATRH_EN)
                        Dim f As Int32 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_EN_ADD_FAST_ATRH)
                        Dim fb As String = Int2Bin(f, 2)
                        Select Case cboLoopBAtrh2Control.SelectedIndex
                            Case 0
                                gb = "0" & gb.Substring(1, 1)
                                g = Bin2Int(gb, False)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ATRH_EN, g)
                                Exit Sub
                            Case 1
                                gb = "1" & gb.Substring(1, 1)
                                g = Bin2Int(gb, False)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ATRH_EN, g)
                                fb = "1" & fb.Substring(1, 1)
                                f = Bin2Int(fb, False)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_EN_ADD_FAST_ATRH, f)
                                commandList.Add(SierraB.LP1_PD_EN_ADD_FAST_ATRH)
                                Exit Sub
                        End Select
                    ' Same mapping as the Loop A control method: current based 1/1, voltage based
                    ' ATRL_EN 0 only, both based 1/0, with both LP1 registers queued in each case.
                    Case (cboLoopBAtrlControlMethod.Name)
                        Select Case cboLoopBAtrlControlMethod.SelectedIndex
                            Case 0 'current based
                                commandList.Add(SierraB.LP1_ATRL_EN)
                                commandList.Add(SierraB.LP1_ATRLZ_EN)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ATRL_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ATRLZ_EN, 1)
                                Exit Sub
                            Case 1 'voltage based
                                commandList.Add(SierraB.LP1_ATRL_EN)
                                commandList.Add(SierraB.LP1_ATRLZ_EN)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ATRL_EN, 0)
                                Exit Sub
                            Case 2 'both based
                                commandList.Add(SierraB.LP1_ATRL_EN)
                                commandList.Add(SierraB.LP1_ATRLZ_EN)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ATRL_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ATRLZ_EN, 0)
                                Exit Sub
                        End Select
                    Case (cboLoopBFatrPhaseCount.Name)
                    Case (cboLoopBLoadline.Name)
                        ' Same complementary KLOW/KMID pair as Loop A, written to the LP1
                        ' registers.
                        If cboLoopBLoadline.SelectedIndex = 0 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_KLOW_AVP, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_KMID_AVP, 16)
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_KLOW_AVP, 16)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_KMID_AVP, 0)
                        End If
                        commandList.Add(SierraB.LP1_KLOW_AVP)
                        commandList.Add(SierraB.LP1_KMID_AVP)
                        Exit Sub
                    Case Else
                        ' Any other combo box needs a ControlDictionary entry and writes its
                        ' SelectedIndex directly as the register value. Its item order must
                        ' therefore match the register encoding, and a box with no selection
                        ' writes -1.
                        regName = ControlDictionary(controlItem.Name)  'retrieve RegisterClass from ControlDictionary based on GUI
                        commandList.Add(regName)                    'add the register to the list of registers to be updated
                        Dim cb As ComboBox = DirectCast(controlItem, ComboBox)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regName, cb.SelectedIndex)
                End Select
            ' Text boxes and any other unlisted control type write nothing, and their children are
            ' not visited.
            Case GetType(System.Windows.Forms.TextBox)
            Case Else
        End Select

    End Sub

#End Region


End Class
