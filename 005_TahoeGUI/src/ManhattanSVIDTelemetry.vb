''' <summary>
''' Telemetry window of a Manhattan SVID device: once a second it shows the readings stored for the
''' selected device, in the layout of MalibuTelemetry. The Manhattan telemetry register map is not
''' in the source tree, so the window reads nothing from the device itself.
''' </summary>
Public Class ManhattanSVIDTelemetry
    Inherits System.Windows.Forms.Form

    Private WithEvents TimerTelemetry As New Timer With {.Interval = 1000}
    Private lvwVoltage As New ListView

    Public Sub New()
        Text = "Manhattan SVID Telemetry"
        ClientSize = New Size(260, 150)
        FormBorderStyle = FormBorderStyle.FixedSingle
        MaximizeBox = False

        lvwVoltage.Location = New Point(10, 10)
        lvwVoltage.Size = New Size(240, 130)
        lvwVoltage.View = View.Details
        lvwVoltage.GridLines = True
        lvwVoltage.HeaderStyle = ColumnHeaderStyle.Nonclickable
        lvwVoltage.Columns.Add("Register", 80, HorizontalAlignment.Center)
        lvwVoltage.Columns.Add("Value", 140, HorizontalAlignment.Center)
        ' Row order Vin, Iin, Vout, Iout, Temp 1 must match the indexes UpdateVoltage writes.
        lvwVoltage.Items.Add("Vin").SubItems.Add("0 V")
        lvwVoltage.Items.Add("Iin").SubItems.Add("0 A")
        lvwVoltage.Items.Add("Vout").SubItems.Add("0 V")
        lvwVoltage.Items.Add("Iout").SubItems.Add("0 A")
        lvwVoltage.Items.Add("Temp 1").SubItems.Add("25° C")
        Controls.Add(lvwVoltage)
    End Sub

    Private Sub ManhattanSVIDTelemetry_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        TimerTelemetry.Enabled = Visible
    End Sub

    Private Sub TimerTelemetry_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerTelemetry.Tick
        If SelectedDeviceIndex = -1 Then Exit Sub
        If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = CommStatus.ComOk Then
            UpdateVoltage()
        End If
    End Sub

    Private Sub UpdateVoltage()
        Dim device As DeviceClass = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex)
        lvwVoltage.Items(0).SubItems(1).Text = Format(device.Vin, "0.000") & " V"
        lvwVoltage.Items(1).SubItems(1).Text = Format(device.Iin, "0.000") & " A"
        lvwVoltage.Items(2).SubItems(1).Text = Format(device.LoopAVout, "0.000") & " V"
        lvwVoltage.Items(3).SubItems(1).Text = Format(device.LoopAIout, "0.000") & " A"
        lvwVoltage.Items(4).SubItems(1).Text = Format(device.LoopATemp, "0") & "° C"
    End Sub
End Class
