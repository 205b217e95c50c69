' Handles the VR14 device form's control events and its periodic telemetry refresh. Numeric and
' combo-box change handlers recompute derived displays, mark empty selections by calling SetError
' on each control's parent container, and call UpdateWriteButtonText. Most of them make that last
' call only once FormLoaded is set, so filling the form during load does not touch the write
' button. Any OTP mode combo whose SelectedIndex equals the IMVP9 value of the private vrMode enum
' enables that loop's VR-settle-alert and slew-rate groups, whose entries are then checked one by
' one. A timer tick copies measured values of the selected device in Board into text boxes and
' turns status-register bits into red or green lamps, stopping the timer while it works and
' starting it again afterwards.
Partial Public Class SequoiaVR14
    Inherits System.Windows.Forms.Form

#Region "Global Variables"

#End Region

#Region "Sub Routines"

#Region "nudLoopAPinAlert"

    ''' <summary>
    ''' Both the base and the additional numeric box raise this handler, so the actual pin-alert
    ''' display stays current whichever one changes. When register LP0_HC_SUPPORT of the selected
    ''' device reads 1, the two values are added: a base of 50 and an add of 10 show 60. Any other
    ''' register value shows the base alone, and the add box has no effect on the display.
    ''' </summary>
    Private Sub nudLoopAPinAlert_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopAPinAlert.ValueChanged, nudLoopAPinAlertAdd.ValueChanged

        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_HC_SUPPORT) = 1 Then 'HCM
            ' Both operands are Decimal, so + adds them as numbers before the implicit conversion
            ' to text, rather than joining two strings.
            txtLoopAActualPinAlert.Text = nudLoopAPinAlert.Value + nudLoopAPinAlertAdd.Value
        Else
            txtLoopAActualPinAlert.Text = nudLoopAPinAlert.Value
        End If

        ' The text box is refreshed even during load, but UpdateWriteButtonText waits until
        ' FormLoaded is set, so loading values into the form does not call it.
        If FormLoaded Then
            UpdateWriteButtonText()
        End If

    End Sub

#End Region

#Region "nudLoopBPinAlert"

    ''' <summary>
    ''' Loop B counterpart of the handler above, reading LP1_HC_SUPPORT instead. With that register
    ''' at 1, a base of 40 and an add of 5 show 45; otherwise the display shows 40.
    ''' </summary>
    Private Sub nudLoopBPinAlert_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopBPinAlert.ValueChanged, nudLoopBPinAlertAdd.ValueChanged

        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_HC_SUPPORT) = 1 Then 'HCM
            txtLoopBActualPin.Text = nudLoopBPinAlert.Value + nudLoopBPinAlertAdd.Value
        Else
            txtLoopBActualPin.Text = nudLoopBPinAlert.Value
        End If

        If FormLoaded Then
            UpdateWriteButtonText()
        End If

    End Sub

#End Region

#Region "GroupBox E - Configuration Parameters"

#Region "cboLoopBb2"

    ''' <summary>
    ''' Validation and the write-button refresh both sit inside the FormLoaded check, so selections
    ''' made while the form is being filled raise no error marks.
    ''' </summary>
    Private Sub cboLoopBb2_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboLoopBb2.SelectedIndexChanged

        Dim ErrorMsg As String = ""

        If FormLoaded Then

            'Validate
            If cboLoopBb2.SelectedIndex = -1 And cboLoopBb2.Enabled Then
                ' Only a combo that is enabled and has nothing selected (SelectedIndex -1) is
                ' flagged; a disabled combo with no selection passes.
                ErrorMsg = "Select a valid item"
            Else
                ErrorMsg = ""
            End If
            ' The message is given against the parent container, not the combo itself. When the
            ' selection is valid or the combo is disabled, an empty string is passed instead.
            SetError(cboLoopBb2.Parent, ErrorMsg)

            'Write Button
            UpdateWriteButtonText()

        End If

    End Sub

#End Region

#Region "cboLoopBb3"

    ''' <summary>
    ''' Same rule as for cboLoopBb2: the combo is flagged only when enabled with SelectedIndex -1,
    ''' and only after load.
    ''' </summary>
    Private Sub cboLoopBb3_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboLoopBb3.SelectedIndexChanged

        Dim ErrorMsg As String = ""

        If FormLoaded Then

            'Validate
            If cboLoopBb3.SelectedIndex = -1 And cboLoopBb3.Enabled Then
                ErrorMsg = "Select a valid item"
            Else
                ErrorMsg = ""
            End If
            SetError(cboLoopBb3.Parent, ErrorMsg)

            'Write Button
            UpdateWriteButtonText()

        End If

    End Sub

#End Region

#Region "cboLoopBb2FastPsysLoopUses"

    ''' <summary>
    ''' Same validation pattern, applied to the loop B b2 fast Psys combo and gated on FormLoaded.
    ''' </summary>
    Private Sub cboLoopBb2FastPsysLoopUses_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboLoopBb2FastPsysLoopUses.SelectedIndexChanged

        Dim ErrorMsg As String = ""

        If FormLoaded Then

            'Validate
            If cboLoopBb2FastPsysLoopUses.SelectedIndex = -1 And cboLoopBb2FastPsysLoopUses.Enabled Then
                ErrorMsg = "Select a valid item"
            Else
                ErrorMsg = ""
            End If
            SetError(cboLoopBb2FastPsysLoopUses.Parent, ErrorMsg)

            'Write Button
            UpdateWriteButtonText()

        End If

    End Sub

#End Region

#Region "cboLoopBb3FastPsysLoopUses"

    ''' <summary>
    ''' Same validation pattern, applied to the loop B b3 fast Psys combo and gated on FormLoaded.
    ''' </summary>
    Private Sub cboLoopBb3FastPsysLoopUses_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboLoopBb3FastPsysLoopUses.SelectedIndexChanged

        Dim ErrorMsg As String = ""

        If FormLoaded Then

            'Validate
            If cboLoopBb3FastPsysLoopUses.SelectedIndex = -1 And cboLoopBb3FastPsysLoopUses.Enabled Then
                ErrorMsg = "Select a valid item"
            Else
                ErrorMsg = ""
            End If
            SetError(cboLoopBb3FastPsysLoopUses.Parent, ErrorMsg)

            'Write Button
            UpdateWriteButtonText()

        End If

    End Sub

#End Region

#Region "cboSetVID"

    ''' <summary>
    ''' Shared by four loop A combos, so the control is taken from sender rather than named. Unlike
    ''' the loop B handlers above, this one has no FormLoaded check, so validation and
    ''' UpdateWriteButtonText also run while the form is being populated.
    ''' </summary>
    Private Sub cboLoopASetVid0v_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboLoopALockVid.SelectedIndexChanged, cboLoopASetVid0v.SelectedIndexChanged, cboLoopAb3FastPsysLoopUses.SelectedIndexChanged, cboLoopAb2FastPsysLoopUses.SelectedIndexChanged

        ' The implicit cast from Object succeeds because each event listed in Handles comes from a
        ' ComboBox.
        Dim cbo As ComboBox = sender
        Dim errorMsg As String = ""

        ' And evaluates both sides. The mark is set only for an enabled combo at index -1.
        If cbo.SelectedIndex = -1 And cbo.Enabled Then
            errorMsg = "Select a valid item."
        Else
            errorMsg = ""
        End If
        SetError(cbo.Parent, errorMsg)

        'Write button
        UpdateWriteButtonText()

    End Sub

#End Region

#End Region

#Region "GroupBox G - Current Settings"

#Region "Adjust Power Resolution Bar and Max Pin"


    Private Sub txtLoopBPinMaxResolution_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtLoopBPinMaxResolution.TextChanged

    End Sub

    ''' <summary>
    ''' Runs on every change to the text, including changes made in code. It passes no arguments to
    ''' Action_60_1_16, so any data that routine uses comes from outside this handler.
    ''' </summary>
    Private Sub txtLoopBPinMax_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtLoopBPinMax.TextChanged

        Action_60_1_16()

    End Sub

#End Region

#End Region

#Region "Help Form Button"

    ''' <summary>
    ''' Each click opens the same SVIDSequoia entry of SequoiaHelpDocuments through LaunchHelpFile.
    ''' </summary>
    Private Sub btnHelp_Click_1(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click

        LaunchHelpFile(SequoiaHelpDocuments.SVIDSequoia)

    End Sub

    ''' <summary>
    ''' The handlers below compare combo SelectedIndex values directly with these numbers. The order
    ''' of items in the OTP mode combos must therefore match this enum, or a different selection
    ''' would enable the IMVP9-only groups.
    ''' </summary>
    Private Enum vrMode

        VR14 = 0
        VR13HC = 1
        VR13 = 2
        ''' <summary>
        ''' Index 3 is the only value the handlers test; 0 to 2 take the same branch as no
        ''' selection.
        ''' </summary>
        IMVP9 = 3

    End Enum

#End Region

#Region "W/P Error Checking"

#Region "cboLoopAWpFastOtp, cboLoopAWpSlowOtp, cboLoopAWpDecayOtp, cboLoopAWpTableOtp"

    ''' <summary>
    ''' Raised by any of the four loop A OTP mode combos. If at least one of them is at index 3
    ''' (IMVP9), both the VR-settle-alert and slew-rate groups are enabled. For example, Fast at 0
    ''' and Slow at 3 enables them, while all four at 0 to 2 or at -1 disables them. Enabling and
    ''' validation run even before FormLoaded, so the groups match the loaded values.
    ''' </summary>
    Private Sub cboLoopAWpFastOtp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboLoopAWpFastOtp.SelectedIndexChanged, cboLoopAWpSlowOtp.SelectedIndexChanged, cboLoopAWpTableOtp.SelectedIndexChanged, cboLoopAWpDecayOtp.SelectedIndexChanged
        'ACTIVE MODE: VR14, VR13HC, VR13, IMVP9
        '   Loop A: Fast, Slow, Decay, Table
        '   Loop A: Cause/Effect
        '           VRSet Alert
        '           Slew Rate
        '   Loop B: Fast, Slow, Decay, Table
        '   Loop B: Cause/Effect
        '           VRSet Alert, Slew Rate

        If cboLoopAWpFastOtp.SelectedIndex = vrMode.IMVP9 Or cboLoopAWpSlowOtp.SelectedIndex = vrMode.IMVP9 Or cboLoopAWpDecayOtp.SelectedIndex = vrMode.IMVP9 Or cboLoopAWpTableOtp.SelectedIndex = vrMode.IMVP9 Then

            'BEHAVIOR: VRSet Alert
            grpBLoopAWPVRSettlAlert.Enabled = True

            'BEHAVIOR: Slew Rate
            grpBLoopAWPSlewRate.Enabled = True

        Else 'Not IMVP9

            'BEHAVIOR: VRSet Alert
            grpBLoopAWPVRSettlAlert.Enabled = False
            'BEHAVIOR: Slew Rate
            grpBLoopAWPSlewRate.Enabled = False

        End If

        ' The checks below run only for an enabled group. Control.Enabled also reads False when a
        ' containing control is disabled, so the state set above is not the only input to these
        ' tests.
        Dim strError As String = ""
        If grpBLoopAWPVRSettlAlert.Enabled Then

            ' Each of the eight work-point combos, 0 to 7, is checked the same way. Unlike the
            ' other handlers, this tests only the group's Enabled state, not the combo's own, so
            ' an empty combo in an enabled group is always flagged.
            If cboLoopAVRSetAlertWp0.SelectedIndex = -1 Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            SetError(cboLoopAVRSetAlertWp0.Parent, strError)

            If cboLoopAVRSetAlertWp1.SelectedIndex = -1 Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            SetError(cboLoopAVRSetAlertWp1.Parent, strError)

            If cboLoopAVRSetAlertWp2.SelectedIndex = -1 Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            SetError(cboLoopAVRSetAlertWp2.Parent, strError)

            If cboLoopAVRSetAlertWp3.SelectedIndex = -1 Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            SetError(cboLoopAVRSetAlertWp3.Parent, strError)

            If cboLoopAVRSetAlertWp4.SelectedIndex = -1 Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            SetError(cboLoopAVRSetAlertWp4.Parent, strError)

            If cboLoopAVRSetAlertWp5.SelectedIndex = -1 Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            SetError(cboLoopAVRSetAlertWp5.Parent, strError)

            If cboLoopAVRSetAlertWp6.SelectedIndex = -1 Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            SetError(cboLoopAVRSetAlertWp6.Parent, strError)

            If cboLoopAVRSetAlertWp7.SelectedIndex = -1 Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            SetError(cboLoopAVRSetAlertWp7.Parent, strError)

        End If

        ' Slew-rate entries 0 to 7 follow the same rule as the alert entries above and are checked
        ' only while their group is enabled.
        If grpBLoopAWPSlewRate.Enabled Then

            If cboLoopASRWp0.SelectedIndex = -1 Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            SetError(cboLoopASRWp0.Parent, strError)

            If cboLoopASRWp1.SelectedIndex = -1 Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            SetError(cboLoopASRWp1.Parent, strError)

            If cboLoopASRWp2.SelectedIndex = -1 Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            SetError(cboLoopASRWp2.Parent, strError)

            If cboLoopASRWp3.SelectedIndex = -1 Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            SetError(cboLoopASRWp3.Parent, strError)

            If cboLoopASRWp4.SelectedIndex = -1 Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            SetError(cboLoopASRWp4.Parent, strError)

            If cboLoopASRWp5.SelectedIndex = -1 Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            SetError(cboLoopASRWp5.Parent, strError)

            If cboLoopASRWp6.SelectedIndex = -1 Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            SetError(cboLoopASRWp6.Parent, strError)

            If cboLoopASRWp7.SelectedIndex = -1 Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            SetError(cboLoopASRWp7.Parent, strError)

        End If

        'Enable Write button after data has been initially populated.
        If FormLoaded Then
            ' Only the write-button refresh waits for FormLoaded; the group state and the error
            ' marks are updated at any time.
            UpdateWriteButtonText()
        End If

    End Sub

#End Region

#Region "cboLoopBWpFastOtp, cboLoopBWpSlowOtp, cboLoopBWpDecayOtp, cboLoopBWpTableOtp"

    ''' <summary>
    ''' Loop B version of the handler above, driven by the loop B OTP combos and toggling the loop B
    ''' groups. Index 3 in any one of the four combos enables both groups; any other mix disables
    ''' them.
    ''' </summary>
    Private Sub cboLoopBWpFastOtp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboLoopBWpFastOtp.SelectedIndexChanged, cboLoopBWpSlowOtp.SelectedIndexChanged, cboLoopBWpTableOtp.SelectedIndexChanged, cboLoopBWpDecayOtp.SelectedIndexChanged
        'ACTIVE MODE: VR14, VR13HC, VR13, IMVP9
        '   Loop A: Fast, Slow, Decay, Table
        '   Loop A: Cause/Effect
        '           VRSet Alert
        '           Slew Rate
        '   Loop B: Fast, Slow, Decay, Table
        '   Loop B: Cause/Effect
        '           VRSet Alert, Slew Rate

        If cboLoopBWpFastOtp.SelectedIndex = vrMode.IMVP9 Or cboLoopBWpSlowOtp.SelectedIndex = vrMode.IMVP9 Or cboLoopBWpDecayOtp.SelectedIndex = vrMode.IMVP9 Or cboLoopBWpTableOtp.SelectedIndex = vrMode.IMVP9 Then

            'BEHAVIOR: VRSet Alert
            grpBLoopBWPVRSettlAlert.Enabled = True

            'BEHAVIOR: Slew Rate
            grpBLoopBWPSlewRate.Enabled = True

        Else 'Not IMVP9

            'BEHAVIOR: VRSet Alert
            grpBLoopBWPVRSettlAlert.Enabled = False
            'BEHAVIOR: Slew Rate
            grpBLoopBWPSlewRate.Enabled = False

        End If

        Dim strError As String = ""
        ' Alert entries 0 to 7 of loop B are checked only while their group reads as enabled.
        If grpBLoopBWPVRSettlAlert.Enabled Then

            If cboLoopBVRSetAlertWp0.SelectedIndex = -1 Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            SetError(cboLoopBVRSetAlertWp0.Parent, strError)

            If cboLoopBVRSetAlertWp1.SelectedIndex = -1 Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            SetError(cboLoopBVRSetAlertWp1.Parent, strError)

            If cboLoopBVRSetAlertWp2.SelectedIndex = -1 Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            SetError(cboLoopBVRSetAlertWp2.Parent, strError)

            If cboLoopBVRSetAlertWp3.SelectedIndex = -1 Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            SetError(cboLoopBVRSetAlertWp3.Parent, strError)

            If cboLoopBVRSetAlertWp4.SelectedIndex = -1 Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            SetError(cboLoopBVRSetAlertWp4.Parent, strError)

            If cboLoopBVRSetAlertWp5.SelectedIndex = -1 Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            SetError(cboLoopBVRSetAlertWp5.Parent, strError)

            If cboLoopBVRSetAlertWp6.SelectedIndex = -1 Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            SetError(cboLoopBVRSetAlertWp6.Parent, strError)

            If cboLoopBVRSetAlertWp7.SelectedIndex = -1 Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            SetError(cboLoopBVRSetAlertWp7.Parent, strError)

        End If

        ' Slew-rate entries 0 to 7 of loop B are checked under the same rule.
        If grpBLoopBWPSlewRate.Enabled Then

            If cboLoopBSRWp0.SelectedIndex = -1 Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            SetError(cboLoopBSRWp0.Parent, strError)

            If cboLoopBSRWp1.SelectedIndex = -1 Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            SetError(cboLoopBSRWp1.Parent, strError)

            If cboLoopBSRWp2.SelectedIndex = -1 Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            SetError(cboLoopBSRWp2.Parent, strError)

            If cboLoopBSRWp3.SelectedIndex = -1 Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            SetError(cboLoopBSRWp3.Parent, strError)

            If cboLoopBSRWp4.SelectedIndex = -1 Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            SetError(cboLoopBSRWp4.Parent, strError)

            If cboLoopBSRWp5.SelectedIndex = -1 Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            SetError(cboLoopBSRWp5.Parent, strError)

            If cboLoopBSRWp6.SelectedIndex = -1 Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            SetError(cboLoopBSRWp6.Parent, strError)

            If cboLoopBSRWp7.SelectedIndex = -1 Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            SetError(cboLoopBSRWp7.Parent, strError)

        End If

        'Enable Write button after data has been initially populated.
        If FormLoaded Then
            UpdateWriteButtonText()
        End If

    End Sub

#Region "cboLoopBWp____"

    ''' <summary>
    ''' Covers the plain work-point mode combos of both loops. These are not validated; a change
    ''' only refreshes the write button, and only once FormLoaded is set.
    ''' </summary>
    Private Sub cboLoopBWpFast_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboLoopBWpTable.SelectedIndexChanged, cboLoopBWpDecay.SelectedIndexChanged, cboLoopBWpSlow.SelectedIndexChanged, cboLoopBWpFast.SelectedIndexChanged, cboLoopAWpTable.SelectedIndexChanged, cboLoopAWpDecay.SelectedIndexChanged, cboLoopAWpSlow.SelectedIndexChanged, cboLoopAWpFast.SelectedIndexChanged

        'Enable Write button after data has been initially populated.
        If FormLoaded Then
            UpdateWriteButtonText()
        End If

    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Serves the HC active combos of both loops through sender. Nothing is read from sender until
    ''' FormLoaded is set, so selection changes during load are ignored entirely.
    ''' </summary>
    Private Sub cboLoopAHcActive_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboLoopAHcActive.SelectedIndexChanged, cboLoopBHcActive.SelectedIndexChanged

        Dim cbo As ComboBox
        Dim errorMsg As String = ""

        If FormLoaded Then

            cbo = sender

            ' Flagged only when the combo is enabled and has no selection, matching the other
            ' combo handlers.
            If cbo.SelectedIndex = -1 And cbo.Enabled Then
                errorMsg = "Select a valid item"
            Else
                errorMsg = ""
            End If

            SetError(cbo.Parent, errorMsg)

            'Write button
            UpdateWriteButtonText()

        End If

    End Sub

#End Region

#Region "SVID Telemetry Window"

    ''' <summary>
    ''' The timer is stopped on entry and started again as the last step, so the next interval
    ''' counts from the end of this pass and no tick fires while the displays are being updated.
    ''' </summary>
    Private Sub timerSVIDTelemetry_Tick(sender As System.Object, e As System.EventArgs) Handles timerSVIDTelemetry.Tick

        timerSVIDTelemetry.Stop()

        ' A value of -1 means no device is selected. In that case the displays keep their last
        ' values, and only the timer restart below runs.
        If SelectedDeviceIndex <> -1 Then

            'Check the status of the I2C bus communication
            If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 And TotalDevices > 0 Then

                ' Telemetry is shown only when the device's i2cOK field equals 2 and TotalDevices
                ' is above zero; otherwise the boxes are left unchanged. Values come from fields
                ' of the selected Board device, formatted with fixed decimals: a Vin of 12.3456
                ' shows 12.35.
                txtLoopAVin.Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Vin, "0.00")
                ' Current and power use three decimals, so a value of 1.2 shows 1.200.
                txtLoopAIin.Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Iin, "0.000")
                txtLoopAPin.Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Pin, "0.000")
                txtLoopAVout.Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAVout, "0.000")
                txtLoopAIout.Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAIout, "0.000")
                txtLoopAPout.Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAPout, "0.000")
                ' Temperature gets one decimal and a degree sign: 45.26 shows 45.3°.
                txtLoopATemperature.Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopATemp, "0.0") + "°"

                ' Vin, Iin and Pin are single device-wide fields, so loop B shows the same input
                ' values as loop A; only Vout, Iout, Pout and temperature differ per loop.
                txtLoopBVin.Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Vin, "0.00")
                txtLoopBIin.Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Iin, "0.000")
                txtLoopBPin.Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Pin, "0.000")
                txtLoopBVout.Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBVout, "0.000")
                txtLoopBIout.Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBIout, "0.000")
                txtLoopBPout.Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBPout, "0.000")
                txtLoopBTemperature.Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBTemp, "0.0") + "°"

#Region "Configuration Vout/Temp (Loop A ALTI) Status Registers"

                ' Each lamp reads the register, turns it into binary text with Int2Bin at width 8,
                ' takes one character by position and converts it with Str2Bln. A true value shows
                ' the red image and a false one the green image. Positions 6 and 7 of LP0_STAT2
                ' drive the data frame and parity lamps.
                If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_STAT2), 8).Substring(6, 1)) Then
                    'Data Frame Error
                    picLoopADataFrameError.BackgroundImage = My.Resources.WhiteRed
                Else
                    picLoopADataFrameError.BackgroundImage = My.Resources.WhiteGreen 'False
                End If

                If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_STAT2), 8).Substring(7, 1)) Then
                    'Parity Error
                    picLoopAParityError.BackgroundImage = My.Resources.WhiteRed
                Else
                    picLoopAParityError.BackgroundImage = My.Resources.WhiteGreen 'False
                End If

                ' Positions 5, 6 and 7 of LP0_STAT1 drive the ICC max, thermal alert and VR
                ' settled lamps. GetRegisterValue is called again for each lamp rather than once
                ' per register.
                If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_STAT1), 8).Substring(5, 1)) Then
                    'ICC Max
                    picLoopAICCMaxError.BackgroundImage = My.Resources.WhiteRed
                Else
                    picLoopAICCMaxError.BackgroundImage = My.Resources.WhiteGreen 'False
                End If

                If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_STAT1), 8).Substring(6, 1)) Then
                    'Thermal Alert
                    picLoopAThermalAlert.BackgroundImage = My.Resources.WhiteRed
                Else
                    picLoopAThermalAlert.BackgroundImage = My.Resources.WhiteGreen 'False
                End If

                ' The test is inverted here. The lamp is red while this bit is clear and green
                ' once it is set, since a set bit means the loop has settled.
                If Not Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_STAT1), 8).Substring(7, 1)) Then
                    'VR Settled
                    picLoopAVRSettled.BackgroundImage = My.Resources.WhiteRed
                Else
                    picLoopAVRSettled.BackgroundImage = My.Resources.WhiteGreen
                End If

#End Region

#Region "Configuration Iout/Temp (Loop B ALTI) Status Registers"

                ' Loop B lamps use the same character positions in LP1_STAT2 and LP1_STAT1 that
                ' loop A uses in the LP0 registers.
                If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_STAT2), 8).Substring(6, 1)) Then
                    'Data Frame Error
                    picLoopBDataFrameError.BackgroundImage = My.Resources.WhiteRed
                Else
                    picLoopBDataFrameError.BackgroundImage = My.Resources.WhiteGreen 'False
                End If

                If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_STAT2), 8).Substring(7, 1)) Then
                    'Parity Error
                    picLoopBParityError.BackgroundImage = My.Resources.WhiteRed
                Else
                    picLoopBParityError.BackgroundImage = My.Resources.WhiteGreen 'False
                End If

                ' Positions 5 and 6 of LP1_STAT1 light the loop B ICC max and thermal alert lamps
                ' red when true.
                If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_STAT1), 8).Substring(5, 1)) Then
                    'ICC Max
                    picLoopBICCMaxError.BackgroundImage = My.Resources.WhiteRed
                Else
                    picLoopBICCMaxError.BackgroundImage = My.Resources.WhiteGreen 'False
                End If

                If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_STAT1), 8).Substring(6, 1)) Then
                    'Thermal Alert
                    picLoopBThermalAlert.BackgroundImage = My.Resources.WhiteRed
                Else
                    picLoopBThermalAlert.BackgroundImage = My.Resources.WhiteGreen 'False
                End If

                ' Inverted as for loop A: red while the settled bit is clear, green once it is
                ' set.
                If Not Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_STAT1), 8).Substring(7, 1)) Then
                    'VR Settled
                    picLoopBVRSettled.BackgroundImage = My.Resources.WhiteRed
                Else
                    picLoopBVRSettled.BackgroundImage = My.Resources.WhiteGreen
                End If

#End Region

            End If

        End If

        ' This runs on every path through the method, including when no device is selected or the
        ' I2C check fails, so polling continues until other code stops the timer.
        timerSVIDTelemetry.Start()

    End Sub

#End Region

#End Region

End Class
