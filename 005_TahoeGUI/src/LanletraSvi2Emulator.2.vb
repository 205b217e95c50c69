' Periodically polls the FPGA while an svidbl1 USB device is ready and chkS2Tfn is checked,
' passing the read data to UpdateSVT.
Imports System.Threading.Thread

Partial Public Class LanletraSvi2Emulator
    Inherits System.Windows.Forms.Form

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If UsbDeviceType = "svidbl1" And UsbOk And chkS2Tfn.Checked Then
            svtCounter = svtCounter + 1
            ' The counter resets once it passes 10, so the poll runs on every eleventh qualifying
            ' tick.
            If svtCounter > 10 Then
                svtCounter = 0
                WriteFpgaReg(&HA, 2)
                Sleep(5)
                ReadFpgaRxData()
                Sleep(5)
                UpdateSVT(FpgaRxData)
            End If
        End If

    End Sub

End Class
