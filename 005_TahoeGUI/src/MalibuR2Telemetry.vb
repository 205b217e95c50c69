''' <summary>
''' Polls one selected power device and shows its live readings in two list views built at load. The
''' first view is a five-row table of input and output voltage, current and temperature. The second
''' is a nine-row fault table whose Status cells turn coral when a fault is reported. A form timer
''' drives the refresh and runs only while the form is visible; each tick reads the high-side-short
''' register, then redraws both tables from the values stored on
''' Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex). ReadDeviceStatus fills those stored
''' values by queuing a status byte and five LINEAR11 words, running them as one group read and
''' decoding them in queue order.
''' </summary>
Public Class MalibuR2Telemetry

    Private lvwPhaseFault As FlickerFreeListView
    Private lvwVoltage As FlickerFreeListView
    Private lvwFault As FlickerFreeListView

#Region "Form Load/Close"

    ''' <summary>
    ''' Both tables are built before the timer is enabled, since the first tick writes into their
    ''' rows by index.
    ''' </summary>
    Private Sub AcadiaDeviceStatus_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call AddlvwVoltage()
        Call AddlvwFault()
        TimerTelemetry.Enabled = True
    End Sub

    ''' <summary>
    ''' Ties polling to visibility so a hidden form stops reading the bus; the shared
    ''' CheckDeviceStatus flag is set to match.
    ''' </summary>
    Private Sub MalibuR2Telemetry_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            CheckDeviceStatus = True
            TimerTelemetry.Enabled = True
            TimerTelemetry.Start()
        Else
            CheckDeviceStatus = False
            TimerTelemetry.Enabled = False
            TimerTelemetry.Stop()
        End If
    End Sub

#End Region

#Region "1s Timer Event and Sub"

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerTelemetry.Tick
        ' Stopping the timer while the tick runs keeps a slow bus read from overlapping the next
        ' tick; the interval starts again only after the work below ends.
        TimerTelemetry.Stop()

        ' When the device's I2C check has not passed, nothing is read or redrawn, but the timer is
        ' still restarted, so polling resumes once the check passes.
        If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = CheckStatus.Pass Then

            ' The tick reads only this register; the other readings shown are whatever was last
            ' stored on the device entry, for example by ReadDeviceStatus.
            MalibuReadRegister(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.DRV_HIGH_SIDE_SHORT)

            Call UpdateVoltage()
            Call UpdateFault()
        End If

        TimerTelemetry.Start()
    End Sub

    ''' <summary>
    ''' Lets other code pause and resume polling without changing the form's visibility.
    ''' </summary>
    Public Sub StopTimer1()
        TimerTelemetry.Stop()
    End Sub

    Public Sub StartTimer1()
        TimerTelemetry.Start()
    End Sub

#End Region

#Region "Add ListView"

    ''' <summary>
    ''' Row order Vin, Iin, Vout, Iout, Temp 1 is fixed, because UpdateVoltage writes rows 0 to 4 by
    ''' position into SubItems(1).
    ''' </summary>
    Private Sub AddlvwVoltage()
        Dim lvwItem As ListViewItem

        lvwVoltage = New FlickerFreeListView

        lvwVoltage.Columns.Add("Register", 80, HorizontalAlignment.Center)
        lvwVoltage.Columns.Add("Value", 80, HorizontalAlignment.Center)
        lvwVoltage.Location = New System.Drawing.Point(10, 6)
        lvwVoltage.Name = "lvwVoltage"
        lvwVoltage.Size = New System.Drawing.Size(168, 120)
        lvwVoltage.View = View.Details
        lvwVoltage.FullRowSelect = False
        lvwVoltage.GridLines = True
        lvwVoltage.HeaderStyle = ColumnHeaderStyle.Nonclickable

        lvwItem = lvwVoltage.Items.Add("Vin")
        lvwItem.SubItems.Add("0 V")
        lvwItem = lvwVoltage.Items.Add("Iin")
        lvwItem.SubItems.Add("0 A")
        lvwItem = lvwVoltage.Items.Add("Vout")
        lvwItem.SubItems.Add("0 V")
        lvwItem = lvwVoltage.Items.Add("Iout")
        lvwItem.SubItems.Add("0 A")
        lvwItem = lvwVoltage.Items.Add("Temp 1")
        lvwItem.SubItems.Add("25° C")
        Me.Controls.Add(lvwVoltage)
    End Sub

    Private Sub AddlvwFault()
        Dim lvwItem As ListViewItem
        Dim count As Integer

        lvwFault = New FlickerFreeListView

        lvwFault.Columns.Add("Fault", 75, HorizontalAlignment.Center)
        lvwFault.Columns.Add("Status", 60, HorizontalAlignment.Center)
        lvwFault.Location = New System.Drawing.Point(190, 6)
        lvwFault.Name = "lvwFault"
        lvwFault.Size = New System.Drawing.Size(140, 185)
        lvwFault.View = View.Details
        lvwFault.FullRowSelect = False
        lvwFault.GridLines = True
        lvwFault.HeaderStyle = ColumnHeaderStyle.Nonclickable

        ' The first eight rows follow the status byte from bit 7 down to bit 0, OVP first, which
        ' UpdateFault maps with index 7 - y.
        lvwItem = lvwFault.Items.Add("OVP")
        ' Per-cell colours only take effect when the item style is not applied to sub-items, and
        ' UpdateFault relies on this to recolour just the Status cell.
        lvwItem.UseItemStyleForSubItems = False

        ' Each pass appends one empty cell and then paints cell count white: count 0 whitens the
        ' name cell and count 1 the Status cell, while the last pass leaves one more empty cell
        ' appended.
        For count = 0 To 1
            lvwItem.SubItems.Add("")
            lvwItem.SubItems(count).BackColor = Color.White
        Next
        lvwItem = lvwFault.Items.Add("UVP")
        lvwItem.UseItemStyleForSubItems = False
        For count = 0 To 1
            lvwItem.SubItems.Add("")
            lvwItem.SubItems(count).BackColor = Color.White
        Next
        lvwItem = lvwFault.Items.Add("Vin OV")
        lvwItem.UseItemStyleForSubItems = False
        For count = 0 To 1
            lvwItem.SubItems.Add("")
            lvwItem.SubItems(count).BackColor = Color.White
        Next
        lvwItem = lvwFault.Items.Add("Vboot UVLO")
        lvwItem.UseItemStyleForSubItems = False
        For count = 0 To 1
            lvwItem.SubItems.Add("")
            lvwItem.SubItems(count).BackColor = Color.White
        Next
        lvwItem = lvwFault.Items.Add("OTP")
        lvwItem.UseItemStyleForSubItems = False
        For count = 0 To 1
            lvwItem.SubItems.Add("")
            lvwItem.SubItems(count).BackColor = Color.White
        Next
        lvwItem = lvwFault.Items.Add("Vcc UV")
        lvwItem.UseItemStyleForSubItems = False
        For count = 0 To 1
            lvwItem.SubItems.Add("")
            lvwItem.SubItems(count).BackColor = Color.White
        Next
        lvwItem = lvwFault.Items.Add("OCP Digital")
        lvwItem.UseItemStyleForSubItems = False
        For count = 0 To 1
            lvwItem.SubItems.Add("")
            lvwItem.SubItems(count).BackColor = Color.White
        Next
        lvwItem = lvwFault.Items.Add("OCP Analog")
        lvwItem.UseItemStyleForSubItems = False
        For count = 0 To 1
            lvwItem.SubItems.Add("")
            lvwItem.SubItems(count).BackColor = Color.White
        Next
        ' This row must stay at index 8, because UpdateFault colours it from the
        ' DRV_HIGH_SIDE_SHORT register rather than from the fault bits.
        lvwItem = lvwFault.Items.Add("High Side Short")
        lvwItem.UseItemStyleForSubItems = False
        For count = 0 To 1
            lvwItem.SubItems.Add("")
            lvwItem.SubItems(count).BackColor = Color.White
        Next
        Me.Controls.Add(lvwFault)
    End Sub

#End Region

#Region "Update Value"

    ''' <summary>
    ''' Vin and Iin show two decimals, Vout and Iout three, and temperature is rounded to whole
    ''' degrees; for example, an Iout of 1.2 prints as "1.200 A".
    ''' </summary>
    Private Sub UpdateVoltage()
        Dim y As Integer = 0

        lvwVoltage.Items(y).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Vin, "#0.00") & " V"
        y = y + 1
        lvwVoltage.Items(1).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Iin, "#0.00") & " A"
        y = y + 1
        lvwVoltage.Items(y).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAVout, "0.000") & " V"
        y = y + 1
        lvwVoltage.Items(y).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAIout, "0.000") & " A"
        y = y + 1
        lvwVoltage.Items(y).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopATemp, "0") & "° C"
        y = y + 1
    End Sub

    Private Sub UpdateFault()
        Dim y As Integer

        ' Row y reads LoopAFault(7 - y), so row 0 (OVP) shows bit 7 and row 7 (OCP Analog) shows
        ' bit 0; a failed bit turns the Status cell coral and any other value resets it to white.
        For y = 0 To 7
            If (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAFault(7 - y) = CheckStatus.Fail) Then
                lvwFault.Items(y).SubItems(1).BackColor = Color.Coral
            Else
                lvwFault.Items(y).SubItems(1).BackColor = Color.White
            End If
        Next

        ' Once the loop ends, y is 8, the High Side Short row; its colour comes from the register
        ' value read in the current tick, where exactly 1 counts as a fault.
        If (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.DRV_HIGH_SIDE_SHORT) = 1) Then
            lvwFault.Items(y).SubItems(1).BackColor = Color.Coral
        Else
            lvwFault.Items(y).SubItems(1).BackColor = Color.White
        End If

        ' Forces the fault table to repaint now rather than waiting for the next paint cycle.
        lvwFault.Update()
    End Sub

#End Region

#Region "Device Status"

    ''' <summary>
    ''' Returns the status from Execute, where 0 means decoded. When the guard below fails it also
    ''' returns 0 with nothing read, and on a nonzero status the stored readings keep their previous
    ''' values.
    ''' </summary>
    Private Function ReadDeviceStatus() As Integer
        Dim PMBusReadData() As Byte, status As Integer
        Dim count As Integer = 0 ' Count I2C (Channel)
        Dim index As Integer = 0 ' (block read)Count I2C Packet Read Data
        Dim bit As Integer = 0 ' Count bit
        Dim readdata As New MrwClass
        Dim strExponent, strMantissa As String
        Dim i2cAddr As Byte

        status = 0
        PMBusReadData = Nothing

        i2cAddr = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress

        ' Reads only when online with a passing I2C check, unless ForceI2cPMBusOk overrides both
        ' conditions.
        If (OnLineMode = True And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = CheckStatus.Pass) Or ForceI2cPMBusOk Then
            ' Transactions are queued in order and decoded by position: one status byte is read
            ' after writing "00" to &HFF, then five two-byte words after writing "03". Adding,
            ' dropping or reordering a read shifts every index used below.
            readdata.Write(i2cAddr, &HFF, "00")
            readdata.Read(i2cAddr, &H80, 1) ' REG_OperationStatus
            readdata.Write(i2cAddr, &HFF, "03")
            readdata.Read(i2cAddr, &H10, 2) ' REG_LoopAVin
            readdata.Read(i2cAddr, &H12, 2) ' REG_LoopAIin
            readdata.Read(i2cAddr, &H16, 2) ' REG_LoopAVout
            readdata.Read(i2cAddr, &H18, 2) ' REG_LoopAIout
            readdata.Read(i2cAddr, &H1A, 2) ' REG_LoopATemp

            ' The zero-based buffer is sized from the queued read count before Execute fills it.
            ReDim PMBusReadData(readdata.NumberOfReadData * 2 - 1)

            status = readdata.Execute(0, PMBusReadData, &H23) ' PMbus Group Read (ITP host)

            If status = 0 Then

                ' bit7(OVP)
                ' bit6(UVP)
                ' bit5(Vin_ov)
                ' bit4(Vboot_UVLO)
                ' bit3(OTP)
                ' bit2(VCC_UV)
                ' bit1(OCP Digital)
                ' bit0(OCP Analog)
                For bit = 0 To 7
                    ' Byte2Bin text is taken most significant bit first, so character 7 - bit
                    ' holds bit number bit; LoopAFault(0) is OCP Analog and LoopAFault(7) is OVP,
                    ' each stored as its "0" or "1" character.
                    Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAFault(bit) = Byte2Bin(PMBusReadData(index)).Substring(7 - bit, 1)
                Next
                ' The status byte used index 0, so the words follow low byte first at indexes 1,
                ' 3, 5, 7 and 9.
                index += 1

                ' Readback Vin
                ' Exponent:(5bits) [15:11]
                ' Mantissa:(11bits) [10:8]+[7:0]
                strMantissa = Byte2Bin(PMBusReadData(index + 1)).Substring(5, 3) & Byte2Bin(PMBusReadData(index))
                ' For bytes &H40 then &HD2, the high byte 11010010 gives exponent bits 11010 and
                ' mantissa bits 010 followed by 01000000. Read as two's complement, as the PMBus
                ' LINEAR11 format defines, that is 576 × 2^-6 = 9.0.
                strExponent = Byte2Bin(PMBusReadData(index + 1)).Substring(0, 5)
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Vin = (Sbin2Sng(strMantissa) * 2 ^ Sbin2Sng(strExponent))
                index += 2

                ' The same decode repeats for Iin, Vout, Iout and temperature, each at the next
                ' two-byte offset.
                strMantissa = Byte2Bin(PMBusReadData(index + 1)).Substring(5, 3) & Byte2Bin(PMBusReadData(index))
                strExponent = Byte2Bin(PMBusReadData(index + 1)).Substring(0, 5)
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Iin = (Sbin2Sng(strMantissa) * 2 ^ Sbin2Sng(strExponent))
                index += 2

                strMantissa = Byte2Bin(PMBusReadData(index + 1)).Substring(5, 3) & Byte2Bin(PMBusReadData(index))
                strExponent = Byte2Bin(PMBusReadData(index + 1)).Substring(0, 5)
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAVout = (Sbin2Sng(strMantissa) * 2 ^ Sbin2Sng(strExponent))
                index += 2

                strMantissa = Byte2Bin(PMBusReadData(index + 1)).Substring(5, 3) & Byte2Bin(PMBusReadData(index))
                strExponent = Byte2Bin(PMBusReadData(index + 1)).Substring(0, 5)
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAIout = (Sbin2Sng(strMantissa) * 2 ^ Sbin2Sng(strExponent))
                index += 2

                strMantissa = Byte2Bin(PMBusReadData(index + 1)).Substring(5, 3) & Byte2Bin(PMBusReadData(index))
                strExponent = Byte2Bin(PMBusReadData(index + 1)).Substring(0, 5)
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopATemp = (Sbin2Sng(strMantissa) * 2 ^ Sbin2Sng(strExponent))
                index += 2
            End If
        End If
        ' Status stays 0 from its initial value unless Execute ran and returned something else.
        ReadDeviceStatus = status
    End Function

#End Region

End Class
