''' <summary>
''' Asks before the registers are saved to NVM: OK goes on, Cancel stops the upload.
''' </summary>
Public Class NVMUploadWarning
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblWarning As New Label
    Friend WithEvents btnOK As New Button
    Friend WithEvents btnCancel As New Button

    Public Sub New()
        lblWarning.Location = New Point(12, 12)
        lblWarning.Size = New Size(300, 40)
        lblWarning.Text = "The registers will be saved to the device's NVM. Continue?"
        btnOK.Location = New Point(156, 60)
        btnOK.Text = "OK"
        ' Each button's DialogResult closes the form and becomes the return value of ShowDialog,
        ' so the caller reads OK or Cancel and no click handlers are needed.
        btnOK.DialogResult = DialogResult.OK
        btnCancel.Location = New Point(237, 60)
        btnCancel.Text = "Cancel"
        btnCancel.DialogResult = DialogResult.Cancel
        Me.Controls.AddRange(New Control() {lblWarning, btnOK, btnCancel})
        ' Enter answers OK and Escape answers Cancel.
        Me.AcceptButton = btnOK
        Me.CancelButton = btnCancel
        Me.ClientSize = New Size(324, 95)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        ' Centres the dialog on the owner form that shows it.
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Text = "NVM Upload"
    End Sub
End Class
