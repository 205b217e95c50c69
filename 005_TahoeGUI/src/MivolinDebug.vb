Public Class MivolinDebug
    ''' <summary>
    ''' One row per 1 Hz sample, column 0 low byte and column 1 high byte; 24 × 60 × 60 = 86400
    ''' seconds covers the longest countdown of 23:59:59.
    ''' </summary>
    Private data(86400, 1) As Byte
    Private LogCounter As Integer

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        ' The button colour is the running flag; the tick handler resets it when logging ends on
        ' its own.
        If btnStart.BackColor = Color.LightGray Then
            btnStart.BackColor = Color.Orange
            btnStart.Text = "Stop"
            LogCounter = 0
            txtLogger.Text = "  No. Lo Hi" & vbCrLf
            ' Every path that ends logging calls StartUsbTimer again.
            StopUsbTimer()
            'Sample rate 1Hz
            tmrLogger.Start()
        Else
            btnStart.BackColor = Color.LightGray
            btnStart.Text = "Start"
            tmrLogger.Stop()
            For i As Integer = 0 To LogCounter - 1
                ' Index 7 with bytes 0x5 and 0x1A prints "00007 05 1A".
                txtLogger.Text = txtLogger.Text & Format(i, "00000") & " " & Hex(data(i, 0)).PadLeft(2, "0") & " " & Hex(data(i, 1)).PadLeft(2, "0") & vbCrLf
            Next i
            StartUsbTimer()
        End If
    End Sub

    Private Sub tmrLogger_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrLogger.Tick
        ' The timer stays stopped while the blocking read runs, so ticks never overlap; only the
        ' countdown branches restart it, so the threshold and end paths leave logging stopped.
        tmrLogger.Stop()
        ReadTemperature()
        lblLowByte.Text = "0x" & Hex(data(LogCounter, 0)).PadLeft(2, "0")
        lblHighByte.Text = "0x" & Hex(data(LogCounter, 1)).PadLeft(2, "0")
        LogCounter += 1

        ' Each byte is compared with its own threshold, and either one being greater ends the run.
        If data(LogCounter - 1, 0) > nudLowByte.Value Or data(LogCounter - 1, 1) > nudHighByte.Value Then
            For i As Integer = 0 To LogCounter - 1
                txtLogger.Text = txtLogger.Text & Format(i, "00000") & " " & Hex(data(i, 0)).PadLeft(2, "0") & " " & Hex(data(i, 1)).PadLeft(2, "0") & vbCrLf
            Next i
            btnStart.BackColor = Color.LightGray
            btnStart.Text = "Start"
            StartUsbTimer()
            Exit Sub
        End If
        ' The countdown steps the time fields themselves, so a run from 0:00:02 takes three
        ' samples before ending at zero.
        If nudSecond.Value = 0 Then
            If nudMinute.Value = 0 Then
                If nudHour.Value = 0 Then
                    For i As Integer = 0 To LogCounter - 1
                        txtLogger.Text = txtLogger.Text & Format(i, "00000") & " " & Hex(data(i, 0)).PadLeft(2, "0") & " " & Hex(data(i, 1)).PadLeft(2, "0") & vbCrLf
                    Next i
                    btnStart.BackColor = Color.LightGray
                    btnStart.Text = "Start"
                    tmrLogger.Stop()
                    StartUsbTimer()
                    Exit Sub
                Else
                    nudHour.Value -= 1
                    nudMinute.Value = 59
                    nudSecond.Value = 59
                    tmrLogger.Start()
                End If
            Else
                nudMinute.Value -= 1
                nudSecond.Value = 59
                tmrLogger.Start()
            End If
        Else
            nudSecond.Value -= 1
            tmrLogger.Start()
        End If
    End Sub

    Private Sub ReadTemperature()
        Dim dwHasBeenCopied As Integer
        Dim ftStatus As Integer
        Dim BytesToTransfer As Integer
        UsbIOBuffer(0) = 5                      'Buffer[0]:  indicates bytecount or slave address of transaction; 
        UsbIOBuffer(1) = 0                      'Buffer[1]:  starting address in the table; Not applicable for TMP102; just set it to 0
        UsbIOBuffer(2) = 5                      'Buffer[2]:  transaction timeout in 10ms increments
        ' The 7-bit address is doubled into its 8-bit form, so the default 0x2F becomes 0x5E; the
        ' maximum of 127 gives 254, which still fits a byte.
        UsbIOBuffer(3) = CByte(nudAddress.Value) * 2 'Buffer[3]:  the I2C slave address of the device we wish to read
        UsbIOBuffer(4) = 2                      'Buffer[4]:  indicates what type of device receives this I2C transaction
        UsbIOBuffer(5) = 1
        UsbIOBuffer(6) = &H8D 'Pointer Register Address. For the temperature register of TMP102
        'Write
        Try
            dwHasBeenCopied = 0           'Initialize the length of data already sent
            BytesToTransfer = 7                                                             'Length of data to send
            ftStatus = SI_Write(hUSBDevice, UsbIOBuffer(0), BytesToTransfer, dwHasBeenCopied, 0) 'Begin writing queue data to input buffer to USB device.
            If dwHasBeenCopied <> BytesToTransfer Or ftStatus <> SI_SUCCESS Then
                UsbError = -1
            End If
            System.Threading.Thread.Sleep(5)
            'Read TEMPERATURE REG 
            dwHasBeenCopied = 0                                            'initialize to 0. Length of data already transeferred
            BytesToTransfer = 3                                            'Number of bytes this read expects
            ftStatus = SI_Read(hUSBDevice, UsbIOBuffer(0), BytesToTransfer, dwHasBeenCopied, 0) 'Begin Get Data from USB device
            If dwHasBeenCopied <> BytesToTransfer Or ftStatus <> SI_SUCCESS Then
                UsbError = -1
            Else
                UsbError = 0
            End If
        Catch ex As Exception
            UsbError = -1
        End Try
        If ftStatus = SI_SUCCESS Then
            data(LogCounter, 0) = UsbIOBuffer(1)
            data(LogCounter, 1) = UsbIOBuffer(2)
            tssMessage.Text = "Ready"
            tssMessage.ForeColor = Color.Black
        ElseIf ftStatus = -1 Then
            tssMessage.Text = "Check USB cable connections."
            tssMessage.ForeColor = Color.Red
        Else
            tssMessage.Text = "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI."
            tssMessage.ForeColor = Color.Red
        End If
        tssMessage.BackColor = Color.White
    End Sub

End Class
