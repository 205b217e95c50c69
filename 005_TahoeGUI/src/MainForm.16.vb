Imports TahoeGUI.GlobalVariables
Imports TahoeGUI.UsbCommandModule
Imports System.Math
Imports System.Globalization

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
    Implements System.ComponentModel.INotifyPropertyChanged

#Region "SierraB (Console)"

    Private Sub SierraBEngineering()
        ' One instance is kept per tool window. A closed form is disposed, so it is recreated
        ' here. If the window is already open, it is brought to the front instead of being opened
        ' a second time.
        If frmSierraBEngineering Is Nothing OrElse frmSierraBEngineering.IsDisposed Then
            frmSierraBEngineering = New SierraBEngineering()
        End If

        If frmSierraBEngineering.Visible Then
            frmSierraBEngineering.BringToFront()
        Else
            frmSierraBEngineering.Show()
        End If
    End Sub
    Private Sub SierraBSetTrimPassword()
        ' WriteRegister takes no value, so the cached register value must be updated first.
        ' Reversing the two calls would send the old value.
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TRIM_PASSWORD.PageIndex, SierraB.TRIM_PASSWORD.Address, &HED59)
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TRIM_PASSWORD.PageIndex, SierraB.TRIM_PASSWORD.Address)
    End Sub
    Private Sub SierraBSetNvmPassword()
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.NVM_PASSWORD.PageIndex, SierraB.NVM_PASSWORD.Address, &H8A1)
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraB.NVM_PASSWORD.PageIndex, SierraB.NVM_PASSWORD.Address)
    End Sub
    Private Sub SierraBSetRegPassword()
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.REG_PASSWORD.PageIndex, SierraB.REG_PASSWORD.Address, &H742B)
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraB.REG_PASSWORD.PageIndex, SierraB.REG_PASSWORD.Address)
    End Sub
    Private Sub SierraBCurrentBalance()
        ' Current balance needs at least two phases on loop 0. With one phase the window is not
        ' opened.
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_NPH_MAX) >= 2 Then
            If frmSierraBCurrentBalance Is Nothing OrElse frmSierraBCurrentBalance.IsDisposed Then
                frmSierraBCurrentBalance = New SierraBCurrentBalance()
            End If

            If frmSierraBCurrentBalance.Visible Then
                frmSierraBCurrentBalance.BringToFront()
            Else
                frmSierraBCurrentBalance.Show()
            End If
        Else
            MsgBox("Loop A phase number must be greater than 2 to use current balance.")
        End If
    End Sub
    Private Sub SierraBPowerStateTransition()
        If frmSierraBPowerStateTransition Is Nothing OrElse frmSierraBPowerStateTransition.IsDisposed Then
            frmSierraBPowerStateTransition = New SierraBPowerStateTransition()
        End If
        If frmSierraBPowerStateTransition.Visible Then
            frmSierraBPowerStateTransition.BringToFront()
        Else
            frmSierraBPowerStateTransition.Show()
        End If
    End Sub
    Private Sub SierraBIntelSVID()
        If frmSierraBSVID Is Nothing OrElse frmSierraBSVID.IsDisposed Then
            ' The existing form is not told which loop to show, so a reused window keeps its
            ' current tab.
            frmSierraBSVID = New SierraBSVID(0)
        End If
        If frmSierraBSVID.Visible Then
            frmSierraBSVID.BringToFront()
        Else
            frmSierraBSVID.Show()
        End If
    End Sub
    ''' <summary>
    ''' LoopNumber reaches the constructor only when a new form is built. SetTopLevelTab is called
    ''' in both branches so a reused form also switches to the requested loop.
    ''' </summary>
    Public Sub SierraBShowSVID(Optional LoopNumber As Integer = 0)
        If frmSierraBSVID Is Nothing OrElse frmSierraBSVID.IsDisposed Then
            frmSierraBSVID = New SierraBSVID(LoopNumber)
        End If
        If frmSierraBSVID.Visible Then
            frmSierraBSVID.BringToFront()
            frmSierraBSVID.SetTopLevelTab(LoopNumber)
        Else
            frmSierraBSVID.Show()
            frmSierraBSVID.SetTopLevelTab(LoopNumber)
        End If
    End Sub
    Private Sub SierraBRestoreNVMToRegisters()
        Dim OTPRestoreForm As New SierraBNVMRestore

        OTPRestoreForm.ShowDialog()
        OTPRestoreForm.Focus()
        OTPRestoreForm.Dispose()
        ' An orange status label marks a read already in progress. In that case the re-read is
        ' skipped, so two reads never overlap. The re-read runs whatever the dialog outcome was.
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            tssMessage.Text = "Reading..."
            ' Forces a repaint so "Reading..." is visible before the blocking device read starts.
            Me.Refresh()
            ReadSierraBDevices()
            ' Raised after the read so that listeners of the SierraB property pick up the fresh
            ' register values.
            NotifyPropertyChanged("SierraB")
            tssMessage.BackColor = Color.White
            tssMessage.Text = "Ready"
        End If
    End Sub
    Private Sub SierraBSaveRegistersToNVM()
        Dim OTPProgramForm As New NVMSaveRegisters

        OTPProgramForm.ShowDialog()
        OTPProgramForm.Focus()
        OTPProgramForm.Dispose()
    End Sub
    Private Sub SierraBBriveriaRegisterTable()
        If frmSierraBBriveriaRegisterTable Is Nothing OrElse frmSierraBBriveriaRegisterTable.IsDisposed Then
            ' The register dictionary is built only when a new form is created, and before its
            ' constructor runs.
            BuildSierraBBriveriaRegisterDictionary()
            frmSierraBBriveriaRegisterTable = New SierraBBriveriaRegisterTable()
        End If
        If frmSierraBBriveriaRegisterTable.Visible Then
            frmSierraBBriveriaRegisterTable.BringToFront()
        Else
            frmSierraBBriveriaRegisterTable.Show()
        End If
    End Sub

    Private Sub SierraBNorrano()
        If frmSierraBNorrano Is Nothing OrElse frmSierraBNorrano.IsDisposed Then
            frmSierraBNorrano = New SierraBNorrano()
        End If
        If frmSierraBNorrano.Visible Then
            frmSierraBNorrano.BringToFront()
        Else
            frmSierraBNorrano.Show()
        End If
    End Sub
    Private Sub SierraBAMDSVI2()
        If frmSierraBSVI2 Is Nothing OrElse frmSierraBSVI2.IsDisposed Then
            frmSierraBSVI2 = New SierraBSVI2()
        End If
        If frmSierraBSVI2.Visible Then
            frmSierraBSVI2.BringToFront()
        Else
            frmSierraBSVI2.Show()
        End If
    End Sub
    Private Sub SierraBNvidiaPWM()
        If frmSierraBPWM Is Nothing OrElse frmSierraBPWM.IsDisposed Then
            frmSierraBPWM = New SierraBPWM()
        End If
        If frmSierraBPWM.Visible Then
            frmSierraBPWM.BringToFront()
        Else
            frmSierraBPWM.Show()
        End If
    End Sub
    ''' <summary>
    ''' Same reuse rule as SierraBShowSVID. The loop tab is reselected even when the form already
    ''' exists.
    ''' </summary>
    Public Sub SierraBShowFeedbackLoop(Optional LoopNumber As Integer = 0)
        If frmSierraBFeedbackLoop Is Nothing OrElse frmSierraBFeedbackLoop.IsDisposed Then
            frmSierraBFeedbackLoop = New SierraBFeedbackLoop(LoopNumber)
        End If
        If frmSierraBFeedbackLoop.Visible Then
            frmSierraBFeedbackLoop.BringToFront()
            frmSierraBFeedbackLoop.SetTabSelection(LoopNumber)
        Else
            frmSierraBFeedbackLoop.Show()
            frmSierraBFeedbackLoop.SetTabSelection(LoopNumber)
        End If
    End Sub
    Private Sub SierraBFeedbackLoop()
        If frmSierraBFeedbackLoop Is Nothing OrElse frmSierraBFeedbackLoop.IsDisposed Then
            frmSierraBFeedbackLoop = New SierraBFeedbackLoop(0)
        End If

        If frmSierraBFeedbackLoop.Visible Then
            frmSierraBFeedbackLoop.BringToFront()
        Else
            frmSierraBFeedbackLoop.Show()
        End If
    End Sub
    Public Sub SierraBShowNonLinearControl(Optional LoopNumber As Integer = 0)
        If frmSierraBNonLinearControl Is Nothing OrElse frmSierraBNonLinearControl.IsDisposed Then
            frmSierraBNonLinearControl = New SierraBNonLinearControl(LoopNumber)
        End If
        If frmSierraBNonLinearControl.Visible Then
            frmSierraBNonLinearControl.BringToFront()
            frmSierraBNonLinearControl.SetTabSelection(LoopNumber)
        Else
            frmSierraBNonLinearControl.Show()
            frmSierraBNonLinearControl.SetTabSelection(LoopNumber)
        End If
    End Sub
    Private Sub SierraBNonlinearControl()
        If frmSierraBNonLinearControl Is Nothing OrElse frmSierraBNonLinearControl.IsDisposed Then
            frmSierraBNonLinearControl = New SierraBNonLinearControl(0)
        End If
        If frmSierraBNonLinearControl.Visible Then
            frmSierraBNonLinearControl.BringToFront()
        Else
            frmSierraBNonLinearControl.Show()
        End If
    End Sub
    Private Sub SierraBMISC()
        If frmSierraBMisc Is Nothing OrElse frmSierraBMisc.IsDisposed Then
            frmSierraBMisc = New SierraBMisc()
        End If
        If frmSierraBMisc.Visible Then
            frmSierraBMisc.BringToFront()
        Else
            frmSierraBMisc.Show()
        End If
    End Sub
    Private Sub SierraBMultiFunction()
        If frmSierraBMultiFunction Is Nothing OrElse frmSierraBMultiFunction.IsDisposed Then
            frmSierraBMultiFunction = New SierraBMultiFunction()
        End If

        If frmSierraBMultiFunction.Visible Then
            frmSierraBMultiFunction.BringToFront()
        Else
            frmSierraBMultiFunction.Show()
        End If
    End Sub
    Private Sub SierraBOverclocking()
        If frmSierraBOverclocking Is Nothing OrElse frmSierraBOverclocking.IsDisposed Then
            frmSierraBOverclocking = New SierraBOverclocking()
        End If
        If frmSierraBOverclocking.Visible Then
            frmSierraBOverclocking.BringToFront()
        Else
            frmSierraBOverclocking.Show()
        End If
    End Sub
    Private Sub SierraBVoutSettings()
        If frmSierraBOutputSettings Is Nothing OrElse frmSierraBOutputSettings.IsDisposed Then
            frmSierraBOutputSettings = New SierraBOutputSettings(0)
        End If
        If frmSierraBOutputSettings.Visible Then
            frmSierraBOutputSettings.BringToFront()
        Else
            frmSierraBOutputSettings.Show()
        End If
    End Sub
    ''' <summary>
    ''' The loop passed to the constructor only matters for a new form. SetTopLevelTab applies the
    ''' loop either way.
    ''' </summary>
    Public Sub SierraBShowVoutSettings(Optional LoopNumber As Integer = 0)
        If frmSierraBOutputSettings Is Nothing OrElse frmSierraBOutputSettings.IsDisposed Then
            frmSierraBOutputSettings = New SierraBOutputSettings(LoopNumber)
        End If
        If frmSierraBOutputSettings.Visible Then
            frmSierraBOutputSettings.BringToFront()
            frmSierraBOutputSettings.SetTopLevelTab(LoopNumber)
        Else
            frmSierraBOutputSettings.Show()
            frmSierraBOutputSettings.SetTopLevelTab(LoopNumber)
        End If
    End Sub
    Private Sub SierraBInputSettings()
        If frmSierraBInputSettings Is Nothing OrElse frmSierraBInputSettings.IsDisposed Then
            frmSierraBInputSettings = New SierraBInputSettings()
        End If
        If frmSierraBInputSettings.Visible Then
            frmSierraBInputSettings.BringToFront()
        Else
            frmSierraBInputSettings.Show()
        End If
    End Sub
    Private Sub SierraBTempSettings()
        If frmSierraBTempSettings Is Nothing OrElse frmSierraBTempSettings.IsDisposed Then
            frmSierraBTempSettings = New SierraBTempSettings()
        End If
        If frmSierraBTempSettings.Visible Then
            frmSierraBTempSettings.BringToFront()
        Else
            frmSierraBTempSettings.Show()
        End If
    End Sub
    Private Sub SierraBMFRInfo()
        If frmSierraBMFRInfo Is Nothing OrElse frmSierraBMFRInfo.IsDisposed Then
            frmSierraBMFRInfo = New SierraBMFRInfo()
        End If
        If frmSierraBMFRInfo.Visible Then
            frmSierraBMFRInfo.BringToFront()
        Else
            frmSierraBMFRInfo.Show()
        End If
    End Sub
    Private Sub SierraBOnOffSettings()
        If frmSierraBOnOffSettings Is Nothing OrElse frmSierraBOnOffSettings.IsDisposed Then
            frmSierraBOnOffSettings = New SierraBOnOffSettings()
        End If
        If frmSierraBOnOffSettings.Visible Then
            frmSierraBOnOffSettings.BringToFront()
        Else
            frmSierraBOnOffSettings.Show()
        End If
    End Sub
    Private Sub SierraBCurrentSenseEstimator()
        If frmSierraBCurrentSenseEstimator Is Nothing OrElse frmSierraBCurrentSenseEstimator.IsDisposed Then
            frmSierraBCurrentSenseEstimator = New SierraBCurrentSenseEstimator()
        End If
        If frmSierraBCurrentSenseEstimator.Visible Then
            frmSierraBCurrentSenseEstimator.BringToFront()
        Else
            frmSierraBCurrentSenseEstimator.Show()
        End If
    End Sub
    Private Sub SierraBVoutControl()
        If frmSierraBVoutControl Is Nothing OrElse frmSierraBVoutControl.IsDisposed Then
            frmSierraBVoutControl = New SierraBVoutControl()
        End If
        If frmSierraBVoutControl.Visible Then
            frmSierraBVoutControl.BringToFront()
        Else
            frmSierraBVoutControl.Show()
        End If
    End Sub
    Private Sub SierraBPMBusCommand()
        If frmSierraBPMBus Is Nothing OrElse frmSierraBPMBus.IsDisposed Then
            frmSierraBPMBus = New SierraBPMBus()
        End If

        If frmSierraBPMBus.Visible Then
            frmSierraBPMBus.BringToFront()
        Else
            frmSierraBPMBus.Show()
        End If
    End Sub
    Public Sub SierraBShowPMBus()
        If frmSierraBPMBus Is Nothing OrElse frmSierraBPMBus.IsDisposed Then
            frmSierraBPMBus = New SierraBPMBus()
        End If

        If frmSierraBPMBus.Visible Then
            frmSierraBPMBus.BringToFront()
        Else
            frmSierraBPMBus.Show()
        End If
    End Sub
    Private Sub SierraBPMBusConfiguration()
        If frmSierraBPMBusConfiguration Is Nothing OrElse frmSierraBPMBusConfiguration.IsDisposed Then
            frmSierraBPMBusConfiguration = New SierraBPMBusConfiguration()
        End If

        If frmSierraBPMBusConfiguration.Visible Then
            frmSierraBPMBusConfiguration.BringToFront()
        Else
            frmSierraBPMBusConfiguration.Show()
        End If
    End Sub
    Public Sub SierraBShowPMBusConfiguration()
        If frmSierraBPMBusConfiguration Is Nothing OrElse frmSierraBPMBusConfiguration.IsDisposed Then
            frmSierraBPMBusConfiguration = New SierraBPMBusConfiguration()
        End If

        If frmSierraBPMBusConfiguration.Visible Then
            frmSierraBPMBusConfiguration.BringToFront()
        Else
            frmSierraBPMBusConfiguration.Show()
        End If
    End Sub

    Private Sub SierraBCurrentSense()
        If frmSierraBCurrentSense Is Nothing OrElse frmSierraBCurrentSense.IsDisposed Then
            frmSierraBCurrentSense = New SierraBCurrentSense(0)
        End If
        If frmSierraBCurrentSense.Visible Then
            frmSierraBCurrentSense.BringToFront()
        Else
            frmSierraBCurrentSense.Show()
        End If
    End Sub
    ''' <summary>
    ''' Same reuse rule as SierraBShowSVID: the loop tab is reselected even when the form exists.
    ''' </summary>
    Public Sub SierraBShowCurrentSense(Optional LoopNumber As Integer = 0)
        If frmSierraBCurrentSense Is Nothing OrElse frmSierraBCurrentSense.IsDisposed Then
            frmSierraBCurrentSense = New SierraBCurrentSense(LoopNumber)
        End If
        If frmSierraBCurrentSense.Visible Then
            frmSierraBCurrentSense.BringToFront()
        Else
            frmSierraBCurrentSense.Show()
        End If
        frmSierraBCurrentSense.SetTopLevelTab(LoopNumber)
    End Sub
    Private Sub SierraBPhaseAndFrequency()
        If frmSierraBPhaseAndFrequency Is Nothing OrElse frmSierraBPhaseAndFrequency.IsDisposed Then
            frmSierraBPhaseAndFrequency = New SierraBPhaseAndFrequency()
        End If
        If frmSierraBPhaseAndFrequency.Visible Then
            frmSierraBPhaseAndFrequency.BringToFront()
        Else
            frmSierraBPhaseAndFrequency.Show()
        End If
    End Sub
    Private Sub SierraBTelemetry()
        If frmSierraBTelemetry Is Nothing OrElse frmSierraBTelemetry.IsDisposed Then
            frmSierraBTelemetry = New SierraBTelemetry()
        End If
        If frmSierraBTelemetry.Visible Then
            frmSierraBTelemetry.BringToFront()
        Else
            frmSierraBTelemetry.Show()
        End If
    End Sub
    Private Sub SierraBSummary()
        If frmSierraBSummary Is Nothing OrElse frmSierraBSummary.IsDisposed Then
            frmSierraBSummary = New SierraBSummaryExcel()
        End If
        If frmSierraBSummary.Visible Then
            frmSierraBSummary.BringToFront()
        Else
            frmSierraBSummary.Show()
        End If
    End Sub
    Private Sub SierraBConfigComparator()
        If frmSierraBComparator Is Nothing OrElse frmSierraBComparator.IsDisposed Then
            frmSierraBComparator = New SierraBComparatorExcel()
        End If
        If frmSierraBComparator.Visible Then
            frmSierraBComparator.BringToFront()
        Else
            frmSierraBComparator.Show()
        End If
    End Sub
    Private Sub SierraBRegisterTable()
        If frmSierraBRegisterTable Is Nothing OrElse frmSierraBRegisterTable.IsDisposed Then
            ' The dictionary is filled before the form is constructed, as for the Sony table.
            BuildSierraBRegisterDictionary()
            frmSierraBRegisterTable = New SierraBRegisterTable()
        End If
        If frmSierraBRegisterTable.Visible Then
            frmSierraBRegisterTable.BringToFront()
        Else
            frmSierraBRegisterTable.Show()
        End If
    End Sub

    ''' <summary>
    ''' Fills SierraBRegisterDictionary with the general register table and the rows of the
    ''' customer table given.
    ''' </summary>
    Private Sub BuildSierraBRegisterDictionary(Optional ByVal customerTable As String(,) = Nothing)
        SierraBRegisterModule.SierraBRegisterDictionary.Clear()

        Try
            For Each table As String(,) In If(customerTable Is Nothing, {SierraBRegisterArray}, {SierraBRegisterArray, customerTable})
                For i As Integer = 0 To CInt(table.Length / 16 - 1)
                    SierraBRegisterDictionary.Add(table(i, 0), New RegisterClass(table(i, 0), table(i, 1), table(i, 2), table(i, 3), table(i, 4), table(i, 5), table(i, 6), table(i, 7), table(i, 8), table(i, 9), table(i, 10), table(i, 11), table(i, 12), table(i, 13), table(i, 14), table(i, 15)))
                Next
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The Briveria table lists the general registers and the Briveria rows, so both are looked up.
    ''' </summary>
    Private Sub BuildSierraBBriveriaRegisterDictionary()
        BuildSierraBRegisterDictionary(SierraBBriveriaRegisters)
    End Sub

    ''' <summary>
    ''' Writes one SierraB, Sequoia or Sierra device to an .xsf file in the layout of SaveSystemFile:
    ''' header, the device block with its checksum, [User Properties], [Config Data] and the CRC32 line.
    ''' </summary>
    Private Sub SierraBSaveDeviceFile(ByVal fileName As String, ByVal groupIndex As Integer, ByVal deviceIndex As Integer)
        Dim line As New List(Of String)
        Dim culture As CultureInfo = CultureInfo.CreateSpecificCulture("en-us")
        Dim dev As DeviceClass = Board.Group(groupIndex).Device(deviceIndex)
        Dim address As String
        Dim tempRegisterValue As Integer
        Dim sw As System.IO.StreamWriter = Nothing
        ' As in SaveSystemFile, SierraB and Sequoia share MCFG_EN, the checksum and the page ranges;
        ' Sierra has its own.
        Dim sierraPart As Boolean = dev.Family = "Sierra"
        Dim mcfgEn As RegisterClass = If(sierraPart, SierraRegisterModule.Sierra.MCFG_EN, SierraB.MCFG_EN)
        Dim checksumArray As Func(Of List(Of String)) = Function() If(sierraPart, GenerateSierraChecksumArray(groupIndex, deviceIndex, 0), GenerateSierraBChecksumArray(groupIndex, deviceIndex, 0))
        Dim lastAddress() As Integer = If(sierraPart, {72, 86}, {88, 94})

        If Use8BitAddress Then
            address = "0x" & Hex(dev.i2cAddress * 2).PadLeft(2, "0"c)
        Else
            address = "0x" & Hex(dev.i2cAddress).PadLeft(2, "0"c)
        End If

        Try
            sw = New System.IO.StreamWriter(fileName)
            line.Add("XDP System File Version : 3.0")
            line.Add("Culture : " & Threading.Thread.CurrentThread.CurrentCulture.Name & CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
            line.Add("Created Date : " & Date.Now.ToString("G", culture))
            line.Add("GUI Build : " & My.Application.Info.Version.Build.ToString)
            line.Add("Created by : " & SystemInformation.UserName)
            line.Add("i2c Address Format : " & If(Use8BitAddress, "8-Bit", "7-Bit"))
            line.Add("Number of Devices : 1")
            line.Add(dev.PartNumber & " - " & address & " - 0x" & Checksum(checksumArray()))
            line.Add("//***************************")
            line.Add("//Group " & groupIndex.ToString & " : " & Board.Group(groupIndex).GroupName)
            line.Add("//Device " & deviceIndex.ToString & " : " & dev.DeviceText)
            line.Add("//***************************")
            line.Add("Part Number : " & dev.PartNumber)
            line.Add("i2c Address : " & address)
            ' As in SaveSystemFile, the config pages are written with MCFG_EN cleared, and the cached
            ' value is put back afterwards.
            tempRegisterValue = GetRegisterValue(groupIndex, deviceIndex, mcfgEn)
            UpdateRegisterValue(groupIndex, deviceIndex, mcfgEn, 0)
            line.Add("Checksum : 0x" & Checksum(checksumArray()))
            line.Add("[User Properties]")
            For Each prop As String In If(sierraPart, SierraUserProperties, If(dev.Family = "Sequoia", SequoiaUserProperties, SierraBUserProperties))
                line.Add(prop & " = " & dev.Item(prop).ToString)
            Next
            line.Add("[End User Properties]")
            line.Add("[Config Data] " & dev.PartNumber & " - " & address)
            ' Page prefix, page index and last address held, as SaveSystemFile writes them.
            For Each pageInfo As Integer() In {New Integer() {&H20, 0, lastAddress(0)}, New Integer() {&H21, 1, lastAddress(0)}, New Integer() {&H22, 2, lastAddress(1)}, New Integer() {&H40, 6, 46}}
                For row As Integer = 0 To pageInfo(2) \ 16
                    Dim words As New List(Of String)
                    For byteLocation As Integer = 0 To 15
                        Dim addr As Integer = row * 16 + byteLocation
                        words.Add(If(addr >= 1 And addr <= pageInfo(2), dev.PageBuffer(pageInfo(1), addr), "----"))
                    Next
                    line.Add(Hex(pageInfo(0)) & Hex(row * 16).PadLeft(2, "0"c) & " " & String.Join(" ", words))
                Next
            Next
            UpdateRegisterValue(groupIndex, deviceIndex, mcfgEn, tempRegisterValue)
            line.Add("[End Config Data]")
            line.Add("[End]")

            sw.WriteLine("//*********************************")
            sw.WriteLine("// Add comments here.")
            sw.WriteLine("// Do not edit any line below CRC32")
            sw.WriteLine("//*********************************")
            sw.WriteLine("CRC32 : 0x" & Hex(CalculateCRC32(line.ToArray, line.Count)).PadLeft(8, "0"c))
            For Each l As String In line
                sw.WriteLine(l, culture)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            If sw IsNot Nothing Then sw.Close()
        End Try
    End Sub

#End Region

#Region "SierraB (Designer)"

    Private Sub SierraBBriveria()
        If frmSierraBBriveria Is Nothing OrElse frmSierraBBriveria.IsDisposed Then
            frmSierraBBriveria = New SierraBBriveria()
        End If

        If frmSierraBBriveria.Visible Then
            frmSierraBBriveria.BringToFront()
        Else
            frmSierraBBriveria.Show()
        End If
    End Sub

    Private Sub SierraBBriveriaRegister()
        ' The return value is ignored here, so the table opens whatever this call returns.
        TerribleSpaghettiHack()
        If frmSierraBBriveriaRegisterTable Is Nothing OrElse frmSierraBBriveriaRegisterTable.IsDisposed Then
            BuildSierraBBriveriaRegisterDictionary()
            frmSierraBBriveriaRegisterTable = New SierraBBriveriaRegisterTable()
        End If
        If frmSierraBBriveriaRegisterTable.Visible Then
            frmSierraBBriveriaRegisterTable.BringToFront()
        Else
            frmSierraBBriveriaRegisterTable.Show()
        End If
    End Sub

    Private Sub SierraBSonyRegister()
        TerribleSpaghettiHack()
        If frmSierraBSonyRegisterTable Is Nothing OrElse frmSierraBSonyRegisterTable.IsDisposed Then
            ' The dictionary is filled before the form is constructed, and only when a new form is
            ' needed. A reused form does not trigger a rebuild.
            BuildSierraBSonyRegisterDictionary()
            frmSierraBSonyRegisterTable = New SierraBSonyRegisterTable()
        End If
        If frmSierraBSonyRegisterTable.Visible Then
            frmSierraBSonyRegisterTable.BringToFront()
        Else
            frmSierraBSonyRegisterTable.Show()
        End If
    End Sub

    Private Sub BuildSierraBSonyRegisterDictionary()
        Dim NewRegister As RegisterClass
        Dim i As Integer

        ' The dictionary is emptied first, so after this call it holds only the Sony table.
        SierraBRegisterModule.SierraBRegisterDictionary.Clear()

        Try
            ' Length of a two-dimensional array counts every element. Dividing by 16 (the column
            ' count) gives the rows. For example, 320 elements gives 20 rows, i = 0 to 19. Only
            ' columns 0 to 14 are passed, and the last argument is always "".
            For i = 0 To CInt(SierraBSonyRegisters.Length / 16 - 1)
                NewRegister = New RegisterClass(SierraBSonyRegisters(i, 0), SierraBSonyRegisters(i, 1), SierraBSonyRegisters(i, 2), SierraBSonyRegisters(i, 3), SierraBSonyRegisters(i, 4), SierraBSonyRegisters(i, 5), SierraBSonyRegisters(i, 6), SierraBSonyRegisters(i, 7), SierraBSonyRegisters(i, 8), SierraBSonyRegisters(i, 9), SierraBSonyRegisters(i, 10), SierraBSonyRegisters(i, 11), SierraBSonyRegisters(i, 12), SierraBSonyRegisters(i, 13), SierraBSonyRegisters(i, 14), "")
                ' Column 0 is the key. A duplicate key makes Add throw, and the catch below
                ' reports it. Rows after that point are not added, so the dictionary is left
                ' partly filled.
                SierraBRegisterDictionary.Add(SierraBSonyRegisters(i, 0), NewRegister)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub SierraBTorritix()
        ' A -1 result ends this tool silently, with no message box.
        If TerribleSpaghettiHack() <> -1 Then
            If SelectedDeviceIndex <> -1 Then
                ' Devices of the Sequoia family pass this check as well as SierraB.
                If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family = "SierraB" Or Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family = "Sequoia" Then
                    If frmSierraBTorritix Is Nothing OrElse frmSierraBTorritix.IsDisposed Then
                        frmSierraBTorritix = New SierraBTorritix()
                    End If
                    If frmSierraBTorritix.Visible Then
                        frmSierraBTorritix.BringToFront()
                    Else
                        frmSierraBTorritix.Show()
                    End If
                Else
                    MsgBox("This design tool is for SierraB devices only.")
                End If
            Else
                MsgBox("No Device has selected in the tree view device manager. Please select the device and then launch this tool")
            End If
        End If
    End Sub

    Private Sub SequoiaGenerateMicFile(ByVal partNumber As String)
        If frmSequoiaMicFile Is Nothing OrElse frmSequoiaMicFile.IsDisposed Then
            ' partNumber is used only when the form is created. An existing generator keeps its
            ' original part number and only receives focus.
            frmSequoiaMicFile = New SequoiaMicFileGenerator(partNumber)
            frmSequoiaMicFile.Show()
            frmSequoiaMicFile.Focus()
        Else
            frmSequoiaMicFile.Focus()
        End If
    End Sub

#End Region

    Private Sub AddSequoiaDevice(ByVal groupIndex As Integer, ByVal partNumber As String, ByVal i2cAddress As Byte)
        Dim RandomNumber As Integer = Generator.Next(1, 10000)
        Dim NewDevice As DeviceClass = New DeviceClass(partNumber)
        Board.Group(groupIndex).Device.Add(NewDevice)

        Dim NewNode = New TreeNode()
        ' The random suffix gives the node its Name key, which is used below to find it when
        ' adding loop nodes.
        NewNode.Name = "Device" & RandomNumber.ToString
        NewNode.NodeFont = New Font(trvDeviceMgr.Font, FontStyle.Bold)
        NewNode.ImageIndex = 0
        NewNode.SelectedImageIndex = 0
        If Use8BitAddress Then
            ' The 7-bit address is shown shifted left one bit as its 8-bit form. For example, 0x30
            ' shows as 0x60. Byte times the Integer literal gives an Integer, so 0x7F becomes 0xFE
            ' without overflow. PadLeft keeps single digits two wide, so 0x5 shows as 05.
            NewNode.Text = Board.Group(groupIndex).Device(Board.Group(groupIndex).NumberOfDevices).DeviceText & " - 0x" & Hex(i2cAddress * 2).PadLeft(2, "0"c) & " (" & Board.Group(groupIndex).Device(Board.Group(groupIndex).NumberOfDevices).PartNumber & ")"
        Else
            NewNode.Text = Board.Group(groupIndex).Device(Board.Group(groupIndex).NumberOfDevices).DeviceText & " - 0x" & Hex(i2cAddress).PadLeft(2, "0"c) & " (" & Board.Group(groupIndex).Device(Board.Group(groupIndex).NumberOfDevices).PartNumber & ")"
        End If
        NewNode.ToolTipText = "Blue : Offline" & vbCrLf & "Green : Online no faults." & vbCrLf & "Red : Online with faults." & vbCrLf & "Yellow : Wrong product ID" & vbCrLf & "Grey : Incorrect i2c address"
        trvDeviceMgr.Nodes(0).Nodes(groupIndex).Nodes.Add(NewNode)

        Dim NewLoop = New TreeNode()
        NewLoop.Name = "LoopA"
        NewLoop.Text = "Loop A - Vout : 0.000V Iout : 0.00A T : 0°C"
        NewLoop.ToolTipText = "Blue : Offline" & vbCrLf & "Green : Online no faults." & vbCrLf & "Red : Online with faults." & vbCrLf & "Grey : Incorrect i2c address"
        ' The device node is looked up by its Name key within the group, so the loop nodes go
        ' under the node just added.
        trvDeviceMgr.Nodes(0).Nodes(groupIndex).Nodes(NewNode.Name).Nodes.Add(NewLoop)
        NewLoop = New TreeNode()
        NewLoop.Name = "LoopB"
        NewLoop.Text = "Loop B - Vout : 0.000V Iout : 0.00A T : 0°C"
        NewLoop.ToolTipText = "Blue : Offline" & vbCrLf & "Green : Online no faults." & vbCrLf & "Red : Online with faults." & vbCrLf & "Grey : Incorrect i2c address"
        trvDeviceMgr.Nodes(0).Nodes(groupIndex).Nodes(NewNode.Name).Nodes.Add(NewLoop)

        ' This is the index of the new device, taken before the count is incremented.
        ' NumberOfDevices is a Double, so it is converted for indexing.
        Dim CurrentDevice = CInt(Board.Group(groupIndex).NumberOfDevices)

        'Add a PMBus command list to each device
        Try
            ' An exception stops the loop and is swallowed. Commands after the failing one are
            ' left unset, but the device is still added and counted.
            For Each command As GlobalVariables.stPMBusCommand In SequoiaPMBusCommandByCode
                ' default to 0 for all bytes
                Board.Group(groupIndex).Device(CurrentDevice).PMBusData(0, command.Code) = "00".PadLeft(command.NumberOfBytes * 2, "0"c)
                Board.Group(groupIndex).Device(CurrentDevice).PMBusData(1, command.Code) = "00".PadLeft(command.NumberOfBytes * 2, "0"c)
            Next
        Catch ex As Exception
        End Try

        ' The count is raised only after the node text and PMBus data are set up. Until then
        ' NumberOfDevices still equals the index of the device just added, and the lines above
        ' rely on that.
        Board.Group(groupIndex).NumberOfDevices = CDbl(Board.Group(groupIndex).NumberOfDevices) + 1
        ' TotalDevices counts devices across all groups, so it rises together with the group
        ' count.
        TotalDevices += 1

        ' The root "Board" node is selected and fully expanded so the new device and its loops are
        ' visible.
        trvDeviceMgr.SelectedNode = trvDeviceMgr.Nodes("Board")
        ' The flag is set before ExpandAll, so any expand handling raised by that call already
        ' sees it.
        TreeViewExpand = True
        trvDeviceMgr.SelectedNode.ExpandAll()
    End Sub


End Class
