''' <summary>
''' A form that shows the selected device's I2C address and how many trim OTP passes remain, and
''' burns one trim pass over I2C. The address and remaining count are refreshed on Load, when the
''' form becomes visible after Load, and when the main form raises a "MalibuR1" property change. The
''' program button runs a fixed sequence of register reads and writes, then rereads the trim pointer
''' into the device's cached buffer so the count can be recomputed. Exiting turns telemetry and
''' board status checking back on in the main form.
''' </summary>
Public Class MalibuR1TrimPatch
    ''' <summary>
    ''' Set only at the end of Load, so VisibleChanged leaves the labels alone until Load has filled
    ''' them.
    ''' </summary>
    Private FormLoaded As Boolean = False
    Public WithEvents RegisterUpdate As MainForm = frmMain
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' With no device selected the form keeps showing the device it last showed.
        If e.PropertyName = "MalibuR1" And SelectedDeviceIndex <> -1 Then
            If Use8BitAddress = True Then
                ' In 8-bit mode the 7-bit address is shown shifted left one bit, so 0x2A is shown
                ' as 0x54.
                Me.lblI2CAddress.Text = "Selected Device 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.lblI2CAddress.Text = "Selected Device 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
            Me.lblTrimOTPLeft.Text = "Trim OTP Left : " & TrimMtpLeft.ToString

        End If
    End Sub
    Private Sub TrimPatch_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible <> True Or FormLoaded <> True Then Exit Sub
        If Use8BitAddress = True Then
            Me.lblI2CAddress.Text = "Selected Device 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")

        Else
            Me.lblI2CAddress.Text = "Selected Device 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")

        End If
        Me.lblTrimOTPLeft.Text = "Trim OTP Left : " & TrimMtpLeft.ToString

    End Sub


    Private Sub btnProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProgram.Click
        Dim WriteFailCount As Integer
        Dim ReadData, trim_ptr As Byte

        picWrite.Image = Nothing


        ' The count comes from the cached register value, not from a fresh device read.
        If TrimMtpLeft() = 0 Then
            MsgBox("No trim OTP left.")
            Exit Sub

        End If

        Dim I2cAddress As Byte = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress
        WriteFailCount = WriteRegister(I2cAddress, 255, "00")
        Threading.Thread.Sleep(20)

        WriteFailCount += WriteRegister(I2cAddress, &HD4, "00")
        Threading.Thread.Sleep(20)

        Dim ReadFail As Integer = ReadRegister(I2cAddress, &HE, ReadData)
        WriteFailCount += ReadFail
        Threading.Thread.Sleep(20)
        ' A failed read of register E stops the sequence before any value derived from it is
        ' written back.
        If ReadFail <> 0 Then
            picWrite.Image = My.Resources.Close
            Exit Sub
        End If

        ' The upper nibble is lowered by 4 and floored at 0, while the lower nibble is kept. For
        ' example, 0x7B gives 7 - 4 = 3 and writes 0x3B, and 0x3B gives 0 and writes 0x0B.
        trim_ptr = ReadData \ &H10
        If trim_ptr <= 4 Then trim_ptr = 0 Else trim_ptr = trim_ptr - 4
        ReadData = ReadData Mod &H10 + trim_ptr * &H10

        WriteFailCount += WriteRegister(I2cAddress, &HE, Hex(ReadData).PadLeft(2, "0"))
        Threading.Thread.Sleep(20)

        WriteFailCount += MalibuWriteRegister(I2cAddress, 0, &HD6, "3F22")
        Threading.Thread.Sleep(50)

        ' WriteFailCount adds up every step's return code, so any nonzero code from any step shows
        ' the failure icon.
        If WriteFailCount = 0 Then
            picWrite.Image = My.Resources.Ok
        Else
            picWrite.Image = My.Resources.Close
        End If

        'Update OTP buffer
        Dim buffer As Byte
        ' If this read fails, the cached buffer keeps its old value and the count shown below does
        ' not move.
        If ReadRegister(I2cAddress, MalibuR1.NVM_PTR_TRIM.Address, buffer) = 0 Then
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(MalibuR1.NVM_PTR_TRIM.Address) = Hex(buffer).PadLeft(2, "0")
        End If

        lblTrimOTPLeft.Text = "Trim OTP Left : " & TrimMtpLeft.ToString
        ' Neither Load nor VisibleChanged re-enables the button.
        btnProgram.Enabled = False

    End Sub
    Private Function TrimMtpLeft() As Integer
        Dim ReadBack As Integer = 0
        Dim mtpLeft As Integer = 0

        ReadBack = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.NVM_PTR_TRIM)
        ' Counts the leading zero bits among bits 2 to 0, stopping at the first set bit. A value
        ' of 0 gives 3, a value of 1 gives 2, and any value of 4 or more gives 0.
        For e As Integer = 2 To 0 Step -1
            If ReadBack \ (2 ^ e) <> 0 Then
                Exit For
            Else
                mtpLeft += 1
                ReadBack = ReadBack Mod (2 ^ e)
            End If
        Next e

        Return mtpLeft

    End Function

    Private Sub MalibuR1TrimPatch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.picWrite.Image = Nothing
        If Use8BitAddress = True Then
            Me.lblI2CAddress.Text = "Selected Device 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")

        Else
            Me.lblI2CAddress.Text = "Selected Device 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")

        End If

        Me.lblTrimOTPLeft.Text = "Trim OTP Left : " & TrimMtpLeft.ToString
        FormLoaded = True
    End Sub
    Private Function ReadRegister(ByVal slaveAddress As Byte, ByVal register As Byte, ByRef readData As Byte) As Integer
        ReadRegister = 0
        UsbIOBuffer(0) = 7 'Send 9 bytes
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = 9 'Receive 9 bytes
        UsbIOBuffer(3) = 0
        UsbIOBuffer(4) = 1 'Send 1 byte
        UsbIOBuffer(5) = CType(slaveAddress * 2 + 1, Byte) 'Send device 7bit address and read operation command
        UsbIOBuffer(6) = 1 'Send 1 byte
        UsbIOBuffer(7) = register 'register Address
        UsbIOBuffer(8) = 1 'Read one byte

        ' A nonzero result from the transfer is returned unchanged, and readData is left
        ' untouched.
        ReadRegister = UsbTxRequest(9, 2, 20)

        If ReadRegister = 0 Then
            If UsbIOBuffer(0) >= 1 Then
                ReadRegister = -2  '9 bytes requested, 8 bytes received, 1st byte contains the num of bytes, only 8 byte lists for receiving
            Else
                ' On success, the data byte follows the count byte in the reply.
                readData = UsbIOBuffer(1)
            End If
        End If
    End Function
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Restores main-form telemetry and status polling before this form closes.
        MainModule.frmMain.tssTelemetry.Text = "Telem On"
        MainModule.frmMain.tsmEnableTelemetryUpdate.Checked = True
        CheckBoardStatus = True
        Me.Close()
    End Sub

End Class
