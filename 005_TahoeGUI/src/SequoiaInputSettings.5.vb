' Keeps the input-settings form in step with the selected voltage-regulator device and the user's
' edits. RefreshForm loads the form from GlobalVariables.Board and device registers read through
' GetRegisterValue: resistor networks, the Vin full-scale value, whether the common-footprint
' option is on, and which tabs are shown. After that, the event handlers enable or disable the
' measurement groups that fit the chosen input-current source and part number. They also compare
' the gain and full-scale values with the ones the sense resistors call for, and add an asterisk
' to the write button when something has changed. Most handlers do nothing until FormLoaded is
' set, so values filled in during loading do not count as user edits.
Imports TahoeGUI.SequoiaRegisterModule

Partial Public Class SequoiaInputSettings
    Inherits System.Windows.Forms.Form

#Region "Event Handlers"

    ''' <summary>
    ''' Enables only the group boxes that apply to the chosen input-current source, and the choices
    ''' depend on the part number. It does nothing until a device is selected (index not -1). The
    ''' error on the combo's parent is cleared first, so an error from an earlier selection never
    ''' lingers.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboIinSource.SelectedIndexChanged
        Dim CurrentCombobox As ComboBox = CType(sender, ComboBox)

        If SelectedDeviceIndex <> -1 Then

            SetError(cboIinSource.Parent, "")
            ' Each branch below maps combo indexes to the controls that are enabled. Only the
            ' XDPE14284A/XDPE18284A branch and the default branch know indexes 2 to 6, such as PI
            ' Measurement, Pin and Not setup.
            Select Case GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber
                Case "XDPE14283A", "XDPE18287A"
                    Select Case cboIinSource.SelectedIndex
                        Case 0 'PI Estimate
                            grpIinPiMeasurement.Enabled = False
                            cboPiCalTime.Enabled = False
                            grpIinCurrentSense.Enabled = False
                            grpIinEstimate.Enabled = True
                            grpPwrin.Enabled = False
                        Case 1 'Current Sense
                            grpIinPiMeasurement.Enabled = False
                            cboPiCalTime.Enabled = False
                            grpIinCurrentSense.Enabled = True
                            grpIinEstimate.Enabled = False
                            grpPwrin.Enabled = False
                            ' When the current-sense source is chosen and TS_VAUX_SRC_SEL reads 3,
                            ' the TSEN2 pin is also assigned to another function. An error is
                            ' shown for that, but the selection is kept.
                            Dim TSEN2Degrade As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TS_VAUX_SRC_SEL)
                            SetError(cboIinSource.Parent, "")
                            If TSEN2Degrade = 3 Then
                                SetError(cboIinSource.Parent, "TSEN2 is set for 2 Function, please double check which function will be used.")
                            End If
                        Case Else
                            ' Any index not listed for this part clears the selection, disables
                            ' every measurement group and shows an error. The user ends with no
                            ' source chosen instead of a group layout that does not fit the part.
                            cboIinSource.SelectedIndex = -1
                            SetError(cboIinSource.Parent, "select a valid item")
                            grpIinEstimate.Enabled = False
                            grpIinCurrentSense.Enabled = False
                            grpIinPiMeasurement.Enabled = False
                            cboPiCalTime.Enabled = False
                            grpPwrin.Enabled = False
                    End Select

                Case "XDPE14243A"
                    Select Case cboIinSource.SelectedIndex
                        Case 0 'PI Estimate
                            grpIinPiMeasurement.Enabled = False
                            cboPiCalTime.Enabled = False
                            grpIinCurrentSense.Enabled = False
                            grpIinEstimate.Enabled = True
                            grpPwrin.Enabled = False
                        Case 1 'Current Sense
                            grpIinPiMeasurement.Enabled = False
                            cboPiCalTime.Enabled = False
                            grpIinCurrentSense.Enabled = True
                            grpIinEstimate.Enabled = False
                            grpPwrin.Enabled = False
                        Case Else
                            cboIinSource.SelectedIndex = -1
                            SetError(cboIinSource.Parent, "select a valid item")
                            grpIinEstimate.Enabled = False
                            grpIinCurrentSense.Enabled = False
                            grpIinPiMeasurement.Enabled = False
                            cboPiCalTime.Enabled = False
                            grpPwrin.Enabled = False
                    End Select

                Case "XDPE14284A", "XDPE18284A"
                    Dim TSEN2Degrade As Integer
                    ' With the common-footprint option checked, only the current-sense group is
                    ' enabled, whatever source index is selected. The TSEN2 register check is
                    ' skipped on this path.
                    Select Case chkCommonFootprint.Checked
                        Case True
                            grpIinPiMeasurement.Enabled = False
                            cboPiCalTime.Enabled = False
                            grpIinCurrentSense.Enabled = True
                            grpIinEstimate.Enabled = False
                            grpPwrin.Enabled = False
                        Case False
                            ' There is no Case Else here, so an index outside 0 to 6 leaves the
                            ' group boxes as they were, and nothing is cleared.
                            Select Case cboIinSource.SelectedIndex
                                Case 0 'PI Estimate
                                    grpIinPiMeasurement.Enabled = False
                                    cboPiCalTime.Enabled = False
                                    grpIinCurrentSense.Enabled = False
                                    grpIinEstimate.Enabled = True
                                    grpPwrin.Enabled = False
                                Case 1 'Current Sense
                                    grpIinPiMeasurement.Enabled = False
                                    cboPiCalTime.Enabled = False
                                    grpIinCurrentSense.Enabled = True
                                    grpIinEstimate.Enabled = False
                                    grpPwrin.Enabled = False
                                    TSEN2Degrade = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TS_VAUX_SRC_SEL)
                                    SetError(cboIinSource.Parent, "")
                                    If TSEN2Degrade = 3 Then
                                        SetError(cboIinSource.Parent, "TSEN2 is set for 2 Function, please double check which function will be used.")
                                    End If
                                Case 2 'Vin and Iin
                                    grpIinPiMeasurement.Enabled = False
                                    cboPiCalTime.Enabled = False
                                    grpIinCurrentSense.Enabled = True
                                    grpIinEstimate.Enabled = False
                                    grpPwrin.Enabled = False

                                Case 3 'PI Measurement
                                    grpIinPiMeasurement.Enabled = True
                                    cboPiCalTime.Enabled = True
                                    grpIinCurrentSense.Enabled = False
                                    grpIinEstimate.Enabled = False
                                    grpPwrin.Enabled = False

                                Case 4 'Pin
                                    grpIinPiMeasurement.Enabled = False
                                    cboPiCalTime.Enabled = False
                                    ' Pin and Pin_smooth (indexes 4 and 5) are the only choices
                                    ' that enable the input-power group. They also need both the
                                    ' current-sense and estimate groups enabled.
                                    grpIinCurrentSense.Enabled = True
                                    grpIinEstimate.Enabled = True
                                    grpPwrin.Enabled = True

                                Case 5 'Pin_smooth
                                    grpIinPiMeasurement.Enabled = False
                                    cboPiCalTime.Enabled = False
                                    grpIinCurrentSense.Enabled = True
                                    grpIinEstimate.Enabled = True
                                    grpPwrin.Enabled = True

                                Case 6 'Not setup
                                    grpIinPiMeasurement.Enabled = False
                                    cboPiCalTime.Enabled = False
                                    grpIinCurrentSense.Enabled = False
                                    grpIinEstimate.Enabled = False
                                    grpPwrin.Enabled = False
                            End Select
                    End Select
                Case Else
                    Select Case cboIinSource.SelectedIndex
                        Case 0 'PI Estimate
                            grpIinPiMeasurement.Enabled = False
                            cboPiCalTime.Enabled = False
                            grpIinCurrentSense.Enabled = False
                            grpIinEstimate.Enabled = True
                            grpPwrin.Enabled = False
                        Case 1 'Current Sense
                            grpIinPiMeasurement.Enabled = False
                            cboPiCalTime.Enabled = False
                            grpIinCurrentSense.Enabled = True
                            grpIinEstimate.Enabled = False
                            grpPwrin.Enabled = False
                            Dim TSEN2Degrade As Integer
                            TSEN2Degrade = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TS_VAUX_SRC_SEL)
                            SetError(cboIinSource.Parent, "")
                            If TSEN2Degrade = 3 Then
                                SetError(cboIinSource.Parent, "TSEN2 is set for 2 Function, please double check which function will be used.")
                            End If
                        Case 2 'Vin and Iin
                            grpIinPiMeasurement.Enabled = False
                            cboPiCalTime.Enabled = False
                            grpIinCurrentSense.Enabled = True
                            grpIinEstimate.Enabled = False
                            grpPwrin.Enabled = False

                        Case 3 'PI Measurement
                            grpIinPiMeasurement.Enabled = True
                            cboPiCalTime.Enabled = True
                            grpIinCurrentSense.Enabled = False
                            grpIinEstimate.Enabled = False
                            grpPwrin.Enabled = False

                        Case 4 'Pin
                            grpIinPiMeasurement.Enabled = False
                            cboPiCalTime.Enabled = False
                            grpIinCurrentSense.Enabled = True
                            grpIinEstimate.Enabled = True
                            grpPwrin.Enabled = True

                        Case 5 'Pin_smooth
                            grpIinPiMeasurement.Enabled = False
                            cboPiCalTime.Enabled = False
                            grpIinCurrentSense.Enabled = True
                            grpIinEstimate.Enabled = True
                            grpPwrin.Enabled = True

                        Case 6 'Not setup
                            grpIinPiMeasurement.Enabled = False
                            cboPiCalTime.Enabled = False
                            grpIinCurrentSense.Enabled = False
                            grpIinEstimate.Enabled = False
                            grpPwrin.Enabled = False
                        Case Else
                            cboIinSource.SelectedIndex = -1
                            SetError(cboIinSource.Parent, "select a valid item")
                            grpIinEstimate.Enabled = False
                            grpIinCurrentSense.Enabled = False
                            grpIinPiMeasurement.Enabled = False
                            cboPiCalTime.Enabled = False
                            grpPwrin.Enabled = False
                    End Select
            End Select

            ' Marks the settings as unwritten. Unlike the numeric handlers, this line is not gated
            ' by FormLoaded, so a selection made while loading also adds the asterisk.
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' One shared handler for numeric fields that need no extra calculation. It only marks pending
    ''' changes, and only after loading has finished.
    ''' </summary>
    Private Sub nud_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudVinOn.ValueChanged, nudVinReadingOffset.ValueChanged, nudIinOffset.ValueChanged, nudPiVinSenseGain.ValueChanged, nudPiIinSenseGain.ValueChanged, nudPiVinOffset.ValueChanged, nudVauxSenseGain.ValueChanged, nudVauxReadingOffset.ValueChanged, nudIinEstimateOffset.ValueChanged, nudIinEstimateGain.ValueChanged, nudPinProtectionThr.ValueChanged, nudIinProtectionThr.ValueChanged, nudVinFixed.ValueChanged, nudVauxUVP.ValueChanged, nudVauxOn.ValueChanged, nudVinFullscale.ValueChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    ''' <summary>
    ''' Above 4095 the step grows to 2, so the arrow keys move in steps of 2 in the upper range. The
    ''' equivalent gain is the raw value divided by 9600, for example 4800 gives 0.5. That text is
    ''' updated even during loading.
    ''' </summary>
    Private Sub nudIinSenseGain_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudIinSenseGain.ValueChanged
        If nudIinSenseGain.Value <= 4095 Then
            nudIinSenseGain.Increment = 1
        Else
            nudIinSenseGain.Increment = 2
        End If
        txtBoxIinEqGain.Text = CStr(nudIinSenseGain.Value / 9600)
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Same step rule as the Iin gain, but above 4095 the step is 4.
    ''' </summary>
    Private Sub nudPinSenseGain_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudPinSenseGain.ValueChanged
        If nudPinSenseGain.Value <= 4095 Then
            nudPinSenseGain.Increment = 1
        Else
            nudPinSenseGain.Increment = 4
        End If
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudVaux_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudVauxSenseR1.ValueChanged, nudVauxSenseR2.ValueChanged
        If FormLoaded Then
            ' The maximum sensed voltage is 1.2 * (1 + R1/R2). With R1 = 14 and R2 = 1 this gives
            ' 1.2 * 15 = 18.000, shown with three decimals.
            txtVauxSenseMax.Text = Format(1.2 * (1 + (nudVauxSenseR1.Value / nudVauxSenseR2.Value)), "0.000")
            btnWrite.Text = "Write to device*"
            CheckVauxWarning()
        End If
    End Sub

    ''' <summary>
    ''' Recommends an aux sense gain of 1.2 * (1 + R1/R2) * 32.06262230919765, rounded to a whole
    ''' number. For R1 = 14 and R2 = 1 that is 18 * 32.0626... = 577.13, so 577. A warning appears
    ''' whenever the entered gain differs from that value, and is cleared when the two match.
    ''' </summary>
    Private Sub CheckVauxWarning()
        Dim CheckValue As Single
        CheckValue = 1.2 * (1 + nudVauxSenseR1.Value / nudVauxSenseR2.Value) * 32.06262230919765
        If nudVauxSenseGain.Value <> Math.Round(CheckValue) Then
            SetWarning(nudVauxSenseGain, "Recommended value is " & Math.Round(CheckValue).ToString)
        Else
            SetWarning(nudVauxSenseGain, "")
        End If

    End Sub
    ''' <summary>
    ''' Re-runs both Vin checks because both recommendations depend on the resistors and are shown
    ''' next to the gain and full-scale fields.
    ''' </summary>
    Private Sub nudVinSenseGain_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudVinSenseGain.ValueChanged
        If FormLoaded Then
            CheckVinFullScaleWarning()
            CheckVinSenseGainWarning()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Changing either Vin resistor alters both the recommended full scale and the recommended
    ''' gain, so both warnings are recomputed.
    ''' </summary>
    Private Sub nudVinSense_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudVinSenseR1.ValueChanged, nudVinSenseR2.ValueChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
            CheckVinFullScaleWarning()
            CheckVinSenseGainWarning()
        End If
    End Sub

    ''' <summary>
    ''' Not gated by FormLoaded, so this also marks pending changes when the value is set during
    ''' loading.
    ''' </summary>
    Private Sub nudVinUvp_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudVinUVP.ValueChanged
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub nudVinOVP_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudVinOVP.ValueChanged
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' The recommendation is formatted to two decimals before it is compared, so the check works to
    ''' 0.01. For R1 = 14 and R2 = 1 the string "18.00" converts to 18, and any other full-scale
    ''' value gets a warning.
    ''' </summary>
    Private Sub CheckVinFullScaleWarning()
        Dim CheckValue As Single
        CheckValue = Format(1.2 * (1 + nudVinSenseR1.Value / nudVinSenseR2.Value), "0.00")
        If nudVinFullscale.Value <> CheckValue Then
            SetWarning(nudVinFullscale, "Recommended value is " & CheckValue.ToString)
        Else
            SetWarning(nudVinFullscale, "")
        End If
    End Sub
    ''' <summary>
    ''' Same recommendation formula as the aux gain, applied to the Vin resistors. For example, 14/1
    ''' recommends 577.
    ''' </summary>
    Private Sub CheckVinSenseGainWarning()
        Dim CheckValue As Single
        CheckValue = 1.2 * (1 + nudVinSenseR1.Value / nudVinSenseR2.Value) * 32.06262230919765
        If nudVinSenseGain.Value <> Math.Round(CheckValue) Then
            SetWarning(nudVinSenseGain, "Recommended value is " & Math.Round(CheckValue).ToString)
        Else
            SetWarning(nudVinSenseGain, "")
        End If
    End Sub

    ''' <summary>
    ''' When the user leaves a numeric box with its text cleared, the text at Controls(1) is
    ''' refilled with the current Value. The format string is "0." padded with zeros to
    ''' DecimalPlaces + 2 characters, so with 2 decimal places the format is "0.00" and 1.5 shows as
    ''' "1.50".
    ''' </summary>
    Private Sub nud_Leave(sender As System.Object, e As System.EventArgs) Handles nudVinOn.Leave, nudVinOVP.Leave, nudVinSenseGain.Leave, nudVinReadingOffset.Leave, nudIinSenseGain.Leave, nudIinOffset.Leave, nudPiVinSenseGain.Leave, nudPiIinSenseGain.Leave, nudPiVinOffset.Leave, nudIinEstimateOffset.Leave, nudIinEstimateGain.Leave, nudPinProtectionThr.Leave, nudIinProtectionThr.Leave, nudVinFixed.Leave, nudVinSenseR2.Leave, nudVauxUVP.Leave, nudVauxOn.Leave, nudVauxSenseR2.Leave, nudVauxSenseR1.Leave, nudVauxSenseGain.Leave, nudVauxReadingOffset.Leave, nudVsysSenseGain.Leave, nudPinSenseGain.Leave
        Dim CurrentNud As NumericUpDown = CType(sender, NumericUpDown)

        If CurrentNud.Controls(1).Text = "" Then
            CurrentNud.Controls(1).Text = Format(CurrentNud.Value, "0.".PadRight(CurrentNud.DecimalPlaces + 2, "0"c))
        End If
    End Sub
    Private Sub nudVsys_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudVsysSenseR1.ValueChanged, nudVsysSenseR2.ValueChanged
        If FormLoaded Then
            ' Same maximum-voltage formula as for Vaux, applied to the Vsys resistor pair.
            txtVsysSenseMax.Text = Format(1.2 * (1 + (nudVsysSenseR1.Value / nudVsysSenseR2.Value)), "0.000")
            btnWrite.Text = "Write to device*"
            CheckVsysWarning()
        End If
    End Sub

    ''' <summary>
    ''' Gives a recommended Vsys gain with the same 32.0626... formula, then checks whether the
    ''' TSEN2 pin is claimed twice.
    ''' </summary>
    Private Sub CheckVsysWarning()
        Dim CheckValue As Single
        Dim TSEN2Degrade As Integer
        CheckValue = 1.2 * (1 + nudVsysSenseR1.Value / nudVsysSenseR2.Value) * 32.06262230919765
        If nudVsysSenseGain.Value <> Math.Round(CheckValue) Then
            SetWarning(nudVsysSenseGain, "Recommended value is " & Math.Round(CheckValue).ToString)
        Else
            SetWarning(nudVsysSenseGain, "")
        End If
        If FormLoaded Then
            ' The register is read only after loading has finished. The SelectedIndex test runs
            ' first, so SelectedItem is never Nothing when its text is compared.
            TSEN2Degrade = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TS_VAUX_SRC_SEL)
            If cboIinSource.SelectedIndex >= 0 Then
                ' The warning appears only for this exact item text together with TS_VAUX_SRC_SEL
                ' = 3. Renaming the combo item would turn this check off without any error.
                ' SetWarning is used here, while the combo handler uses SetError for the same
                ' condition.
                If cboIinSource.SelectedItem.ToString = "Iin Sense Amplifier with TSEN2_ISYS_VAUX pin (Isys)" And TSEN2Degrade = 3 Then
                    SetWarning(cboIinSource.Parent, "TSEN2 is set for 2 Function, please double check which function will be used.")
                Else
                    SetWarning(cboIinSource.Parent, "")
                End If
            End If
        End If
    End Sub
    Private Sub nudVsysSenseGain_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudVsysSenseGain.ValueChanged
        If FormLoaded Then
            CheckVsysWarning()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Marks pending changes whenever the clear-fault option is toggled, with no FormLoaded gate.
    ''' </summary>
    Private Sub chk_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkClearFaultWhenVinToggle.CheckedChanged
        btnWrite.Text = "Write to device*"
    End Sub


#End Region


    ''' <summary>
    ''' Reloads the whole form for the device currently selected in GlobalVariables. It copies the
    ''' group and device indexes into the form's own fields, which the event handlers then use. Any
    ''' exception is shown in a message box with the form title instead of being passed to the
    ''' caller.
    ''' </summary>
    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        Dim Vin_Full_L As Integer
        Dim Vin_Full_H As Integer
        Dim FullScale As Single

        Try
            If SelectedDeviceIndex <> -1 Then
                ' In 8-bit mode the stored address is doubled before it is shown, so a stored 0x20
                ' shows as 0x40. The hex text is padded to two digits, so 5 shows as 0x05.
                If GlobalVariables.Use8BitAddress Then
                    Me.Text = "Input Settings" & " - " & "0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
                Else
                    Me.Text = "Input Settings" & " - " & "0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
                End If
                ' The common-footprint option is offered only on XDPE14284A and XDPE18284A. On
                ' other parts it is hidden, which also keeps the Vsys tab from being added further
                ' down.
                If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE14284A" Or GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE18284A" Then
                    chkCommonFootprint.Visible = True
                Else
                    chkCommonFootprint.Visible = False
                End If
                If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE14284A" Or GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE18284A" Then
                    chkCommonFootprint.Visible = True
                Else
                    chkCommonFootprint.Visible = False
                End If

                ' A stored resistor value of 0 is treated as unset and replaced by the default R1
                ' = 14, R2 = 1. The full-scale and sense-max formulas below then divide by a
                ' nonzero R2 and get 18 by default.
                If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VinSenseR1 = 0 Then
                    SetValue(nudVinSenseR1, 14)
                Else
                    SetValue(nudVinSenseR1, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VinSenseR1)
                End If

                If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VinSenseR2 = 0 Then
                    SetValue(nudVinSenseR2, 1)
                Else
                    SetValue(nudVinSenseR2, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VinSenseR2)
                End If

                If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VauxSenseR1 = 0 Then
                    SetValue(nudVauxSenseR1, 14)
                Else
                    SetValue(nudVauxSenseR1, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VauxSenseR1)
                End If

                If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VauxSenseR2 = 0 Then
                    SetValue(nudVauxSenseR2, 1)
                Else
                    SetValue(nudVauxSenseR2, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VauxSenseR2)
                End If

                If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VsysSenseR1 = 0 Then
                    SetValue(nudVsysSenseR1, 14)
                Else
                    SetValue(nudVsysSenseR1, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VsysSenseR1)
                End If

                If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VsysSenseR2 = 0 Then
                    SetValue(nudVsysSenseR2, 1)
                Else
                    SetValue(nudVsysSenseR2, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VsysSenseR2)
                End If

                ' The full scale is built from a high and a low register. The high byte counts in
                ' steps of 2.56 (256 * 0.01) and the low byte in steps of 0.01, so H = 7 and L = 4
                ' give 17.92 + 0.04 = 17.96.
                Vin_Full_H = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.VIN_FULLSCALE_H)
                Vin_Full_L = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.VIN_FULLSCALE_L)
                SetValue(nudVinFullscale, Format(Vin_Full_H * 2.56 + Vin_Full_L * 0.01, "0.00"))
                FullScale = Format(1.2 * (1 + nudVinSenseR1.Value / nudVinSenseR2.Value), "0.00")
                ' Here the warning is only ever set, never cleared, and its text also names the
                ' R1/R2 resistors. A later call to CheckVinFullScaleWarning replaces it.
                If nudVinFullscale.Value <> FullScale Then
                    SetWarning(nudVinFullscale, "Recommended value is " & FullScale.ToString & " based on the entered R1/R2 resistors")
                End If
                ' These fields are filled here directly because the resistor handlers skip this
                ' work while FormLoaded is still false.
                txtVauxSenseMax.Text = Format(1.2 * (1 + (nudVauxSenseR1.Value / nudVauxSenseR2.Value)), "0.000")

                txtVsysSenseMax.Text = Format(1.2 * (1 + (nudVsysSenseR1.Value / nudVsysSenseR2.Value)), "0.000")


                UpdateVinOVP()

                ' Passes each direct child control of every tab page to the RefreshForm overload
                ' that takes a single control. Controls nested deeper are reached only if that
                ' overload handles them.
                For Each TabPage As TabPage In tbcTopLevel.TabPages
                    For Each aControl As Control In TabPage.Controls
                        RefreshForm(aControl)
                    Next
                Next

                ' The common-footprint box is checked only when the footprint enable bit is 1, PI
                ' measurement and Iin estimate are both 0, and ISYS_SRC_SEL is 1. Any other
                ' combination leaves it unchecked.
                Dim ComDecoderDegrage As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.COMMON_FOOTPRINT_EN)
                Dim PiRemoveBit As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PI_MEAS_EN)
                Dim IinEstRemoveBit As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_EST_EN)
                Dim IsysSen As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ISYS_SRC_SEL)
                If ComDecoderDegrage = 0 Then
                    chkCommonFootprint.Checked = False
                ElseIf ComDecoderDegrage = 1 And PiRemoveBit = 0 And IinEstRemoveBit = 0 And IsysSen = 1 Then
                    chkCommonFootprint.Checked = True
                Else
                    chkCommonFootprint.Checked = False
                End If


                ' The Vsys tab is shown only for a visible, checked common-footprint option.
                ' Inserting only at a count of 3 and removing only at a count of 4 means repeated
                ' refreshes never add the tab twice or remove a different one.
                If chkCommonFootprint.Visible = True And chkCommonFootprint.Checked Then
                    If tbcTopLevel.TabPages.Count = 3 Then
                        tbcTopLevel.TabPages.Insert(3, tabVsys)
                    End If
                Else
                    If tbcTopLevel.TabPages.Count = 4 Then
                        tbcTopLevel.TabPages.Remove(tabVsys)
                    End If
                End If

                ' Index 0 of the Vaux usage combo turns off the Vaux source, sense network,
                ' settings and reading offset. Any other index turns them all on.
                If cboVauxEnabledFor.SelectedIndex = 0 Then
                    cboVauxSource.Enabled = False
                    grpVauxSenseNetwork.Enabled = False
                    grpVauxSettings.Enabled = False
                    nudVauxReadingOffset.Enabled = False
                Else
                    cboVauxSource.Enabled = True
                    grpVauxSenseNetwork.Enabled = True
                    grpVauxSettings.Enabled = True
                    nudVauxReadingOffset.Enabled = True
                End If
            End If
        Catch ex As Exception
            ' The message box uses the form title set above, so it names the device address when
            ' the failure happens after that point.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


End Class
