' Debugging form handlers that send an I2C write or read request to a USB adapter through the
' shared UsbIOBuffer and show the outcome. Each handler clears the previous status images and PEC
' labels, fills a header (length, command 3 for write or 4 for read, shifted slave address, byte
' count), then calls UsbTxRequest, where 0 means success. Both handlers compute a CRC8 PEC over
' the address byte plus data, so write and read results can be checked against it.
Partial Public Class I2CBusDebugger
    Inherits System.Windows.Forms.Form

    Private Sub btnSendOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click

        Dim usbDataIdx As Integer

        Dim dataToPEC(0 To 9) As Byte
        Dim PEC As Byte
        Dim dataTxs() As TextBox = {txtTxData1, txtTxData2, txtTxData3, txtTxData4, txtTxData5, txtTxData6, txtTxData7, txtTxData8}

        picRead.Image = Nothing
        picWrite.Image = Nothing
        picReceive.Image = Nothing
        lblReceivedPEC.Text = ""
        lblExpectedPEC.Text = ""
        lblCorrectTxPEC.Text = ""

        ' Total length is data count plus 3 header bytes plus Bln2Byte of the PEC checkbox, which
        ' is the trailing PEC slot.
        UsbIOBuffer(0) = CByte(nudNoTxData.Value) + 3 + Bln2Byte(chkEnablePEC.Checked)
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = 3
        ' The hex text is parsed, and doubling it shifts the 7-bit address left so the low R/W bit
        ' stays 0 for a write.
        UsbIOBuffer(3) = CByte("&H" & txtSlaveAddress.Text) * 2
        UsbIOBuffer(4) = CByte(nudNoTxData.Value) + Bln2Byte(chkEnablePEC.Checked)

        dataToPEC(0) = UsbIOBuffer(3)

        For usbDataIdx = 0 To nudNoTxData.Value - 1
            UsbIOBuffer(usbDataIdx + 5) = CByte("&H" & dataTxs(usbDataIdx).Text)
            dataToPEC(usbDataIdx + 1) = UsbIOBuffer(usbDataIdx + 5)
        Next usbDataIdx

        ' After the loop usbDataIdx equals the data count, so 3 data bytes give a CRC over 4
        ' bytes: the address plus the data.
        PEC = CByte(Hex2Int(CRC8(dataToPEC, usbDataIdx + 1)))
        lblCorrectTxPEC.Text = Hex(PEC).PadLeft(2, "0"c)
        If chkEnablePEC.Checked = True Then
            If chkInsertPecError.Checked = True Then
                ' The complement guarantees a wrong PEC, so the slave's PEC error handling can be
                ' tested.
                UsbIOBuffer(usbDataIdx + 5) = CByte(255 - PEC)
            Else
                UsbIOBuffer(usbDataIdx + 5) = PEC
            End If
        End If

        If UsbTxRequest(UsbIOBuffer(0) + 2, 1, 10) = 0 Then
            picWrite.Image = My.Resources.Ok
        Else
            picWrite.Image = My.Resources.Close
        End If

    End Sub


    Private Sub btnReceiveOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReceiveOnly.Click

        Dim usbDataIdx As Integer
        Dim usbStatus As Integer

        Dim dataToPEC(0 To 9) As Byte
        Dim dataRxs() As TextBox = {txtRxData1, txtRxData2, txtRxData3, txtRxData4, txtRxData5, txtRxData6, txtRxData7, txtRxData8}

        For usbDataIdx = 0 To 7
            dataRxs(usbDataIdx).Text = ""
        Next

        picRead.Image = Nothing
        picWrite.Image = Nothing
        picReceive.Image = Nothing
        lblReceivedPEC.Text = ""
        lblExpectedPEC.Text = ""
        lblCorrectTxPEC.Text = ""

        UsbIOBuffer(0) = CByte(nudNoRxData.Value) + 3 + Bln2Byte(chkEnablePEC.Checked)
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = 4
        ' Adding 1 sets the R/W bit to read.
        UsbIOBuffer(3) = CByte("&H" & txtSlaveAddress.Text) * 2 + 1
        UsbIOBuffer(4) = CByte(nudNoRxData.Value) + Bln2Byte(chkEnablePEC.Checked)

        usbStatus = UsbTxRequest(UsbIOBuffer(0) + 2, UsbIOBuffer(4) + 1, 10)

        dataToPEC(0) = UsbIOBuffer(3)

        If usbStatus = 0 Then
            picReceive.Image = My.Resources.Ok
            For usbDataIdx = 0 To nudNoRxData.Value - 1
                ' Reply data comes back in the same buffer starting at index 1, overwriting the
                ' request header.
                dataRxs(usbDataIdx).Text = Hex(UsbIOBuffer(usbDataIdx + 1)).PadLeft(2, "0"c)
                dataToPEC(usbDataIdx + 1) = UsbIOBuffer(usbDataIdx + 1)
            Next
            ' The loop leaves usbDataIdx at the count, so this is the byte after the data, the
            ' slave's PEC.
            lblReceivedPEC.Text = Hex(UsbIOBuffer(usbDataIdx + 1)).PadLeft(2, "0"c)
            ' The expected value uses the address byte plus the received data, for comparison with
            ' the received PEC.
            lblExpectedPEC.Text = CRC8(dataToPEC, nudNoRxData.Value + 1)
        Else
            picReceive.Image = My.Resources.Close
        End If

    End Sub

End Class
