''' <summary>
''' First step of the Malibu design wizard: picks the configuration the wizard starts from, the
''' image of the selected device or the [Config Data] of a device file, and opens the wizard of
''' the part with it.
''' </summary>
Public Class MalibuWizardInitialConfigSelection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Decides which wizard Next opens: only the three Malibu part numbers in btnNext_Click are
    ''' accepted, and anything else shows a message and leaves the form open.
    ''' </summary>
    Private partNumber As String
    ''' <summary>
    ''' Checked at start, so Next alone takes the selected device's image. Sharing a parent with
    ''' rdoDeviceFile makes the two exclusive.
    ''' </summary>
    Private WithEvents rdoCurrentDevice As New RadioButton With {.Text = "Configuration of the selected device", .Checked = True}
    Private WithEvents rdoDeviceFile As New RadioButton With {.Text = "Configuration from a device file (*.xsf)"}
    Private WithEvents btnNext As New Button With {.Text = "Next"}
    Private WithEvents btnCancel As New Button With {.Text = "Cancel"}

    Public Sub New(ByVal partNumber As String)
        Me.partNumber = partNumber
        Text = "Malibu Design Wizard - " & partNumber
        ClientSize = New Size(330, 120)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        rdoCurrentDevice.SetBounds(15, 12, 300, 22)
        rdoDeviceFile.SetBounds(15, 38, 300, 22)
        btnNext.SetBounds(150, 80, 80, 26)
        btnCancel.SetBounds(240, 80, 80, 26)
        Controls.AddRange(New Control() {rdoCurrentDevice, rdoDeviceFile, btnNext, btnCancel})
        ' Enter runs btnNext_Click, and Escape clicks Cancel.
        AcceptButton = btnNext
        CancelButton = btnCancel
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        Dim initialConfiguration() As String
        If rdoCurrentDevice.Checked Then
            ' Gives the wizard the array held in the selected device's Buffer.
            initialConfiguration = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer
        Else
            Dim ofd As New OpenFileDialog With {.Filter = "Device File (*.xsf)|*.xsf"}
            ' Cancelling the file dialog returns here without a wizard.
            If ofd.ShowDialog() <> DialogResult.OK Then Exit Sub
            initialConfiguration = ReadMalibuConfigData(ofd.FileName)
            ' A Nothing result means no [Config Data] in the file. A message is shown and the form
            ' stays open to try again.
            If initialConfiguration Is Nothing Then
                MsgBox("The file holds no configuration data.")
                Exit Sub
            End If
        End If

        Dim wizard As Form
        Select Case partNumber
            ' For example, PN_TDA38640 opens TDA38640Wizard with the configuration chosen above.
            Case DeviceClassConstants.PN_TDA38640
                wizard = New TDA38640Wizard(initialConfiguration)
            Case DeviceClassConstants.PN_TDA38641
                wizard = New TDA38641Wizard(initialConfiguration)
            Case DeviceClassConstants.PN_TDA38740
                wizard = New TDA38740Wizard(initialConfiguration)
            Case Else
                MsgBox("Not a supported device")
                Exit Sub
        End Select
        ' Hide, then ShowDialog, which blocks until the wizard closes, then Close: this form stays
        ' out of sight for the wizard's lifetime and ends with it.
        Hide()
        wizard.ShowDialog()
        Close()
    End Sub
End Class
