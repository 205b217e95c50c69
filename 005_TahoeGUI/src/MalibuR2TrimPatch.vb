Imports System.ComponentModel

Public Class MalibuR2TrimPatch

    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' Bound to the main form so that its PropertyChanged notifications reach RegisterUpdate_Event
    ''' while this window is open.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain


    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Only a "MalibuR2" change refreshes the labels, and other property names are ignored. The
        ' same address and trim-count refresh appears in Load and VisibleChanged.
        If e.PropertyName = "MalibuR2" Then
            ' In 8-bit mode the stored 7-bit address is shown doubled. For example, 0x2A is
            ' displayed as 0x54.
            If (Use8BitAddress) Then
                lblI2CAddress.Text = "Selected Device 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                lblI2CAddress.Text = "Selected Device 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
            lblTrimOTPLeft.Text = "Trim OTP Left : " + TrimMtpLeft().ToString()
        End If
    End Sub

    Private Sub TrimPatch_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged

        ' FormLoaded keeps this refresh from running before Load has filled the labels and set the
        ' flag itself.
        If (Me.Visible And FormLoaded) Then
            If (Use8BitAddress) Then
                lblI2CAddress.Text = "Selected Device 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                lblI2CAddress.Text = "Selected Device 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
            lblTrimOTPLeft.Text = "Trim OTP Left : " + TrimMtpLeft().ToString()
        End If

    End Sub

    Private Sub btnProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProgram.Click
        Dim nError As Integer
        Dim slaveAddr As Byte
        Dim readData As Byte

        picWrite.Image = Nothing

        ' Programming is refused outright when TrimMtpLeft reports no free slots, so no register
        ' is touched.
        If TrimMtpLeft() = 0 Then
            MsgBox("No trim OTP left.")
            Return
        End If
        'Adjust ON_TOFF_IN
        slaveAddr = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress
        ' Error codes are summed, so any nonzero total means at least one transfer failed.
        nError = WriteRegister(slaveAddr, &HFF, "00") + WriteRegister(slaveAddr, &HD4, "00")
        System.Threading.Thread.Sleep(20)
        ' If this read fails, nothing is written below.
        Dim readError As Integer = ReadRegister(slaveAddr, &HE, readData)
        nError = nError + readError
        If readError <> 0 Then
            picWrite.Image = My.Resources.Close
            Return
        End If
        System.Threading.Thread.Sleep(20)
        Dim COT_TON As Byte
        Dim NEW_COT_TON As Byte
        ' The upper nibble of register 0x0E is lowered by 4 and floored at 0, while the lower
        ' nibble is kept. For example, 0x93 gives 9, then 5, then 0x53, and 0x35 gives 3, then 0,
        ' then 0x05.
        COT_TON = readData \ 16
        If COT_TON <= 4 Then COT_TON = 0 Else COT_TON = COT_TON - 4
        NEW_COT_TON = (readData Mod 16) + (COT_TON * 16)
        nError = nError + WriteRegister(slaveAddr, &HE, Hex(NEW_COT_TON).PadLeft(2, "0"))
        System.Threading.Thread.Sleep(20)
        'Increment TRIM_PTR
        nError = nError + MalibuWriteRegister(slaveAddr, MiscModule.MemoryType.Nvm, &HD6, "3F22") 'Bank2: 00 Bank1: 22 Bank0: 3F
        System.Threading.Thread.Sleep(50)
        ' The status icon reflects every step summed above. The buffer refresh below still runs
        ' when the total is nonzero.
        If nError = 0 Then picWrite.Image = My.Resources.Ok Else picWrite.Image = My.Resources.Close
        'update buffer
        If ReadRegister(slaveAddr, MalibuR2.NVM_PTR_TRIM.Address, readData) = 0 Then
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(MalibuR2.NVM_PTR_TRIM.Address) = Hex(readData).PadLeft(2, "0")
        End If
        'display bits left
        lblTrimOTPLeft.Text = "Trim OTP Left : " + TrimMtpLeft().ToString()
        ' The button is disabled after each attempt, whether it succeeded or failed.
        btnProgram.Enabled = False
    End Sub

    ''' <summary>
    ''' Counts zero bits of the NVM_PTR_TRIM value from bit 2 down to bit 0, stopping at the first
    ''' 1, so the result is 0 to 3. For example, 0 gives 3, 1 gives 2, 3 gives 1, and any value with
    ''' bit 2 set gives 0.
    ''' </summary>
    Private Function TrimMtpLeft() As Integer
        'get the ptr_trim
        Dim trimLeft As Integer = 0
        Dim LastBit As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.NVM_PTR_TRIM)

        For i As Integer = 2 To 0 Step -1  'decrain for loop 
            If (LastBit \ 2 ^ i) = 0 Then 'checl if bit =0 (1=trim not left)
                trimLeft = trimLeft + 1  'increment the counter
                LastBit = LastBit Mod 2 ^ i  'changes the number to wahtever its sum is and the power it is checking e.g. 101, with q's power at 1 becomes 1
            Else
                Exit For 'exit the for loop when the bit =1
            End If
        Next
        Return trimLeft
    End Function


    Private Sub MalibuR2TrimPatch_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        picWrite.Image = Nothing
        If (Use8BitAddress) Then
            lblI2CAddress.Text = "Selected Device 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
        Else
            lblI2CAddress.Text = "Selected Device 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If
        lblTrimOTPLeft.Text = "Trim OTP Left : " + TrimMtpLeft().ToString()
        FormLoaded = True
    End Sub

    ''' <summary>
    ''' Fills the shared UsbIOBuffer with a 9-byte request and sends it through UsbTxRequest. On
    ''' return, a first byte of 1 or more becomes error -2, and otherwise the data is taken from
    ''' byte 1. readData is left unchanged on any failure.
    ''' </summary>
    Private Function ReadRegister(ByVal slaveAddress As Byte, ByVal register As Byte, ByRef readData As Byte) As Integer

        Dim nError As Integer = 0

        UsbIOBuffer(0) = 7
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = 9
        UsbIOBuffer(3) = 0
        UsbIOBuffer(4) = 1
        ' This is the 7-bit address shifted left with the read bit set. For example, 0x2A becomes
        ' 0x55.
        UsbIOBuffer(5) = slaveAddress * 2 + 1
        UsbIOBuffer(6) = 1
        UsbIOBuffer(7) = register
        UsbIOBuffer(8) = 1
        nError = UsbTxRequest(9, 2, 20)

        If nError = 0 Then
            If UsbIOBuffer(0) >= 1 Then
                nError = -2
            Else
                readData = UsbIOBuffer(1)
            End If
        End If

        Return nError
    End Function

    ''' <summary>
    ''' Turns main-form telemetry back on and sets CheckBoardStatus before closing.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExit.Click
        frmMain.tssTelemetry.Text = "Telem On"
        frmMain.tsmEnableTelemetryUpdate.Checked = True
        CheckBoardStatus = True
        Me.Close()
    End Sub

End Class
