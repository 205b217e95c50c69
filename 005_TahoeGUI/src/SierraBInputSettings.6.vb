' Drives the input-settings form for the selected group and device. It reads device registers to
' set the range of the VIN OVP spinner, opens a reusable input-sense design tool window, opens
' help, writes a register list for calibration, and shows the derived current gain as the current
' gain value changes.
Imports TahoeGUI.SierraBHelpDocumentsModule
Imports TahoeGUI.SierraBRegisterModule
Imports TahoeGUI.UsbCommandModule

Partial Public Class SierraBInputSettings
    Inherits System.Windows.Forms.Form

    Private Sub UpdateVinOVP()

        Dim pi_meas_enable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex,
                                                         SierraB.PI_MEAS_EN)
        Dim pi_vin_pwl_slope As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex,
                                                           SierraB.PI_VIN_PWL_SLOPE)

        Dim vin_pwl As Single

        ' Both branches round down to a multiple of 0.5. For example, a slope of 64 gives (2 +
        ' 1.5) / 0.5 = 7, so 3.5; a sense gain of 100 gives 3.125 / 0.5 = 6.25, floored to 6, so
        ' 3.0.
        If (pi_meas_enable <> 0) Then
            'If power meas enable is 1, then pi_vin_pwl_slope reg = vin_pwl/0.5
            vin_pwl = Math.Floor((pi_vin_pwl_slope / 32 + 1.5) / 0.5) * 0.5
        Else
            'see vin_pwl equation in EE file
            vin_pwl = Math.Floor(nudVinSenseGain.Value / 32 / 0.5) * 0.5
        End If
        nudVinOVP.Minimum = 0
        nudVinOVP.Maximum = vin_pwl
    End Sub

    Private Sub btnInputSenseDesignTool_Click(sender As Object, e As EventArgs) Handles btnInputSenseDesignTool.Click
        ' The tool form is created on first use and then reused, so its state persists between
        ' clicks.
        If frmInputSenseDesignTool Is Nothing Then
            frmInputSenseDesignTool = New SierraBInputSenseDesignTool
        End If

        If frmInputSenseDesignTool.Visible Then
            frmInputSenseDesignTool.BringToFront()
        Else
            frmInputSenseDesignTool.Show()
        End If

    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs)
        LaunchHelpFile(SierraBHelpDocuments.InputSettings)
    End Sub

    Private Sub btnCalibration_Click(sender As Object, e As EventArgs) Handles btnCalibration.Click
        'change pwr limit autoranging to off
        Dim RegisterList As New List(Of Byte())
        ' Each entry is led by the selected device's I2C address, and entries are written in list
        ' order by one call.
        Dim i2cAddress As Byte = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress
        RegisterList.Add(New Byte() {i2cAddress, 2, 0, 50})
        RegisterList.Add(New Byte() {i2cAddress, 1, &H27})
        WriteRegisterList(RegisterList)
    End Sub

    Private Sub nudIinSenseGain_ValueChanged(sender As Object, e As EventArgs) Handles nudIinSenseGain.ValueChanged
        ' The displayed gain is the spinner value divided by 9600, so 9600 shows as 1.
        txtBoxIinEqGain.Text = nudIinSenseGain.Value / 9600
        ' The guard stops the unsaved-change marker from appearing while the form is first being
        ' populated.
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If

    End Sub

    Private Sub btnHelp_Click_1(sender As Object, e As EventArgs) Handles btnHelp.Click
        LaunchHelpFile(SierraBHelpDocuments.InputSettings)
    End Sub
End Class
