' Keeps the input-settings form's controls consistent with one another and with the selected
' device's registers as the user edits them. Combo-box and numeric-up-down handlers enable or
' disable dependent groups, flag empty or conflicting selections through SetError and SetWarning,
' and recompute recommended full-scale and gain values from the R1/R2 divider fields. Any edit
' appends an asterisk to the write button's caption to show there are unwritten changes. Most
' numeric handlers act only once FormLoaded is True, so RefreshForm can fill controls from the
' device record and registers without marking the form as edited. RefreshForm also copies the
' selected group and device indices from GlobalVariables into the fields the handlers use for
' register reads.
Partial Public Class SierraBInputSettings
    Inherits System.Windows.Forms.Form

    Private Sub cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        cboVauxEnabledFor.SelectedIndexChanged, cboVauxSource.SelectedIndexChanged, cboVinOVPResponse.SelectedIndexChanged, _
        cboVinSource.SelectedIndexChanged, cboVinSenseType.SelectedIndexChanged, cboVauxUVPResponse.SelectedIndexChanged, _
        cboIinSource.SelectedIndexChanged, cboPinProtectionResponse.SelectedIndexChanged, _
        cboPiCalTime.SelectedIndexChanged, cboPiReCalibrationCycle.SelectedIndexChanged, cboPiCalTemperature.SelectedIndexChanged
        Dim ErrorTooltip As String = ""

        Dim currentCombo As ComboBox = DirectCast(sender, ComboBox)
        ' A SelectedIndex of -1 means nothing is chosen, so the combo gets the "select a valid
        ' item" error; any real selection sets an empty message.
        If currentCombo.SelectedIndex = -1 Then
            ErrorTooltip = "select a valid item"
        Else
            ErrorTooltip = ""
        End If
        SetError(currentCombo, ErrorTooltip)

        Select Case currentCombo.Name

            Case cboVauxSource.Name
                ' The warning is reset first so an earlier warning does not stay once the
                ' conflicting combination is gone.
                SetWarning(cboVauxSource, "")
                Dim AddrA5_data As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.ISYS_SRC_SEL)
                ' The warning needs both conditions: source index 2 and an ISYS_SRC_SEL register
                ' reading of exactly 1.
                If cboVauxSource.SelectedIndex = 2 And AddrA5_data = 1 Then
                    SetWarning(cboVauxSource, "TSEN2 is set for 2 Function, please double check which function will be used.")
                End If
            Case cboVinSenseType.Name
                ' Only indices 0 and 1 change the picture; with nothing selected the old image
                ' stays, but the Vin OVP update still runs.
                If currentCombo.SelectedIndex = 0 Then
                    picVinSenseType.Image = My.Resources.PicDividerSenseType
                ElseIf currentCombo.SelectedIndex = 1 Then
                    picVinSenseType.Image = My.Resources.PicPISenseType
                End If
                UpdateVinOVP()

            Case cboVinSource.Name
                ' Only index 0 disables the fixed-Vin value and its labels; any other index,
                ' including -1, enables them.
                If currentCombo.SelectedIndex = 0 Then
                    nudVinFixed.Enabled = False
                    lblVinFixed.Enabled = False
                    lblVinFixedUnit.Enabled = False
                Else
                    nudVinFixed.Enabled = True
                    lblVinFixed.Enabled = True
                    lblVinFixedUnit.Enabled = True
                End If
            Case cboIinSource.Name
                ' The error set by the combo-wide check above is cleared here, so for this combo
                ' only the TSEN2 conflict below can leave an error showing.
                SetError(cboIinSource, "")
                Dim pn As String = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber
                ' This part number supports only the Estimate and Current Sense sources; any other
                ' index, including 2 and 3, disables all three Iin groups.
                If pn = "XDPE12283B" Then
                    Select Case cboIinSource.SelectedIndex
                        Case 0 'Estimate
                            grpIinEstimate.Enabled = True
                            grpIinCurrentSense.Enabled = False
                            grpIinPiMeasurement.Enabled = False
                            cboPiCalTime.Enabled = False
                        Case 1 'Current Sense
                            grpIinEstimate.Enabled = False
                            grpIinCurrentSense.Enabled = True
                            grpIinPiMeasurement.Enabled = False
                            cboPiCalTime.Enabled = False
                            'check if tsen2 is setting to 2 function
                            Dim a = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TS_VAUX_SRC_SEL)
                            ' The error is raised only when the TS_VAUX_SRC_SEL register reads
                            ' exactly 3.
                            If a = 3 Then
                                SetError(cboIinSource, "TSEN2 is set for 2 Function, please double check which function will be used.")
                            End If
                        Case Else
                            grpIinEstimate.Enabled = False
                            grpIinCurrentSense.Enabled = False
                            grpIinPiMeasurement.Enabled = False
                            cboPiCalTime.Enabled = False
                    End Select
                Else
                    Select Case cboIinSource.SelectedIndex
                        Case 0 'Estimate
                            grpIinEstimate.Enabled = True
                            grpIinCurrentSense.Enabled = False
                            grpIinPiMeasurement.Enabled = False
                            cboPiCalTime.Enabled = False
                        Case 1 'Current Sense
                            grpIinEstimate.Enabled = False
                            grpIinCurrentSense.Enabled = True
                            grpIinPiMeasurement.Enabled = False
                            cboPiCalTime.Enabled = False
                            'check if tsen2 is setting to 2 function
                            Dim a = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TS_VAUX_SRC_SEL)
                            If a = 3 Then
                                SetError(cboIinSource, "TSEN2 is set for 2 Function, please double check which function will be used.")
                            End If
                        ' Index 2 enables the same current-sense group as index 1 but skips the
                        ' TSEN2 register check.
                        Case 2
                            grpIinEstimate.Enabled = False
                            grpIinCurrentSense.Enabled = True
                            grpIinPiMeasurement.Enabled = False
                            cboPiCalTime.Enabled = False
                        ' This is the only case that enables the PI measurement group and the PI
                        ' calibration-time combo.
                        Case 3 'PI
                            grpIinEstimate.Enabled = False
                            grpIinCurrentSense.Enabled = False
                            grpIinPiMeasurement.Enabled = True
                            cboPiCalTime.Enabled = True
                        Case Else
                            grpIinEstimate.Enabled = False
                            grpIinCurrentSense.Enabled = False
                            grpIinPiMeasurement.Enabled = False
                            cboPiCalTime.Enabled = False
                    End Select
                End If

            Case cboVauxEnabledFor.Name
                ' Index 0 disables the Vaux source, sense network, settings and reading offset
                ' together; any other index enables them all.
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

        End Select
        ' This runs for every combo change, including changes made while the form is still
        ' loading.
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub nudVaux_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        nudVauxSenseR2.ValueChanged, nudVauxSenseR1.ValueChanged
        If FormLoaded = True Then
            ' The Vaux maximum is 1.2 V scaled by the divider ratio, shown to three decimals; for
            ' example, R1 = 100 and R2 = 10 give 1.2 × 11 = 13.200.
            txtVauxSenseMax.Text = Format(1.2 * (1 + nudVauxSenseR1.Value / nudVauxSenseR2.Value), "0.000")
            btnWrite.Text = "Write to device*"
            CheckVauxWarning()
        End If
    End Sub

    Private Sub CheckVauxWarning()
        ' The gain check recomputes the divider maximum itself instead of reading the text box, so
        ' it works whether or not the box has been updated.
        Dim vauxMaxVolts = 1.2 * (1 + nudVauxSenseR1.Value / nudVauxSenseR2.Value)
        Dim GainCode As Single = vauxMaxVolts * 32.06262230919765
        ' Recommended gain is the divider maximum times the fixed factor, rounded; for example,
        ' 13.2 × 32.0626… ≈ 423.23, so 423 is recommended and any other value gets a warning.
        If CDbl(nudVauxSenseGain.Value) <> Math.Round(GainCode) Then
            SetWarning(nudVauxSenseGain, "Recommended value is " & Math.Round(GainCode).ToString)
        Else
            SetWarning(nudVauxSenseGain, "")
        End If
    End Sub

    Private Sub nud_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        nudVauxReadingOffset.ValueChanged, nudVinOn.ValueChanged, nudVinOVP.ValueChanged, nudVinReadingOffset.ValueChanged, _
        nudVauxSenseGain.ValueChanged, nudVauxUVP.ValueChanged, nudVauxOn.ValueChanged, nudIinOffset.ValueChanged, _
        nudPiVinSenseGain.ValueChanged, nudPiIinSenseGain.ValueChanged, nudPiVinOffset.ValueChanged, _
        nudIinEstimateOffset.ValueChanged, nudIinEstimateGain.ValueChanged, nudPinProtectionThr.ValueChanged, nudIinProtectionThr.ValueChanged, nudVinFixed.ValueChanged
        If FormLoaded = True Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudPwrinSenseGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPwrinSenseGain.ValueChanged
        ' The increment is reset to 1 on each value change, even before FormLoaded is set.
        nudPwrinSenseGain.Increment = 1

        If FormLoaded = True Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudVinSenseGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudVinSenseGain.ValueChanged
        If FormLoaded = True Then
            ' A sense-gain change reruns both checks; the full-scale check does not depend on the
            ' gain, but both warnings are refreshed together.
            CheckVinFullScaleWarning()
            CheckVinSenseGainWarning()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudVinSense_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudVinSenseR2.ValueChanged, nudVinSenseR1.ValueChanged
        If FormLoaded = True Then
            btnWrite.Text = "Write to device*"
            CheckVinFullScaleWarning()
            CheckVinSenseGainWarning()
        End If
    End Sub
    Private Sub CheckVinFullScaleWarning()
        ' Format rounds the divider maximum to two decimals before it is converted back to Single,
        ' so the comparison is against the same value the message shows, for example 13.20.
        Dim MaxVolts As Single = Format(1.2 * (1 + nudVinSenseR1.Value / nudVinSenseR2.Value), "0.00")
        If CSng(nudVinFullscale.Value) <> MaxVolts Then
            SetWarning(nudVinFullscale, "Recommended value is " & MaxVolts.ToString)
        Else
            SetWarning(nudVinFullscale, "")
        End If
    End Sub
    Private Sub CheckVinSenseGainWarning()
        Dim MaxVolts As Single = (1.2 * (1 + nudVinSenseR1.Value / nudVinSenseR2.Value))
        ' Uses the same factor and rounding as the Vaux gain check, but with the Vin divider
        ' resistors.
        Dim GainCode As Single = MaxVolts * 32.06262230919765
        If CDbl(nudVinSenseGain.Value) <> Math.Round(GainCode) Then
            SetWarning(nudVinSenseGain, "Recommended value is " & Math.Round(GainCode).ToString)
        Else
            SetWarning(nudVinSenseGain, "")
        End If
    End Sub

    Private Sub nudVinUvp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudVinUVP.ValueChanged
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub nud_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudVauxReadingOffset.Leave, nudVinOn.Leave, _
        nudVinOVP.Leave, nudVinSenseGain.Leave, nudVinReadingOffset.Leave, nudVauxSenseGain.Leave, _
        nudVauxUVP.Leave, nudVauxOn.Leave, nudIinSenseGain.Leave, nudIinOffset.Leave, nudPiVinSenseGain.Leave, _
        nudPiIinSenseGain.Leave, nudPiVinOffset.Leave, nudIinEstimateOffset.Leave, nudIinEstimateGain.Leave, _
        nudPinProtectionThr.Leave, nudIinProtectionThr.Leave, nudVinFixed.Leave, nudVinSenseR2.Leave, nudVinSenseR1.Leave, _
        nudVauxSenseR2.Leave, nudVauxSenseR1.Leave, nudPwrinSenseGain.Leave


        Dim currentNud As NumericUpDown = DirectCast(sender, NumericUpDown)
        ' Child control 1 of a NumericUpDown is its text box; if the user leaves it blank, it is
        ' refilled with the current Value to the control's own number of decimals, for example
        ' "0.00" for two decimal places.
        If currentNud.Controls(1).Text = "" Then
            currentNud.Controls(1).Text = Format(currentNud.Value, "0.".PadRight(currentNud.DecimalPlaces + 2, "0"c))
        End If

    End Sub

    Private Sub chk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        chkClearFaultWhenVinToggle.CheckedChanged

        btnWrite.Text = "Write to device*"
    End Sub


    Private Sub RefreshForm()

        ' These fields must be set first, because every register read below and in the change
        ' handlers is indexed by them.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        Dim VIN_FULLSCALE_L, VIN_FULLSCALE_H As Integer
        Dim value As Single

        ' Any exception ends the refresh and is reported in a message box, and controls already set
        ' keep their new values.
        Try

            ' With no device selected (index -1), nothing is refreshed and the window title is
            ' left as it was.
            If SelectedDeviceIndex <> -1 Then
                If (GlobalVariables.Use8BitAddress) Then
                    ' In 8-bit mode the stored address is doubled before display, so 0x40 is shown
                    ' as 0x80; PadLeft keeps single-digit addresses two characters wide, such as
                    ' 0x05.
                    Me.Text = "Input Settings - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
                Else
                    Me.Text = "Input Settings - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
                End If

                'VIN SENSE
                If (GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VinSenseR1 = 0) Then
                    ' A stored R1 of zero is shown as 100 and a stored R2 of zero as 10, so the
                    ' divider formulas below have a nonzero denominator and start from the 13.2 V
                    ' example ratio.
                    SetValue(nudVinSenseR1, 100)
                Else
                    SetValue(nudVinSenseR1, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VinSenseR1)
                End If
                If (GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VinSenseR2 = 0) Then
                    SetValue(nudVinSenseR2, 10)
                Else
                    SetValue(nudVinSenseR2, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VinSenseR2)
                End If

                'VAUX SENSE
                If (GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VauxSenseR1 = 0) Then
                    SetValue(nudVauxSenseR1, 100)
                Else
                    SetValue(nudVauxSenseR1, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VauxSenseR1)
                End If
                If (GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VauxSenseR2 = 0) Then
                    SetValue(nudVauxSenseR2, 10)
                Else
                    SetValue(nudVauxSenseR2, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VauxSenseR2)
                End If

                'VIN FULLSCALE
                VIN_FULLSCALE_H = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.VIN_FULLSCALE_H)
                VIN_FULLSCALE_L = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.VIN_FULLSCALE_L)
                ' Full scale is rebuilt from two register bytes as H × 2.56 + L × 0.01; for
                ' example, H = 5 and L = 20 give 12.80 + 0.20 = 13.00.
                SetValue(nudVinFullscale, CSng(Format(VIN_FULLSCALE_H * 2.56 + VIN_FULLSCALE_L * 0.01, "0.00")))
                value = Format(1.2 * (1 + nudVinSenseR1.Value / nudVinSenseR2.Value), "0.00")
                ' Unlike CheckVinFullScaleWarning, this step only sets a warning on a mismatch and
                ' never clears an existing one.
                If CSng(nudVinFullscale.Value) <> value Then
                    SetWarning(nudVinFullscale, "Recommended value is " & value.ToString & " based on the entered R1/R2 resistors")
                End If

                txtVauxSenseMax.Text = Format(1.2 * (1 + nudVauxSenseR1.Value / nudVauxSenseR2.Value), "0.000")

                GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SVI2_ENABLE_CFG)
                GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PWM_VID_EN)
                Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_SPARE_CFG5), 16).Substring(0, 2)

                ' Only the direct child controls of each tab page are passed to the per-control
                ' RefreshForm overload.
                For Each page As TabPage In tbcTopLevel.TabPages
                    For Each Control As Control In page.Controls
                        RefreshForm(Control)
                    Next
                Next
                ' The Vin OVP update runs after the per-control refresh, so it sees the refreshed
                ' control values.
                UpdateVinOVP()
            End If
        Catch ex As Exception
            MessageBox.Show("Input Settings could not be fully refreshed; some values may be out of date." & Environment.NewLine & ex.Message, _
                "Input Settings", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
End Class
