''' <summary>
''' Turns numeric settings into readable timing and voltage labels, and writes the emulator settings
''' to FPGA registers over USB. Send writes registers 0 and 2, then writes 3 to register 1, with a 5
''' ms pause after each write; Off writes 2 to register 1.
''' </summary>
Public Class nVidiaPwmEmulator


  Private Sub nudFromPWM_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudFromPWM.ValueChanged
    ' Each step is 9 ns, so 10 shows "90 ns".
    lblFromPWM.Text = (nudFromPWM.Value * 9).ToString + " ns"
  End Sub

  Private Sub nudToPWM_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudToPWM.ValueChanged
    lblToPWM.Text = (nudToPWM.Value * 9).ToString + " ns"
  End Sub

  Private Sub nudNVout_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudNVout.ValueChanged
    Dim iTmp As Integer = 0
    If radNV10mV.Checked Then
      iTmp = 10
    Else
      iTmp = 5
    End If
    ' For example, 40 steps at 10 mV gives 1050, which shows as "1.050 V"; at 5 mV it gives 850,
    ' which shows as "850 mV".
    Dim iNVoutmV As Integer = CInt((nudNVout.Value * iTmp) + 650)
    If iNVoutmV > 995 Then lblNVout.Text = Format(iNVoutmV / 1000, "0.000") + " V" Else lblNVout.Text = Format(iNVoutmV) + " mV"
  End Sub

  Private Sub nudnVidiaPW_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudnVidiaPW.ValueChanged
    ' Each step is 128 ns, so 5 shows "0.640 us".
    lblnVidiaPW.Text = Format((nudnVidiaPW.Value * 128) / 1000, "#0.000") + " us"
  End Sub

  Private Sub btnNVoutSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNVoutSend.Click
    UsbCommandModule.WriteFpgaReg(0, CByte(nudNVout.Value))
    Threading.Thread.Sleep(5)
    ' For example, 27 gives 2; CByte throws if the result falls outside 0 to 255, such as 0 giving
    ' -1.
    UsbCommandModule.WriteFpgaReg(2, CByte((nudnVidiaPW.Value / 9) - 1))
    Threading.Thread.Sleep(5)
    UsbCommandModule.WriteFpgaReg(1, 3)
    Threading.Thread.Sleep(5)
  End Sub

  Private Sub btnVidiaOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVidiaOff.Click
    UsbCommandModule.WriteFpgaReg(1, 2)
    Threading.Thread.Sleep(5)
  End Sub
End Class
