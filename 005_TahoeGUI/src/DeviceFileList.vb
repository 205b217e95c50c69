''' <summary>
''' Dialog that fills its combo box with the device strings passed to the constructor and preselects
''' the first entry on load. Both OK and Cancel just close the form without recording which button
''' was pressed.
''' </summary>
Public Class DeviceFileList

    Public Sub New(ByVal deviceList As List(Of String))
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        For Each device As String In deviceList
            cboFileList.Items.Add(device)
        Next

    End Sub

    Private Sub DeviceFileList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With an empty device list there is no item at index 0, so this assignment throws.
        cboFileList.SelectedIndex = 0
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
