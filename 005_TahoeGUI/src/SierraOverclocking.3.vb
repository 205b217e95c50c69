' Reads register values for one selected device into the overclocking form's controls, and writes
' the user's edits back as one batch. RefreshForm copies the group and device indices from
' GlobalVariables, sets the form-level controls by hand, then walks every tab page recursively so
' each CheckBox, NumericUpDown and ComboBox is filled from the register that ControlDictionary
' maps to its Name. UpdateRegisters walks the same tree in reverse: it converts each enabled
' control's value to a raw register value and passes it to UpdateRegisterValue, then sends the
' gathered registers with one WriteRegisterList call and reads them back. The Equation and Action
' routines keep the derived text boxes and label captions in step with the loop A and loop B
' settings.
Imports System.Xml.Serialization

Partial Public Class SierraOverclocking
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns on the same loop A and loop B overclock controls that Action_51_4 turns on when
    ''' chkEnableOverclocking is checked.
    ''' </summary>
    Private Sub EnableOverclockGroup()
        'This function enables overclock settings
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
    End Sub

    Private Sub DisableOverclockGroup()
    End Sub

    ''' <summary>
    ''' Must run before UpdateRegisters, because the form-level SelectedGroupIndex and
    ''' SelectedDeviceIndex used by every register call in this class are copied from
    ''' GlobalVariables here.
    ''' </summary>
    Private Sub RefreshForm()
        'Display current information

        Dim chk As RegisterClass
        Dim LP0MANUALVIDTYPE As Integer
        Dim LP1MANUALVIDTYPE As Integer
        Dim VOUTMODE As Integer
        Dim BOMB As Integer
        Dim F5ResValB As String


        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' With 8-bit addressing the stored 7-bit address is doubled for the caption, so an
        ' i2cAddress of &H30 is shown as "0x60"; PadLeft keeps at least two hex digits, so 5
        ' becomes "0x05".
        If GlobalVariables.Use8BitAddress = True Then
            Text = "Overclocking - " & "0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
        Else
            Text = "Overclocking - " & "0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
        End If

        ' A zero LP1_NPH_MAX removes the loop B tab; the tab-count checks make repeated refreshes
        ' add or remove it at most once, and the tabLoopB reference is what lets it be reinserted
        ' at index 1 later.
        If UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_NPH_MAX) = 0 Then
            If tbcTopLevel.TabPages.Count = 2 Then
                tbcTopLevel.TabPages.Remove(tabLoopB)
            End If
        Else
            If tbcTopLevel.TabPages.Count = 1 Then
                tbcTopLevel.TabPages.Insert(1, tabLoopB)
            End If
        End If

        BOMB = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.SVI2_ENABLE_CFG)
        VOUTMODE = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.PWM_VID_EN)
        ' Only the first two characters of the binary string that Int2Bin produces at width 16 are
        ' kept, and the Intel settings are shown only when they are "00".
        F5ResValB = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_SPARE_CFG5), 16)
        F5ResValB = F5ResValB.Substring(0, 2)
        ' Visibility needs SVI2_ENABLE_CFG, PWM_VID_EN and the two-character test all at zero,
        ' while the enable test further down ignores PWM_VID_EN.
        If (BOMB = 0 And VOUTMODE = 0 And (F5ResValB = "00")) Then
            grpLoopAIntel.Visible = True
            grpLoopBIntel.Visible = True
            lblLoopAPinMaxResolution.Visible = True
            cboLoopAPinMaxResolution.Visible = True
            lblLoopBPinMaxResolution.Visible = True
            cboLoopBPinMaxResolution.Visible = True
        Else
            grpLoopAIntel.Visible = False
            grpLoopBIntel.Visible = False
            lblLoopAPinMaxResolution.Visible = False
            cboLoopAPinMaxResolution.Visible = False
            lblLoopBPinMaxResolution.Visible = False
            cboLoopBPinMaxResolution.Visible = False
        End If

        LP0MANUALVIDTYPE = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_MANUAL_VID_TYPE)
        LP1MANUALVIDTYPE = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_MANUAL_VID_TYPE)

        ' These captions are replaced shortly afterwards by Action_51_3A and Action_51_3B, which
        ' read the combo boxes that are loaded from these same registers.
        If LP0MANUALVIDTYPE = 0 Then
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

        If LP1MANUALVIDTYPE = 0 Then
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

        chk = ControlDictionary("chkEnableOverclocking")
        chkEnableOverclocking.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, chk))

        chk = ControlDictionary("chkEnableAutoPhaseDetect")
        chkEnableAutoPhaseDetect.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, chk))

        ' This overrides the value that the ControlDictionary lookup just set: the box is checked
        ' only when OVERCLOCK_EN is exactly 1.
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.OVERCLOCK_EN) = 1 Then
            chkEnableOverclocking.Checked = True
        Else
            chkEnableOverclocking.Checked = False
        End If

        ' The Offset and VID Code boxes are filled here because the recursive walk does not load
        ' them from their registers; for these names it only calls Action_51_5A or Action_51_5B.
        nudLoopAOffset.Value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_OFFSET_I2C)
        nudLoopAVidCode.Value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_VID_SETTING_I2C)

        nudLoopBOffset.Value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_OFFSET_I2C)
        nudLoopBVidCode.Value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_VID_SETTING_I2C)

        ' The SelectedIndex is set before Action_51_3A and Action_51_5A run, so those routines see
        ' the current register value.
        cboLoopAManualVidType.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_MANUAL_VID_TYPE)
        Action_51_3A()
        Action_51_5A()
        cboLoopBManualVidType.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_MANUAL_VID_TYPE)
        Action_51_3B()
        Action_51_5B()

        ' When SVI2_ENABLE_CFG is nonzero or the two-character test fails, both Intel groups stay
        ' disabled, which also keeps UpdateRegisters from writing the controls inside them.
        If (BOMB = 0 And (F5ResValB = "00")) Then
            grpLoopAIntel.Enabled = True
            grpLoopBIntel.Enabled = True
        Else
            grpLoopAIntel.Enabled = False
            grpLoopBIntel.Enabled = False
        End If


        'Cycle through the tab pages and their contained controls recursively
        For Each tabPage As TabPage In tbcTopLevel.TabPages
            ' Each top-level control goes to the recursive overload, which decides by its exact
            ' type what to load.
            For Each controlItem As Control In tabPage.Controls
                RefreshForm(controlItem)
            Next
        Next

    End Sub

    ''' <summary>
    ''' The Select Case compares exact runtime types, so a control whose class merely derives from
    ''' one of these types, and any Label, is skipped. A CheckBox, NumericUpDown or ComboBox reached
    ''' here is looked up in ControlDictionary by Name before any special case is checked.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim selectedRegister As RegisterClass
        Dim checkBoxItem As CheckBox
        Dim comboBoxItem As ComboBox
        Dim numericItem As NumericUpDown
        Dim controlPanel As Panel
        Dim controlGroupBox As GroupBox

        Select Case controlItem.GetType

            Case GetType(TabControl)
                Dim controlTabControl = DirectCast(controlItem, TabControl)
                ' Inside nested tab controls and panels, disabled children are not refreshed;
                ' group boxes below refresh every child whether enabled or not.
                For Each tabPage As TabPage In controlTabControl.TabPages
                    For Each innerControl As Control In tabPage.Controls
                        If innerControl.Enabled Then
                            RefreshForm(innerControl)
                        End If
                    Next
                Next
            Case GetType(GroupBox)
                controlGroupBox = DirectCast(controlItem, GroupBox)
                For Each innerControl As Control In controlGroupBox.Controls
                    RefreshForm(innerControl)
                Next
            Case GetType(Panel)
                controlPanel = DirectCast(controlItem, Panel)
                For Each innerControl As Control In controlPanel.Controls
                    If innerControl.Enabled Then
                        RefreshForm(innerControl)
                    End If
                Next
            Case GetType(CheckBox)
                selectedRegister = ControlDictionary(controlItem.Name)
                checkBoxItem = DirectCast(controlItem, CheckBox)
                ' The phase doubler boxes are inverted: a register value of 0 shows as checked,
                ' and UpdateRegisters writes the negation back, so reading and writing stay
                ' symmetric.
                If controlItem.Name = chkLoopAPhaseDoubler.Name Or controlItem.Name = chkLoopBPhaseDoubler.Name Then
                    checkBoxItem.Checked = Not (Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, selectedRegister)))
                Else
                    checkBoxItem.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, selectedRegister))
                End If
            Case GetType(NumericUpDown)
                selectedRegister = ControlDictionary(controlItem.Name)
                numericItem = DirectCast(controlItem, NumericUpDown)
                Select Case controlItem.Name
                    ' For the SR fast fields the upper limit is fixed at 50 rather than taken from
                    ' the register's Max, and Increment is left unchanged; the shown value is raw
                    ' times Delta plus Offset.
                    Case nudLoopASRFast.Name, nudLoopBSRFast.Name
                        Dim vreg As Single
                        vreg = 0
                        numericItem.Minimum = selectedRegister.Min
                        numericItem.Maximum = 50
                        vreg = ((GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, selectedRegister) * selectedRegister.Delta) + selectedRegister.Offset)
                        SetValue(numericItem, vreg)
                    Case nudLoopAOffset.Name, nudLoopAVidCode.Name
                        Action_51_5A()

                    Case nudLoopBOffset.Name, nudLoopBVidCode.Name
                        Action_51_5B()


                    Case Else

                        ' For the general case, raw register value times Delta plus Offset gives
                        ' the shown value; for example a raw 10 with Delta 0.5 and Offset 0 shows
                        ' 5.0. Signed registers are first converted through UInt2Int over the
                        ' register's Length bits.
                        numericItem.Minimum = selectedRegister.Min
                        numericItem.Maximum = selectedRegister.Max
                        numericItem.Increment = selectedRegister.Delta

                        Dim tmp As Single = 0.0
                        If selectedRegister.Signed Then
                            tmp = (UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, selectedRegister), selectedRegister.Length) * selectedRegister.Delta + selectedRegister.Offset)
                        Else
                            tmp = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, selectedRegister) * selectedRegister.Delta + selectedRegister.Offset)
                        End If

                        SetValue(numericItem, tmp)
                End Select
            Case GetType(ComboBox)
                selectedRegister = ControlDictionary(controlItem.Name)
                comboBoxItem = DirectCast(controlItem, ComboBox)
                Select Case controlItem.Name

                    ' Setting the index first lets Action_51_3A choose the loop A captions and
                    ' offset enable from the value just loaded.
                    Case cboLoopAManualVidType.Name

                        comboBoxItem.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, selectedRegister)
                        Action_51_3A()
                        Action_51_5A()

                    Case cboLoopBManualVidType.Name
                        comboBoxItem.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, selectedRegister)
                        Action_51_3B()

                        Action_51_5B()

                    ' The Vout maximum choices depend on the loop's VID table register, so the
                    ' list is rebuilt through PopulateVoutComboBox rather than indexed directly by
                    ' this control's own register.
                    Case cboLoopAVoutMax.Name
                        Dim vregVid As Integer
                        vregVid = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_VID_TABLE)

                        PopulateVoutComboBox(comboBoxItem, vregVid)

                    Case cboLoopBVoutMax.Name
                        Dim vregVid As Integer
                        vregVid = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_VID_TABLE)

                        PopulateVoutComboBox(comboBoxItem, vregVid)

                    Case Else
                        ' A register value that is outside the item list raises an exception from
                        ' SelectedIndex; the catch clears the selection and flags the box only if
                        ' it is enabled, so disabled boxes show no error.
                        Try
                            comboBoxItem.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, selectedRegister)
                        Catch ex As Exception
                            comboBoxItem.SelectedIndex = -1
                            comboBoxItem.Text = ""

                            If comboBoxItem.Enabled Then
                                SetError(comboBoxItem, "Select a valid item")
                            Else
                                SetError(comboBoxItem, "")
                            End If

                        End Try
                End Select

            Case GetType(TextBox)

                ' Text boxes hold derived values only, so a refresh recomputes them from the
                ' loop's NPH_MAX and OSRATE registers plus the delta box instead of reading a
                ' mapped register.
                Select Case controlItem.Name
                    Case txtLoopAFswSSMax.Name
                        Equation_51_1()
                    Case txtLoopAFswSSMin.Name
                        Equation_51_2()
                    Case txtLoopBFswSSMax.Name
                        Equation_51_1_1()
                    Case txtLoopBFswSSMin.Name
                        Equation_51_1_2()
                End Select


        End Select

        ' This runs at the end of every recursive call, so the button caption is reset once for
        ' each control visited.
        btnWrite.Text = "Write to device"

    End Sub

    ''' <summary>
    ''' The two global check boxes are staged first, and then every enabled control found in the tab
    ''' pages adds its register to committedList. The whole list is written in one call and read
    ''' back only if the write returned 0.
    ''' </summary>
    Private Sub UpdateRegisters()

        'Gather committed changes from the GUI as a batch process
        Dim writeResult As Integer

        Dim committedList As New List(Of RegisterClass)
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.OVERCLOCK_EN, Bln2Int(chkEnableOverclocking.Checked))
        committedList.Add(SierraRegisterModule.Sierra.OVERCLOCK_EN)
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.AUTO_PH_DETECT_EN, Bln2Int(chkEnableAutoPhaseDetect.Checked))
        committedList.Add(SierraRegisterModule.Sierra.AUTO_PH_DETECT_EN)

        ' Registers reached through disabled controls or containers are left out of committedList,
        ' so they are not written.
        For Each tabPage As TabPage In tbcTopLevel.TabPages
            For Each controlItem As Control In tabPage.Controls
                UpdateRegisters(controlItem, committedList)
            Next
        Next

        writeResult = UsbCommandModule.WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, committedList)

        ' The read-back result replaces writeResult, so a failed read is reported through the same
        ' messages as a failed write.
        If writeResult = 0 Then
            writeResult = UsbCommandModule.ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, committedList)
        End If


        ' A result of 0 clears the error, -1 asks the user to check the USB cable, and any other
        ' value is reported as an I2C bus interruption.
        If writeResult = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf writeResult = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C " _
                                    & "communication has no interruption, then click the Refresh button to update the GUI.")
        End If

    End Sub

    ''' <summary>
    ''' A disabled control is skipped together with every child it contains. For each enabled leaf,
    ''' the value is converted to a raw register value, passed to UpdateRegisterValue, and its
    ''' register is appended to commandList for the batch write.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim checkBoxItem As CheckBox
        Dim comboBoxItem As ComboBox
        Dim selectedRegister As RegisterClass
        Dim controlPanel As Panel
        Dim controlGroupBox As GroupBox


        If controlItem.Enabled Then
            Select Case controlItem.GetType
                Case GetType(TabControl)
                    Dim controlTabControl = DirectCast(controlItem, TabControl)
                    For Each innerPage As TabPage In controlTabControl.TabPages
                        For Each innerControl As Control In innerPage.Controls
                            UpdateRegisters(innerControl, commandList)
                        Next
                    Next

                Case GetType(GroupBox)
                    controlGroupBox = DirectCast(controlItem, GroupBox)
                    For Each innerControl As Control In controlGroupBox.Controls
                        UpdateRegisters(innerControl, commandList)
                    Next

                Case GetType(Panel)
                    controlPanel = DirectCast(controlItem, Panel)
                    For Each innerControl As Control In controlPanel.Controls
                        UpdateRegisters(innerControl, commandList)
                    Next
                Case GetType(CheckBox)
                    selectedRegister = ControlDictionary(controlItem.Name)
                    commandList.Add(selectedRegister)
                    checkBoxItem = DirectCast(controlItem, CheckBox)
                    If controlItem.Name = chkLoopAPhaseDoubler.Name OrElse controlItem.Name = chkLoopBPhaseDoubler.Name Then
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, selectedRegister, Bln2Int(Not checkBoxItem.Checked))
                    Else
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, selectedRegister, Bln2Int(checkBoxItem.Checked))
                    End If


                Case GetType(NumericUpDown)
                    Dim tempValue As Integer
                    selectedRegister = ControlDictionary(controlItem.Name)
                    ' This inverts the refresh scaling: (shown value minus Offset) divided by
                    ' Delta, rounded by CInt. A shown 5.0 with Offset 0 and Delta 0.5 gives 10,
                    ' and a midpoint such as 2.5 rounds to the even value 2.
                    tempValue = CInt((Convert.ToSingle(DirectCast(controlItem, NumericUpDown).Value) - selectedRegister.Offset) / selectedRegister.Delta)

                    Select Case controlItem.Name

                        Case Else
                            ' A negative result is converted by Int2UInt into its Length-bit
                            ' unsigned form before it is stored; zero and positive values are
                            ' stored as they are.
                            If tempValue < 0 Then
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, selectedRegister, Int2UInt(tempValue, selectedRegister.Length))
                            Else
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, selectedRegister, tempValue)
                            End If

                    End Select

                    commandList.Add(selectedRegister)

                Case GetType(ComboBox)
                    selectedRegister = ControlDictionary(controlItem.Name)
                    comboBoxItem = DirectCast(controlItem, ComboBox)

                    Select Case controlItem.Name
                        ' The loop B Pin max resolution box has an empty case, so its register is
                        ' never written or added to the list here.
                        Case cboLoopBPinMaxResolution.Name
                        Case Else
                            If controlItem.Enabled Then
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, selectedRegister, comboBoxItem.SelectedIndex)
                                commandList.Add(selectedRegister)

                            End If
                    End Select


                ' Text boxes only show computed values, so nothing is written for them.
                Case GetType(TextBox)
            End Select
        End If

    End Sub


    ''' <summary>
    ''' Loop A's maximum spread-spectrum frequency comes from LP0_NPH_MAX and LP0_OSRATE with the
    ''' delta box subtracted from OSRate.
    ''' </summary>
    Private Sub Equation_51_1()
        'Equation 5.1
        Dim FswSSMax As Single
        Dim NPH_MAX As Single
        Dim OSRate As Single
        Dim FswSSMaxDelta As Single

        FswSSMax = 0.0
        NPH_MAX = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_NPH_MAX)
        OSRate = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_OSRATE)
        FswSSMaxDelta = nudLoopAFswSSMaxDelta.Value

        ' For example, NPH_MAX 4, OSRate 10 and delta 2 give 50000 / (4 * 8) = 1562.5. The
        ' division is in Single, so a zero denominator gives an infinite value rather than an
        ' exception.
        FswSSMax = 50000 / (NPH_MAX * (OSRate - FswSSMaxDelta))

        ' The "000.0" pattern keeps at least three integer digits and one decimal, so 62.5 is
        ' shown as "062.5".
        txtLoopAFswSSMax.Text = Format(FswSSMax, "000.0")
    End Sub
    ''' <summary>
    ''' Loop A's minimum uses the same inputs but adds the delta, so with NPH_MAX 4, OSRate 10 and
    ''' delta 2 it gives 50000 / (4 * 12), about 1041.7, and it is never above the maximum for a
    ''' positive delta.
    ''' </summary>
    Private Sub Equation_51_2()
        'Equation 5.2
        Dim FswSSMin As Single
        Dim NPH_MAX As Single
        Dim OSRate As Single
        Dim FswSSMaxDelta As Single

        FswSSMin = 0.0
        NPH_MAX = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_NPH_MAX)
        OSRate = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_OSRATE)
        FswSSMaxDelta = nudLoopAFswSSMaxDelta.Value

        FswSSMin = 50000 / (NPH_MAX * (OSRate + FswSSMaxDelta))

        txtLoopAFswSSMin.Text = Format(FswSSMin, "000.0")
    End Sub

    ''' <summary>
    ''' Loop B's maximum mirrors Equation_51_1 but reads the LP1 registers and the loop B delta box.
    ''' </summary>
    Private Sub Equation_51_1_1()
        'Equation 5.1
        Dim FswSSMax As Single
        Dim NPH_MAX As Single
        Dim OSRate As Single
        Dim FswSSMaxDelta As Single


        FswSSMax = 0.0
        NPH_MAX = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_NPH_MAX)
        OSRate = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_OSRATE)
        FswSSMaxDelta = nudLoopBFswSSMaxDelta.Value

        FswSSMax = 50000 / (NPH_MAX * (OSRate - FswSSMaxDelta))

        txtLoopBFswSSMax.Text = Format(FswSSMax, "000.0")
    End Sub

    ''' <summary>
    ''' Loop B's minimum mirrors Equation_51_2 with the LP1 registers, adding the loop B delta to
    ''' OSRate.
    ''' </summary>
    Private Sub Equation_51_1_2()
        'Equation 5.2
        Dim FswSSMin As Single
        Dim NPH_MAX As Single
        Dim OSRate As Single
        Dim FswSSMaxDelta As Single

        FswSSMin = 0.0
        NPH_MAX = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_NPH_MAX)
        OSRate = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_OSRATE)
        FswSSMaxDelta = nudLoopBFswSSMaxDelta.Value

        FswSSMin = 50000 / (NPH_MAX * (OSRate + FswSSMaxDelta))

        txtLoopBFswSSMin.Text = Format(FswSSMin, "000.0")
    End Sub


    'Equation 5.1 value changed trigger event
    Private Sub nudLoopAFswSSMaxDelta_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopAFswSSMaxDelta.ValueChanged
        ' A new delta changes both limits, so the maximum and minimum for loop A are recomputed
        ' together.
        Equation_51_1()
        Equation_51_2()
    End Sub

    ''nudLoopBFswSSMaxDelta event
    Private Sub nudLoopBFswSSMaxDelta_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopBFswSSMaxDelta.ValueChanged
        ' Same pairing for loop B, keeping its maximum and minimum text boxes consistent with the
        ' delta.
        Equation_51_1_1()
        Equation_51_1_2()
    End Sub

    ''' <summary>
    ''' Index 0 makes the high-byte offset editable and labels the low byte as a VID code. Any other
    ''' index disables the offset and relabels the low byte as the offset, which also keeps
    ''' UpdateRegisters from writing nudLoopAOffset.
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
    ''' Only the checked state is handled: the overclock controls are enabled, and unchecking leaves
    ''' their enabled state unchanged here.
    ''' </summary>
    Private Sub Action_51_4()
        If chkEnableOverclocking.Checked = True Then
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
        End If
    End Sub

End Class
