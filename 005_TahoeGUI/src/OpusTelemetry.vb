''' <summary>
''' Shows live input, per-loop and per-phase telemetry and fault flags for the selected device, and
''' polls only while the form is visible. Load builds the fixed rows of two list views once, and
''' each timer tick pauses the timer, then either zeroes the display or fills it from values stored
''' on Board for the selected group and device. ReadOpusTelemetry queues register reads on an
''' MrwClass instance, runs them with Execute, and decodes the returned bytes into those Board
''' fields in the order they were queued. The shared CheckDeviceStatus flag is set and cleared
''' together with the timer. A close started by the user only hides the form, so polling resumes
''' when it is shown again.
''' </summary>
Public Class OpusTelemetry
    Dim FormLoaded As Boolean = False
    Private btnInputReset As Button
    Private btnLoopAReset As Button
    Private btnLoopBReset As Button
    Dim dicOpusFaults As Dictionary(Of Integer, String)

    ''' <summary>
    ''' Runs once per form instance, because the form is hidden rather than disposed on a user
    ''' close, so the list views are built only one time.
    ''' </summary>
    Private Sub OpusTelemetry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The rows must exist before the first tick, since UpdateBasic and ClearTelemetry write to
        ' fixed item and subitem indices without checking them.
        Call GenerateBasicTelemetryList()

        ' CheckDeviceStatus is shared outside this form and is kept true only while this form
        ' polls; VisibleChanged and OnFormClosing clear it again.
        CheckDeviceStatus = True
        timerTelemetry.Enabled = True
        timerTelemetry.Start()

        FormLoaded = True
    End Sub

    ''' <summary>
    ''' Ties polling to visibility: Show restarts the timer and the shared flag, and Hide, including
    ''' the one in btnClose_Click and OnFormClosing, stops both.
    ''' </summary>
    Private Sub OpusTelemetry_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            CheckDeviceStatus = True
            timerTelemetry.Enabled = True
            timerTelemetry.Start()
        Else
            CheckDeviceStatus = False
            timerTelemetry.Enabled = False
            timerTelemetry.Stop()
        End If
    End Sub

    ''' <summary>
    ''' Builds the row layout that every other method indexes by number. lvwCommon gets Vin, Iin and
    ''' Pin at rows 0 to 2 with the value in subitem 1. lvwLoop gets Vout, Iout, Pout and Temp at
    ''' rows 0 to 3, then phase rows Ø1 to Ø8 at rows 4 to 11, with Loop A, B and C in subitems 1, 2
    ''' and 3. Calling it a second time would append duplicate columns and rows.
    ''' </summary>
    Private Sub GenerateBasicTelemetryList()
        lvwCommon.Columns.Add("", 76, HorizontalAlignment.Center)
        lvwCommon.Columns.Add("Value", 125, HorizontalAlignment.Center)
        lvwCommon.Items.Add("Vin").SubItems.Add("0 V")
        lvwCommon.Items.Add("Iin").SubItems.Add("0 A")
        lvwCommon.Items.Add("Pin").SubItems.Add("0 W")

        lvwLoop.Columns.Add("", 50, HorizontalAlignment.Center)
        lvwLoop.Columns.Add("Loop A", 70, HorizontalAlignment.Center)
        lvwLoop.Columns.Add("Loop B", 70, HorizontalAlignment.Center)
        lvwLoop.Columns.Add("Loop C", 70, HorizontalAlignment.Center)
        With lvwLoop
            ' Items.Add returns the new row, so SubItems.Add here fills the Loop A column; the
            ' With block on the last item then adds the Loop B and Loop C cells.
            .Items.Add("Vout").SubItems.Add("0 V")
            With .Items.Item(.Items.Count - 1)
                .SubItems.Add("0 V")
                .SubItems.Add("0 V")
            End With
            .Items.Add("Iout").SubItems.Add("0 A")
            With .Items.Item(.Items.Count - 1)
                .SubItems.Add("0 A")
                .SubItems.Add("0 A")
            End With
            .Items.Add("Pout").SubItems.Add("0 W")
            With .Items.Item(.Items.Count - 1)
                .SubItems.Add("0 W")
                .SubItems.Add("0 W")
            End With
            .Items.Add("Temp").SubItems.Add("25° C")
            With .Items.Item(.Items.Count - 1)
                .SubItems.Add("25° C")
                .SubItems.Add("25° C")
            End With
            ' Phase i of any loop is shown on row i + 4, so for example the third phase (i = 2)
            ' lands on row 6, labelled Ø3.
            For i As Integer = 0 To 7
                .Items.Add("Ø" & (i + 1).ToString).SubItems.Add("")
                With .Items.Item(.Items.Count - 1)
                    .SubItems.Add("")
                    .SubItems.Add("")
                End With
            Next
        End With
    End Sub

    ''' <summary>
    ''' Every close reason except Windows shutdown, an application exit call or the owner form
    ''' closing is canceled, so user closes keep the instance alive for a later Show.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            ' This will not show the form if the user
            ' tries to close by clicking the 'X' button 
            ' or Alt-F4, only if the close was initiated
            ' by the application, probably in response
            ' to a Close() method call on the form.
            e.Cancel = True
        End If
        ' The base call raises FormClosing handlers with the possibly canceled args; the form is
        ' then hidden and polling stopped whether or not the close goes ahead.
        MyBase.OnFormClosing(e)
        ' Hiding a visible form raises VisibleChanged, which already clears CheckDeviceStatus and
        ' stops the timer; the next two steps repeat that for the case where no visibility change
        ' occurs.
        Me.Hide()
        CheckDeviceStatus = False
        ' Stop the timer
        timerTelemetry.Stop()
    End Sub

    ''' <summary>
    ''' Only hides the form; the VisibleChanged handler then stops polling.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Refreshes the display from stored device values; this handler issues no bus reads of its
    ''' own.
    ''' </summary>
    Private Sub timerTelemetry_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerTelemetry.Tick
        ' Stop the timer and start it after operation is finished
        timerTelemetry.Stop()
        ' With no device selected the tick does nothing except restart the timer.
        If SelectedDeviceIndex <> -1 Then
            ' The display is refreshed only when the selected device's i2cOK equals 2 and at least
            ' one device exists; in every other case the rows are zeroed and the fault lists
            ' emptied.
            If Not ((Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2) And (TotalDevices > 0)) Then
                Call ClearTelemetry()
            Else
                Call UpdateBasic()
                ' UpdateFaults runs after UpdateBasic on each good tick and rebuilds all three
                ' fault lists from the stored flag arrays.
                Call UpdateFaults()
            End If
        End If

        timerTelemetry.Start()
    End Sub

    ''' <summary>
    ''' Reads input, loop and phase values plus fault registers for the selected device and stores
    ''' them, scaled, on its Board entry. On any nonzero status the Board fields keep their previous
    ''' values and only the error text on btnWrite changes.
    ''' </summary>
    Private Sub ReadOpusTelemetry()
        Dim iPhase As Integer
        Dim Status As Integer
        Dim iRegisterArrayIndex As Integer
        Dim sTemp As String
        Dim i2cAddress As Byte

        '============================== Start MrwClass Initialization ================================
        Dim mrw As New MrwClass
        ' The selected group and device indices must be valid here; nothing in this method checks
        ' them.
        i2cAddress = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress
        ' Register 0 is written before each loop's block of reads, and the reads that follow are
        ' listed for that setting.
        mrw.Write(i2cAddress, 0, "60")
        mrw.Read(i2cAddress, Opus.LP0_VIN_SLOW.Address, 2)
        mrw.Read(i2cAddress, Opus.LP0_IIN_SLOW.Address, 2)
        mrw.Read(i2cAddress, Opus.PIN_SLOW.Address, 2)
        mrw.Read(i2cAddress, Opus.LP0_VOUT_SLOW.Address, 2)
        mrw.Read(i2cAddress, Opus.LP0_IOUT_SLOW.Address, 2)
        mrw.Read(i2cAddress, Opus.LP0_POUT_SLOW.Address, 2)
        mrw.Read(i2cAddress, Opus.LP0_TEMP.Address, 2)
        ' Each phase uses four steps: write a different value to register 0, write the phase
        ' number to the phase-select register, restore the loop's register-0 value, then queue a
        ' read of the phase current. Loop A queues six such reads.
        For iPhase = 1 To 6
            mrw.Write(i2cAddress, 0, "30")
            mrw.Write(i2cAddress, Opus.LP0_IPH_PHASE_SEL.Address, CStr(iPhase))
            mrw.Write(i2cAddress, 0, "60")
            mrw.Read(i2cAddress, Opus.LP0_IPH_SLOW.Address, 2)
        Next iPhase
        mrw.Read(i2cAddress, Opus.LP0_FH_FAULT_0.Address, 2)
        mrw.Read(i2cAddress, Opus.LP0_FH_FAULT_1.Address, 2)
        mrw.Read(i2cAddress, Opus.LP0_FH_FAULT_2.Address, 2)
        mrw.Read(i2cAddress, Opus.LP0_FH_FAULT_3.Address, 2)
        mrw.Read(i2cAddress, Opus.LP0_FH_FAULT_4.Address, 2)
        mrw.Read(i2cAddress, Opus.LP0_FH_FAULT_5.Address, 2)
        mrw.Read(i2cAddress, Opus.LP0_FH_FAULT_INT_2.Address, 2)


        ' Loop B repeats the Loop A pattern without the input reads and with three phases.
        mrw.Write(i2cAddress, 0, "61")
        mrw.Read(i2cAddress, Opus.LP1_VOUT_SLOW.Address, 2)
        mrw.Read(i2cAddress, Opus.LP1_IOUT_SLOW.Address, 2)
        mrw.Read(i2cAddress, Opus.LP1_POUT_SLOW.Address, 2)
        mrw.Read(i2cAddress, Opus.LP1_TEMP.Address, 2)
        For iPhase = 1 To 3
            mrw.Write(i2cAddress, 0, "31")
            mrw.Write(i2cAddress, Opus.LP1_IPH_PHASE_SEL.Address, CStr(iPhase))
            mrw.Write(i2cAddress, 0, "61")
            mrw.Read(i2cAddress, Opus.LP1_IPH_SLOW.Address, 2)
        Next iPhase
        mrw.Read(i2cAddress, Opus.LP1_FH_FAULT_0.Address, 2)
        mrw.Read(i2cAddress, Opus.LP1_FH_FAULT_1.Address, 2)
        mrw.Read(i2cAddress, Opus.LP1_FH_FAULT_2.Address, 2)
        mrw.Read(i2cAddress, Opus.LP1_FH_FAULT_3.Address, 2)
        mrw.Read(i2cAddress, Opus.LP1_FH_FAULT_4.Address, 2)
        mrw.Read(i2cAddress, Opus.LP1_FH_FAULT_5.Address, 2)
        mrw.Read(i2cAddress, Opus.LP1_FH_FAULT_INT_2.Address, 2)


        ' Loop C repeats the pattern with a single phase, selected as phase 1.
        mrw.Write(i2cAddress, 0, "62")
        mrw.Read(i2cAddress, Opus.LP2_VOUT_SLOW.Address, 2)
        mrw.Read(i2cAddress, Opus.LP2_IOUT_SLOW.Address, 2)
        mrw.Read(i2cAddress, Opus.LP2_POUT_SLOW.Address, 2)
        mrw.Read(i2cAddress, Opus.LP2_TEMP.Address, 2)
        mrw.Write(i2cAddress, 0, "32")
        mrw.Write(i2cAddress, Opus.LP2_IPH_PHASE_SEL.Address, CStr(1))
        mrw.Write(i2cAddress, 0, "62")
        mrw.Read(i2cAddress, Opus.LP2_IPH_SLOW.Address, 2)
        mrw.Read(i2cAddress, Opus.LP2_FH_FAULT_0.Address, 2)
        mrw.Read(i2cAddress, Opus.LP2_FH_FAULT_1.Address, 2)
        mrw.Read(i2cAddress, Opus.LP2_FH_FAULT_2.Address, 2)
        mrw.Read(i2cAddress, Opus.LP2_FH_FAULT_3.Address, 2)
        mrw.Read(i2cAddress, Opus.LP2_FH_FAULT_4.Address, 2)
        mrw.Read(i2cAddress, Opus.LP2_FH_FAULT_5.Address, 2)
        mrw.Read(i2cAddress, Opus.LP2_FH_FAULT_INT_2.Address, 2)

        ' Sized from the number of queued read bytes, so adding or removing a Read above changes
        ' every offset the decoding below relies on.
        Dim ReadData(mrw.NumberOfReadData) As Byte

        '============================== Done MrwClass Initialization ================================

        Status = mrw.Execute(0, ReadData, 35)
        iRegisterArrayIndex = 0
        ' Offsets assume two bytes per queued Read, giving 92 bytes in all: Loop A with the input
        ' values uses bytes 0 to 39, Loop B bytes 40 to 67 and Loop C bytes 68 to 91.
        If Status = 0 Then
            ' Each value is little endian: the byte at the higher index is placed first in the bit
            ' string, so ReadData(1) holds the high eight bits of Vin and ReadData(0) the low
            ' eight.
            sTemp = Byte2Bin(ReadData(iRegisterArrayIndex + 1)) & Byte2Bin(ReadData(iRegisterArrayIndex))
            ' The integer from Bin2Int is multiplied by a fixed step per quantity; for example an
            ' integer of 192 gives Vin = 192 × 0.0625 = 12.0.
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Vin = Bin2Int(sTemp, False) * 0.0625
            iRegisterArrayIndex = iRegisterArrayIndex + 2
            sTemp = Byte2Bin(ReadData(iRegisterArrayIndex + 1)) & Byte2Bin(ReadData(iRegisterArrayIndex))
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Iin = Bin2Int(sTemp, False) * 0.0625
            iRegisterArrayIndex = iRegisterArrayIndex + 2
            sTemp = Byte2Bin(ReadData(iRegisterArrayIndex + 1)) & Byte2Bin(ReadData(iRegisterArrayIndex))
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Pin = Bin2Int(sTemp, False) * 0.04
            iRegisterArrayIndex = iRegisterArrayIndex + 2
            sTemp = Byte2Bin(ReadData(iRegisterArrayIndex + 1)) & Byte2Bin(ReadData(iRegisterArrayIndex))
            ' Output voltage uses a finer step than input voltage, 0.00125 against 0.0625, so an
            ' integer of 800 gives 1.0 here.
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAVout = Bin2Int(sTemp, False) * 0.00125
            iRegisterArrayIndex = iRegisterArrayIndex + 2
            sTemp = Byte2Bin(ReadData(iRegisterArrayIndex + 1)) & Byte2Bin(ReadData(iRegisterArrayIndex))
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAIout = Bin2Int(sTemp, False) * 0.0625
            iRegisterArrayIndex = iRegisterArrayIndex + 2
            sTemp = Byte2Bin(ReadData(iRegisterArrayIndex + 1)) & Byte2Bin(ReadData(iRegisterArrayIndex))
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAPout = Bin2Int(sTemp, False) * 0.04
            iRegisterArrayIndex = iRegisterArrayIndex + 2
            sTemp = Byte2Bin(ReadData(iRegisterArrayIndex + 1)) & Byte2Bin(ReadData(iRegisterArrayIndex))
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopATemp = Bin2Int(sTemp, False) * 0.125
            iRegisterArrayIndex = iRegisterArrayIndex + 2
            ' Phase currents for Loop A fill indices 0 to 5 from bytes 14 to 25, two bytes per
            ' phase in the order the phases were selected.
            For iPhase = 0 To 5
                sTemp = Byte2Bin(ReadData(iRegisterArrayIndex + 1)) & Byte2Bin(ReadData(iRegisterArrayIndex))
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAPhaseCurrent(iPhase) = Bin2Int(sTemp, False) * 0.0625
                iRegisterArrayIndex = iRegisterArrayIndex + 2
            Next iPhase
            ' Each byte is split into eight fault flags: bit b of byte k is stored at index k × 8
            ' + b. For example, byte 2 with BitIndex 3 lands at 19. Fourteen bytes fill indices 0
            ' to 111. BitIndex 0 takes the last character of the Byte2Bin string.
            For NeededRegisterArrayIndex As Integer = 0 To 13
                For BitIndex As Integer = 0 To 7
                    Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAFault(BitIndex + NeededRegisterArrayIndex * 8) = CInt(Byte2Bin(ReadData(iRegisterArrayIndex)).Substring(7 - BitIndex, 1))
                Next BitIndex
                iRegisterArrayIndex += 1
            Next NeededRegisterArrayIndex
            ' Loop B
            sTemp = Byte2Bin(ReadData(iRegisterArrayIndex + 1)) & Byte2Bin(ReadData(iRegisterArrayIndex))
            ' Loop B decoding starts at byte 40, right after the 14 Loop A fault bytes at 26 to
            ' 39.
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBVout = Bin2Int(sTemp, False) * 0.00125
            iRegisterArrayIndex = iRegisterArrayIndex + 2
            sTemp = Byte2Bin(ReadData(iRegisterArrayIndex + 1)) & Byte2Bin(ReadData(iRegisterArrayIndex))
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBIout = Bin2Int(sTemp, False) * 0.0625
            iRegisterArrayIndex = iRegisterArrayIndex + 2
            sTemp = Byte2Bin(ReadData(iRegisterArrayIndex + 1)) & Byte2Bin(ReadData(iRegisterArrayIndex))
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBPout = Bin2Int(sTemp, False) * 0.04
            iRegisterArrayIndex = iRegisterArrayIndex + 2
            sTemp = Byte2Bin(ReadData(iRegisterArrayIndex + 1)) & Byte2Bin(ReadData(iRegisterArrayIndex))
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBTemp = Bin2Int(sTemp, False) * 0.125
            iRegisterArrayIndex = iRegisterArrayIndex + 2
            ' Loop B phase currents 0 to 2 come from bytes 48 to 53, and its fault bytes follow at
            ' 54 to 67.
            For iPhase = 0 To 2
                sTemp = Byte2Bin(ReadData(iRegisterArrayIndex + 1)) & Byte2Bin(ReadData(iRegisterArrayIndex))
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBPhaseCurrent(iPhase) = Bin2Int(sTemp, False) * 0.0625
                iRegisterArrayIndex = iRegisterArrayIndex + 2
            Next iPhase
            For NeededRegisterArrayIndex As Integer = 0 To 13
                For BitIndex As Integer = 0 To 7
                    Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBFault(BitIndex + NeededRegisterArrayIndex * 8) = CInt(Byte2Bin(ReadData(iRegisterArrayIndex)).Substring(7 - BitIndex, 1))
                Next BitIndex
                iRegisterArrayIndex += 1
            Next NeededRegisterArrayIndex
            ' Loop C
            sTemp = Byte2Bin(ReadData(iRegisterArrayIndex + 1)) & Byte2Bin(ReadData(iRegisterArrayIndex))
            ' Loop C decoding starts at byte 68.
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopCVout = Bin2Int(sTemp, False) * 0.00125
            iRegisterArrayIndex = iRegisterArrayIndex + 2
            sTemp = Byte2Bin(ReadData(iRegisterArrayIndex + 1)) & Byte2Bin(ReadData(iRegisterArrayIndex))
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopCIout = Bin2Int(sTemp, False) * 0.0625
            iRegisterArrayIndex = iRegisterArrayIndex + 2
            sTemp = Byte2Bin(ReadData(iRegisterArrayIndex + 1)) & Byte2Bin(ReadData(iRegisterArrayIndex))
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopCPout = Bin2Int(sTemp, False) * 0.04
            iRegisterArrayIndex = iRegisterArrayIndex + 2
            sTemp = Byte2Bin(ReadData(iRegisterArrayIndex + 1)) & Byte2Bin(ReadData(iRegisterArrayIndex))
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopCTemp = Bin2Int(sTemp, False) * 0.125
            iRegisterArrayIndex = iRegisterArrayIndex + 2
            sTemp = Byte2Bin(ReadData(iRegisterArrayIndex + 1)) & Byte2Bin(ReadData(iRegisterArrayIndex))
            ' Loop C stores a single phase current, from bytes 76 and 77.
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopCPhaseCurrent(0) = Bin2Int(sTemp, False) * 0.0625
            iRegisterArrayIndex = iRegisterArrayIndex + 2
            ' The last 14 bytes, 78 to 91, become Loop C fault flags 0 to 111.
            For NeededRegisterArrayIndex As Integer = 0 To 13
                For BitIndex As Integer = 0 To 7
                    Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopCFault(BitIndex + NeededRegisterArrayIndex * 8) = CInt(Byte2Bin(ReadData(iRegisterArrayIndex)).Substring(7 - BitIndex, 1))
                Next BitIndex
                iRegisterArrayIndex += 1
            Next NeededRegisterArrayIndex
        End If

        ' if successfully read data, report no error on the write button
        If Status = 0 Then
            Me.errWriteButton.SetError(Me.btnWrite, "")
        ElseIf Status = -1 Then
            Me.errWriteButton.SetError(Me.btnWrite, "Check USB cable connections.")
        Else
            Me.errWriteButton.SetError(Me.btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub


    ''' <summary>
    ''' Copies stored Board values into the list views as fixed-format text, reading each loop's
    ''' phase count through GetRegisterValue to decide how many phase rows to fill and whether the
    ''' Loop B and C columns are shown.
    ''' </summary>
    Private Sub UpdateBasic()
        Dim NPH_MAX_A As Integer
        Dim NPH_MAX_B As Integer
        Dim NPH_MAX_C As Integer

        ' These phase counts come from GetRegisterValue, so they reflect the stored register
        ' values for the selected device.
        NPH_MAX_A = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Opus.LP0_NPH_MAX)
        NPH_MAX_B = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Opus.LP1_NPH_MAX)
        NPH_MAX_C = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Opus.LP2_NPH_MAX)
        lvwCommon.Items.Item(0).SubItems.Item(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Vin, "0.00") & " V"
        lvwCommon.Items.Item(1).SubItems.Item(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Iin, "0.000") & " A"
        lvwCommon.Items.Item(2).SubItems.Item(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Pin, "0.000") & " W"

        lvwLoop.Items.Item(0).SubItems.Item(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAVout, "0.000") & " V"
        lvwLoop.Items.Item(1).SubItems.Item(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAIout, "0.000") & " A"
        lvwLoop.Items.Item(2).SubItems.Item(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAPout, "0.000") & " W"
        lvwLoop.Items.Item(3).SubItems.Item(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopATemp, "0.0") & "° C"
        ' Fills rows 4 onward for the first NPH_MAX_A phases; a count of 0 fills none. Rows exist
        ' only up to index 11, so the count must be at most 8. Rows past the count keep their last
        ' text.
        For i As Integer = 0 To NPH_MAX_A - 1
            lvwLoop.Items.Item(i + 4).SubItems.Item(1).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAPhaseCurrent(i), "0.000") & " A"
        Next

        ' A Loop B phase count of 0 hides the Loop B column by blanking Vout to Temp and phase
        ' rows 4 to 6; otherwise, with for example NPH_MAX_B = 2, only rows 4 and 5 get new phase
        ' text.
        If NPH_MAX_B = 0 Then
            lvwLoop.Items.Item(0).SubItems.Item(2).Text = ""
            lvwLoop.Items.Item(1).SubItems.Item(2).Text = ""
            lvwLoop.Items.Item(2).SubItems.Item(2).Text = ""
            lvwLoop.Items.Item(3).SubItems.Item(2).Text = ""
            For i As Integer = 0 To 2
                lvwLoop.Items.Item(i + 4).SubItems.Item(2).Text = ""
            Next
        Else
            lvwLoop.Items.Item(0).SubItems.Item(2).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBVout, "0.000") & " V"
            lvwLoop.Items.Item(1).SubItems.Item(2).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBIout, "0.000") & " A"
            lvwLoop.Items.Item(2).SubItems.Item(2).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBPout, "0.000") & " W"
            lvwLoop.Items.Item(3).SubItems.Item(2).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBTemp, "0.0") & "° C"
            For i As Integer = 0 To NPH_MAX_B - 1
                lvwLoop.Items.Item(i + 4).SubItems.Item(2).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBPhaseCurrent(i), "0.000") & " A"
            Next
        End If


        ' For Loop C only a zero count matters; any nonzero value shows the same four rows plus
        ' one phase row.
        If NPH_MAX_C = 0 Then
            ' Not an active loop
            lvwLoop.Items.Item(0).SubItems.Item(3).Text = ""
            lvwLoop.Items.Item(1).SubItems.Item(3).Text = ""
            lvwLoop.Items.Item(2).SubItems.Item(3).Text = ""
            lvwLoop.Items.Item(3).SubItems.Item(3).Text = ""
        Else
            lvwLoop.Items.Item(0).SubItems.Item(3).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopCVout, "0.000") & " V"
            lvwLoop.Items.Item(1).SubItems.Item(3).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopCIout, "0.000") & " A"
            lvwLoop.Items.Item(2).SubItems.Item(3).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopCPout, "0.000") & " W"
            lvwLoop.Items.Item(3).SubItems.Item(3).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopCTemp, "0.0") & "° C"
            ' Loop C always shows only its first phase current, on row 4.
            lvwLoop.Items.Item(4).SubItems.Item(3).Text = Format(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopCPhaseCurrent(0), "0.000") & " A"

        End If
    End Sub
    ''' <summary>
    ''' Resets the display to zero text when the tick finds no usable device, using the same phase
    ''' counts as UpdateBasic to decide which rows of Loops A and B to touch, and empties all three
    ''' fault lists.
    ''' </summary>
    Private Sub ClearTelemetry()
        Dim NPH_MAX_A As Integer
        Dim NPH_MAX_B As Integer
        NPH_MAX_A = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Opus.LP0_NPH_MAX)
        NPH_MAX_B = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Opus.LP1_NPH_MAX)
        lvwCommon.Items.Item(0).SubItems.Item(1).Text = "0.00 V"
        lvwCommon.Items.Item(1).SubItems.Item(1).Text = "0.000 A"
        lvwCommon.Items.Item(2).SubItems.Item(1).Text = "0.000 W"

        ' Loop A values are zeroed, not blanked, and only the rows for its NPH_MAX_A phases are
        ' reset.
        lvwLoop.Items.Item(0).SubItems.Item(1).Text = "0.000 V"
        lvwLoop.Items.Item(1).SubItems.Item(1).Text = "0.000 A"
        lvwLoop.Items.Item(2).SubItems.Item(1).Text = "0.000 W"
        lvwLoop.Items.Item(3).SubItems.Item(1).Text = "0.0 °C"
        For i As Integer = 0 To NPH_MAX_A - 1
            lvwLoop.Items.Item(i + 4).SubItems.Item(1).Text = "0.000 A"
        Next


        ' A Loop B count of 0 blanks the column, including phase rows 4 to 7; any other count
        ' writes zero text to its rows.
        If NPH_MAX_B = 0 Then
            lvwLoop.Items.Item(0).SubItems.Item(2).Text = ""
            lvwLoop.Items.Item(1).SubItems.Item(2).Text = ""
            lvwLoop.Items.Item(2).SubItems.Item(2).Text = ""
            lvwLoop.Items.Item(3).SubItems.Item(2).Text = ""
            For i As Integer = 0 To 3
                lvwLoop.Items.Item(i + 4).SubItems.Item(2).Text = ""
            Next
        Else
            lvwLoop.Items.Item(0).SubItems.Item(2).Text = "0.000 V"
            lvwLoop.Items.Item(1).SubItems.Item(2).Text = "0.000 A"
            lvwLoop.Items.Item(2).SubItems.Item(2).Text = "0.000 W"
            lvwLoop.Items.Item(3).SubItems.Item(2).Text = "0.0 °C"

            For i As Integer = 0 To NPH_MAX_B - 1
                lvwLoop.Items.Item(i + 4).SubItems.Item(2).Text = "0.000 A"
            Next
        End If

        '============================ Clear Opus Faults ============================
        lstLoopAFaults.Items.Clear()
        lstLoopBFaults.Items.Clear()
        lstLoopCFaults.Items.Clear()

    End Sub

    ''' <summary>
    ''' Rebuilds each loop's fault list from its stored flag array, so list order always follows
    ''' flag index and a flag cleared in Board disappears on the next tick.
    ''' </summary>
    Private Sub UpdateFaults()
        ' ============================ Update the Faults in Loop A ============================
        lstLoopAFaults.Items.Clear()
        ' Only flags 0 to 82 are mapped to text, that is bytes 0 to 10 of the fault block up to
        ' bit 2 of byte 10 (10 × 8 + 2 = 82). An OpusFaults entry of "?" is skipped even when its
        ' flag is 1.
        For i As Integer = 0 To 82
            If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAFault(i) = 1 And OpusFaults(i) <> "?" Then

                lstLoopAFaults.Items.Add(OpusFaults(i))

            End If
        Next
        ' Flag 107 is bit 3 of fault byte 13 (13 × 8 + 3 = 107), the high byte of the seventh
        ' fault register read for the loop, and it is reported with its own text.
        If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAFault(107) = 1 Then
            lstLoopAFaults.Items.Add("Driver is not Ready")
        End If

        ' ============================ Update the Faults in Loop B ============================
        lstLoopBFaults.Items.Clear()
        ' Same rule as Loop A: flags 0 to 82 through OpusFaults, then flag 107.
        For i As Integer = 0 To 82
            If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBFault(i) = 1 And OpusFaults(i) <> "?" Then

                lstLoopBFaults.Items.Add(OpusFaults(i))

            End If
        Next
        If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBFault(107) = 1 Then
            lstLoopBFaults.Items.Add("Driver is not Ready")
        End If

        ' ============================ Update the Faults in Loop C ============================
        lstLoopCFaults.Items.Clear()
        ' Same rule again for Loop C's flag array.
        For i As Integer = 0 To 82
            If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopCFault(i) = 1 And OpusFaults(i) <> "?" Then

                lstLoopCFaults.Items.Add(OpusFaults(i))

            End If
        Next
        If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopCFault(107) = 1 Then
            lstLoopCFaults.Items.Add("Driver is not Ready")
        End If
    End Sub

    ''' <summary>
    ''' Sends the clear-faults command through WriteRegister; the lists change only once the stored
    ''' flags in Board are refreshed and a later tick runs UpdateFaults.
    ''' </summary>
    Private Sub btnClearFaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearFaults.Click
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, Opus.CLR_FAULTS_SEND_BYTE)
    End Sub

End Class
