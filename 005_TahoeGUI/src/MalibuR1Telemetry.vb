' Shows live telemetry and fault status for the currently selected device of the selected group in
' two list views built in code when the form loads. A timer drives polling: each tick reads one
' register, then copies the readings already held in the Board device record into the voltage and
' fault views. The timer runs only while the form is visible, and a shared CheckDeviceStatus flag
' is switched with it. ReadDeviceStatus batches I2C reads of a fault byte and five 2-byte values
' and decodes them into that same device record.
Option Strict On
Option Explicit On

Imports System.Windows.Forms.DataVisualization.Charting

Public Class MalibuR1Telemetry
    Dim lvwPhaseFault As FlickerFreeListView
    ''' <summary>
    ''' Holds the five measurement rows, Vin, Iin, Vout, Iout and Temp 1, whose order UpdateVoltage
    ''' depends on.
    ''' </summary>
    Dim lvwVoltage As FlickerFreeListView
    ''' <summary>
    ''' Holds nine fault rows; UpdateFault colours the Status cell of rows 0 to 7 from the fault
    ''' bits and row 8 from a register read.
    ''' </summary>
    Dim lvwFault As FlickerFreeListView
    ''' <summary>
    ''' The views must exist before the timer starts, because the first tick writes into them.
    ''' </summary>
    Private Sub AcadiaDeviceStatus_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AddlvwVoltage()
        AddlvwFault()

        TimerTelemetry.Enabled = True
    End Sub
    ''' <summary>
    ''' Polling and the shared CheckDeviceStatus flag follow visibility, so a hidden form does no
    ''' I2C traffic.
    ''' </summary>
    Private Sub MalibuR1Telemetry_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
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
    ''' <summary>
    ''' The timer stops itself for the whole tick so a slow register read cannot overlap the next
    ''' tick; it restarts only at the end.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles TimerTelemetry.Tick
        TimerTelemetry.Stop()

        ' The register read and the view updates are skipped unless the last I2C status for the
        ' selected device is ComOk.
        If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = CommStatus.ComOk Then
            ' Read before UpdateFault so its GetRegisterValue check for this register follows a
            ' fresh read.
            MalibuReadRegister(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.DRV_HIGH_SIDE_SHORT)
            UpdateVoltage()
            UpdateFault()

        End If
        TimerTelemetry.Start()
    End Sub

    Public Sub StopTimer1()
        TimerTelemetry.Stop()
    End Sub

    Public Sub StartTimer1()
        TimerTelemetry.Start()
    End Sub


    ''' <summary>
    ''' Builds the two-column Register/Value view at the left of the form and places placeholder
    ''' text in each Value cell.
    ''' </summary>
    Private Sub AddlvwVoltage()
        Dim lvwColumnHeader As ColumnHeader
        Dim lvwItem As ListViewItem
        Dim lvwSubItem As ListViewItem.ListViewSubItem

        lvwVoltage = New FlickerFreeListView
        lvwColumnHeader = lvwVoltage.Columns.Add("Register", 80, HorizontalAlignment.Center)
        lvwColumnHeader = lvwVoltage.Columns.Add("Value", 80, HorizontalAlignment.Center)
        lvwVoltage.Location = New Point(10, 6)
        lvwVoltage.Name = "lvwVoltage"
        lvwVoltage.Size = New Size(168, 120)
        lvwVoltage.View = View.Details
        lvwVoltage.FullRowSelect = False
        lvwVoltage.GridLines = True
        lvwVoltage.HeaderStyle = ColumnHeaderStyle.Nonclickable

        lvwItem = lvwVoltage.Items.Add("Vin")
        lvwSubItem = lvwItem.SubItems.Add("0 V")
        lvwItem = lvwVoltage.Items.Add("Iin")
        lvwSubItem = lvwItem.SubItems.Add("0 A")
        lvwItem = lvwVoltage.Items.Add("Vout")
        lvwSubItem = lvwItem.SubItems.Add("0 V")
        lvwItem = lvwVoltage.Items.Add("Iout")
        lvwSubItem = lvwItem.SubItems.Add("0 A")
        lvwItem = lvwVoltage.Items.Add("Temp 1")
        lvwSubItem = lvwItem.SubItems.Add("25° C")

        Me.Controls.Add(lvwVoltage)

    End Sub

    ''' <summary>
    ''' Builds the Fault/Status view to the right of the voltage view, with one row for each fault
    ''' and an empty Status cell to colour.
    ''' </summary>
    Private Sub AddlvwFault()
        Dim lvwColumnHeader As ColumnHeader
        Dim lvwItem As ListViewItem
        Dim i As Integer

        lvwFault = New FlickerFreeListView
        lvwColumnHeader = lvwFault.Columns.Add("Fault", 75, HorizontalAlignment.Center)
        lvwColumnHeader = lvwFault.Columns.Add("Status", 60, HorizontalAlignment.Center)
        lvwFault.Location = New Point(190, 6)
        lvwFault.Name = "lvwFault"
        lvwFault.Size = New Size(140, 185)
        lvwFault.View = View.Details
        lvwFault.FullRowSelect = False
        lvwFault.GridLines = True
        lvwFault.HeaderStyle = ColumnHeaderStyle.Nonclickable


        lvwItem = lvwFault.Items.Add("OVP")
        ' Turned off so that a BackColor set on a single cell shows up; otherwise the row style
        ' would override it.
        lvwItem.UseItemStyleForSubItems = False
        For i = 0 To 1
            lvwItem.SubItems.Add("")
            lvwItem.SubItems(i).BackColor = Color.White
        Next
        lvwItem = lvwFault.Items.Add("UVP")
        lvwItem.UseItemStyleForSubItems = False
        For i = 0 To 1
            lvwItem.SubItems.Add("")
            lvwItem.SubItems(i).BackColor = Color.White
        Next
        lvwItem = lvwFault.Items.Add("Vin OV")
        lvwItem.UseItemStyleForSubItems = False
        For i = 0 To 1
            lvwItem.SubItems.Add("")
            lvwItem.SubItems(i).BackColor = Color.White
        Next
        lvwItem = lvwFault.Items.Add("Vboot UVLO")
        lvwItem.UseItemStyleForSubItems = False
        For i = 0 To 1
            lvwItem.SubItems.Add("")
            lvwItem.SubItems(i).BackColor = Color.White
        Next
        lvwItem = lvwFault.Items.Add("OTP")
        lvwItem.UseItemStyleForSubItems = False
        For i = 0 To 1
            lvwItem.SubItems.Add("")
            lvwItem.SubItems(i).BackColor = Color.White
        Next
        lvwItem = lvwFault.Items.Add("Vcc UV")
        lvwItem.UseItemStyleForSubItems = False
        For i = 0 To 1
            lvwItem.SubItems.Add("")
            lvwItem.SubItems(i).BackColor = Color.White
        Next
        lvwItem = lvwFault.Items.Add("OCP Digital")
        lvwItem.UseItemStyleForSubItems = False
        For i = 0 To 1
            lvwItem.SubItems.Add("")
            lvwItem.SubItems(i).BackColor = Color.White
        Next
        lvwItem = lvwFault.Items.Add("OCP Analog")
        lvwItem.UseItemStyleForSubItems = False
        For i = 0 To 1
            lvwItem.SubItems.Add("")
            lvwItem.SubItems(i).BackColor = Color.White
        Next
        lvwItem = lvwFault.Items.Add("High Side Short")
        lvwItem.UseItemStyleForSubItems = False
        For i = 0 To 1
            lvwItem.SubItems.Add("")
            lvwItem.SubItems(i).BackColor = Color.White
        Next


        Me.Controls.Add(lvwFault)
    End Sub

    ''' <summary>
    ''' Each row takes its Value text from the device record; for example a Vin of 12.3 becomes
    ''' "12.30 V", and a LoopATemp of 41.6 with format "0" becomes "42° C".
    ''' </summary>
    Private Sub UpdateVoltage()
        Dim iIndex As Integer

        iIndex = 0

        lvwVoltage.Items(iIndex).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Vin, "#0.00") + " V"
        iIndex += 1
        lvwVoltage.Items(1).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Iin, "#0.00") + " A"
        iIndex += 1
        lvwVoltage.Items(iIndex).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAVout, "0.000") + " V"
        iIndex += 1
        lvwVoltage.Items(iIndex).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAIout, "0.000") + " A"
        iIndex += 1
        lvwVoltage.Items(iIndex).SubItems(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopATemp, "0") + "° C"

        iIndex += 1


    End Sub

    ''' <summary>
    ''' Row iIndex takes bit 7 - iIndex, so the OVP row shows LoopAFault(7) and the OTP row shows
    ''' LoopAFault(3); a 1 colours the cell coral and any other value sets it back to white.
    ''' </summary>
    Private Sub UpdateFault()
        Dim iIndex As Integer
        iIndex = 0
        Do While iIndex <= 7
            If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAFault(7 - iIndex) = 1 Then
                lvwFault.Items(iIndex).SubItems(1).BackColor = Color.Coral
            Else
                lvwFault.Items(iIndex).SubItems(1).BackColor = Color.White
            End If
            iIndex = iIndex + 1
        Loop

        ' The loop leaves iIndex at 8, which is the High Side Short row, the ninth row.
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.DRV_HIGH_SIDE_SHORT) = 1 Then
            lvwFault.Items(iIndex).SubItems(1).BackColor = Color.Coral
        Else
            lvwFault.Items(iIndex).SubItems(1).BackColor = Color.White
        End If
        lvwFault.Update()


    End Sub
    ''' <summary>
    ''' Returns the result code from Execute, which is 0 both on success and when no read is
    ''' attempted, and fills the device record only when Execute returns 0.
    ''' </summary>
    Private Function ReadDeviceStatus() As Integer
        Dim Rc As Integer = 0
        Dim J As Integer = 0
        Dim dataOut() As Byte
        Dim i As Integer = 0
        Dim oMrw As New MrwClass
        Dim D1 As Byte
        Dim Dbl As String
        Dim Pwr As String

        D1 = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress

        ' And binds tighter than Or, so ForceI2cPMBusOk alone lets the reads run, even offline or
        ' after a failed link.
        If OnLineMode And
            (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = CommStatus.ComOk) _
            Or ForceI2cPMBusOk Then
            ' Each write to &HFF comes before the reads that follow it in the batch; the decoding
            ' below assumes the fault byte first, then five 2-byte values in this order.
            oMrw.Write(D1, &HFF, "00")
            oMrw.Read(D1, &H80, 1)
            oMrw.Write(D1, &HFF, "03")
            oMrw.Read(D1, &H10, 2)
            oMrw.Read(D1, &H12, 2)
            oMrw.Read(D1, &H16, 2)
            oMrw.Read(D1, &H18, 2)
            oMrw.Read(D1, &H1A, 2)

            ReDim dataOut(oMrw.NumberOfReadData * 2 - 1)

            Rc = oMrw.Execute(0, dataOut, 35)
            If Rc = 0 Then
                For J = 0 To 7
                    ' The fault byte becomes eight separate flags: J = 0 takes the last character
                    ' of its binary string and J = 7 takes the first.
                    Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAFault(J) = CInt(Byte2Bin(dataOut(i)).Substring(7 - J, 1))
                Next
                i += 1 'Fault A
                ' Each value spans two bytes, low byte first; the 11-bit Dbl is the bottom three
                ' bits of the high byte followed by the low byte, and Pwr is the top five bits.
                ' For a high byte of 11010011, Pwr is "11010" and Dbl starts with "011".
                Dbl = Byte2Bin(dataOut(i + 1)).Substring(5, 3) + Byte2Bin(dataOut(i))
                Pwr = Byte2Bin(dataOut(i + 1)).Substring(0, 5)
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Vin =
                    CSng(Sbin2Sng(Dbl) * (2 ^ Sbin2Sng(Pwr)))
                i += 2 'Vin
                Dbl = Byte2Bin(dataOut(i + 1)).Substring(5, 3) + Byte2Bin(dataOut(i))
                Pwr = Byte2Bin(dataOut(i + 1)).Substring(0, 5)
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Iin =
                    CSng(Sbin2Sng(Dbl) * (2 ^ Sbin2Sng(Pwr)))
                i += 2 'Iin
                Dbl = Byte2Bin(dataOut(i + 1)).Substring(5, 3) + Byte2Bin(dataOut(i))
                Pwr = Byte2Bin(dataOut(i + 1)).Substring(0, 5)
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAVout =
                    CSng(Sbin2Sng(Dbl) * (2 ^ Sbin2Sng(Pwr)))
                i += 2 'Vo0
                Dbl = Byte2Bin(dataOut(i + 1)).Substring(5, 3) + Byte2Bin(dataOut(i))
                Pwr = Byte2Bin(dataOut(i + 1)).Substring(0, 5)
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAIout =
                    CSng(Sbin2Sng(Dbl) * (2 ^ Sbin2Sng(Pwr)))
                i += 2 'Io0
                Dbl = Byte2Bin(dataOut(i + 1)).Substring(5, 3) + Byte2Bin(dataOut(i))
                Pwr = Byte2Bin(dataOut(i + 1)).Substring(0, 5)
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopATemp =
                    CSng(Sbin2Sng(Dbl) * (2 ^ Sbin2Sng(Pwr)))
                ' After the last value, i has moved past 11 bytes: one for the fault byte and two
                ' for each of the five values.
                i += 2 'TempA
            End If
        End If
        Return Rc
    End Function


End Class
