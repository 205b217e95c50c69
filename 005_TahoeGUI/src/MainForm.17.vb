' Opens and reuses the tool windows for Sequoia, Opus and Manhattan devices, and builds the shared
' Sequoia register dictionary that the register-table windows are created against. Most window
' methods keep one instance in a MainForm field. They make a new instance only when the field is
' Nothing or the old window was disposed by closing, then bring it to the front if visible or show
' it otherwise. The three Build…Dictionary methods all refill the same SequoiaRegisterDictionary,
' so whichever table window was created last decides its contents. Password, NVM and device-add
' helpers work on the device selected through SelectedGroupIndex and SelectedDeviceIndex, or on
' the group passed in.
Imports Microsoft.VisualBasic.ControlChars
Imports TahoeGUI.ManhattanDevice.Manhattan
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
    Implements System.ComponentModel.INotifyPropertyChanged

    'To support Briveria Sequoia

    'To support Torritix Sequoia
    'To support Sony Sequoia
    'To support Sequoia Briveria register table. 
    ' To support Norrano Sequoia

    Private Sub SequoiaCurrentSense()
        ' Each window method follows this pattern. A closed form is disposed but its field still
        ' refers to it, so IsDisposed is checked as well as Nothing. Calling Show on a disposed
        ' form would throw.
        If frmSequoiaCurrentSense Is Nothing OrElse frmSequoiaCurrentSense.IsDisposed Then
            frmSequoiaCurrentSense = New SequoiaCurrentSense(0)
        End If

        If frmSequoiaCurrentSense.Visible = True Then
            frmSequoiaCurrentSense.BringToFront()
        Else
            frmSequoiaCurrentSense.Show()
        End If
    End Sub
    ''' <summary>
    ''' The table window is not tied to a device variant. It shows the base Sequoia register set.
    ''' </summary>
    Private Sub SequoiaRegisterTable()
        If frmSequoiaRegisterTable Is Nothing OrElse frmSequoiaRegisterTable.IsDisposed Then
            ' The dictionary is rebuilt only when a new window is made, and before its constructor
            ' runs. A window that is already open and is brought forward keeps whatever the shared
            ' dictionary holds at that moment, which may have been refilled since by a Sony or
            ' Briveria build.
            BuildSequoiaRegisterDictionary()
            frmSequoiaRegisterTable = New SequoiaRegisterTable
        End If

        If frmSequoiaRegisterTable.Visible = True Then
            frmSequoiaRegisterTable.BringToFront()
        Else
            frmSequoiaRegisterTable.Show()
        End If
    End Sub
    Private Sub SequoiaEngineering()
        If frmSequoiaEngineering Is Nothing OrElse frmSequoiaEngineering.IsDisposed Then
            frmSequoiaEngineering = New SequoiaEngineering()
        End If

        If frmSequoiaEngineering.Visible = True Then
            frmSequoiaEngineering.BringToFront()
        Else
            frmSequoiaEngineering.Show()
        End If
    End Sub

    ''' <summary>
    ''' The three password writers share two steps. The value is first stored in the cached register
    ''' for the selected device. WriteRegister is then given only the page and address, so the value
    ''' must be staged before that call or the old cached value would be sent.
    ''' </summary>
    Private Sub SequoiaSetTrimPassword()
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.TRIM_PASSWORD.PageIndex, SequoiaRegisterModule.Sequoia.TRIM_PASSWORD.Address, &HED59)
        Call WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.TRIM_PASSWORD.PageIndex, SequoiaRegisterModule.Sequoia.TRIM_PASSWORD.Address)
    End Sub
    Private Sub SequoiaSetNvmPassword()
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.NVM_PASSWORD.PageIndex, SequoiaRegisterModule.Sequoia.NVM_PASSWORD.Address, &H8A1S)
        Call WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.NVM_PASSWORD.PageIndex, SequoiaRegisterModule.Sequoia.NVM_PASSWORD.Address)
    End Sub
    Private Sub SequoiaSetRegPassword()
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.REG_PASSWORD.PageIndex, SequoiaRegisterModule.Sequoia.REG_PASSWORD.Address, &H742BS)
        Call WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.REG_PASSWORD.PageIndex, SequoiaRegisterModule.Sequoia.REG_PASSWORD.Address)
    End Sub
    ''' <summary>
    ''' Checks the cached value of LP0_NPH_MAX for the selected device rather than reading the part.
    ''' For example, a stored value of 1 shows the message and opens nothing, while a value of 2 or
    ''' more opens or raises the window.
    ''' </summary>
    Private Sub SequoiaCurrentBalance()
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_NPH_MAX) >= 2 Then
            If frmSequoiaCurrentBalance Is Nothing OrElse frmSequoiaCurrentBalance.IsDisposed Then
                frmSequoiaCurrentBalance = New SequoiaCurrentBalance()
            End If

            If frmSequoiaCurrentBalance.Visible = True Then
                frmSequoiaCurrentBalance.BringToFront()
            Else
                frmSequoiaCurrentBalance.Show()
            End If
        Else
            MsgBox("Loop A phase number must be greater than 2 to use current balance.")
        End If
    End Sub
    Private Sub SequoiaPowerStateTransition()
        If frmSequoiaPowerStateTransition Is Nothing OrElse frmSequoiaPowerStateTransition.IsDisposed Then
            frmSequoiaPowerStateTransition = New SequoiaPowerStateTransition()
        End If
        If frmSequoiaPowerStateTransition.Visible = True Then
            frmSequoiaPowerStateTransition.BringToFront()
        Else
            frmSequoiaPowerStateTransition.Show()
        End If
    End Sub
    Private Sub SequoiaIntelSVID()
        If frmSequoiaVR14 Is Nothing OrElse frmSequoiaVR14.IsDisposed Then
            frmSequoiaVR14 = New SequoiaVR14(0)
        End If

        If frmSequoiaVR14.Visible = True Then
            frmSequoiaVR14.BringToFront()
        Else
            frmSequoiaVR14.Show()
        End If
    End Sub
    ''' <summary>
    ''' LoopNumber reaches the constructor only when a new window is made. For an existing window,
    ''' only SetTopLevelTab applies it. For example, if the window was opened for loop 0 and this is
    ''' called with 1, the same window is kept and switched to tab 1.
    ''' </summary>
    Public Sub SequoiaShowSVID(Optional LoopNumber As Integer = 0)
        If frmSequoiaSVID Is Nothing OrElse frmSequoiaSVID.IsDisposed Then
            frmSequoiaSVID = New SequoiaSVID(LoopNumber)
        End If

        If frmSequoiaSVID.Visible = True Then
            frmSequoiaSVID.BringToFront()
            ' The tab is set in both branches, so a reused window always ends on the requested
            ' loop whether it was hidden or already visible.
            frmSequoiaSVID.SetTopLevelTab(LoopNumber)
        Else
            frmSequoiaSVID.Show()
            frmSequoiaSVID.SetTopLevelTab(LoopNumber)
        End If
    End Sub
    ''' <summary>
    ''' ShowDialog blocks until the restore dialog closes. The registers are re-read only after
    ''' that, so the GUI reflects whatever the dialog did to the device.
    ''' </summary>
    Private Sub SequoiaRestoreNVMToRegisters()
        Dim Dialog As New NVMRestoreRegisters()
        Dialog.ShowDialog()
        Dialog.Focus()
        ' An orange status strip serves as a busy flag while a read is running. If another read
        ' already set it, this method returns without starting a second read.
        If tssMessage.BackColor = Color.Orange Then
            Exit Sub
        End If
        ' The strip is set to orange before the read starts, and it is set back to white and Ready
        ' only after the read and the notification complete.
        tssMessage.BackColor = Color.Orange
        tssMessage.Text = "Reading..."
        ' Refresh repaints the form now, so Reading... is visible during ReadSequoiaDevices, which
        ' runs on this same thread.
        Me.Refresh()
        ReadSequoiaDevices()
        ' Raises PropertyChanged with the name Sequoia so that bound windows can reload from the
        ' values just read.
        NotifyPropertyChanged("Sequoia")
        tssMessage.BackColor = Color.White
        tssMessage.Text = "Ready"
    End Sub

    ''' <summary>
    ''' Runs the save dialog modally. Unlike the restore path, it does not re-read the registers
    ''' afterwards.
    ''' </summary>
    Private Sub SequoiaSaveRegistersToNVM()

        Dim Dialog As New NVMSaveRegisters()
        Dialog.ShowDialog()
        Dialog.Focus()

    End Sub

    Private Sub SequoiaBriveriaRegisterTable()

        If frmSequoiaBriveriaRegisterTable Is Nothing OrElse
            frmSequoiaBriveriaRegisterTable.IsDisposed Then

            ' Builds the combined base and Briveria dictionary before the window is constructed,
            ' just as the plain register table does with the base set.
            BuildSequoiaBriveriaRegisterDictionary()

            frmSequoiaBriveriaRegisterTable = New SequoiaBriveriaRegisterTable()

        End If

        If frmSequoiaBriveriaRegisterTable.Visible = True Then
            frmSequoiaBriveriaRegisterTable.BringToFront()
        Else
            frmSequoiaBriveriaRegisterTable.Show()
        End If

    End Sub

    Private Sub SequoiaNorrano()
        If frmSequoiaNorrano Is Nothing OrElse frmSequoiaNorrano.IsDisposed Then
            frmSequoiaNorrano = New SequoiaNorrano
        End If

        If frmSequoiaNorrano.Visible = True Then
            frmSequoiaNorrano.BringToFront()

        Else
            frmSequoiaNorrano.Show()

        End If

    End Sub

    Private Sub SequoiaAMDSVI2()
        If frmSequoiaSVI2 Is Nothing OrElse frmSequoiaSVI2.IsDisposed Then
            frmSequoiaSVI2 = New SequoiaSVI2()
        End If

        If frmSequoiaSVI2.Visible = True Then
            frmSequoiaSVI2.BringToFront()
        Else
            frmSequoiaSVI2.Show()
        End If

    End Sub
    Private Sub SequoiaNvidiaPWM()
        If frmSequoiaPWM Is Nothing OrElse frmSequoiaPWM.IsDisposed Then
            frmSequoiaPWM = New SequoiaPWM()
        End If

        If frmSequoiaPWM.Visible = True Then
            frmSequoiaPWM.BringToFront()
        Else
            frmSequoiaPWM.Show()
        End If
    End Sub

    ''' <summary>
    ''' Public entry that picks a loop tab. LoopNumber is passed to the constructor only on
    ''' creation, and SetTabSelection applies it in every call. The private SequoiaFeedbackLoop
    ''' below opens on loop 0 and leaves the tab of an existing window unchanged.
    ''' </summary>
    Public Sub SequoiaShowFeedbackLoop(Optional LoopNumber As Integer = 0)
        If frmSequoiaFeedbackLoop Is Nothing OrElse frmSequoiaFeedbackLoop.IsDisposed Then
            frmSequoiaFeedbackLoop = New SequoiaFeedbackLoop(LoopNumber)
        End If

        If frmSequoiaFeedbackLoop.Visible = True Then
            frmSequoiaFeedbackLoop.BringToFront()
            frmSequoiaFeedbackLoop.SetTabSelection(LoopNumber)
        Else
            frmSequoiaFeedbackLoop.Show()
            frmSequoiaFeedbackLoop.SetTabSelection(LoopNumber)
        End If
    End Sub

    Private Sub SequoiaFeedbackLoop()
        If frmSequoiaFeedbackLoop Is Nothing OrElse frmSequoiaFeedbackLoop.IsDisposed Then
            frmSequoiaFeedbackLoop = New SequoiaFeedbackLoop(0)
        End If

        If frmSequoiaFeedbackLoop.Visible = True Then
            frmSequoiaFeedbackLoop.BringToFront()
        Else
            frmSequoiaFeedbackLoop.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same steps as SequoiaShowFeedbackLoop, applied to the nonlinear-control window. The private
    ''' SequoiaNonlinearControl opens on loop 0 and does not change the tab of a window that is
    ''' already open.
    ''' </summary>
    Public Sub SequoiaShowNonLinearControl(Optional LoopNumber As Integer = 0)
        If frmSequoiaNonLinearControl Is Nothing OrElse frmSequoiaNonLinearControl.IsDisposed Then
            frmSequoiaNonLinearControl = New SequoiaNonLinearControl(LoopNumber)
        End If

        If frmSequoiaNonLinearControl.Visible = True Then
            frmSequoiaNonLinearControl.BringToFront()
            frmSequoiaNonLinearControl.SetTabSelection(LoopNumber)
        Else
            frmSequoiaNonLinearControl.Show()
            frmSequoiaNonLinearControl.SetTabSelection(LoopNumber)
        End If
    End Sub

    Private Sub SequoiaNonlinearControl()
        If frmSequoiaNonLinearControl Is Nothing OrElse frmSequoiaNonLinearControl.IsDisposed Then
            frmSequoiaNonLinearControl = New SequoiaNonLinearControl(0)
        End If

        If frmSequoiaNonLinearControl.Visible = True Then
            frmSequoiaNonLinearControl.BringToFront()
        Else
            frmSequoiaNonLinearControl.Show()
        End If
    End Sub

    Private Sub SequoiaMISC()
        If frmSequoiaMisc Is Nothing OrElse frmSequoiaMisc.IsDisposed Then
            frmSequoiaMisc = New SequoiaMisc()
        End If

        If frmSequoiaMisc.Visible = True Then
            frmSequoiaMisc.BringToFront()
        Else
            frmSequoiaMisc.Show()
        End If
    End Sub
    Private Sub SequoiaMultiFunction()
        If frmSequoiaMultiFunction Is Nothing OrElse frmSequoiaMultiFunction.IsDisposed Then
            frmSequoiaMultiFunction = New SequoiaMultiFunction()
        End If

        If frmSequoiaMultiFunction.Visible = True Then
            frmSequoiaMultiFunction.BringToFront()
        Else
            frmSequoiaMultiFunction.Show()
        End If
    End Sub
    Private Sub SequoiaOverclocking()
        If frmSequoiaOverclocking Is Nothing OrElse frmSequoiaOverclocking.IsDisposed Then
            frmSequoiaOverclocking = New SequoiaOverclocking
        End If

        If frmSequoiaOverclocking.Visible = True Then
            frmSequoiaOverclocking.BringToFront()
        Else
            frmSequoiaOverclocking.Show()
        End If
    End Sub
    ''' <summary>
    ''' Creates the output settings window on loop 0. When the window already exists, its current
    ''' tab is left as it is, unlike SequoiaShowVoutSettings.
    ''' </summary>
    Private Sub SequoiaVoutSettings()
        If frmSequoiaOutputSettings Is Nothing OrElse frmSequoiaOutputSettings.IsDisposed Then
            frmSequoiaOutputSettings = New SequoiaOutputSettings(0)
        End If

        If frmSequoiaOutputSettings.Visible = True Then
            frmSequoiaOutputSettings.BringToFront()
        Else
            frmSequoiaOutputSettings.Show()
        End If
    End Sub
    ''' <summary>
    ''' Show the output settings form and find the appropriate tab based on the selected loop number
    ''' </summary>
    Public Sub SequoiaShowVoutSettings(Optional LoopNumber As Integer = 0)
        If frmSequoiaOutputSettings Is Nothing OrElse frmSequoiaOutputSettings.IsDisposed Then
            frmSequoiaOutputSettings = New SequoiaOutputSettings(LoopNumber)
        End If

        If frmSequoiaOutputSettings.Visible = True Then
            frmSequoiaOutputSettings.BringToFront()
            frmSequoiaOutputSettings.SetTopLevelTab(LoopNumber)
        Else
            frmSequoiaOutputSettings.Show()
            frmSequoiaOutputSettings.SetTopLevelTab(LoopNumber)
        End If
    End Sub
    Private Sub SequoiaInputSettings()
        If frmSequoiaInputSettings Is Nothing OrElse frmSequoiaInputSettings.IsDisposed Then
            frmSequoiaInputSettings = New SequoiaInputSettings()
        End If

        If frmSequoiaInputSettings.Visible = True Then
            frmSequoiaInputSettings.BringToFront()
        Else
            frmSequoiaInputSettings.Show()
        End If
    End Sub
    Private Sub SequoiaTempSettings()
        If frmSequoiaTempSettings Is Nothing OrElse frmSequoiaTempSettings.IsDisposed Then
            frmSequoiaTempSettings = New SequoiaTempSettings
        End If

        If frmSequoiaTempSettings.Visible = True Then
            frmSequoiaTempSettings.BringToFront()
        Else
            frmSequoiaTempSettings.Show()

        End If

    End Sub
    Private Sub SequoiaMFRInfo()
        If frmSequoiaMFRInfo Is Nothing OrElse frmSequoiaMFRInfo.IsDisposed Then
            frmSequoiaMFRInfo = New SequoiaMFRInfo
        End If

        If frmSequoiaMFRInfo.Visible = True Then
            frmSequoiaMFRInfo.BringToFront()
        Else
            frmSequoiaMFRInfo.Show()

        End If
    End Sub
    Private Sub SequoiaOnOffSettings()
        If frmSequoiaOnOffSettings Is Nothing OrElse frmSequoiaOnOffSettings.IsDisposed Then

            frmSequoiaOnOffSettings = New SequoiaOnOffSettings

        End If

        If frmSequoiaOnOffSettings.Visible = True Then

            frmSequoiaOnOffSettings.BringToFront()

        Else

            frmSequoiaOnOffSettings.Show()

        End If
    End Sub
    Private Sub SequoiaCurrentSenseEstimator()
        If frmSequoiaCurrentSenseEstimator Is Nothing OrElse frmSequoiaCurrentSenseEstimator.IsDisposed = True Then
            frmSequoiaCurrentSenseEstimator = New SequoiaCurrentSenseEstimator

        End If

        If frmSequoiaCurrentSenseEstimator.Visible = True Then
            frmSequoiaCurrentSenseEstimator.BringToFront()
        Else
            frmSequoiaCurrentSenseEstimator.Show()
        End If
    End Sub

    Private Sub SequoiaVoutControl()
        If frmSequoiaVoutControl Is Nothing OrElse frmSequoiaVoutControl.IsDisposed Then
            frmSequoiaVoutControl = New SequoiaVoutControl

        End If

        If frmSequoiaVoutControl.Visible = True Then
            frmSequoiaVoutControl.BringToFront()
        Else
            frmSequoiaVoutControl.Show()
        End If
    End Sub
    ''' <summary>
    ''' Has the same steps as the public SequoiaShowPMBus. Both methods share the frmSequoiaPMBus
    ''' field, so they reuse the same window.
    ''' </summary>
    Private Sub SequoiaPMBusCommand()
        If frmSequoiaPMBus Is Nothing OrElse frmSequoiaPMBus.IsDisposed Then
            frmSequoiaPMBus = New SequoiaPMBus
        End If

        If frmSequoiaPMBus.Visible = True Then
            frmSequoiaPMBus.BringToFront()
        Else
            frmSequoiaPMBus.Show()
        End If
    End Sub
    Public Sub SequoiaShowPMBus()
        If frmSequoiaPMBus Is Nothing OrElse frmSequoiaPMBus.IsDisposed Then
            frmSequoiaPMBus = New SequoiaPMBus
        End If

        If frmSequoiaPMBus.Visible = True Then
            frmSequoiaPMBus.BringToFront()
        Else
            frmSequoiaPMBus.Show()
        End If
    End Sub

    ''' <summary>
    ''' Has the same steps as the public SequoiaShowPMBusConfiguration, and both methods share one
    ''' field and one window.
    ''' </summary>
    Private Sub SequoiaPMBusConfiguration()
        If frmSequoiaPMBusConfiguration Is Nothing OrElse frmSequoiaPMBusConfiguration.IsDisposed Then
            frmSequoiaPMBusConfiguration = New SequoiaPMBusConfiguration
        End If

        If frmSequoiaPMBusConfiguration.Visible = True Then
            frmSequoiaPMBusConfiguration.BringToFront()
        Else
            frmSequoiaPMBusConfiguration.Show()
        End If
    End Sub
    Public Sub SequoiaShowPMBusConfiguration()
        If frmSequoiaPMBusConfiguration Is Nothing OrElse frmSequoiaPMBusConfiguration.IsDisposed Then
            frmSequoiaPMBusConfiguration = New SequoiaPMBusConfiguration
        End If

        If frmSequoiaPMBusConfiguration.Visible = True Then
            frmSequoiaPMBusConfiguration.BringToFront()
        Else
            frmSequoiaPMBusConfiguration.Show()
        End If
    End Sub
    Private Sub SequoiaBriveria()
        If frmSequoiaBriveria Is Nothing OrElse frmSequoiaBriveria.IsDisposed Then
            frmSequoiaBriveria = New SequoiaBriveria()
        End If

        If frmSequoiaBriveria.Visible = True Then
            frmSequoiaBriveria.BringToFront()
        Else
            frmSequoiaBriveria.Show()
        End If
    End Sub
    ''' <summary>
    ''' The result of TerribleSpaghettiHack is not checked here, unlike in SequoiaTorritix. The call
    ''' runs for its effects, and the table opens whatever it returns.
    ''' </summary>
    Private Sub SequoiaBriveriaRegister()
        Dim Dummy As Integer
        Dummy = TerribleSpaghettiHack()
        If frmSequoiaBriveriaRegisterTable Is Nothing OrElse frmSequoiaBriveriaRegisterTable.IsDisposed Then
            BuildSequoiaBriveriaRegisterDictionary()
            frmSequoiaBriveriaRegisterTable = New SequoiaBriveriaRegisterTable()
        End If

        If frmSequoiaBriveriaRegisterTable.Visible = True Then
            frmSequoiaBriveriaRegisterTable.BringToFront()
        Else
            frmSequoiaBriveriaRegisterTable.Show()
        End If
    End Sub

    ''' <summary>
    ''' Calls TerribleSpaghettiHack first, as the Briveria register path does, then builds the Sony
    ''' dictionary only when a new table window is needed.
    ''' </summary>
    Private Sub SequoiaSonyRegister()
        Dim Dummy As Integer
        Dummy = TerribleSpaghettiHack()
        If frmSequoiaSonyRegisterTable Is Nothing OrElse frmSequoiaSonyRegisterTable.IsDisposed Then
            BuildSequoiaSonyRegisterDictionary()
            frmSequoiaSonyRegisterTable = New SequoiaSonyRegisterTable()
        End If

        If frmSequoiaSonyRegisterTable.Visible = True Then
            frmSequoiaSonyRegisterTable.BringToFront()
        Else
            frmSequoiaSonyRegisterTable.Show()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the shared dictionary with Sony rows only. Each row of SequoiaSonyRegisters becomes
    ''' one RegisterClass keyed by the name in column 0.
    ''' </summary>
    Private Sub BuildSequoiaSonyRegisterDictionary()
        Dim RegisterName As String
        Dim PageIndex As Byte
        Dim Address As Integer
        Dim DefaultValue As Byte
        Dim StartBit As Integer
        Dim BitLength As Integer
        Dim Read As String
        Dim DisplayType As Integer
        Dim Write As String
        Dim ReadOnly_Renamed As Boolean
        Dim RMin As Single
        Dim RMax As Single
        Dim WMin As Single
        Dim WMax As Single
        Dim Description As String
        Dim ObjRegister As RegisterClass

        ' Clearing here removes any base or Briveria entries, so windows built earlier now see
        ' only the Sony set.
        SequoiaRegisterDictionary.Clear()

        Try
            ' The row count is the total element count divided by 16, so the array is taken as 16
            ' columns per row. For example, a 40×16 array has Length 640, which gives rows 0 to
            ' 39. Only columns 0 to 14 are read.
            For i As Integer = 0 To SequoiaSonyRegisters.Length / 16 - 1
                RegisterName = SequoiaSonyRegisters(i, 0)
                ' CByte and CInt convert the stored text. A value that does not parse, or a page
                ' above 255, throws and ends the loop at that row.
                PageIndex = CByte(SequoiaSonyRegisters(i, 1))
                Address = CInt(SequoiaSonyRegisters(i, 2))
                DefaultValue = CByte(SequoiaSonyRegisters(i, 3))
                StartBit = CInt(SequoiaSonyRegisters(i, 4))
                BitLength = CInt(SequoiaSonyRegisters(i, 5))
                Read = SequoiaSonyRegisters(i, 6)
                DisplayType = CInt(SequoiaSonyRegisters(i, 7))
                Write = SequoiaSonyRegisters(i, 8)
                ReadOnly_Renamed = CBool(SequoiaSonyRegisters(i, 9))
                RMin = CSng(SequoiaSonyRegisters(i, 10))
                RMax = CSng(SequoiaSonyRegisters(i, 11))
                WMin = CSng(SequoiaSonyRegisters(i, 12))
                WMax = CSng(SequoiaSonyRegisters(i, 13))
                Description = SequoiaSonyRegisters(i, 14)

                ' Create an instance of the DeviceRegister object class
                ObjRegister = New RegisterClass(RegisterName, PageIndex, Address, DefaultValue, StartBit, BitLength,
                    Read, DisplayType, Write, ReadOnly_Renamed, RMin, RMax, WMin, WMax, Description, "")
                ' The register name is the key, so later lookups by name find this object.
                SequoiaRegisterDictionary.Add(RegisterName, ObjRegister)

            Next i
        Catch ex As Exception
            ' Any exception, from a conversion or from Add, stops the fill at the failing row.
            ' Rows added before it stay in the dictionary, and the user sees the exception text.
            MsgBox(ex.ToString)
        End Try

    End Sub


    ''' <summary>
    ''' Opens the design tool only when TerribleSpaghettiHack returns something other than -1 and
    ''' the selected device reports family Sequoia.
    ''' </summary>
    Private Sub SequoiaTorritix()
        Dim Dummy As Integer
        Dummy = TerribleSpaghettiHack()
        ' A return of -1 ends the method with no window and no message.
        If Dummy <> -1 Then
            ' Both sides of the Or test the same family string, so only Sequoia passes. Any other
            ' family gets the message below.
            If (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family = "Sequoia") Or (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family = "Sequoia") Then
                If frmSequoiaTorritix Is Nothing OrElse frmSequoiaTorritix.IsDisposed Then
                    frmSequoiaTorritix = New SequoiaTorritix()
                End If

                If frmSequoiaTorritix.Visible = True Then
                    frmSequoiaTorritix.BringToFront()
                Else
                    frmSequoiaTorritix.Show()
                End If
            Else
                MsgBox("This design tool is for Sequoia devices only.")
            End If

        End If

    End Sub
    ''' <summary>
    ''' Unlike the Sequoia windows, this method calls Show and Focus in both branches, so a visible
    ''' window also gets focus instead of only being brought to the front.
    ''' </summary>
    Private Sub OpusTelemetry()
        If frmOpusTelemetry Is Nothing OrElse frmOpusTelemetry.IsDisposed Then
            frmOpusTelemetry = New OpusTelemetry()
            frmOpusTelemetry.Show()
            frmOpusTelemetry.Focus()
        Else
            frmOpusTelemetry.Show()
            frmOpusTelemetry.Focus()
        End If
    End Sub

    Private Sub OpusPMBusCommand()
        If frmOpusPMBus Is Nothing OrElse frmOpusPMBus.IsDisposed Then
            frmOpusPMBus = New OpusPMBus()
        End If

        If frmOpusPMBus.Visible = True Then
            frmOpusPMBus.BringToFront()
        Else
            frmOpusPMBus.Show()
        End If
    End Sub

    ''' <summary>
    ''' Appends a new device to the group's device list and mirrors it in the tree view with loop
    ''' child nodes. It then clears the device's PMBus data and finally increments the group and
    ''' total counts. The device's display text is read using NumberOfDevices as its index, so that
    ''' count must equal the list size before the Add.
    ''' </summary>
    Private Sub AddOpusDevice(ByVal groupIndex As Integer, ByVal partNumber As String, ByVal i2cAddress As Byte)
        Dim SeedVariable As New Integer
        ' Next(1, 10000) gives 1 to 9999. The value is used only to form the node key that the
        ' loop nodes are attached to below.
        SeedVariable = Generator.Next(1, 10000)
        Dim DchgProperties As New DeviceClass(partNumber)
        Board.Group(groupIndex).Device.Add(DchgProperties)
        Dim NodeItem As New TreeNode
        ' The loop nodes are later added by looking up this key under the group node, so the key
        ' is set before the node is inserted.
        NodeItem.Name = "Device" & SeedVariable.ToString
        NodeItem.NodeFont = New Font(trvDeviceMgr.Font, FontStyle.Bold)
        NodeItem.ImageIndex = 0
        NodeItem.SelectedImageIndex = 0
        ' In 8-bit mode the shown address is the 7-bit address doubled. For example, 0x30 is shown
        ' as 0x60, and in 7-bit mode it stays 0x30. Hex drops leading zeros, so PadLeft turns 0x5
        ' into 05.
        If Use8BitAddress Then
            NodeItem.Text = Board.Group(groupIndex).Device(Board.Group(groupIndex).NumberOfDevices).DeviceText & " - 0x" & Hex(i2cAddress * 2).PadLeft(2, "0"c) & " (" & Board.Group(groupIndex).Device(Board.Group(groupIndex).NumberOfDevices).PartNumber & ")"
        Else
            NodeItem.Text = Board.Group(groupIndex).Device(Board.Group(groupIndex).NumberOfDevices).DeviceText & " - 0x" & Hex(i2cAddress).PadLeft(2, "0"c) & " (" & Board.Group(groupIndex).Device(Board.Group(groupIndex).NumberOfDevices).PartNumber & ")"
        End If
        NodeItem.ToolTipText = "Blue : Offline" & vbCrLf & "Green : Online no faults." & vbCrLf & "Red : Online with faults." & vbCrLf & "Yellow : Wrong product ID" & vbCrLf & "Grey : Incorrect i2c address"
        trvDeviceMgr.Nodes("Board").Nodes(groupIndex).Nodes.Add(NodeItem)

        ' The loop count decides which children are added. A count of 1 adds only Loop A, 2 adds A
        ' and B, and 3 adds A, B and C. Each child starts with zero telemetry text.
        If Board.Group(groupIndex).Device(Board.Group(groupIndex).NumberOfDevices).NumberOfLoops >= 1 Then
            Dim LoopNodeItem As New TreeNode
            LoopNodeItem.Name = "LoopA"
            LoopNodeItem.Text = "Loop A - Vout : 0.000V Iout : 0.00A T : 0°C"
            LoopNodeItem.ToolTipText = "Blue : Offline" & vbCrLf & "Green : Online no faults." & vbCrLf & "Red : Online with faults." & vbCrLf & "Grey : Incorrect i2c address"
            trvDeviceMgr.Nodes("Board").Nodes(groupIndex).Nodes(NodeItem.Name).Nodes.Add(LoopNodeItem)
        End If
        If Board.Group(groupIndex).Device(Board.Group(groupIndex).NumberOfDevices).NumberOfLoops >= 2 Then
            Dim LoopNodeItem As New TreeNode
            LoopNodeItem.Name = "LoopB"
            LoopNodeItem.Text = "Loop B - Vout : 0.000V Iout : 0.00A T : 0°C"
            LoopNodeItem.ToolTipText = "Blue : Offline" & vbCrLf & "Green : Online no faults." & vbCrLf & "Red : Online with faults." & vbCrLf & "Grey : Incorrect i2c address"
            trvDeviceMgr.Nodes("Board").Nodes(groupIndex).Nodes(NodeItem.Name).Nodes.Add(LoopNodeItem)
        End If
        If Board.Group(groupIndex).Device(Board.Group(groupIndex).NumberOfDevices).NumberOfLoops = 3 Then
            Dim LoopNodeItem As New TreeNode
            LoopNodeItem.Name = "LoopC"
            LoopNodeItem.Text = "Loop C - Vout : 0.000V Iout : 0.00A T : 0°C"
            LoopNodeItem.ToolTipText = "Blue : Offline" & vbCrLf & "Green : Online no faults." & vbCrLf & "Red : Online with faults." & vbCrLf & "Grey : Incorrect i2c address"
            trvDeviceMgr.Nodes("Board").Nodes(groupIndex).Nodes(NodeItem.Name).Nodes.Add(LoopNodeItem)
        End If

        ' For each PMBus command, clear the byte array. 
        Dim IndexNumberOfDevices As Integer
        ' Still the index of the new device, because the count is incremented only after the PMBus
        ' data is cleared.
        IndexNumberOfDevices = Board.Group(groupIndex).NumberOfDevices
        For Each item As stPMBusCommand In OpusPMBusCommandList.OpusPMBusCommandByCode
            ' Rows 0, 1 and 2 for each command code are set to zero hex digits, two per byte. For
            ' example, NumberOfBytes 2 gives "0000". A width below 2, such as 0 bytes, leaves "00"
            ' unchanged.
            Board.Group(groupIndex).Device(IndexNumberOfDevices).PMBusData(0, item.Code) = "00".PadLeft(item.NumberOfBytes * 2, "0"c)
            Board.Group(groupIndex).Device(IndexNumberOfDevices).PMBusData(1, item.Code) = "00".PadLeft(item.NumberOfBytes * 2, "0"c)
            Board.Group(groupIndex).Device(IndexNumberOfDevices).PMBusData(2, item.Code) = "00".PadLeft(item.NumberOfBytes * 2, "0"c)
        Next

        ' Incrementing last keeps the group count equal to the list size again, ready for the next
        ' AddOpusDevice call to use it as the next index.
        Board.Group(groupIndex).NumberOfDevices = Board.Group(groupIndex).NumberOfDevices + 1
        TotalDevices = TotalDevices + 1
        'expand the treeview
        trvDeviceMgr.SelectedNode = trvDeviceMgr.Nodes("Board")
        TreeViewExpand = True 'put this boolean variable to true to pass it to the treeview_expand functions 

        trvDeviceMgr.SelectedNode.ExpandAll()

    End Sub

    ''' <summary>
    ''' Like OpusTelemetry, this method shows and focuses the window in both branches.
    ''' </summary>
    Private Sub ManhattanSVIDTelemetry()
        If frmManhattanSVIDTelemetry Is Nothing OrElse frmManhattanSVIDTelemetry.IsDisposed Then
            frmManhattanSVIDTelemetry = New ManhattanSVIDTelemetry()
            frmManhattanSVIDTelemetry.Show()
            frmManhattanSVIDTelemetry.Focus()
        Else
            frmManhattanSVIDTelemetry.Show()
            frmManhattanSVIDTelemetry.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Clears the shared dictionary and refills it from SequoiaRegisterArray. Column 0 is the key
    ''' and NewSequoiaRegister builds each register from its row. The row count is Length divided by
    ''' 16, as in the Sony build.
    ''' </summary>
    Private Sub BuildSequoiaRegisterDictionary()
        SequoiaRegisterDictionary.Clear()

        Try
            For i As Integer = 0 To SequoiaRegisterArray.Length / 16 - 1
                SequoiaRegisterDictionary.Add(SequoiaRegisterArray(i, 0), NewSequoiaRegister(SequoiaRegisterArray, i))
            Next i
        Catch ex As Exception
            ' An exception stops the fill at the failing row and shows its text. Rows added before
            ' it remain.
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Produces the base set plus the Briveria extras. The base build clears and refills first, and
    ''' the loop below then adds on top without clearing.
    ''' </summary>
    Private Sub BuildSequoiaBriveriaRegisterDictionary()
        BuildSequoiaRegisterDictionary()

        Try
            ' A Briveria name that is already in the base set makes Add throw. The remaining
            ' Briveria rows are then skipped, while the base rows stay.
            For i As Integer = 0 To SequoiaBriveriaRegisters.Length / 16 - 1
                SequoiaRegisterDictionary.Add(SequoiaBriveriaRegisters(i, 0), NewSequoiaRegister(SequoiaBriveriaRegisters, i))
            Next i
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    Private Sub SequoiaTelemetry()
        If frmSequoiaTelemetry Is Nothing OrElse frmSequoiaTelemetry.IsDisposed Then
            frmSequoiaTelemetry = New SequoiaTelemetry()
        End If

        If frmSequoiaTelemetry.Visible = True Then
            frmSequoiaTelemetry.BringToFront()
        Else
            frmSequoiaTelemetry.Show()
        End If
    End Sub

    ''' <summary>
    ''' The window field is filled with a SequoiaSummaryExcel instance. It follows the same reuse
    ''' rule as the other windows.
    ''' </summary>
    Private Sub SequoiaSummary()
        If frmSequoiaSummary Is Nothing OrElse frmSequoiaSummary.IsDisposed Then
            frmSequoiaSummary = New SequoiaSummaryExcel()
        End If
        If frmSequoiaSummary.Visible Then
            frmSequoiaSummary.BringToFront()
        Else
            frmSequoiaSummary.Show()
        End If
    End Sub

    ''' <summary>
    ''' Makes a new window on every call without keeping a field, so repeated calls open separate
    ''' copies.
    ''' </summary>
    Private Sub SonySequoiaSummary()
        Dim frmSonySequoiaSummary As New SequoiaSonySummary()
        frmSonySequoiaSummary.Show()
    End Sub

    ''' <summary>
    ''' Follows the same reuse rule with a SequoiaComparatorExcel instance in frmSequoiaComparator.
    ''' </summary>
    Private Sub SequoiaConfigComparator()
        If frmSequoiaComparator Is Nothing OrElse frmSequoiaComparator.IsDisposed Then
            frmSequoiaComparator = New SequoiaComparatorExcel()
        End If
        If frmSequoiaComparator.Visible Then
            frmSequoiaComparator.BringToFront()
        Else
            frmSequoiaComparator.Show()
        End If
    End Sub

    ''' <summary>
    ''' Writes one Sequoia device as a system file of one device, as SierraBSaveDeviceFile does.
    ''' </summary>
    Private Sub SequoiaSaveDeviceFile(ByVal fileName As String, ByVal groupIndex As Integer, ByVal deviceIndex As Integer)
        SierraBSaveDeviceFile(fileName, groupIndex, deviceIndex)
    End Sub

    ''' <summary>
    ''' Reuses one phase and frequency window, creating it again only after it has been closed.
    ''' </summary>
    Private Sub SequoiaPhaseAndFrequency()
        If frmSequoiaPhaseAndFrequency Is Nothing OrElse frmSequoiaPhaseAndFrequency.IsDisposed Then
            frmSequoiaPhaseAndFrequency = New SequoiaPhaseAndFrequency
        End If
        If frmSequoiaPhaseAndFrequency.Visible Then
            frmSequoiaPhaseAndFrequency.BringToFront()
        Else
            frmSequoiaPhaseAndFrequency.Show()
        End If
    End Sub

End Class
