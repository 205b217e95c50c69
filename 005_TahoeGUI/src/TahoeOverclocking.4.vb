' Keeps the overclocking controls in step with the register values held for the selected device.
' RefreshForm reads registers into the controls: it sets a few special controls first, then hands
' each control on each tab page to its recursive overload. UpdateRegisters goes the other way,
' setting register values from the controls and collecting each touched register in a list that is
' written to the device and then read back. Controls are matched to registers by control name
' through ControlDictionary. The group and device indices copied at the top of RefreshForm are
' used by every later read, write and equation here, so a refresh has to run before the first
' write. The Equation helpers compute spread-spectrum switching-frequency bounds, and the Action
' helpers switch label text and enablement.
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports TahoeGUI.TahoeRegisterModule
Imports TahoeGUI.TahoeRegisterModule.Tahoe
Imports TahoeGUI.UtilityModule
Imports TahoeGUI.UsbCommandModule

Partial Public Class TahoeOverclocking
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The indices copied here are the form fields that every other method in this file uses; with
    ''' no device selected (-1) the form is left untouched.
    ''' </summary>
    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex = -1 Then Exit Sub

        ' With 8-bit addressing the stored 7-bit address is doubled for the caption, so address 5
        ' shows as 0x0A instead of 0x05; PadLeft keeps the hex to at least two digits.
        If Use8BitAddress = True Then
            Text = "Overclocking - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
        Else
            Text = "Overclocking - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
        End If

        ' The Loop B tab is shown only when LP1_NPH_MAX is nonzero. The page-count checks stop the
        ' tab from being removed or inserted twice, and Insert at index 1 puts it back as the
        ' second page.
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX) = 0 Then
            If tbcTopLevel.TabPages.Count = 2 Then tbcTopLevel.TabPages.Remove(tabLoopB)
        Else
            If tbcTopLevel.TabPages.Count = 1 Then tbcTopLevel.TabPages.Insert(1, tabLoopB)
        End If

        ' For these four part numbers the Intel groups are hidden and also disabled. Because
        ' UpdateRegisters skips disabled controls and everything inside them, none of their
        ' registers are written for these parts.
        If (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE10251" Or Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE10281" Or Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE10251B" Or Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE10281B") Then
            grpLoopAIntel.Visible = False
            grpLoopAIntel.Enabled = False
            grpLoopBIntel.Visible = False
            grpLoopBIntel.Enabled = False
        Else
            grpLoopAIntel.Visible = True
            grpLoopAIntel.Enabled = True
            grpLoopBIntel.Visible = True
            grpLoopBIntel.Enabled = True
        End If

        Dim currentRegister As RegisterClass
        Dim mLoopAManVidType As Integer
        Dim mLoopBManVidType As Integer
        ' The label texts chosen here are replaced a few lines later by Action_51_3A and
        ' Action_51_3B. Those use the same split (0 against anything else) and give the same
        ' enablement.
        mLoopAManVidType = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_MANUAL_VID_TYPE)
        mLoopBManVidType = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_MANUAL_VID_TYPE)
        If mLoopAManVidType = 0 Then
            lblLoopAOffset.Enabled = True
            nudLoopAOffset.Enabled = True
            lblLoopAVidCode.Text = "VID Code"
            lblLoopAVout.Text = "Vout"
        Else
            lblLoopAOffset.Enabled = False
            nudLoopAOffset.Enabled = False
            lblLoopAVidCode.Text = "Offset"
            lblLoopAVout.Text = "Vout Offset"
        End If
        If mLoopBManVidType = 0 Then
            lblLoopBOffset.Enabled = True
            nudLoopBOffset.Enabled = True
            lblLoopBVidCode.Text = "VID Code"
            lblLoopBVout.Text = "Vout"
        Else
            lblLoopBOffset.Enabled = False
            nudLoopBOffset.Enabled = False
            lblLoopBVidCode.Text = "Offset"
            lblLoopBVout.Text = "Vout Offset"
        End If

        ' chkEnableOverclocking ends up set by the OVERCLOCK_EN test that follows, which checks
        ' the box only for an exact value of 1.
        currentRegister = ControlDictionary("chkEnableOverclocking")
        chkEnableOverclocking.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister))
        currentRegister = ControlDictionary("chkEnableAutoPhaseDetect")
        chkEnableAutoPhaseDetect.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister))
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.OVERCLOCK_EN) = 1 Then    ' Overclocking enable
            chkEnableOverclocking.Checked = True

        Else
            chkEnableOverclocking.Checked = False

        End If
        ' These four boxes get raw register codes with no Delta or Offset scaling. In the
        ' recursive pass below, these controls go to Action_51_5A and Action_51_5B instead of the
        ' generic scaling branch.
        nudLoopAOffset.Value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_OFFSET_I2C)
        nudLoopAVidCode.Value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_VID_SETTING_I2C)
        nudLoopBOffset.Value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_OFFSET_I2C)
        nudLoopBVidCode.Value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_VID_SETTING_I2C)

        ' The combo index has to be set before Action_51_3A runs, because Action_51_3A decides the
        ' labels from SelectedIndex; the same order holds for Loop B.
        cboLoopAManualVidType.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_MANUAL_VID_TYPE)
        Action_51_3A()
        Action_51_5A()
        cboLoopBManualVidType.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_MANUAL_VID_TYPE)
        Action_51_3B()
        Action_51_5B()

        ' The top-level walk does not filter on Enabled, so every control sitting directly on a
        ' tab page is visited, including ones already set above.
        For Each tabControlItem As TabPage In tbcTopLevel.TabPages
            For Each controlItem As Control In tabControlItem.Controls
                RefreshForm(controlItem)
            Next
        Next

    End Sub

    ''' <summary>
    ''' Dispatch compares the exact runtime type, so a subclass of any listed control type falls
    ''' through untouched, as labels do. Children of a TabControl or Panel are visited only when
    ''' enabled, while every child of a GroupBox is visited.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim currentControlType As Type = controlItem.GetType()
        Dim currentRegister As RegisterClass
        Dim currentCheckBox As CheckBox
        Dim currentComboBox As ComboBox
        Dim currentNumericBox As NumericUpDown

        If currentControlType = GetType(TabControl) Then
            Dim tabControlItem As TabControl = controlItem
            For Each tabPageItem As TabPage In tabControlItem.TabPages
                For Each controlItemInTab As Control In tabPageItem.Controls
                    If controlItemInTab.Enabled Then
                        RefreshForm(controlItemInTab)
                    End If
                Next
            Next
        ElseIf currentControlType = GetType(GroupBox) Then
            Dim groupBoxItem As GroupBox = controlItem
            For Each controlItemInGroup As Control In groupBoxItem.Controls
                RefreshForm(controlItemInGroup)
            Next
        ElseIf currentControlType = GetType(Panel) Then
            Dim panelItem As Panel = controlItem
            For Each controlItemInPanel As Control In panelItem.Controls
                If controlItemInPanel.Enabled Then
                    RefreshForm(controlItemInPanel)
                End If
            Next
        ElseIf currentControlType Is GetType(CheckBox) Then
            ' Each checkbox reached here is looked up by its Name, so every such checkbox needs an
            ' entry in ControlDictionary.
            currentRegister = ControlDictionary(controlItem.Name)
            currentCheckBox = controlItem

            ' The phase-doubler boxes show the register inverted: a stored 1 leaves the box
            ' unchecked and 0 checks it. This matches the inverted write in UpdateRegisters.
            If controlItem.Name = chkLoopAPhaseDoubler.Name Or controlItem.Name = chkLoopBPhaseDoubler.Name Then
                If (Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister)) = True) Then
                    currentCheckBox.Checked = False
                Else
                    currentCheckBox.Checked = True
                End If
            Else
                currentCheckBox.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister))
            End If
        ElseIf currentControlType = GetType(NumericUpDown) Then
            currentRegister = ControlDictionary(controlItem.Name)
            currentNumericBox = controlItem
            ' The Offset and VID-code boxes skip the generic range and scaling setup and are
            ' handled by the loop-specific Action routines.
            Select Case controlItem.Name
                Case nudLoopAOffset.Name, nudLoopAVidCode.Name
                    Action_51_5A()
                Case nudLoopBOffset.Name, nudLoopBVidCode.Name
                    Action_51_5B()
                Case Else
                    ' Minimum and Maximum are set before the value is applied, so the scaled value
                    ' is judged against this register's own limits. The displayed value is code
                    ' times Delta plus Offset: for example, raw 10 with Delta 0.5 and Offset 1
                    ' shows 6.0.
                    currentNumericBox.Minimum = currentRegister.Min
                    currentNumericBox.Maximum = currentRegister.Max
                    currentNumericBox.Increment = currentRegister.Delta
                    Dim currentValue As Single = 0
                    If (currentRegister.Signed = True) Then
                        currentValue = UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister), currentRegister.Length) * currentRegister.Delta + currentRegister.Offset
                    Else
                        currentValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister) * currentRegister.Delta + currentRegister.Offset
                    End If
                    SetValue(currentNumericBox, currentValue)
            End Select

        ElseIf currentControlType Is GetType(ComboBox) Then
            currentRegister = ControlDictionary(controlItem.Name)
            currentComboBox = controlItem
            Select Case controlItem.Name
                ' Refreshing a manual VID type combo also refreshes its dependent labels, in the
                ' same order as in RefreshForm.
                Case cboLoopAManualVidType.Name
                    currentComboBox.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister)
                    Action_51_3A()
                    Action_51_5A()
                Case cboLoopBManualVidType.Name
                    currentComboBox.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister)
                    Action_51_3B()
                    Action_51_5B()
                ' The Vout max combos are rebuilt from the loop's VID table register instead of
                ' taking a stored index.
                Case cboLoopAVoutMax.Name
                    Dim auxmaxVid As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_VID_TABLE)
                    PopulateVoutComboBox(currentComboBox, auxmaxVid)
                Case cboLoopBVoutMax.Name
                    Dim auxmaxVid As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_VID_TABLE)
                    PopulateVoutComboBox(currentComboBox, auxmaxVid)
                Case Else
                    ' If the register value is not a valid index for the list, the SelectedIndex
                    ' setter throws. The box is then cleared and shows an error only while it is
                    ' enabled, so disabled boxes carry no stale error.
                    Try
                        currentComboBox.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister)
                    Catch ex As Exception
                        currentComboBox.SelectedIndex = -1
                        currentComboBox.Text = ""
                        If currentComboBox.Enabled = True Then
                            SetError(currentComboBox, "Select a valid item")
                        Else
                            SetError(currentComboBox, "")
                        End If
                    End Try
            End Select
        ElseIf currentControlType Is GetType(TextBox) Then
            ' Only the four spread-spectrum frequency boxes are recomputed from registers; other
            ' text boxes are left alone.
            Select Case controlItem.Name
                Case txtLoopAFswSSMax.Name
                    Equation_51_1()
                Case txtLoopAFswSSMin.Name
                    Equation_51_2()
                Case txtLoopBFswSSMax.Name
                    Equation_51_1_1()
                Case txtLoopBFswSSMin.Name
                    Equation_51_1_2()
                Case Else

            End Select

        End If

        ' This runs on every visit, containers included, so any refresh resets the button caption.
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' The two global enables are queued first, and then the controls are walked. A read-back
    ''' happens only after a write that returned 0. Status maps to the button error as follows: 0
    ''' clears it, -1 points to the USB cable, and any other value reports an I2C interruption.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim commandList As New List(Of RegisterClass)()
        Dim status As Integer

        ' commandList holds only register references, so each value must be set through
        ' UpdateRegisterValue before the register is queued for WriteRegisterList.
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.OVERCLOCK_EN, Bln2Int(chkEnableOverclocking.Checked))
        commandList.Add(Tahoe.OVERCLOCK_EN)

        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.AUTO_PH_DETECT_EN, Bln2Int(chkEnableAutoPhaseDetect.Checked))
        commandList.Add(Tahoe.AUTO_PH_DETECT_EN)

        For Each tabPageItem As TabPage In tbcTopLevel.TabPages
            For Each controlItem As Control In tabPageItem.Controls
                UpdateRegisters(controlItem, commandList)
            Next
        Next


        ' Reading back the same list after a good write brings the held values in line with what
        ' the device actually accepted.
        status = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)

        If status = 0 Then
            status = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        End If

        If status = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf status = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

    End Sub

    ''' <summary>
    ''' A disabled control returns at once, so a disabled group, panel or tab control stops the
    ''' descent, and nothing beneath it is set or queued. This is how enablement decides which
    ''' registers get written.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim currentRegister As RegisterClass
        Dim currentCheckBox As CheckBox
        Dim currentComboBox As ComboBox
        Dim controlType As Type
        Dim valueStep As Integer

        If controlItem.Enabled = False Then Exit Sub

        controlType = controlItem.GetType
        If controlType = GetType(TabControl) Then
            Dim tabControlItem As TabControl = controlItem
            For Each tabPageItem As TabPage In tabControlItem.TabPages
                For Each controlItemTab As Control In tabPageItem.Controls
                    UpdateRegisters(controlItemTab, commandList)
                Next
            Next
        ElseIf controlType = GetType(GroupBox) Then
            Dim groupBoxItem As GroupBox = controlItem
            For Each controlItemGroup As Control In groupBoxItem.Controls
                UpdateRegisters(controlItemGroup, commandList)
            Next
        ElseIf controlType = GetType(Panel) Then
            Dim panelItem As Panel = controlItem
            For Each controlItemPanel As Control In panelItem.Controls
                UpdateRegisters(controlItemPanel, commandList)
            Next
        ElseIf controlType Is GetType(CheckBox) Then
            currentRegister = ControlDictionary(controlItem.Name)
            commandList.Add(currentRegister)
            currentCheckBox = controlItem
            Select Case controlItem.Name
                Case chkLoopAPhaseDoubler.Name, chkLoopBPhaseDoubler.Name
                    ' The phase-doubler registers are written as the inverse of the checkbox,
                    ' mirroring the inverted display in RefreshForm.
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister, Bln2Int(Not currentCheckBox.Checked))
                Case Else
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister, Bln2Int(currentCheckBox.Checked))
            End Select
        ElseIf controlType Is GetType(NumericUpDown) Then
            currentRegister = ControlDictionary(controlItem.Name)
            ' This reverses the display scaling: (Value - Offset) / Delta, rounded by CInt with
            ' banker's rounding at .5. For example, 6.0 with Offset 1 and Delta 0.5 gives step 10.
            ' Every NumericUpDown is scaled this way, including the Offset and VID-code boxes.
            valueStep = CInt((CSng(CType(controlItem, NumericUpDown).Value) - currentRegister.Offset) / currentRegister.Delta)
            Select Case controlItem.Name
                Case Else
                    ' A negative step is passed through Int2UInt with the register's bit length
                    ' before storing; non-negative steps are stored as they are.
                    If valueStep < 0 Then
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister, Int2UInt(valueStep, currentRegister.Length))
                    Else
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister, valueStep)
                    End If
            End Select

            commandList.Add(currentRegister)
        ElseIf controlType Is GetType(ComboBox) Then
            currentRegister = ControlDictionary(controlItem.Name)
            currentComboBox = controlItem
            Select Case controlItem.Name
                Case cboLoopAVoutMax.Name
                    Dim selectedIndex = currentComboBox.SelectedIndex
            End Select
            ' The combo's SelectedIndex is stored directly as the register value, so an empty
            ' selection stores -1.
            If controlItem.Enabled = True Then
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister, currentComboBox.SelectedIndex)
                commandList.Add(currentRegister)
            End If

        ElseIf controlType Is GetType(TextBox) Then
            ' Text boxes only display computed values, and none of them are written back.
            Select Case controlItem.Name
                Case Else

            End Select

        End If
    End Sub

    ''' <summary>
    ''' Loop A upper spread-spectrum frequency, computed as 50000 / (Nph * (OSC - delta)). For
    ''' example, Nph 4, OSC 25 and delta 5 give 50000 / 80 = 625.0. A zero denominator gives a
    ''' Single infinity rather than an exception.
    ''' </summary>
    Private Sub Equation_51_1()
        Dim Nph As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_NPH_MAX)
        Dim OSC As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_OSRATE)
        Dim fsw_ss_max_delta As Single = nudLoopAFswSSMaxDelta.Value
        txtLoopAFswSSMax.Text = Format(50000 / (Nph * (OSC - fsw_ss_max_delta)), "000.0")
    End Sub

    ''' <summary>
    ''' Lower bound for Loop A uses OSC plus the delta. With the same numbers, 50000 / (4 * 30)
    ''' formats as 416.7.
    ''' </summary>
    Private Sub Equation_51_2()
        Dim Nph As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_NPH_MAX)
        Dim OSC As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_OSRATE)
        Dim fsw_ss_max_delta As Single = nudLoopAFswSSMaxDelta.Value
        txtLoopAFswSSMin.Text = Format(50000 / (Nph * (OSC + fsw_ss_max_delta)), "000.0")
    End Sub

    ''' <summary>
    ''' Same upper-bound formula as Equation_51_1, using the Loop B registers and the Loop B delta
    ''' box.
    ''' </summary>
    Private Sub Equation_51_1_1()
        Dim Nph As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX)
        Dim OSC As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_OSRATE)
        Dim fsw_ss_max_delta As Single = nudLoopBFswSSMaxDelta.Value
        txtLoopBFswSSMax.Text = Format(50000 / (Nph * (OSC - fsw_ss_max_delta)), "000.0")
    End Sub
    ''' <summary>
    ''' Same lower-bound formula as Equation_51_2, using the Loop B registers and the Loop B delta
    ''' box.
    ''' </summary>
    Private Sub Equation_51_1_2()
        Dim Nph As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX)
        Dim OSC As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_OSRATE)
        Dim fsw_ss_max_delta As Single = nudLoopBFswSSMaxDelta.Value
        txtLoopBFswSSMin.Text = Format(50000 / (Nph * (OSC + fsw_ss_max_delta)), "000.0")
    End Sub

    ''' <summary>
    ''' A change to the delta moves both bounds, so both are recomputed together.
    ''' </summary>
    Private Sub nudLoopAFswSSMaxDelta_ValueChanged(sender As Object, e As System.EventArgs) Handles nudLoopAFswSSMaxDelta.ValueChanged
        Equation_51_1()
        Equation_51_2()
    End Sub

    Private Sub nudLoopBFswSSMaxDelta_ValueChanged(sender As Object, e As System.EventArgs) Handles nudLoopBFswSSMaxDelta.ValueChanged
        Equation_51_1_1()
        Equation_51_1_2()
    End Sub

    ''' <summary>
    ''' Index 0 enables the high-byte offset input. Any other index, including -1 for no selection,
    ''' disables it and relabels the low byte as the offset.
    ''' </summary>
    Private Sub Action_51_3A()
        If cboLoopAManualVidType.SelectedIndex = 0 Then
            lblLoopAOffset.Enabled = True
            nudLoopAOffset.Enabled = True
            lblLoopAOffset.Text = "High Byte (Offset)"
            lblLoopAVidCode.Text = "Low Byte (VID Code)"
            lblLoopAVout.Text = "Vout = "
        Else
            lblLoopAOffset.Enabled = False
            nudLoopAOffset.Enabled = False
            lblLoopAOffset.Text = "High Byte"
            lblLoopAVidCode.Text = "Low Byte (Offset)"
            lblLoopAVout.Text = "Offset"
        End If
    End Sub

    ''' <summary>
    ''' Loop B counterpart of Action_51_3A, keyed on cboLoopBManualVidType.
    ''' </summary>
    Private Sub Action_51_3B()
        If cboLoopBManualVidType.SelectedIndex = 0 Then
            lblLoopBOffset.Enabled = True
            nudLoopBOffset.Enabled = True
            lblLoopBOffset.Text = "High Byte (Offset)"
            lblLoopBVidCode.Text = "Low Byte (VID Code)"
            lblLoopBVout.Text = "Vout = "
        Else
            lblLoopBOffset.Enabled = False
            nudLoopBOffset.Enabled = False
            lblLoopBOffset.Text = "High Byte"
            lblLoopBVidCode.Text = "Low Byte (Offset)"
            lblLoopBVout.Text = "Offset"
        End If

    End Sub

    ''' <summary>
    ''' Enables or disables the overclocking limit fields of both loops together with the checkbox.
    ''' Since UpdateRegisters skips disabled controls, unchecking the box keeps all of these
    ''' registers out of the next write.
    ''' </summary>
    Private Sub Action_51_4()
        If chkEnableOverclocking.Checked Then
            lblLoopASRFast.Enabled = True
            nudLoopASRFast.Enabled = True
            lblLoopASRFastUnit.Enabled = True
            lblLoopAIccMax.Enabled = True
            nudLoopAIccMax.Enabled = True
            lblLoopAIccMaxUnit.Enabled = True
            lblLoopAVoutMax.Enabled = True
            cboLoopAVoutMax.Enabled = True
            lblLoopAVoutMaxUnit.Enabled = True
            lblLoopAOCIoutScaling.Enabled = True
            cboLoopAOCIoutScaling.Enabled = True
            lblLoopAOCTempScaling.Enabled = True
            cboLoopAOCTempScaling.Enabled = True
            lblLoopAOCMaxVout.Enabled = True
            nudLoopAOCMaxVout.Enabled = True
            lblLoopAOCMaxVoutUnit.Enabled = True
            lblLoopBSRFast.Enabled = True
            nudLoopBSRFast.Enabled = True
            lblLoopBSRFastUnit.Enabled = True
            lblLoopBIccMax.Enabled = True
            nudLoopBIccMax.Enabled = True
            lblLoopBIccMaxUnit.Enabled = True
            lblLoopBVoutMax.Enabled = True
            cboLoopBVoutMax.Enabled = True
            lblLoopBVoutMaxUnit.Enabled = True
            lblLoopBOCIoutScaling.Enabled = True
            cboLoopBOCIoutScaling.Enabled = True
            lblLoopBOCTempScaling.Enabled = True
            cboLoopBOCTempScaling.Enabled = True
            lblLoopBOCMaxVout.Enabled = True
            nudLoopBOCMaxVout.Enabled = True
            lblLoopBOCMaxVoutUnit.Enabled = True
        Else
            lblLoopASRFast.Enabled = False
            nudLoopASRFast.Enabled = False
            lblLoopASRFastUnit.Enabled = False
            lblLoopAIccMax.Enabled = False
            nudLoopAIccMax.Enabled = False
            lblLoopAIccMaxUnit.Enabled = False
            lblLoopAVoutMax.Enabled = False
            cboLoopAVoutMax.Enabled = False
            lblLoopAVoutMaxUnit.Enabled = False
            lblLoopAOCIoutScaling.Enabled = False
            cboLoopAOCIoutScaling.Enabled = False
            lblLoopAOCTempScaling.Enabled = False
            cboLoopAOCTempScaling.Enabled = False
            lblLoopAOCMaxVout.Enabled = False
            nudLoopAOCMaxVout.Enabled = False
            lblLoopAOCMaxVoutUnit.Enabled = False
            lblLoopBSRFast.Enabled = False
            nudLoopBSRFast.Enabled = False
            lblLoopBSRFastUnit.Enabled = False
            lblLoopBIccMax.Enabled = False
            nudLoopBIccMax.Enabled = False
            lblLoopBIccMaxUnit.Enabled = False
            lblLoopBVoutMax.Enabled = False
            cboLoopBVoutMax.Enabled = False
            lblLoopBVoutMaxUnit.Enabled = False
            lblLoopBOCIoutScaling.Enabled = False
            cboLoopBOCIoutScaling.Enabled = False
            lblLoopBOCTempScaling.Enabled = False
            cboLoopBOCTempScaling.Enabled = False
            lblLoopBOCMaxVout.Enabled = False
            nudLoopBOCMaxVout.Enabled = False
            lblLoopBOCMaxVoutUnit.Enabled = False
        End If

    End Sub

End Class
