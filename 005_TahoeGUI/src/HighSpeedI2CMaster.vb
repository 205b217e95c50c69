''' <summary>
''' Reads an I2C address, register, data and six timing bytes from the form, writes them to FPGA
''' registers 1 to 9 with 5 ms pauses, and finally writes 1 to register 0.
''' </summary>
Public Class HighSpeedI2CMaster

    Private Sub Button22_Click(sender As System.Object, e As System.EventArgs) Handles Button22.Click
        Dim holdLow, holdHigh, highLow, highHigh, lowLow, lowHigh As Byte
        ' Non-numeric text raises InvalidCastException and values outside 0 to 255 raise
        ' OverflowException, so the method shows a message and returns before any register is
        ' written.
        Try
            holdLow = CByte(txtholdlow.Text)
            holdHigh = CByte(txtholdhigh.Text)
            highLow = CByte(txthighlow.Text)
            highHigh = CByte(txthighhigh.Text)
            lowLow = CByte(txtlowlow.Text)
            lowHigh = CByte(txtlowhigh.Text)
        Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
            MessageBox.Show("Timing values must be numbers from 0 to 255.")
            Return
        End Try
        ' The converted address is doubled, which shifts it one bit left, so 80 becomes 160.
        WriteFpgaReg(1, Bin2Int(Hex2Bin(txtaddress.Text, -1), False) * 2)
        Threading.Thread.Sleep(5)
        WriteFpgaReg(2, Bin2Int(Hex2Bin(txtregister.Text, -1), False))
        Threading.Thread.Sleep(5)
        WriteFpgaReg(3, Bin2Int(Hex2Bin(txtdata.Text, -1), False))
        Threading.Thread.Sleep(5)
        ' Timing values were converted before any register was written.
        WriteFpgaReg(4, holdLow)
        Threading.Thread.Sleep(5)
        WriteFpgaReg(5, holdHigh)
        Threading.Thread.Sleep(5)
        WriteFpgaReg(6, highLow)
        Threading.Thread.Sleep(5)
        WriteFpgaReg(7, highHigh)
        Threading.Thread.Sleep(5)
        WriteFpgaReg(8, lowLow)
        Threading.Thread.Sleep(5)
        WriteFpgaReg(9, lowHigh)
        Threading.Thread.Sleep(5)
        ' Register 0 is written last, after registers 1 to 9 already hold their values.
        WriteFpgaReg(0, 1)
    End Sub

End Class
