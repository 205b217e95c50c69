''' <summary>
''' Device editor that shows the PMBus address controls only when the selected device's family is
''' Malibu or MalibuR1.
''' </summary>
Public Class DeviceEditor

    Private Sub DeviceEditor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both SelectedGroupIndex and SelectedDeviceIndex must already be valid indexes when the
        ' form loads.
        If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family = "Malibu" Or Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family = "MalibuR1" Then
            lblPmbusAddress.Visible = True
            nudPmbusAddress.Visible = True
        Else
            lblPmbusAddress.Visible = False
            nudPmbusAddress.Visible = False
        End If


    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
