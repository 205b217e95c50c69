''' <summary>
''' Displays live readings and fault flags for the device picked by SelectedGroupIndex and
''' SelectedDeviceIndex. On load it builds two list views and starts a timer. While the form is
''' visible, each tick copies Vin, Iin, Vout, Iout, temperature and the LoopAFault bits from that
''' shared Board device entry into the views, but only when its i2cOK is 2. ReadDeviceStatus fills
''' those same fields. It reads one status byte from page 0, then five two-byte LINEAR11 words from
''' page 3. The views must be created before the first tick, because the update routines index their
''' rows directly.
''' </summary>
Public Class MalibuTelemetry
    Private lvwPhaseFault As FlickerFreeListView
    Private lvwVoltage As FlickerFreeListView
    Private lvwFault As FlickerFreeListView

    ' Bits of the operation status byte (page 0, 0x80) that the fault list shows, as
    ' MalibuR2Telemetry names them: bit 7 OVP, 6 UVP, 5 Vin OV, 3 OTP, 1 OCP Digital.
    Private Enum fault1
        ''' <summary>
        ''' Each value is a bit position used as an index into LoopAFault, where ReadDeviceStatus
        ''' stores bit 0 as the least significant bit.
        ''' </summary>
        ocpBit = 1
        otpBit = 3
        vi = 5
        uvpBit = 6
        ovpBit = 7
    End Enum

    ''' <summary>
    ''' The list views are built before the timer is enabled, because the tick handlers write into
    ''' lvwVoltage and lvwFault, which stay Nothing until then.
    ''' </summary>
    Private Sub AcadiaDeviceStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddlvwVoltage()
        AddlvwFault()

        TimerTelemetry.Enabled = True
    End Sub

    ''' <summary>
    ''' Polling runs only while the form is shown, and the shared CheckDeviceStatus flag follows the
    ''' same visibility.
    ''' </summary>
    Private Sub MalibuTelemetry_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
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

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerTelemetry.Tick
        ' The timer is stopped while the views refresh, so the next interval is counted from the
        ' end of this update.
        TimerTelemetry.Stop()

        If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 Then         'I2C/PMBus is OK
            UpdateVoltage()
            UpdateFault()
        End If

        ' Restarts even when the device is not OK, so polling continues until the form is hidden
        ' or StopTimer1 is called.
        TimerTelemetry.Start()
    End Sub

    ''' <summary>
    ''' Lets other code pause and resume polling without changing CheckDeviceStatus.
    ''' </summary>
    Public Sub StopTimer1()
        TimerTelemetry.Stop()
    End Sub

    Public Sub StartTimer1()
        TimerTelemetry.Start()
    End Sub

    Private Sub AddlvwVoltage()
        Dim lvw As New FlickerFreeListView

        lvw.Columns.Add("Register", 80, HorizontalAlignment.Center)
        lvw.Columns.Add("Value", 80, HorizontalAlignment.Center)
        lvw.Location = New Point(10, 6)
        lvw.Name = "lvwVoltage"
        lvw.Size = New Size(168, 120)
        lvw.View = View.Details
        lvw.FullRowSelect = False
        lvw.GridLines = True
        lvw.HeaderStyle = ColumnHeaderStyle.Nonclickable

        ' UpdateVoltage writes by row index, so the order Vin, Iin, Vout, Iout, Temp 1 must be
        ' kept. These texts show until the first refresh.
        lvw.Items.Add("Vin").SubItems.Add("0 V")
        lvw.Items.Add("Iin").SubItems.Add("0 A")
        lvw.Items.Add("Vout").SubItems.Add("0 V")
        lvw.Items.Add("Iout").SubItems.Add("0 A")
        lvw.Items.Add("Temp 1").SubItems.Add("25° C")

        lvwVoltage = lvw
        Me.Controls.Add(lvw)
    End Sub

    Private Sub AddlvwFault()
        Dim i As Integer
        Dim lvw As New FlickerFreeListView
        Dim lvwItem As ListViewItem

        lvw.Columns.Add("Fault", 50, HorizontalAlignment.Center)
        lvw.Columns.Add("Status", 45, HorizontalAlignment.Center)
        lvw.Location = New Point(190, 6)
        lvw.Name = "lvwFault"
        lvw.Size = New Size(100, 115)
        lvw.View = View.Details
        lvw.FullRowSelect = False
        lvw.GridLines = True
        lvw.HeaderStyle = ColumnHeaderStyle.Nonclickable

        lvwItem = lvw.Items.Add("OTP")
        ' Without this, the row's own style would override the per-cell BackColor that UpdateFault
        ' sets.
        lvwItem.UseItemStyleForSubItems = False
        ' Each pass adds an empty cell and whitens SubItems(i). Pass 0 whitens the label cell and
        ' pass 1 whitens the Status cell that UpdateFault recolours.
        For i = 0 To 1
            lvwItem.SubItems.Add("")
            lvwItem.SubItems(i).BackColor = Color.White
        Next
        lvwItem = lvw.Items.Add("OCP")
        lvwItem.UseItemStyleForSubItems = False
        For i = 0 To 1
            lvwItem.SubItems.Add("")
            lvwItem.SubItems(i).BackColor = Color.White
        Next
        lvwItem = lvw.Items.Add("OVP")
        lvwItem.UseItemStyleForSubItems = False
        For i = 0 To 1
            lvwItem.SubItems.Add("")
            lvwItem.SubItems(i).BackColor = Color.White
        Next
        lvwItem = lvw.Items.Add("UVP")
        lvwItem.UseItemStyleForSubItems = False
        For i = 0 To 1
            lvwItem.SubItems.Add("")
            lvwItem.SubItems(i).BackColor = Color.White
        Next
        lvwItem = lvw.Items.Add("Vin")
        lvwItem.UseItemStyleForSubItems = False
        For i = 0 To 1
            lvwItem.SubItems.Add("")
            lvwItem.SubItems(i).BackColor = Color.White
        Next

        lvwFault = lvw
        Me.Controls.Add(lvw)
    End Sub

    ''' <summary>
    ''' Copies the device's cached values into column 1. "#0.00" turns 12.3456 into "12.35 V",
    ''' "0.000" keeps three decimals, and "0" rounds 45.6 to "46° C".
    ''' </summary>
    Private Sub UpdateVoltage()
        Dim i As Integer

        i = 0
        lvwVoltage.Items(i).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Vin, "#0.00") & " V"
        i += 1
        lvwVoltage.Items(1).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Iin, "#0.00") & " A"
        i += 1
        lvwVoltage.Items(i).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAVout, "0.000") & " V"
        i += 1
        lvwVoltage.Items(i).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAIout, "0.000") & " A"
        i += 1
        lvwVoltage.Items(i).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopATemp, "0") & "° C"
        i += 1
    End Sub

    ''' <summary>
    ''' Row-to-bit mapping: OTP is bit 3, OCP bit 1, OVP bit 7, UVP bit 6 and Vin bit 5. A cell
    ''' turns coral when that bit equals FaultDef.fault and white otherwise.
    ''' </summary>
    Private Sub UpdateFault()
        If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAFault(fault1.otpBit) = FaultDef.fault Then
            lvwFault.Items(0).SubItems(1).BackColor = Color.Coral       'OTP
        Else
            lvwFault.Items(0).SubItems(1).BackColor = Color.White       'OTP
        End If
        If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAFault(fault1.ocpBit) = FaultDef.fault Then
            lvwFault.Items(1).SubItems(1).BackColor = Color.Coral       'OCP
        Else
            lvwFault.Items(1).SubItems(1).BackColor = Color.White       'OCP
        End If
        If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAFault(fault1.ovpBit) = FaultDef.fault Then
            lvwFault.Items(2).SubItems(1).BackColor = Color.Coral       'OVP
        Else
            lvwFault.Items(2).SubItems(1).BackColor = Color.White       'OVP
        End If
        If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAFault(fault1.uvpBit) = FaultDef.fault Then
            lvwFault.Items(3).SubItems(1).BackColor = Color.Coral       'UVP
        Else
            lvwFault.Items(3).SubItems(1).BackColor = Color.White       'UVP
        End If
        If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAFault(fault1.vi) = FaultDef.fault Then
            lvwFault.Items(4).SubItems(1).BackColor = Color.Coral       'Vin
        Else
            lvwFault.Items(4).SubItems(1).BackColor = Color.White       'Vin
        End If

        ' Forces an immediate repaint of the recoloured cells.
        lvwFault.Update()
    End Sub

    ''' <summary>
    ''' Returns mrw.Execute's result, where 0 means the bytes were parsed. It also returns 0 without
    ''' touching device data when offline, or when the device is neither OK nor forced.
    ''' </summary>
    Private Function ReadDeviceStatus() As Integer
        Dim ret As Integer = 0
        Dim index As Integer = 0
        Dim readData() As Byte
        Dim bitIndex As Integer = 0
        Dim mrw As New MrwClass
        Dim exponent As String, mantissa As String
        Dim address As Byte = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress

        If OnLineMode AndAlso (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk) Then
            ' Register 255 selects the page. The parsing below assumes this exact order: the
            ' status byte from page 0 first, then the words at 16, 18, 22, 24 and 26 from page 3.
            mrw.Write(address, 255, "00")
            mrw.Read(address, 128, 1)
            mrw.Write(address, 255, "03")
            mrw.Read(address, 16, 2)
            mrw.Read(address, 18, 2)
            mrw.Read(address, 22, 2)
            mrw.Read(address, 24, 2)
            mrw.Read(address, 26, 2)

            ' The parse below consumes 11 bytes: one status byte plus five two-byte words.
            ReDim readData(mrw.NumberOfReadData * 2 - 1)
            ret = mrw.Execute(0, readData, 35)
            If ret = 0 Then
                For bitIndex = 0 To 7
                    ' With the binary string read most significant bit first, character 7 -
                    ' bitIndex is bit bitIndex. For 0x88 ("10001000"), bits 3 and 7 are 1.
                    Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAFault(bitIndex) = CInt(Byte2Bin(readData(index)).Substring(7 - bitIndex, 1))
                Next
                index += 1

                ' LINEAR11: the low byte comes first. The high byte's top five bits are the
                ' exponent, and its low three bits joined to the low byte form the 11-bit
                ' mantissa. For example, bytes 0x40 and 0xD3 give exponent 11010 (-6) and mantissa
                ' 832, so 832 × 2^-6 = 13.0.
                mantissa = Byte2Bin(readData(index + 1)).Substring(5, 3) & Byte2Bin(readData(index))
                exponent = Byte2Bin(readData(index + 1)).Substring(0, 5)
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Vin = Sbin2Sng(mantissa) * 2 ^ Sbin2Sng(exponent)
                ' Each word takes two bytes, so the fields must be decoded in the same order as
                ' the reads were queued.
                index += 2

                mantissa = Byte2Bin(readData(index + 1)).Substring(5, 3) & Byte2Bin(readData(index))
                exponent = Byte2Bin(readData(index + 1)).Substring(0, 5)
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Iin = Sbin2Sng(mantissa) * 2 ^ Sbin2Sng(exponent)
                index += 2

                mantissa = Byte2Bin(readData(index + 1)).Substring(5, 3) & Byte2Bin(readData(index))
                exponent = Byte2Bin(readData(index + 1)).Substring(0, 5)
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAVout = Sbin2Sng(mantissa) * 2 ^ Sbin2Sng(exponent)
                index += 2

                mantissa = Byte2Bin(readData(index + 1)).Substring(5, 3) & Byte2Bin(readData(index))
                exponent = Byte2Bin(readData(index + 1)).Substring(0, 5)
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAIout = Sbin2Sng(mantissa) * 2 ^ Sbin2Sng(exponent)
                index += 2

                mantissa = Byte2Bin(readData(index + 1)).Substring(5, 3) & Byte2Bin(readData(index))
                exponent = Byte2Bin(readData(index + 1)).Substring(0, 5)
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopATemp = Sbin2Sng(mantissa) * 2 ^ Sbin2Sng(exponent)
                index += 2
            End If
        End If

        Return ret
    End Function
End Class
