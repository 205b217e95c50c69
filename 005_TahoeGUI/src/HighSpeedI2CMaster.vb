Public Class HighSpeedI2CMaster

    Private Sub Button22_Click(sender As System.Object, e As System.EventArgs) Handles Button22.Click
        ' Doubling shifts the address up one bit, leaving bit 0 clear; 8 becomes 16.
        WriteFpgaReg(1, Bin2Int(Hex2Bin(txtaddress.Text, -1), False) * 2)
        Threading.Thread.Sleep(5)
        WriteFpgaReg(2, Bin2Int(Hex2Bin(txtregister.Text, -1), False))
        Threading.Thread.Sleep(5)
        WriteFpgaReg(3, Bin2Int(Hex2Bin(txtdata.Text, -1), False))
        Threading.Thread.Sleep(5)
        ' CByte throws outside 0..255, after earlier registers were written.
        WriteFpgaReg(4, CByte(txtholdlow.Text))
        Threading.Thread.Sleep(5)
        WriteFpgaReg(5, CByte(txtholdhigh.Text))
        Threading.Thread.Sleep(5)
        WriteFpgaReg(6, CByte(txthighlow.Text))
        Threading.Thread.Sleep(5)
        WriteFpgaReg(7, CByte(txthighhigh.Text))
        Threading.Thread.Sleep(5)
        WriteFpgaReg(8, CByte(txtlowlow.Text))
        Threading.Thread.Sleep(5)
        WriteFpgaReg(9, CByte(txtlowhigh.Text))
        Threading.Thread.Sleep(5)
        ' Written last, so the transfer starts only once every setting is written.
        WriteFpgaReg(0, 1)
    End Sub

End Class
