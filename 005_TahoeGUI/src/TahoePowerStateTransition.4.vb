' Refreshes the form from the device. RefreshForm walks the control tree, descending into tab
' pages and group boxes, and for each leaf control reads registers through
' UsbCommandModule.GetRegisterValue for the current SelectedGroupIndex and SelectedDeviceIndex.
' Most controls find their RegisterClass by their own Name in ControlDictionary and show the raw
' value scaled by Delta and Offset. Some named controls instead combine registers, decode bit
' positions or encoded times. The phase-drop and phase-add controls are shown or hidden by their
' loop's LP0_NPH_MAX or LP1_NPH_MAX, and each call ends by resetting the write button's caption.
Partial Public Class TahoePowerStateTransition
    Inherits Form

    ''' <summary>
    ''' Dispatches on the exact runtime type of controlItem with =, so a control whose type merely
    ''' derives from a tested type matches no branch and is left untouched, as is any type not
    ''' tested below. Only TabControl and GroupBox are descended into, so controls placed in any
    ''' other container are not refreshed by this routine.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        ' Current routine is time-consuming, because it just clears up all the control items 
        ' and write appropriate value read from the device
        ' but anyway, it works now

        Dim controlType As Type = controlItem.GetType
        ' Assigned anew inside each branch, from ControlDictionary or inside a loop. Each
        ' recursive call has its own copy, so no register carries over from a parent or sibling
        ' control.
        Dim theRegister As RegisterClass   ' holds all the register information 
        ' Every page is refreshed, including pages not currently shown, by calling this routine on
        ' each child control in page order.
        If controlType = GetType(TabControl) Then

            Dim tempTabControl As TabControl = CType(controlItem, TabControl)
            Dim tempTabPage As TabPage

            For Each tempTabPage In tempTabControl.TabPages
                Dim tempControl As Control

                For Each tempControl In tempTabPage.Controls
                    ' Recursion depth follows the nesting of tab controls and group boxes, one
                    ' level per container.
                    RefreshForm(tempControl)
                Next
            Next

        ElseIf controlType = GetType(GroupBox) Then
            Dim tempGroupBox As GroupBox = CType(controlItem, GroupBox)
            ' Group box children are handled exactly like tab page children, so group boxes nested
            ' in group boxes, or tab controls inside group boxes, are reached too.
            For Each tempControl As Control In tempGroupBox.Controls
                RefreshForm(tempControl)
            Next
        ElseIf controlType = GetType(CheckBox) Then
            Dim tempName As String = controlItem.Name
            ' The register is found by the check box's Name, so every check box in the walked tree
            ' needs that name as a key of ControlDictionary.
            theRegister = ControlDictionary.Item(controlItem.Name)
            Dim cbk As CheckBox = CType(controlItem, CheckBox)

            ' The raw register value goes to Int2Bln unscaled; Delta and Offset play no part for
            ' check boxes.
            cbk.Checked = Int2Bln(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, theRegister))

        ElseIf controlType = GetType(NumericUpDown) Then
            Dim tempName As String = controlItem.Name
            ' The named NumericUpDown controls below are matched by Name before the generic
            ' branch, so each gets its own scaling or decoding instead of the plain Min, Max,
            ' Delta and Offset mapping at the end.
            If tempName = Me.nudLoopAVdropThresholdExitPFM.Name Then
                Dim nud As NumericUpDown = Me.nudLoopAVdropThresholdExitPFM
                theRegister = ControlDictionary.Item(controlItem.Name)
                Dim tempValue As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, theRegister)
                ' Range, step and value are all expressed in thousandths of the register's units,
                ' and Offset is not added. Example: Min 0, Max 0.05, Delta 0.005 and a raw value
                ' of 4 give a range of 0 to 50 in steps of 5 showing 20.
                nud.Maximum = theRegister.Max * 1000
                nud.Minimum = theRegister.Min * 1000
                nud.Increment = theRegister.Delta * 1000

                ' Maximum, Minimum and Increment are assigned before SetValue, so the value is
                ' placed against this register's range rather than whatever range the control held
                ' before.
                SetValue(nud, tempValue * theRegister.Delta * 1000)

            ElseIf tempName = Me.nudLoopAPhaseAddVerrorThreshold.Name Then
                ' The loop A phase-add error threshold uses the same thousandths scaling as the
                ' exit-PFM threshold, with its own register from ControlDictionary.
                Dim nud As NumericUpDown = Me.nudLoopAPhaseAddVerrorThreshold
                theRegister = ControlDictionary.Item(controlItem.Name)
                Dim tempValue As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, theRegister)
                nud.Maximum = theRegister.Max * 1000
                nud.Minimum = theRegister.Min * 1000
                nud.Increment = theRegister.Delta * 1000

                SetValue(nud, tempValue * theRegister.Delta * 1000)

            ElseIf tempName = Me.nudLoopARebalancingTime.Name Then
                Dim nud As NumericUpDown = Me.nudLoopARebalancingTime
                theRegister = ControlDictionary.Item(controlItem.Name)

                ' Here the NumericUpDown holds the raw register code, and the coupled text box
                ' shows the time decoded from it below.
                Dim tempValue As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, theRegister)

                ' The code is passed to SetValue unscaled; Minimum, Maximum and Increment are not
                ' set in this routine for this control.
                SetValue(nud, tempValue)

                ' Codes below 16 are shown as they are. From 16 up the code splits into eee = code
                ' \ 16 and mmm = code Mod 16, and the text is (16 + mmm) * 2 ^ (eee - 1). Example:
                ' code 37 gives eee 2, mmm 5 and (16 + 5) * 2 = 42, while codes 16, 31 and 32 give
                ' 16, 31 and 32, so the decoded values continue without a gap past the boundary.
                If tempValue < 16 Then
                    Me.txtLoopARebalancingTime.Text = tempValue.ToString
                Else
                    Dim eee As Integer = tempValue \ 16
                    Dim mmm As Integer = tempValue Mod 16
                    ' The ^ operator yields a Double, so the text comes from Double.ToString; with
                    ' eee at least 1 the power is a whole number and the result has no fraction.
                    Me.txtLoopARebalancingTime.Text = ((16 + mmm) * 2 ^ (eee - 1)).ToString
                End If

            ElseIf tempName = Me.nudLoopADropDelay.Name Then
                Dim nud As NumericUpDown = Me.nudLoopADropDelay
                theRegister = ControlDictionary.Item(controlItem.Name)

                Dim tempValue As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, theRegister)

                SetValue(nud, tempValue)

                ' Same code-to-time decoding as the rebalancing time, written into
                ' txtLoopADropDelay instead.
                If tempValue < 16 Then
                    Me.txtLoopADropDelay.Text = tempValue.ToString
                Else
                    Dim eee As Integer = tempValue \ 16
                    Dim mmm As Integer = tempValue Mod 16
                    Me.txtLoopADropDelay.Text = ((16 + mmm) * 2 ^ (eee - 1)).ToString
                End If

            ElseIf tempName = Me.nudLoopALoadlineInPFM.Name Then
                ' It is special case, is subsection of other registers
                Dim nud As NumericUpDown = Me.nudLoopALoadlineInPFM

                ' This control is not looked up in ControlDictionary; its value is derived from
                ' LP0_KAVP and LP0_DKAVP_PFM, each read separately here.
                Dim register1 As RegisterClass = Tahoe.LP0_KAVP
                Dim tempValue1 As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register1)
                Dim register2 As RegisterClass = Tahoe.LP0_DKAVP_PFM
                Dim tempValue2 As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register2)

                ' tempMinimum is one eighth of the scaled LP0_KAVP value, and the LP0_DKAVP_PFM
                ' code selects a multiple of it: the shown value is tempMinimum * (code + 1).
                ' Example: a scaled KAVP of 2.0 gives tempMinimum 0.25, so code 3 shows 1.0 and
                ' codes 0 to 7 cover 0.25 to 2.0.
                Dim tempMinimum As Single = (tempValue1 * register1.Delta + register1.Offset) / 8
                Dim tempValue As Single = tempMinimum * (tempValue2 + 1)

                nud = CType(controlItem, NumericUpDown)
                ' The range runs from one eighth to the whole scaled KAVP value in steps of one
                ' eighth, so the limits reflect LP0_KAVP as read in this refresh. The Single
                ' values are converted to Decimal on assignment to the NumericUpDown properties.
                nud.Minimum = tempMinimum
                nud.Maximum = 8 * tempMinimum
                nud.Increment = tempMinimum

                SetValue(nud, tempValue)

            ElseIf tempName = Me.nudLoopBVdropThresholdExitPFM.Name Then
                ' From here the loop B blocks repeat the loop A scaling and decoding, using loop B
                ' controls and their own ControlDictionary entries.
                Dim nud As NumericUpDown = Me.nudLoopBVdropThresholdExitPFM
                theRegister = ControlDictionary.Item(controlItem.Name)
                Dim tempValue As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, theRegister)
                nud.Maximum = theRegister.Max * 1000
                nud.Minimum = theRegister.Min * 1000
                nud.Increment = theRegister.Delta * 1000

                SetValue(nud, tempValue * theRegister.Delta * 1000)

            ElseIf tempName = Me.nudLoopBPhaseAddVerrorThreshold.Name Then
                Dim nud As NumericUpDown = Me.nudLoopBPhaseAddVerrorThreshold
                theRegister = ControlDictionary.Item(controlItem.Name)
                Dim tempValue As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, theRegister)
                nud.Maximum = theRegister.Max * 1000
                nud.Minimum = theRegister.Min * 1000
                nud.Increment = theRegister.Delta * 1000

                SetValue(nud, tempValue * theRegister.Delta * 1000)

            ElseIf tempName = Me.nudLoopBRebalancingTime.Name Then
                Dim nud As NumericUpDown = Me.nudLoopBRebalancingTime
                theRegister = ControlDictionary.Item(controlItem.Name)

                Dim tempValue As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, theRegister)

                SetValue(nud, tempValue)

                If tempValue < 16 Then
                    Me.txtLoopBRebalancingTime.Text = tempValue.ToString
                Else
                    Dim eee As Integer = tempValue \ 16
                    Dim mmm As Integer = tempValue Mod 16
                    ' Same decoding as loop A. Example: code 50 gives eee 3, mmm 2 and (16 + 2) *
                    ' 4 = 72.
                    Me.txtLoopBRebalancingTime.Text = ((16 + mmm) * 2 ^ (eee - 1)).ToString
                End If

            ElseIf tempName = Me.nudLoopBDropDelay.Name Then
                Dim nud As NumericUpDown = Me.nudLoopBDropDelay
                theRegister = ControlDictionary.Item(controlItem.Name)

                Dim tempValue As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, theRegister)

                SetValue(nud, tempValue)

                If tempValue < 16 Then
                    Me.txtLoopBDropDelay.Text = tempValue.ToString
                Else
                    Dim eee As Integer = tempValue \ 16
                    Dim mmm As Integer = tempValue Mod 16
                    Me.txtLoopBDropDelay.Text = ((16 + mmm) * 2 ^ (eee - 1)).ToString
                End If

            ElseIf tempName = Me.nudLoopBLoadlineInPFM.Name Then
                ' It is special case, is subsection of other registers
                Dim nud As NumericUpDown = Me.nudLoopBLoadlineInPFM

                ' The loop B PFM loadline reads LP1_KAVP and LP1_DKAVP_PFM and applies the same
                ' one-eighth steps as loop A.
                Dim register1 As RegisterClass = Tahoe.LP1_KAVP
                Dim tempValue1 As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register1)
                Dim register2 As RegisterClass = Tahoe.LP1_DKAVP_PFM
                Dim tempValue2 As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register2)

                Dim tempMinimum As Single = (tempValue1 * register1.Delta + register1.Offset) / 8
                Dim tempValue As Single = tempMinimum * (tempValue2 + 1)

                nud = CType(controlItem, NumericUpDown)
                nud.Minimum = tempMinimum
                nud.Maximum = 8 * tempMinimum
                nud.Increment = tempMinimum

                SetValue(nud, tempValue)

            ElseIf tempName = Me.nudLoopAPhaseDropTo1Phase.Name OrElse _
                tempName = Me.nudLoopAPhaseDropTo2Phase.Name OrElse _
                tempName = Me.nudLoopAPhaseDropTo3Phase.Name OrElse _
                tempName = Me.nudLoopAPhaseDropTo4Phase.Name OrElse _
                tempName = Me.nudLoopAPhaseDropTo5Phase.Name OrElse _
                tempName = Me.nudLoopAPhaseDropTo6Phase.Name OrElse _
                tempName = Me.nudLoopAPhaseDropTo7Phase.Name Then

                Dim nud As NumericUpDown = CType(controlItem, NumericUpDown)
                ' List order fixes each control's position: the drop-to-N-phase control sits at
                ' index N - 1, and its value depends on every control before it in this list.
                Dim theRegisters As New List(Of NumericUpDown) From {nudLoopAPhaseDropTo1Phase, _
                                                              nudLoopAPhaseDropTo2Phase, _
                                                              nudLoopAPhaseDropTo3Phase, _
                                                              nudLoopAPhaseDropTo4Phase, _
                                                              nudLoopAPhaseDropTo5Phase, _
                                                              nudLoopAPhaseDropTo6Phase, _
                                                              nudLoopAPhaseDropTo7Phase}

                ' controlItem matched one of these names above, and its position in the list sets
                ' how many registers are summed below.
                Dim currentIndex As Integer = theRegisters.IndexOf(CType(controlItem, NumericUpDown))

                Dim upperLimit As Integer = 0
                Dim lowerLimit As Integer = 0

                ' Walks from the first drop control up to this one, scaling each register by its
                ' Delta and Offset and adding it to a running total. lowerLimit ends as the total
                ' before this control and upperLimit as the total including it. Example: scaled
                ' values 10, 5 and 7 for the 1-, 2- and 3-phase controls give the 3-phase control
                ' lowerLimit 15 and upperLimit 22.
                For index As Integer = 0 To currentIndex
                    Dim item As NumericUpDown = theRegisters(index)
                    theRegister = ControlDictionary.Item(item.Name)
                    ' The scaled result is assigned to an Integer, so a fractional value is
                    ' rounded to a whole number before it joins the total.
                    Dim tempValue As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, theRegister) * theRegister.Delta + theRegister.Offset

                    lowerLimit = upperLimit
                    upperLimit += tempValue
                Next

                ' The control shows the cumulative total, not its own register: its minimum is the
                ' total of the controls before it and its maximum lies 62 above that. In the
                ' example above the 3-phase control ranges 15 to 77 and shows 22, so its own
                ' register's part is the shown value minus the minimum.
                nud.Minimum = lowerLimit
                nud.Maximum = lowerLimit + 62

                SetValue(nud, upperLimit)

                ' AdjustLoopAPhaseAdd is called once for each loop A drop control refreshed, each
                ' time after that control's value has been set.
                AdjustLoopAPhaseAdd()

            ElseIf tempName = Me.nudLoopBPhaseDropTo1Phase.Name OrElse _
                    tempName = Me.nudLoopBPhaseDropTo2Phase.Name OrElse _
                    tempName = Me.nudLoopBPhaseDropTo3Phase.Name Then

                Dim nud As NumericUpDown = CType(controlItem, NumericUpDown)
                ' Loop B has three drop controls and uses the same cumulative scheme, reading each
                ' register through its ControlDictionary entry.
                Dim theRegisters As New List(Of NumericUpDown) From {nudLoopBPhaseDropTo1Phase, _
                                                              nudLoopBPhaseDropTo2Phase, _
                                                              nudLoopBPhaseDropTo3Phase}

                Dim currentIndex As Integer = theRegisters.IndexOf(CType(controlItem, NumericUpDown))

                Dim upperLimit As Integer = 0
                Dim lowerLimit As Integer = 0

                ' Same running total as loop A, over at most three loop B controls.
                For index As Integer = 0 To currentIndex
                    Dim item As NumericUpDown = theRegisters(index)
                    theRegister = ControlDictionary.Item(item.Name)
                    Dim tempValue As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, theRegister) * theRegister.Delta + theRegister.Offset

                    lowerLimit = upperLimit
                    upperLimit += tempValue
                Next

                nud.Minimum = lowerLimit
                nud.Maximum = lowerLimit + 62

                SetValue(nud, upperLimit)

                ' AdjustLoopBPhaseAdd follows the same per-control call pattern as the loop A
                ' call.
                AdjustLoopBPhaseAdd()

            Else

                ' Generic NumericUpDown: range and step come straight from the register's Min, Max
                ' and Delta, and the shown value is the raw code scaled by Delta and Offset.
                theRegister = ControlDictionary.Item(controlItem.Name)

                Dim nud As NumericUpDown = CType(controlItem, NumericUpDown)
                nud.Minimum = theRegister.Min
                nud.Maximum = theRegister.Max
                nud.Increment = theRegister.Delta
                ' Signed registers first pass through UInt2Int with the register's Length before
                ' scaling. Example for an unsigned register: raw 10 with Delta 0.5 and Offset 1
                ' shows 6.
                If theRegister.Signed Then
                    SetValue(nud, UInt2Int(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, theRegister), theRegister.Length) * theRegister.Delta + theRegister.Offset)
                Else
                    SetValue(nud, UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, theRegister) * theRegister.Delta + theRegister.Offset)
                End If

            End If

            ' Runs for every NumericUpDown after its value has been set, including the special
            ' ones above; only the drop controls have cases, so values are written even for
            ' controls this block then hides.
            Select Case controlItem.Name

                Case nudLoopAPhaseDropTo1Phase.Name
                    ' The drop-to-N-phase control and its labels are shown and enabled only when
                    ' LP0_NPH_MAX is greater than N; at N or below they are hidden, disabled and
                    ' passed to SetError. LP0_NPH_MAX is read again for each matching case.
                    ' Example: LP0_NPH_MAX 4 shows the 1- to 3-phase controls and hides 4 to 7.
                    If (UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_NPH_MAX)) <= 1 Then
                        Me.lblLoopAPhaseDropTo1Phase.Visible = False
                        Me.nudLoopAPhaseDropTo1Phase.Visible = False
                        Me.lblLoopAPhaseDropTo1PhaseUnit.Visible = False
                        Me.nudLoopAPhaseDropTo1Phase.Enabled = False
                        Me.SetError(nudLoopAPhaseDropTo1Phase, "")
                    Else
                        Me.lblLoopAPhaseDropTo1Phase.Visible = True
                        Me.nudLoopAPhaseDropTo1Phase.Visible = True
                        Me.lblLoopAPhaseDropTo1PhaseUnit.Visible = True
                        Me.nudLoopAPhaseDropTo1Phase.Enabled = True

                    End If

                Case nudLoopAPhaseDropTo2Phase.Name
                    If (UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_NPH_MAX)) <= 2 Then
                        Me.lblLoopAPhaseDropTo2Phase.Visible = False
                        Me.nudLoopAPhaseDropTo2Phase.Visible = False
                        Me.lblLoopAPhaseDropTo2PhaseUnit.Visible = False
                        Me.nudLoopAPhaseDropTo2Phase.Enabled = False
                        Me.SetError(nudLoopAPhaseDropTo2Phase, "")
                    Else
                        Me.lblLoopAPhaseDropTo2Phase.Visible = True
                        Me.nudLoopAPhaseDropTo2Phase.Visible = True
                        Me.lblLoopAPhaseDropTo2PhaseUnit.Visible = True
                        Me.nudLoopAPhaseDropTo2Phase.Enabled = True

                    End If

                Case nudLoopAPhaseDropTo3Phase.Name
                    If (UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_NPH_MAX)) <= 3 Then
                        Me.lblLoopAPhaseDropTo3Phase.Visible = False
                        Me.nudLoopAPhaseDropTo3Phase.Visible = False
                        Me.lblLoopAPhaseDropTo3PhaseUnit.Visible = False
                        Me.nudLoopAPhaseDropTo3Phase.Enabled = False
                        Me.SetError(nudLoopAPhaseDropTo3Phase, "")
                    Else
                        Me.lblLoopAPhaseDropTo3Phase.Visible = True
                        Me.nudLoopAPhaseDropTo3Phase.Visible = True
                        Me.lblLoopAPhaseDropTo3PhaseUnit.Visible = True
                        Me.nudLoopAPhaseDropTo3Phase.Enabled = True

                    End If

                Case nudLoopAPhaseDropTo4Phase.Name
                    If (UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_NPH_MAX)) <= 4 Then
                        Me.lblLoopAPhaseDropTo4Phase.Visible = False
                        Me.nudLoopAPhaseDropTo4Phase.Visible = False
                        Me.lblLoopAPhaseDropTo4PhaseUnit.Visible = False
                        Me.nudLoopAPhaseDropTo4Phase.Enabled = False
                        Me.SetError(nudLoopAPhaseDropTo4Phase, "")
                    Else
                        Me.lblLoopAPhaseDropTo4Phase.Visible = True
                        Me.nudLoopAPhaseDropTo4Phase.Visible = True
                        Me.lblLoopAPhaseDropTo4PhaseUnit.Visible = True
                        Me.nudLoopAPhaseDropTo4Phase.Enabled = True

                    End If

                Case nudLoopAPhaseDropTo5Phase.Name
                    If (UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_NPH_MAX)) <= 5 Then
                        Me.lblLoopAPhaseDropTo5Phase.Visible = False
                        Me.nudLoopAPhaseDropTo5Phase.Visible = False
                        Me.lblLoopAPhaseDropTo5PhaseUnit.Visible = False
                        Me.nudLoopAPhaseDropTo5Phase.Enabled = False
                        Me.SetError(nudLoopAPhaseDropTo5Phase, "")
                    Else
                        Me.lblLoopAPhaseDropTo5Phase.Visible = True
                        Me.nudLoopAPhaseDropTo5Phase.Visible = True
                        Me.lblLoopAPhaseDropTo5PhaseUnit.Visible = True
                        Me.nudLoopAPhaseDropTo5Phase.Enabled = True

                    End If

                Case nudLoopAPhaseDropTo6Phase.Name
                    If (UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_NPH_MAX)) <= 6 Then
                        Me.lblLoopAPhaseDropTo6Phase.Visible = False
                        Me.nudLoopAPhaseDropTo6Phase.Visible = False
                        Me.lblLoopAPhaseDropTo6PhaseUnit.Visible = False
                        Me.nudLoopAPhaseDropTo6Phase.Enabled = False
                        Me.SetError(nudLoopAPhaseDropTo6Phase, "")
                    Else
                        Me.lblLoopAPhaseDropTo6Phase.Visible = True
                        Me.nudLoopAPhaseDropTo6Phase.Visible = True
                        Me.lblLoopAPhaseDropTo6PhaseUnit.Visible = True
                        Me.nudLoopAPhaseDropTo6Phase.Enabled = True

                    End If

                Case nudLoopAPhaseDropTo7Phase.Name
                    If (UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_NPH_MAX)) <= 7 Then
                        Me.lblLoopAPhaseDropTo7Phase.Visible = False
                        Me.nudLoopAPhaseDropTo7Phase.Visible = False
                        Me.lblLoopAPhaseDropTo7PhaseUnit.Visible = False
                        Me.nudLoopAPhaseDropTo7Phase.Enabled = False
                        Me.SetError(nudLoopAPhaseDropTo7Phase, "")
                    Else
                        Me.lblLoopAPhaseDropTo7Phase.Visible = True
                        Me.nudLoopAPhaseDropTo7Phase.Visible = True
                        Me.lblLoopAPhaseDropTo7PhaseUnit.Visible = True
                        Me.nudLoopAPhaseDropTo7Phase.Enabled = True

                    End If

                ' Loop B applies the same visibility rule to its three drop controls, using
                ' LP1_NPH_MAX.
                Case nudLoopBPhaseDropTo1Phase.Name
                    If (UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX)) <= 1 Then
                        Me.lblLoopBPhaseDropTo1Phase.Visible = False
                        Me.nudLoopBPhaseDropTo1Phase.Visible = False
                        Me.lblLoopBPhaseDropTo1PhaseUnit.Visible = False
                        Me.nudLoopBPhaseDropTo1Phase.Enabled = False
                        Me.SetError(nudLoopBPhaseDropTo1Phase, "")
                    Else
                        Me.lblLoopBPhaseDropTo1Phase.Visible = True
                        Me.nudLoopBPhaseDropTo1Phase.Visible = True
                        Me.lblLoopBPhaseDropTo1PhaseUnit.Visible = True
                        Me.nudLoopBPhaseDropTo1Phase.Enabled = True

                    End If

                Case nudLoopBPhaseDropTo2Phase.Name
                    If (UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX)) <= 2 Then
                        Me.lblLoopBPhaseDropTo2Phase.Visible = False
                        Me.nudLoopBPhaseDropTo2Phase.Visible = False
                        Me.lblLoopBPhaseDropTo2PhaseUnit.Visible = False
                        Me.nudLoopBPhaseDropTo2Phase.Enabled = False
                        Me.SetError(nudLoopBPhaseDropTo2Phase, "")
                    Else
                        Me.lblLoopBPhaseDropTo2Phase.Visible = True
                        Me.nudLoopBPhaseDropTo2Phase.Visible = True
                        Me.lblLoopBPhaseDropTo2PhaseUnit.Visible = True
                        Me.nudLoopBPhaseDropTo2Phase.Enabled = True

                    End If

                Case nudLoopBPhaseDropTo3Phase.Name
                    If (UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX)) <= 3 Then
                        Me.lblLoopBPhaseDropTo3Phase.Visible = False
                        Me.nudLoopBPhaseDropTo3Phase.Visible = False
                        Me.lblLoopBPhaseDropTo3PhaseUnit.Visible = False
                        Me.nudLoopBPhaseDropTo3Phase.Enabled = False
                        Me.SetError(nudLoopBPhaseDropTo3Phase, "")
                    Else
                        Me.lblLoopBPhaseDropTo3Phase.Visible = True
                        Me.nudLoopBPhaseDropTo3Phase.Visible = True
                        Me.lblLoopBPhaseDropTo3PhaseUnit.Visible = True
                        Me.nudLoopBPhaseDropTo3Phase.Enabled = True

                    End If
            End Select

        ElseIf controlType = GetType(ComboBox) Then
            ' The eight auto-phasing and PFM boxes decode one bit position shared by two
            ' registers, the four ATR boxes map sparse codes, and every other box uses the raw
            ' code as its selected index.
            Select Case controlItem.Name

                Case cboLoopAPS0AutoPhasing.Name
                    ' PS0 takes the character at position 3 of each four-wide Int2Bin string, PS1
                    ' position 2, PS2 position 1 and PS3 position 0; the same position is taken
                    ' from LP0_PD_EN_AUTOPHASE and from LP0_PD_EN_PFM.
                    Dim bin1 As String = Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_PD_EN_AUTOPHASE), 4).Substring(3, 1)
                    Dim bin2 As String = Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_PD_EN_PFM), 4).Substring(3, 1)
                    ' The two characters choose the item: AUTOPHASE 0 with PFM 0 selects item 0, 1
                    ' with 0 selects item 1, and 1 with 1 selects item 2. AUTOPHASE 0 with PFM 1
                    ' has no item, so the selection is cleared and the box flagged. The String
                    ' characters are compared with numbers through Visual Basic's implicit
                    ' conversion.
                    If bin1 = 0 And bin2 = 0 Then
                        Me.cboLoopAPS0AutoPhasing.SelectedIndex = 0
                    ElseIf bin1 = 1 And bin2 = 0 Then
                        Me.cboLoopAPS0AutoPhasing.SelectedIndex = 1
                    ElseIf bin1 = 1 And bin2 = 1 Then
                        Me.cboLoopAPS0AutoPhasing.SelectedIndex = 2
                    Else
                        Me.cboLoopAPS0AutoPhasing.SelectedIndex = -1
                        Me.SetError(cboLoopAPS0AutoPhasing, "Select a valid item")

                    End If

                Case cboLoopAPS1AutoPhasing.Name
                    ' Same three-item mapping as PS0, reading position 2 of both strings.
                    Dim bin1 As String = Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_PD_EN_AUTOPHASE), 4).Substring(2, 1)
                    Dim bin2 As String = Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_PD_EN_PFM), 4).Substring(2, 1)
                    If bin1 = 0 And bin2 = 0 Then
                        Me.cboLoopAPS1AutoPhasing.SelectedIndex = 0
                    ElseIf bin1 = 1 And bin2 = 0 Then
                        Me.cboLoopAPS1AutoPhasing.SelectedIndex = 1
                    ElseIf bin1 = 1 And bin2 = 1 Then
                        Me.cboLoopAPS1AutoPhasing.SelectedIndex = 2
                    Else
                        Me.cboLoopAPS1AutoPhasing.SelectedIndex = -1
                        Me.SetError(cboLoopAPS1AutoPhasing, "Select a valid item")

                    End If

                Case cboLoopAPS2AutoPhasing.Name
                    Dim bin1 As String = Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_PD_EN_AUTOPHASE), 4).Substring(1, 1)
                    Dim bin2 As String = Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_PD_EN_PFM), 4).Substring(1, 1)
                    If bin1 = 0 And bin2 = 0 Then
                        Me.cboLoopAPS2AutoPhasing.SelectedIndex = 0
                    ElseIf bin1 = 1 And bin2 = 0 Then
                        Me.cboLoopAPS2AutoPhasing.SelectedIndex = 1
                    ElseIf bin1 = 1 And bin2 = 1 Then
                        Me.cboLoopAPS2AutoPhasing.SelectedIndex = 2
                    Else
                        Me.cboLoopAPS2AutoPhasing.SelectedIndex = -1
                        Me.SetError(cboLoopAPS2AutoPhasing, "Select a valid item")

                    End If

                Case cboLoopAPS3PFM.Name
                    ' PS3 reads position 0, the leftmost character, with the same three-item
                    ' mapping.
                    Dim bin1 As String = Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_PD_EN_AUTOPHASE), 4).Substring(0, 1)
                    Dim bin2 As String = Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_PD_EN_PFM), 4).Substring(0, 1)
                    If bin1 = 0 And bin2 = 0 Then
                        Me.cboLoopAPS3PFM.SelectedIndex = 0
                    ElseIf bin1 = 1 And bin2 = 0 Then
                        Me.cboLoopAPS3PFM.SelectedIndex = 1
                    ElseIf bin1 = 1 And bin2 = 1 Then
                        Me.cboLoopAPS3PFM.SelectedIndex = 2
                    Else
                        Me.cboLoopAPS3PFM.SelectedIndex = -1
                        Me.SetError(cboLoopAPS3PFM, "Select a valid item")

                    End If

                Case cboLoopBPS0AutoPhasing.Name
                    ' The loop B boxes repeat the loop A decoding with LP1_PD_EN_AUTOPHASE and
                    ' LP1_PD_EN_PFM at the same positions.
                    Dim bin1 As String = Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_PD_EN_AUTOPHASE), 4).Substring(3, 1)
                    Dim bin2 As String = Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_PD_EN_PFM), 4).Substring(3, 1)
                    If bin1 = 0 And bin2 = 0 Then
                        Me.cboLoopBPS0AutoPhasing.SelectedIndex = 0
                    ElseIf bin1 = 1 And bin2 = 0 Then
                        Me.cboLoopBPS0AutoPhasing.SelectedIndex = 1
                    ElseIf bin1 = 1 And bin2 = 1 Then
                        Me.cboLoopBPS0AutoPhasing.SelectedIndex = 2
                    Else
                        Me.cboLoopBPS0AutoPhasing.SelectedIndex = -1
                        Me.SetError(cboLoopBPS0AutoPhasing, "Select a valid item")

                    End If

                Case cboLoopBPS1AutoPhasing.Name
                    Dim bin1 As String = Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_PD_EN_AUTOPHASE), 4).Substring(2, 1)
                    Dim bin2 As String = Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_PD_EN_PFM), 4).Substring(2, 1)
                    If bin1 = 0 And bin2 = 0 Then
                        Me.cboLoopBPS1AutoPhasing.SelectedIndex = 0
                    ElseIf bin1 = 1 And bin2 = 0 Then
                        Me.cboLoopBPS1AutoPhasing.SelectedIndex = 1
                    ElseIf bin1 = 1 And bin2 = 1 Then
                        Me.cboLoopBPS1AutoPhasing.SelectedIndex = 2
                    Else
                        Me.cboLoopBPS1AutoPhasing.SelectedIndex = -1
                        Me.SetError(cboLoopBPS1AutoPhasing, "Select a valid item")

                    End If

                Case cboLoopBPS2AutoPhasing.Name
                    Dim bin1 As String = Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_PD_EN_AUTOPHASE), 4).Substring(1, 1)
                    Dim bin2 As String = Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_PD_EN_PFM), 4).Substring(1, 1)
                    If bin1 = 0 And bin2 = 0 Then
                        Me.cboLoopBPS2AutoPhasing.SelectedIndex = 0
                    ElseIf bin1 = 1 And bin2 = 0 Then
                        Me.cboLoopBPS2AutoPhasing.SelectedIndex = 1
                    ElseIf bin1 = 1 And bin2 = 1 Then
                        Me.cboLoopBPS2AutoPhasing.SelectedIndex = 2
                    Else
                        Me.cboLoopBPS2AutoPhasing.SelectedIndex = -1
                        Me.SetError(cboLoopBPS2AutoPhasing, "Select a valid item")

                    End If

                Case cboLoopBPS3PFM.Name
                    Dim bin1 As String = Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_PD_EN_AUTOPHASE), 4).Substring(0, 1)
                    Dim bin2 As String = Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_PD_EN_PFM), 4).Substring(0, 1)
                    If bin1 = 0 And bin2 = 0 Then
                        Me.cboLoopBPS3PFM.SelectedIndex = 0
                    ElseIf bin1 = 1 And bin2 = 0 Then
                        Me.cboLoopBPS3PFM.SelectedIndex = 1
                    ElseIf bin1 = 1 And bin2 = 1 Then
                        Me.cboLoopBPS3PFM.SelectedIndex = 2
                    Else
                        Me.cboLoopBPS3PFM.SelectedIndex = -1
                        Me.SetError(cboLoopBPS3PFM, "Select a valid item")

                    End If


                ' The four ATR boxes share one mapping: register code 0 selects item 0, code 2
                ' selects item 1 and code 3 selects item 2. Code 1, or any other code, clears the
                ' selection and flags the box.
                Case cboLoopAAtrPs1.Name, cboLoopAAtrPs2.Name, cboLoopBAtrPs1.Name, cboLoopBAtrPs2.Name
                    Dim currentValue As Integer
                    theRegister = ControlDictionary.Item(controlItem.Name)
                    Dim cbo As ComboBox = CType(controlItem, ComboBox)
                    currentValue = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, theRegister)

                    If currentValue = 0 Then

                        cbo.SelectedIndex = 0

                    ElseIf currentValue = 2 Then

                        cbo.SelectedIndex = 1

                    ElseIf currentValue = 3 Then

                        cbo.SelectedIndex = 2
                    Else

                        cbo.SelectedIndex = -1
                        SetError(cbo, "Select a valid item")

                    End If

                Case Else
                    ' The raw code is used directly as SelectedIndex, so the item order in these
                    ' boxes must follow the register codes. A code at or beyond the item count
                    ' makes the assignment throw, and the handler clears the selection and flags
                    ' the box instead of stopping the refresh; an exception from GetRegisterValue
                    ' inside the Try is handled the same way.
                    theRegister = ControlDictionary.Item(controlItem.Name)
                    Dim cbo As ComboBox = CType(controlItem, ComboBox)
                    Try
                        cbo.SelectedIndex = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, theRegister)

                    Catch ex As Exception
                        cbo.SelectedIndex = -1
                        SetError(cbo, "Select a valid item")

                    End Try

            End Select

        ElseIf controlType = GetType(TextBox) Then
            ' The four time boxes are skipped here, the phase-add boxes only have their visibility
            ' set, and every other text box shows its scaled register value.
            Select Case controlItem.Name

                ' Matching these names here keeps them out of Case Else and its ControlDictionary
                ' lookup.
                Case txtLoopARebalancingTime.Name, txtLoopADropDelay.Name, txtLoopBRebalancingTime.Name, txtLoopBDropDelay.Name
                    ' these are handled with their coupled numericupdowns

                Case txtLoopAPhaseAddTo2Phase.Name
                    ' The add-to-N-phase box and its labels are shown only when LP0_NPH_MAX is at
                    ' least N, so add-to-(N + 1) is visible exactly when drop-to-N is. This
                    ' routine sets only their visibility, not their text. Example: LP0_NPH_MAX 4
                    ' shows add-to 2 to 4 and hides 5 to 8.
                    If (UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_NPH_MAX)) <= 1 Then
                        Me.lblLoopAPhaseAddTo2Phase.Visible = False
                        Me.txtLoopAPhaseAddTo2Phase.Visible = False
                        Me.lblLoopAPhaseAddTo2PhaseUnit.Visible = False

                    Else
                        Me.lblLoopAPhaseAddTo2Phase.Visible = True
                        Me.txtLoopAPhaseAddTo2Phase.Visible = True
                        Me.lblLoopAPhaseAddTo2PhaseUnit.Visible = True

                    End If

                Case txtLoopAPhaseAddTo3Phase.Name
                    If (UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_NPH_MAX)) <= 2 Then
                        Me.lblLoopAPhaseAddTo3Phase.Visible = False
                        Me.txtLoopAPhaseAddTo3Phase.Visible = False
                        Me.lblLoopAPhaseAddTo3PhaseUnit.Visible = False

                    Else
                        Me.lblLoopAPhaseAddTo3Phase.Visible = True
                        Me.txtLoopAPhaseAddTo3Phase.Visible = True
                        Me.lblLoopAPhaseAddTo3PhaseUnit.Visible = True

                    End If

                Case txtLoopAPhaseAddTo4Phase.Name
                    If (UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_NPH_MAX)) <= 3 Then
                        Me.lblLoopAPhaseAddTo4Phase.Visible = False
                        Me.txtLoopAPhaseAddTo4Phase.Visible = False
                        Me.lblLoopAPhaseAddTo4PhaseUnit.Visible = False

                    Else
                        Me.lblLoopAPhaseAddTo4Phase.Visible = True
                        Me.txtLoopAPhaseAddTo4Phase.Visible = True
                        Me.lblLoopAPhaseAddTo4PhaseUnit.Visible = True

                    End If

                Case txtLoopAPhaseAddTo5Phase.Name
                    If (UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_NPH_MAX)) <= 4 Then
                        Me.lblLoopAPhaseAddTo5Phase.Visible = False
                        Me.txtLoopAPhaseAddTo5Phase.Visible = False
                        Me.lblLoopAPhaseAddTo5PhaseUnit.Visible = False

                    Else
                        Me.lblLoopAPhaseAddTo5Phase.Visible = True
                        Me.txtLoopAPhaseAddTo5Phase.Visible = True
                        Me.lblLoopAPhaseAddTo5PhaseUnit.Visible = True

                    End If

                Case txtLoopAPhaseAddTo6Phase.Name
                    If (UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_NPH_MAX)) <= 5 Then
                        Me.lblLoopAPhaseAddTo6Phase.Visible = False
                        Me.txtLoopAPhaseAddTo6Phase.Visible = False
                        Me.lblLoopAPhaseAddTo6PhaseUnit.Visible = False

                    Else
                        Me.lblLoopAPhaseAddTo6Phase.Visible = True
                        Me.txtLoopAPhaseAddTo6Phase.Visible = True
                        Me.lblLoopAPhaseAddTo6PhaseUnit.Visible = True

                    End If

                Case txtLoopAPhaseAddTo7Phase.Name
                    If (UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_NPH_MAX)) <= 6 Then
                        Me.lblLoopAPhaseAddTo7Phase.Visible = False
                        Me.txtLoopAPhaseAddTo7Phase.Visible = False
                        Me.lblLoopAPhaseAddTo7PhaseUnit.Visible = False

                    Else
                        Me.lblLoopAPhaseAddTo7Phase.Visible = True
                        Me.txtLoopAPhaseAddTo7Phase.Visible = True
                        Me.lblLoopAPhaseAddTo7PhaseUnit.Visible = True

                    End If

                Case txtLoopAPhaseAddTo8Phase.Name
                    If (UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_NPH_MAX)) <= 7 Then
                        Me.lblLoopAPhaseAddTo8Phase.Visible = False
                        Me.txtLoopAPhaseAddTo8Phase.Visible = False
                        Me.lblLoopAPhaseAddTo8PhaseUnit.Visible = False

                    Else
                        Me.lblLoopAPhaseAddTo8Phase.Visible = True
                        Me.txtLoopAPhaseAddTo8Phase.Visible = True
                        Me.lblLoopAPhaseAddTo8PhaseUnit.Visible = True

                    End If

                ' The loop B phase-add boxes follow the same rule with LP1_NPH_MAX, for 2 to 4
                ' phases.
                Case txtLoopBPhaseAddTo2Phase.Name
                    If (UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX)) <= 1 Then
                        Me.lblLoopBPhaseAddTo2Phase.Visible = False
                        Me.txtLoopBPhaseAddTo2Phase.Visible = False
                        Me.lblLoopBPhaseAddTo2PhaseUnit.Visible = False

                    Else
                        Me.lblLoopBPhaseAddTo2Phase.Visible = True
                        Me.txtLoopBPhaseAddTo2Phase.Visible = True
                        Me.lblLoopBPhaseAddTo2PhaseUnit.Visible = True

                    End If

                Case txtLoopBPhaseAddTo3Phase.Name
                    If (UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX)) <= 2 Then
                        Me.lblLoopBPhaseAddTo3Phase.Visible = False
                        Me.txtLoopBPhaseAddTo3Phase.Visible = False
                        Me.lblLoopBPhaseAddTo3PhaseUnit.Visible = False

                    Else
                        Me.lblLoopBPhaseAddTo3Phase.Visible = True
                        Me.txtLoopBPhaseAddTo3Phase.Visible = True
                        Me.lblLoopBPhaseAddTo3PhaseUnit.Visible = True

                    End If

                Case txtLoopBPhaseAddTo4Phase.Name
                    If (UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX)) <= 3 Then
                        Me.lblLoopBPhaseAddTo4Phase.Visible = False
                        Me.txtLoopBPhaseAddTo4Phase.Visible = False
                        Me.lblLoopBPhaseAddTo4PhaseUnit.Visible = False

                    Else
                        Me.lblLoopBPhaseAddTo4Phase.Visible = True
                        Me.txtLoopBPhaseAddTo4Phase.Visible = True
                        Me.lblLoopBPhaseAddTo4PhaseUnit.Visible = True

                    End If

                Case Else

                    ' Every text box not named in the cases above needs its Name as a key of
                    ' ControlDictionary.
                    theRegister = ControlDictionary.Item(controlItem.Name)
                    Dim txt As TextBox = CType(controlItem, TextBox)
                    ' Signed registers reaching this case go through UInt2Int with their Length,
                    ' and unsigned ones are used as read. The result is scaled by Delta and Offset and shown
                    ' with two decimals. Example: a UInt2Int result of -3 with Delta 0.25 and
                    ' Offset 0 shows -0.75.
                    Dim tempValue As Single
                    If theRegister.Signed Then
                        tempValue = UInt2Int(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, theRegister), theRegister.Length) * theRegister.Delta + theRegister.Offset
                    Else
                        tempValue = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, theRegister) * theRegister.Delta + theRegister.Offset
                    End If
                    ' Formatting with "0.00" rounds to two decimals, so a scaled value of 1.236
                    ' shows 1.24.
                    txt.Text = Format(tempValue, "0.00")


            End Select

        End If

        ' Runs at the end of every call, including each recursive one, so the caption is written
        ' once per control visited, even when no branch above matched that control.
        btnWrite.Text = "Write to device"

    End Sub

End Class
