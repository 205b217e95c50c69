' Builds 24-bit SVID frames from an address, a 5-bit command and 8 data bits, stores them in the
' shared FpgaTxFrame table, and drives the FPGA through register writes. Each button follows the
' same order: fill the frame rows, call WriteFpgaFrame, set register 14, enable transmit and
' receive with register 10, then call ReadFpgaRxData to fill FpgaRxData. The bus scan loads 16
' rows, one per address, and lists the addresses whose reply byte starts with bits 10. The other
' two buttons send only row 0. The status strip turns orange while a handler runs and white when
' it finishes.
Partial Public Class SvidMFEmulator
    Inherits System.Windows.Forms.Form

    Private Sub SVIDEmulator_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Caps the frame selector's maximum at 0 when the form loads.
        nudStLpFrame.Maximum = 0

    End Sub

    Private Sub btnScanSvidBus_Click(sender As System.Object, e As System.EventArgs) Handles btnScanSvidBus.Click
        Dim AddressString, CmdDataString, QkString, Parity As String

        tssMessage.BackColor = Color.Orange

        txtScanSvidBus.Text = ""

        ' Builds one frame row for each 4-bit address from 0 to 15, all using command bits 00111
        ' and all-zero data.
        For ii = 0 To 15
            'Address , Cmd, and data setup

            AddressString = Int2Bin(ii, 4)
            CmdDataString = "0011100000000"
            QkString = AddressString + CmdDataString
            ' Parity is computed over the 17 address, command and data bits and is placed just
            ' before the trailing 011.
            Parity = CalcSvidParity(QkString)

            ' The bits are split across three bytes, starting with byte 2: the 010 start bits, the
            ' address and the first command bit; then four command bits and the high data nibble;
            ' then the low data nibble, the parity bit and 011. For address 5, byte 2 is 01001010.
            FpgaTxFrame(ii, 2) = Bin2Byte("010" & AddressString & "0")
            FpgaTxFrame(ii, 1) = Bin2Byte("01110000")
            FpgaTxFrame(ii, 0) = Bin2Byte("0000" & Parity & "011")

            ' All three handlers put the same constants in slots 3 to 8 of each row.
            FpgaTxFrame(ii, 3) = 4
            FpgaTxFrame(ii, 4) = 0
            FpgaTxFrame(ii, 5) = 0

            FpgaTxFrame(ii, 8) = 1
            FpgaTxFrame(ii, 7) = 0
            FpgaTxFrame(ii, 6) = 156
        Next ii

        ' All 16 rows go out in one write, so rows 0 to 15 must be filled before this call.
        WriteFpgaFrame(16)      'Send whole 16 frame to FPGA

        System.Threading.Thread.Sleep(5)
        WriteFpgaReg(14, 15) 'Set Slave Pause to Tc time

        System.Threading.Thread.Sleep(5)
        WriteFpgaReg(10, 1) 'Enable Transmitter and Receiver

        System.Threading.Thread.Sleep(5)
        ReadFpgaRxData()


        System.Threading.Thread.Sleep(20)


        ' Verify SVID Bus device
        ' for all 16 devices, if they are on the SVID bus
        ' it should return No Error and exist in the rxdata location
        '

        Dim CmdIndex As Integer

        For CmdIndex = 0 To 15
            If Int2Bin(FpgaRxData(CmdIndex * 2), 8).Substring(0, 2) = "10" Then
                txtScanSvidBus.Text = txtScanSvidBus.Text & "0x" & Hex(CmdIndex) & vbCrLf
            End If
        Next

        ' Puts register 14 back to 0, the same value the single-frame handlers write.
        WriteFpgaReg(14, 0) 'Reset Slave Pause

        tssMessage.BackColor = Color.White


    End Sub

    Private Sub btnStSetCmd_Click(sender As System.Object, e As System.EventArgs) Handles btnStSetCmd.Click

        Dim AddressString, CmdDataString, DataString, QkString, Parity As String

        tssMessage.BackColor = Color.Orange

        AddressString = Int2Bin(nudStQkAddress.Value, 4)

        CmdDataString = Int2Bin(nudStQkCmd.Value, 5)
        ' Padding turns a one-digit entry such as A into 0A, so DataString has the 8 bits that the
        ' Substring calls below need.
        DataString = Hex2Bin(txtStQkData.Text.PadLeft(2, "0"c), -1)
        QkString = AddressString + CmdDataString + DataString
        Parity = CalcParity(QkString)

        FpgaTxFrame(0, 2) = Bin2Int("010" & AddressString & CmdDataString.Substring(0, 1), False)
        FpgaTxFrame(0, 1) = Bin2Int(CmdDataString.Substring(1, 4) & DataString.Substring(0, 4), False)
        FpgaTxFrame(0, 0) = Bin2Int(DataString.Substring(4, 4) & Parity & "011", False)

        FpgaTxFrame(0, 3) = 4
        FpgaTxFrame(0, 4) = 0
        FpgaTxFrame(0, 5) = 0

        FpgaTxFrame(0, 8) = 1
        FpgaTxFrame(0, 7) = 0
        FpgaTxFrame(0, 6) = 156

        Dim iStatus As Integer


        ' Only row 0 is sent. Rows left in the table by a scan are not written.
        iStatus = WriteFpgaFrame(1)
        System.Threading.Thread.Sleep(5)            '****Good for troubleshoot, False start here

        iStatus = iStatus + WriteFpgaReg(14, 0) 'Set Slave Pause to Ts time
        System.Threading.Thread.Sleep(5)            '****Good for troubleshoot, Not pause here

        ' Register 15 is set to 0 when 25 MHz is selected and to 16 otherwise. The return value of
        ' this write is not added to iStatus.
        If rad25MHz.Checked = True Then
            WriteFpgaReg(15, 0)
        Else
            WriteFpgaReg(15, 16)
        End If
        System.Threading.Thread.Sleep(5)

        iStatus = iStatus + WriteFpgaReg(10, 1) 'Enable Transmitter and Receiver
        System.Threading.Thread.Sleep(5)            '****Good for troubleshoot, Not pause here

        iStatus = iStatus + ReadFpgaRxData()

        ' iStatus is the sum of the return codes. A single -1 with all other codes 0 gives -1 and
        ' shows nothing; the warning appears only when the sum is -2 or lower.
        If iStatus < -1 Then
            tssMessage.Text = "Check USB cable connections."
            tssMessage.ForeColor = Color.Red
        End If


        tssMessage.BackColor = Color.White

    End Sub

    Private Sub btnStClearAlert_Click(sender As System.Object, e As System.EventArgs) Handles btnStClearAlert.Click
        Dim AddressString, CmdDataString, DataString, QkString, Parity As String

        tssMessage.BackColor = Color.Orange

        AddressString = Int2Bin(nudStQkAddress.Value, 4)

        ' The command and data are fixed here, and only the address comes from the form. The frame
        ' is then built and sent the same way as in btnStSetCmd_Click.
        CmdDataString = "00111"
        DataString = "00010000"
        QkString = AddressString + CmdDataString + DataString
        Parity = CalcParity(QkString)

        FpgaTxFrame(0, 2) = Bin2Int("010" & AddressString & CmdDataString.Substring(0, 1), False)
        FpgaTxFrame(0, 1) = Bin2Int(CmdDataString.Substring(1, 4) & DataString.Substring(0, 4), False)
        FpgaTxFrame(0, 0) = Bin2Int(DataString.Substring(4, 4) & Parity & "011", False)

        FpgaTxFrame(0, 3) = 4
        FpgaTxFrame(0, 4) = 0
        FpgaTxFrame(0, 5) = 0

        FpgaTxFrame(0, 8) = 1
        FpgaTxFrame(0, 7) = 0
        FpgaTxFrame(0, 6) = 156

        Dim iStatus As Integer


        iStatus = WriteFpgaFrame(1)
        System.Threading.Thread.Sleep(5)            '****Good for troubleshoot, False start here

        iStatus = iStatus + WriteFpgaReg(14, 0) 'Set Slave Pause to Ts time
        System.Threading.Thread.Sleep(5)            '****Good for troubleshoot, Not pause here

        If rad25MHz.Checked = True Then
            WriteFpgaReg(15, 0)
        Else
            WriteFpgaReg(15, 16)
        End If

        iStatus = iStatus + WriteFpgaReg(10, 1) 'Enable Transmitter and Receiver
        System.Threading.Thread.Sleep(5)            '****Good for troubleshoot, Not pause here

        iStatus = iStatus + ReadFpgaRxData()

        If iStatus < -1 Then
            tssMessage.Text = "Check USB cable connections."
            tssMessage.ForeColor = Color.Red
        End If


        tssMessage.BackColor = Color.White
    End Sub
End Class
