' Copies the values shown on the input-settings form into the stored register image of the
' currently selected group and device, and records which registers were touched. UpdateRegisters
' walks the control tree recursively and handles each leaf input control by its exact type. Each
' value is stored with UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, …), and the
' RegisterClass it changed is appended to the caller's commandList. Several combo boxes drive more
' than one register or a single bit. For those, the current value is read back first with
' GetRegisterValue so that unrelated bits survive. UpdateVinOVP separately limits
' nudVinOVP.Maximum using register state, and the two click handlers open the design-tool form and
' the help entry.
Imports TahoeGUI.TahoeRegisterModule
Imports TahoeGUI.UsbCommandModule
Imports TahoeGUI.UtilityModule

Imports System.Math

Partial Public Class TahoeInputSettings
    Inherits System.Windows.Forms.Form

    'This enables the forms to register a change in the user control

    'Other forms

    ' ==================================================== Register Controls Update ===================================================

    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim tmpObject As RegisterClass
        Dim tmpBox As CheckBox
        Dim tmpComboBox As ComboBox
        Dim tmpNumeric As NumericUpDown
        Dim tmpValue As Integer
        ' Select Case compares the exact runtime Type, so a control derived from one of these
        ' classes matches none of the cases and falls through to Case Else untouched.
        Select Case controlItem.GetType
            Case GetType(TabControl)
                ' A TabControl holds no register of its own, so only the direct children of every
                ' page are visited, each through a recursive call that handles any nesting below
                ' it.
                For Each tabPageItem As TabPage In CType(controlItem, TabControl).TabPages
                    For Each GroupBoxItem As Control In tabPageItem.Controls
                        UpdateRegisters(GroupBoxItem, commandList)
                    Next
                Next
            Case GetType(GroupBox)
                For Each GroupBoxItem As Control In CType(controlItem, GroupBox).Controls
                    UpdateRegisters(GroupBoxItem, commandList)
                Next
            Case GetType(Panel)
                For Each PanelItem As Control In CType(controlItem, Panel).Controls
                    UpdateRegisters(PanelItem, commandList)
                Next
            ' The Button and PictureBox cases are deliberately empty so these controls are skipped
            ' rather than looked up in ControlDictionary.
            Case GetType(Button)
            Case GetType(PictureBox)
            Case GetType(CheckBox)
                Dim checkboxname As String
                checkboxname = controlItem.Name
                ' The control's Name is the key into ControlDictionary, so renaming a CheckBox in
                ' the designer changes which register entry it maps to.
                tmpObject = ControlDictionary(controlItem.Name)
                commandList.Add(tmpObject)
                tmpBox = CType(controlItem, CheckBox)
                ' Bln2Int turns the Checked state into the integer written to the register field.
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpObject, Bln2Int(tmpBox.Checked))

            Case GetType(NumericUpDown)
                Dim numericname As String
                numericname = controlItem.Name
                Select Case numericname
                    ' VB cases do not fall through, so each of these four empty cases matches its
                    ' own resistor control and does nothing, which keeps all four out of the
                    ' registers.
                    Case Me.nudVinSenseR1.Name
                    Case Me.nudVinSenseR2.Name
                    Case Me.nudVauxSenseR1.Name
                    Case Me.nudVauxSenseR2.Name
                        '---------- These numerics should not be used to update the registers
                    Case Me.nudVinSenseGain.Name,
                            Me.nudIinSenseGain.Name,
                            Me.nudPiIinSenseGain.Name,
                            Me.nudPiVinSenseGain.Name,
                            Me.nudVinSenseGain.Name,
                            Me.nudVauxSenseGain.Name,
                            Me.nudIinEstimateGain.Name

                        '----------Update only the registers that are visible in the UI
                        tmpObject = ControlDictionary(controlItem.Name)
                        ' Gain controls are written as their raw number with no Offset/Delta
                        ' scaling and no visibility check; CInt rounds a fractional Decimal to the
                        ' nearest integer, with halves going to the even neighbour.
                        tmpNumeric = CType(controlItem, NumericUpDown)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpObject, CInt(tmpNumeric.Value))
                        commandList.Add(tmpObject)
                    Case Else
                        '---------- NumericUpDown controls
                        'Updating UI Gain values affects the Maximum possible values
                        'These are located in the Input Sense Control Group
                        'When the gain values are updated, it can be bypassed as there should be no
                        'devices attached and we are only working with the GUI at this time

                        If controlItem.Visible Then
                            tmpObject = ControlDictionary(controlItem.Name)
                            commandList.Add(tmpObject)
                            tmpNumeric = CType(controlItem, NumericUpDown)
                            ' The displayed engineering value becomes a raw code as (value −
                            ' Offset) / Delta, and assigning it to an Integer rounds the result;
                            ' for example 12.5 with Offset 0 and Delta 0.5 gives code 25, and −1
                            ' with Delta 0.25 gives −4.
                            tmpValue = ((Convert.ToSingle(tmpNumeric.Value) - tmpObject.Offset) / tmpObject.Delta)
                            If tmpValue < 0 Then
                                ' A negative code is passed through Int2UInt together with the
                                ' register's Length before it is stored, while codes of zero and
                                ' above are stored unchanged.
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpObject, Int2UInt(tmpValue, tmpObject.Length))
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpObject, tmpValue)
                            End If
                        End If

                End Select

            Case GetType(ComboBox)
                Dim comboboxname As String
                comboboxname = controlItem.Name
                Select Case comboboxname
                    ' The empty case leaves the sense-type combo out of the registers.
                    Case Me.cboVinSenseType.Name
                    Case Me.cboVinOVPResponse.Name
                        Dim tmpVal As Integer
                        Dim tmpSHDN As Integer
                        Dim tmpHICCUP As Integer
                        ' The OVP response lives in bit 13 (&H2000) of both 16-bit mask registers,
                        ' so both current values are read first and only that bit is changed.
                        tmpVal = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.SHUTDOWN_MASK_15_0)
                        tmpHICCUP = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.HICCUP_SHUTDOWN_MASK_15_0)

                        ' Index 0 clears the bit in both masks, index 1 sets it in both, and index
                        ' 2 sets it in the shutdown mask but clears it in the hiccup mask; for
                        ' example, a stored shutdown mask of &H0001 becomes &H2001 for index 1.
                        ' Any other index writes nothing.
                        Select Case Me.cboVinOVPResponse.SelectedIndex
                            Case 0
                                tmpSHDN = tmpVal And &HDFFF '0xDFFF
                                tmpHICCUP = tmpHICCUP And &HDFFF '0xDFFF
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.SHUTDOWN_MASK_15_0, tmpSHDN)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.HICCUP_SHUTDOWN_MASK_15_0, tmpHICCUP)
                            Case 1
                                tmpSHDN = tmpVal Or &H2000 '0x2000
                                tmpHICCUP = tmpHICCUP Or &H2000 '0x2000
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.SHUTDOWN_MASK_15_0, tmpSHDN)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.HICCUP_SHUTDOWN_MASK_15_0, tmpHICCUP)
                            Case 2
                                tmpSHDN = tmpVal Or &H2000 '0x2000
                                tmpHICCUP = tmpHICCUP And &HDFFF '0xDFFF
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.SHUTDOWN_MASK_15_0, tmpSHDN)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.HICCUP_SHUTDOWN_MASK_15_0, tmpHICCUP)
                        End Select
                        ' Both mask registers are queued even when no index matched, so
                        ' commandList can carry them unchanged.
                        commandList.Add(Tahoe.SHUTDOWN_MASK_15_0)
                        commandList.Add(Tahoe.HICCUP_SHUTDOWN_MASK_15_0)

                    Case Me.cboVauxEnabledFor.Name
                        '==============
                        Select Case cboVauxEnabledFor.SelectedIndex
                            ' VAUX_LOOP_EN receives the selected index itself, so indices 1, 2 and
                            ' 3 store 1, 2 and 3, while index 0 clears both fields.
                            Case 0 'VAUX measurement disabled
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.VAUX_MEAS_EN, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.VAUX_LOOP_EN, 0)
                            Case 1, 2, 3 'VAUX measurement enabled
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.VAUX_MEAS_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.VAUX_LOOP_EN, cboVauxEnabledFor.SelectedIndex)
                                '
                                'If not using buck temp measurement source, ensure it's OFF
                                '
                                If cboVauxSource.SelectedIndex = 0 Then
                                    'Output Temp Sense input is off
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.BTSEN_TEMP_SOURCE_TYPE, 0)
                                    ' When the source combo sits at index 0, both BTSEN fields are
                                    ' cleared and queued alongside the VAUX fields.
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.BTSEN_MEAS_EN, 0)
                                    commandList.Add(Tahoe.BTSEN_TEMP_SOURCE_TYPE)
                                    commandList.Add(Tahoe.BTSEN_MEAS_EN)
                                End If

                        End Select
                        ' Both VAUX fields are queued for every selection, including ones that
                        ' matched no case.
                        commandList.Add(Tahoe.VAUX_MEAS_EN)
                        commandList.Add(Tahoe.VAUX_LOOP_EN)

                    Case Me.cboVauxSource.Name
                        '==============
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.VAUX_SRC_SEL, cboVauxSource.SelectedIndex)
                        ' The source index is stored directly as VAUX_SRC_SEL.
                        commandList.Add(Tahoe.VAUX_SRC_SEL)

                        'Disable BTSEN when selecting the VAUX_SRC_SEL
                        If cboVauxUVPResponse.SelectedIndex <> 0 And cboVauxSource.SelectedIndex = 0 Then
                            'Output Temp Sense input is off
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.BTSEN_TEMP_SOURCE_TYPE, 0)
                            ' The BTSEN fields are cleared only when the UVP response is not index
                            ' 0 and the source is index 0; with both conditions false, the BTSEN
                            ' registers are neither written nor queued.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.BTSEN_MEAS_EN, 0)
                            commandList.Add(Tahoe.BTSEN_TEMP_SOURCE_TYPE)
                            commandList.Add(Tahoe.BTSEN_MEAS_EN)
                        End If

                    Case Me.cboVauxUVPResponse.Name
                        Dim tmpVal As Integer
                        Dim tmpSHDN As Integer
                        Dim tmpHICCUP As Integer
                        ' The VAUX UVP response is bit 0 (&H01) of the 23–16 shutdown and hiccup
                        ' masks, which the Pin protection handler below shares. Each handler reads
                        ' the stored value first so the other handler's bit is kept.
                        tmpVal = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.SHUTDOWN_MASK_23_16)
                        tmpHICCUP = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.HICCUP_SHUTDOWN_MASK_23_16)

                        ' The three indices follow the same pattern as the OVP response: 0 clears
                        ' both masks, 1 sets both, and 2 sets only the shutdown mask.
                        Select Case Me.cboVauxUVPResponse.SelectedIndex
                            Case 0
                                tmpSHDN = tmpVal And &HFE '0xFE
                                tmpHICCUP = tmpHICCUP And &HFE '0xFE
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.SHUTDOWN_MASK_23_16, tmpSHDN)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.HICCUP_SHUTDOWN_MASK_23_16, tmpHICCUP)
                            Case 1
                                tmpSHDN = tmpVal Or &H1 '0x1
                                tmpHICCUP = tmpHICCUP Or &H1 '0x1
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.SHUTDOWN_MASK_23_16, tmpSHDN)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.HICCUP_SHUTDOWN_MASK_23_16, tmpHICCUP)
                            Case 2
                                tmpSHDN = tmpVal Or &H1 '0x1
                                tmpHICCUP = tmpHICCUP And &HFE '0xFE
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.SHUTDOWN_MASK_23_16, tmpSHDN)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.HICCUP_SHUTDOWN_MASK_23_16, tmpHICCUP)
                        End Select
                        commandList.Add(Tahoe.SHUTDOWN_MASK_23_16)
                        commandList.Add(Tahoe.HICCUP_SHUTDOWN_MASK_23_16)

                    Case Me.cboIinSource.Name
                        'The next three things are related for updating, so they need to be done together
                        'Except that we need to be smart about setting current sense mode so that we basically go through a state machine
                        ' going from the current mode to the new mode.
                        Dim tmpIin_Meas_EN As Integer
                        ' Per the comment above, only two of these enable bits may be high
                        ' together, so in every case the two measurement enables are written
                        ' before IIN_EST_EN.
                        Dim tmpIinEst_EN As Integer
                        Dim tmpPI_Meas_EN As Integer
                        tmpIin_Meas_EN = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.IIN_MEAS_EN)
                        tmpIinEst_EN = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.IIN_EST_EN)
                        tmpPI_Meas_EN = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.PI_MEAS_EN)
                        Select Case cboIinSource.SelectedIndex
                            ' Resulting (IIN_MEAS_EN, PI_MEAS_EN, IIN_EST_EN) per index: 0 gives
                            ' 0,0,0; 1 gives 0,0,1; 2 gives 1,0,0; 3 gives 1,1,0. No case sets
                            ' more than two bits.
                            Case 0 'Iin Bypassed
                                '
                                'Ensure we are disabled before enabling anything else
                                '
                                'these should be called first as only 2 bits are allowed to be high at once
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.IIN_MEAS_EN, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.PI_MEAS_EN, 0)

                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.IIN_EST_EN, 0)

                            Case 1 'Calculated
                                '
                                'Here it actually doesn't matter what IIN_MEAS_EN...But to increase control, I am not going to allow it 
                                'to be enabled because I find it confusing to have IIN_MEAS enabled but only be calculated...Who wants to pay 
                                'for an ADC that only calculates??
                                'I do not understand why it is even allowed to happen, but it seems to be what it does!
                                '
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.IIN_MEAS_EN, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.PI_MEAS_EN, 0)

                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.IIN_EST_EN, 1)

                            Case 2 'Measured
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.IIN_MEAS_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.PI_MEAS_EN, 0)

                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.IIN_EST_EN, 0)

                            Case 3 'P-up Measured
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.IIN_MEAS_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.PI_MEAS_EN, 1)

                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.IIN_EST_EN, 0)
                        End Select
                        ' The three registers are queued in the same order they were written, so
                        ' that order reaches whatever consumes commandList.
                        commandList.Add(Tahoe.IIN_MEAS_EN)
                        commandList.Add(Tahoe.PI_MEAS_EN)

                        commandList.Add(Tahoe.IIN_EST_EN)

                    Case Me.cboPinProtectionResponse.Name
                        Dim tmpVal As Integer
                        Dim tmpSHDN As Integer
                        Dim tmpHICCUP As Integer
                        ' Pin protection uses bit 4 (&H10) of the same 23–16 masks as the VAUX UVP
                        ' response, with the same 0 = clear both, 1 = set both, 2 = shutdown only
                        ' scheme.
                        tmpVal = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.SHUTDOWN_MASK_23_16)
                        tmpHICCUP = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.HICCUP_SHUTDOWN_MASK_23_16)

                        Select Case cboPinProtectionResponse.SelectedIndex
                            Case 0
                                tmpSHDN = tmpVal And &HEF '0xEF
                                tmpHICCUP = tmpHICCUP And &HEF '0xEF
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.SHUTDOWN_MASK_23_16, tmpSHDN)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.HICCUP_SHUTDOWN_MASK_23_16, tmpHICCUP)
                            Case 1
                                tmpSHDN = tmpVal Or &H10 '0x10
                                tmpHICCUP = tmpHICCUP Or &H10 '0x10
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.SHUTDOWN_MASK_23_16, tmpSHDN)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.HICCUP_SHUTDOWN_MASK_23_16, tmpHICCUP)
                            Case 2
                                tmpSHDN = tmpVal Or &H10 '0x10
                                tmpHICCUP = tmpHICCUP And &HEF '0xEF
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.SHUTDOWN_MASK_23_16, tmpSHDN)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.HICCUP_SHUTDOWN_MASK_23_16, tmpHICCUP)
                        End Select
                        commandList.Add(Tahoe.SHUTDOWN_MASK_23_16)
                        commandList.Add(Tahoe.HICCUP_SHUTDOWN_MASK_23_16)

                    Case Else
                        ' Any other combo is looked up by Name in ControlDictionary, and its
                        ' SelectedIndex is stored directly as the register field value.
                        tmpObject = ControlDictionary(controlItem.Name)
                        commandList.Add(tmpObject)
                        tmpComboBox = CType(controlItem, ComboBox)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpObject, tmpComboBox.SelectedIndex)
                End Select
            Case GetType(TextBox)
            Case Else
        End Select
        Exit Sub
    End Sub

    ''' <summary>
    ''' Recomputes the upper limit of nudVinOVP from current register and control state, without
    ''' writing any register.
    ''' </summary>
    Private Sub UpdateVinOVP()
        'Update this control's maximum range, given the two composite values
        Dim regObj As RegisterClass
        Dim numericControl As NumericUpDown
        Dim vinR1 As Single
        Dim vinR2 As Single
        Dim Gain As Single
        ' regObj supplies only the Max used as the ceiling for the new limit.
        regObj = Tahoe.LPD_VIN_IOVP_THR
        numericControl = Me.nudVinOVP

        vinR1 = Convert.ToSingle(Me.nudVinSenseR1.Value)
        vinR2 = Convert.ToSingle(Me.nudVinSenseR2.Value)
        Dim tmpPIMeasEn As Integer
        Dim tmp As Integer
        tmpPIMeasEn = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.PI_MEAS_EN)
        tmp = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.PI_VIN_PWL_SLOPE)
        ' Any nonzero PI_MEAS_EN counts as True here. The gain is then derived from the stored
        ' PI_VIN_PWL_SLOPE with the empirical fit; for example, a slope of 100 gives (100 + 46.73)
        ' / 36.1419 ≈ 4.06.
        If tmpPIMeasEn Then
            Gain = ((tmp + 46.73) / 36.1419) 'empirically determined value
        Else
            ' Without PI measurement, the gain control's value is divided by 32, so a setting of
            ' 64 gives 2.
            Gain = Me.nudVinSenseGain.Value / 32
        End If

        ' Clamping to the control's own Minimum keeps the new Maximum from falling below Minimum,
        ' and clamping to regObj.Max keeps it within the register range.
        If Gain < numericControl.Minimum Then
            Gain = numericControl.Minimum
        ElseIf Gain > regObj.Max Then
            Gain = regObj.Max
        End If
        ' In WinForms, lowering Maximum below the current Value pulls Value down to the new
        ' Maximum.
        numericControl.Maximum = Gain

        Exit Sub
    End Sub

    ' ================================================= Other Constructed Forms ======================================================

    Private Sub btnInputSenseDesignTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInputSenseDesignTool.Click
        ' The design-tool form is created on first use and the same instance is reused on later
        ' clicks.
        If frmInputSenseDesignTool Is Nothing Then
            frmInputSenseDesignTool = New TahoeInputSenseDesignTool()
        End If
        ' A form that is already showing is brought to the front instead of being shown again.
        If frmInputSenseDesignTool.Visible Then
            frmInputSenseDesignTool.BringToFront()
        Else
            frmInputSenseDesignTool.Show()
        End If
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Opens the help entry for the input settings page.
        HelpDocuments.LaunchHelpFile(TahoeHelpDocuments.InputSettings)
    End Sub
End Class
