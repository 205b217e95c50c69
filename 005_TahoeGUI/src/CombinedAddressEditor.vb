''' <summary>
''' Builds a dialog at load time with one hex I2C address spinner and one text box per device in the
''' selected group, filled from Board's current values, with the form and buttons sized to the
''' device count. OK copies only the address and text of the device at SelectedDeviceIndex into the
''' public i2cAddress and deviceText fields for the caller to read, while Cancel closes the form.
''' </summary>
Public Class CombinedAddressEditor
    Public i2cAddress As Byte
    Public deviceText As String
    Public groupText As String

    Private newLabel As Label
    ''' <summary>
    ''' Indexes 0 to 20 exist, so a group with more than 21 devices would throw when AddControls
    ''' fills these arrays.
    ''' </summary>
    Private newAddress(20) As NumericUpDown
    Private newText(20) As TextBox

    Private Sub CombinedAddressEditor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AddControls()
    End Sub

    Private Sub AddControls()
        ' One row more than the device count, because the first row holds the group name label;
        ' with 3 devices the height is (160 + 40 * 2) * Yscale = 240 * Yscale.
        Dim numberOfDevices As Integer = Board.Group(SelectedGroupIndex).Device.Count + 1
        ' Expand the form to make room for the number of devices
        Size = New Size(CInt(420 * Xscale), CInt((160 + 40 * (numberOfDevices - 2)) * Yscale))
        btnOK.Location = New Point(CInt(107 * Xscale), CInt((88 + 37 * (numberOfDevices - 2)) * Yscale))
        btnCancel.Location = New Point(CInt(231 * Xscale), CInt((88 + 37 * (numberOfDevices - 2)) * Yscale))

        newLabel = New Label
        newLabel.Location = New Point(CInt(98 * Xscale), CInt(18 * Yscale))
        newLabel.Text = "Group Name"
        newLabel.Size = New Size(40, 13)
        newLabel.BackColor = Color.Transparent
        Me.Controls.Add(newLabel)

        For i = 0 To (Board.Group(SelectedGroupIndex).Device.Count - 1)
            newLabel = New Label
            ' Device rows sit 37 units apart, starting one row below the group name label.
            newLabel.Location = New Point(CInt(98 * Xscale), CInt((18 + 37 * (i + 1)) * Yscale))
            newLabel.Text = "I2C 0x"
            newLabel.Size = New Size(40, 13)
            newLabel.BackColor = Color.Transparent
            Me.Controls.Add(newLabel)

            newAddress(i) = New NumericUpDown
            newAddress(i).Location = New Point(CInt(140 * Xscale), CInt((15 + 37 * (i + 1)) * Yscale))
            newAddress(i).Size = New Size(45, 20)
            newAddress(i).Hexadecimal = True
            newAddress(i).TextAlign = HorizontalAlignment.Center
            ' In 8-bit mode the address is shown shifted left by one, so 0x3A is shown as 0x74,
            ' which caps the maximum at 127 * 2 = 254.
            If Use8BitAddress Then
                newAddress(i).Maximum = 254
                newAddress(i).Value = Board.Group(SelectedGroupIndex).Device(i).i2cAddress * 2
            Else
                newAddress(i).Maximum = 127
                newAddress(i).Value = Board.Group(SelectedGroupIndex).Device(i).i2cAddress
            End If
            Me.Controls.Add(newAddress(i))

            newLabel = New Label
            newLabel.Text = "Node Text"
            newLabel.Location = New Point(CInt(200 * Xscale), CInt((18 + 37 * (i + 1)) * Yscale))
            newLabel.Size = New Size(57, 13)
            newLabel.BackColor = Color.Transparent
            Me.Controls.Add(newLabel)

            newText(i) = New TextBox
            newText(i).Name = "deviceText"
            newText(i).Location = New Point(CInt(260 * Xscale), CInt((15 + 37 * (i + 1)) * Yscale))
            newText(i).Size = New Size(124, 20)
            Me.Controls.Add(newText(i))
            newText(i).Text = Board.Group(SelectedGroupIndex).Device(i).DeviceText
            ' This is rewritten on every pass with the selected device's text, so after loading it
            ' holds that device's starting text.
            deviceText = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).DeviceText
        Next
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' The value is taken as shown, so in 8-bit mode i2cAddress holds the doubled form; it
        ' stays within a byte because the maximum is 254.
        i2cAddress = Convert.ToByte(newAddress(SelectedDeviceIndex).Value)
        deviceText = newText(SelectedDeviceIndex).Text
    End Sub
End Class
