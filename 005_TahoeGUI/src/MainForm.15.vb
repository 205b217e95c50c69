' Opens the Sierra-family tool windows from menu and toolbar actions, and adds Sierra devices to
' the board and device tree. Each window lives in a MainForm field that is recreated only when it
' is Nothing or disposed, and a window that is already visible is brought to the front instead of
' shown again. Some handlers first check the selected device's part number, family or a register
' value, or the board's UserLevel. Other members write password registers in two steps, run modal
' NVM dialogs, and fill SierraRegisterDictionary from string tables before a register-table window
' is created. Handlers that touch a device use SelectedGroupIndex and SelectedDeviceIndex, so
' these must point at an existing device.
Imports System.IO.IsolatedStorage
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports Microsoft.Win32
Imports System.Net.Mail
Imports System.IO.Ports

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
    Implements INotifyPropertyChanged

#Region "Sierra Menu and toolbar Handlers"

    ''' <summary>
    ''' UpdateRegisterValue stages a fixed value for the selected device's register. WriteRegister
    ''' takes no value, so it sends whatever was staged, which means the two calls must stay in this
    ''' order.
    ''' </summary>
    Private Sub SierraSetTrimPassword()
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.TRIM_PASSWORD.PageIndex, Sierra.TRIM_PASSWORD.Address, 60761)
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, Sierra.TRIM_PASSWORD.PageIndex, Sierra.TRIM_PASSWORD.Address)
    End Sub

    ''' <summary>
    ''' Uses the same stage-then-write order as the trim password, but for the NVM password
    ''' register.
    ''' </summary>
    Private Sub SierraSetNvmPassword()
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.NVM_PASSWORD.PageIndex, Sierra.NVM_PASSWORD.Address, 2209)
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, Sierra.NVM_PASSWORD.PageIndex, Sierra.NVM_PASSWORD.Address)
    End Sub

    ''' <summary>
    ''' Uses the same stage-then-write order, for the register password.
    ''' </summary>
    Private Sub SierraSetRegPassword()
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.REG_PASSWORD.PageIndex, Sierra.REG_PASSWORD.Address, 29739)
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, Sierra.REG_PASSWORD.PageIndex, Sierra.REG_PASSWORD.Address)
    End Sub

    ''' <summary>
    ''' Opens current balance only when LP0_NPH_MAX for the selected device is at least 2. For
    ''' example, a value of 1 shows the message, while 2 or more opens the window.
    ''' </summary>
    Private Sub SierraCurrentBalance()
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_MAX) >= 2 Then
            ' A modeless form is disposed when the user closes it, but the field keeps the
            ' reference, so IsDisposed is what forces a fresh instance on the next open.
            If frmSierraCurrentBalance Is Nothing OrElse frmSierraCurrentBalance.IsDisposed Then
                frmSierraCurrentBalance = New SierraCurrentBalance
            End If
            ' Calling Show on a visible form would not raise it above other windows, so a visible
            ' form is brought to the front instead.
            If frmSierraCurrentBalance.Visible Then
                frmSierraCurrentBalance.BringToFront()
            Else
                frmSierraCurrentBalance.Show()
            End If
        Else
            MsgBox("Loop A phase number must be greater than 2 to use current balance.")
        End If
    End Sub

    ''' <summary>
    ''' Uses the same single-instance pattern with no precondition.
    ''' </summary>
    Private Sub SierraPowerStateTransition()
        If frmSierraPowerStateTransition Is Nothing OrElse frmSierraPowerStateTransition.IsDisposed Then
            frmSierraPowerStateTransition = New SierraPowerStateTransition
        End If
        If frmSierraPowerStateTransition.Visible Then
            frmSierraPowerStateTransition.BringToFront()
        Else
            frmSierraPowerStateTransition.Show()
        End If
    End Sub

    ' Show Intel SVID form
    Private Sub SierraIntelSVID()
        ' VB's Or evaluates every operand, so the device lookup runs even for "MOUNTAIN" or
        ' "POWERUSER" users, and a bad selection index fails at that point. The window opens for
        ' any part number other than the one compared, or for either of those user levels.
        If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber <> "XDPE12283A" Or Board.UserLevel = "MOUNTAIN" _
         Or Board.UserLevel = "POWERUSER" Then
            If frmSierraSVID Is Nothing OrElse frmSierraSVID.IsDisposed Then
                ' The menu path always builds the form for loop 0, and it leaves the tab of an
                ' existing window alone.
                frmSierraSVID = New SierraSVID(0)
            End If
            If frmSierraSVID.Visible Then
                frmSierraSVID.BringToFront()
            Else
                frmSierraSVID.Show()
            End If
        Else
            MsgBox("This is not an Intel SVID capable device. Please select XDPE12254A, XDPE12250A, XDPE12284A, or XDPE12286A.")
        End If
    End Sub

    ' Show Intel SVID form
    Public Sub SierraShowSVID(ByVal Optional LoopNumber As Integer = 0)
        ' The public entry lets other windows open SVID at a given loop. LoopNumber reaches the
        ' constructor only when a new form is built.
        If frmSierraSVID Is Nothing OrElse frmSierraSVID.IsDisposed Then
            frmSierraSVID = New SierraSVID(LoopNumber)
        End If
        If frmSierraSVID.Visible Then
            frmSierraSVID.BringToFront()
            ' Switches the tab here as well, because a reused window may have been built for a
            ' different loop.
            frmSierraSVID.SetTopLevelTab(LoopNumber)
        Else
            frmSierraSVID.Show()
            frmSierraSVID.SetTopLevelTab(LoopNumber)
        End If
    End Sub

    Private Sub SierraRestoreNVMToRegisters()
        ' ShowDialog blocks until the restore dialog closes.
        Dim RestoreSRForm As New SierraNVMRestore
        RestoreSRForm.ShowDialog()
        RestoreSRForm.Focus()
        ' A form shown with ShowDialog is only hidden when closed, not disposed, so it is disposed
        ' here.
        RestoreSRForm.Dispose()

        ' The orange status colour acts as a busy marker. If a read is already shown as running,
        ' no second read starts.
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            tssMessage.Text = "Reading..."
            ' Repaints now so "Reading..." is visible before the blocking device read begins.
            Me.Refresh()
            ReadSierraDevices()
            ' Raises PropertyChanged with "Sierra" so anything bound to it reloads the values just
            ' read from the devices.
            NotifyPropertyChanged("Sierra")
            tssMessage.BackColor = Color.White
            tssMessage.Text = "Ready"
        End If
    End Sub

    ''' <summary>
    ''' Unlike the restore, saving registers to NVM is not followed by a re-read of the devices.
    ''' </summary>
    Private Sub SierraSaveRegistersToNVM()
        Dim SaveRegistersToNVMForm As New SierraNVMSaveRegisters
        SaveRegistersToNVMForm.ShowDialog()
        SaveRegistersToNVMForm.Focus()
        SaveRegistersToNVMForm.Dispose()
    End Sub

    Private Sub SierraBriveriaRegisterTable()
        If frmSierraBriveriaRegisterTable Is Nothing OrElse frmSierraBriveriaRegisterTable.IsDisposed Then
            ' The dictionary is rebuilt only when a new window is created, before its constructor
            ' runs. A window that is still open keeps using whatever the dictionary currently
            ' holds.
            BuildSierraBriveriaRegisterDictionary()
            frmSierraBriveriaRegisterTable = New SierraBriveriaRegisterTable
        End If
        If frmSierraBriveriaRegisterTable.Visible Then
            frmSierraBriveriaRegisterTable.BringToFront()
        Else
            frmSierraBriveriaRegisterTable.Show()
        End If
    End Sub

    Private Sub SierraNorrano()
        If frmSierraNorrano Is Nothing OrElse frmSierraNorrano.IsDisposed Then
            frmSierraNorrano = New SierraNorrano
        End If
        If frmSierraNorrano.Visible Then
            frmSierraNorrano.BringToFront()
        Else
            frmSierraNorrano.Show()
        End If
    End Sub

    Private Sub SierraAMDSVI2()
        ' Opens for either of the two listed part numbers or for the two privileged user levels.
        ' Both device lookups run whatever the user level, because Or does not short-circuit.
        If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12283A" Or Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12286A" _
         Or Board.UserLevel = "MOUNTAIN" _
         Or Board.UserLevel = "POWERUSER" Then
            If frmSierraSVI2 Is Nothing OrElse frmSierraSVI2.IsDisposed Then
                frmSierraSVI2 = New SierraSVI2
            End If
            If frmSierraSVI2.Visible Then
                frmSierraSVI2.BringToFront()
            Else
                frmSierraSVI2.Show()
            End If
        Else
            MsgBox("This is not an LANLETRA SVI2 capable device. Please select XDPE10251A or XDPE10281A.")
        End If
    End Sub

    Private Sub SierraNvidiaPWM()
        ' Uses the same gate as SierraAMDSVI2: the same two part numbers or the same two user
        ' levels.
        If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12283A" Or Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12286A" _
         Or Board.UserLevel = "MOUNTAIN" _
         Or Board.UserLevel = "POWERUSER" Then
            If frmSierraPWM Is Nothing OrElse frmSierraPWM.IsDisposed Then
                frmSierraPWM = New SierraPWM
            End If
            If frmSierraPWM.Visible Then
                frmSierraPWM.BringToFront()
            Else
                frmSierraPWM.Show()
            End If
        Else
            MsgBox("This is not an nVidia PWM capable device. Please select XDPE10251A or XDPE10281A.")
        End If
    End Sub

    ' Show FeedbackLoop form
    Public Sub SierraShowFeedbackLoop(ByVal Optional LoopNumber As Integer = 0)
        ' Works like SierraShowSVID, but selects the loop with SetTabSelection in both branches.
        If frmSierraFeedbackLoop Is Nothing OrElse frmSierraFeedbackLoop.IsDisposed Then
            frmSierraFeedbackLoop = New SierraFeedbackLoop(LoopNumber)
        End If
        If frmSierraFeedbackLoop.Visible Then
            frmSierraFeedbackLoop.BringToFront()
            frmSierraFeedbackLoop.SetTabSelection(LoopNumber)
        Else
            frmSierraFeedbackLoop.Show()
            frmSierraFeedbackLoop.SetTabSelection(LoopNumber)
        End If
    End Sub

    Private Sub SierraFeedbackLoop()
        ' The menu path creates the form at loop 0 and does not change the tab of a window that
        ' already exists.
        If frmSierraFeedbackLoop Is Nothing OrElse frmSierraFeedbackLoop.IsDisposed Then
            frmSierraFeedbackLoop = New SierraFeedbackLoop(0)
        End If
        If frmSierraFeedbackLoop.Visible Then
            frmSierraFeedbackLoop.BringToFront()
        Else
            frmSierraFeedbackLoop.Show()
        End If
    End Sub

    ' Show NonLinear Control form
    Public Sub SierraShowNonLinearControl(ByVal Optional LoopNumber As Integer = 0)
        ' Public loop-aware entry. LoopNumber picks the starting tab of a new form and then
        ' reselects the tab on every call.
        If frmSierraNonLinearControl Is Nothing OrElse frmSierraNonLinearControl.IsDisposed Then
            frmSierraNonLinearControl = New SierraNonLinearControl(LoopNumber)
        End If
        If frmSierraNonLinearControl.Visible Then
            frmSierraNonLinearControl.BringToFront()
            frmSierraNonLinearControl.SetTabSelection(LoopNumber)
        Else
            frmSierraNonLinearControl.Show()
            frmSierraNonLinearControl.SetTabSelection(LoopNumber)
        End If
    End Sub

    Private Sub SierraNonlinearControl()
        ' Menu path: a new form starts at loop 0, and an existing one keeps its tab.
        If frmSierraNonLinearControl Is Nothing OrElse frmSierraNonLinearControl.IsDisposed Then
            frmSierraNonLinearControl = New SierraNonLinearControl(0)
        End If
        If frmSierraNonLinearControl.Visible Then
            frmSierraNonLinearControl.BringToFront()
        Else
            frmSierraNonLinearControl.Show()
        End If
    End Sub

    Private Sub SierraMISC()
        If frmSierraMisc Is Nothing OrElse frmSierraMisc.IsDisposed Then
            frmSierraMisc = New SierraMisc
        End If
        If frmSierraMisc.Visible Then
            frmSierraMisc.BringToFront()
        Else
            frmSierraMisc.Show()
        End If
    End Sub

    Private Sub SierraMultiFunction()
        If frmSierraMultiFunction Is Nothing OrElse frmSierraMultiFunction.IsDisposed Then
            frmSierraMultiFunction = New SierraMultiFunction
        End If
        If frmSierraMultiFunction.Visible Then
            frmSierraMultiFunction.BringToFront()
        Else
            frmSierraMultiFunction.Show()
        End If
    End Sub

    Private Sub SierraOverclocking()
        If frmSierraOverclocking Is Nothing OrElse frmSierraOverclocking.IsDisposed Then
            frmSierraOverclocking = New SierraOverclocking
        End If
        If frmSierraOverclocking.Visible Then
            frmSierraOverclocking.BringToFront()
        Else
            frmSierraOverclocking.Show()
        End If
    End Sub

    Private Sub SierraVoutSettings()
        If frmSierraOutputSettings Is Nothing OrElse frmSierraOutputSettings.IsDisposed Then
            ' A new form starts at top-level tab 0. Use SierraShowVoutSettings to open at another
            ' loop.
            frmSierraOutputSettings = New SierraOutputSettings(0)
        End If
        If frmSierraOutputSettings.Visible Then
            frmSierraOutputSettings.BringToFront()
        Else
            frmSierraOutputSettings.Show()
        End If
    End Sub

    Public Sub SierraShowVoutSettings(ByVal Optional LoopNumber As Integer = 0)
        ' SetTopLevelTab runs after Show in both branches, so an existing window also moves to the
        ' requested loop.
        If frmSierraOutputSettings Is Nothing OrElse frmSierraOutputSettings.IsDisposed Then
            frmSierraOutputSettings = New SierraOutputSettings(LoopNumber)
        End If
        If frmSierraOutputSettings.Visible Then
            frmSierraOutputSettings.BringToFront()
            frmSierraOutputSettings.SetTopLevelTab(LoopNumber)
        Else
            frmSierraOutputSettings.Show()
            frmSierraOutputSettings.SetTopLevelTab(LoopNumber)
        End If
    End Sub

    Private Sub SierraInputSettings()
        If frmSierraInputSettings Is Nothing OrElse frmSierraInputSettings.IsDisposed Then
            frmSierraInputSettings = New SierraInputSettings
        End If
        If frmSierraInputSettings.Visible Then
            frmSierraInputSettings.BringToFront()
        Else
            frmSierraInputSettings.Show()
        End If
    End Sub

    Private Sub SierraTempSettings()
        If frmSierraTempSettings Is Nothing OrElse frmSierraTempSettings.IsDisposed Then
            frmSierraTempSettings = New SierraTempSettings
        End If
        If frmSierraTempSettings.Visible Then
            frmSierraTempSettings.BringToFront()
        Else
            frmSierraTempSettings.Show()
        End If
    End Sub

    Private Sub SierraMFRInfo()
        If frmSierraMFRInfo Is Nothing OrElse frmSierraMFRInfo.IsDisposed Then
            frmSierraMFRInfo = New SierraMFRInfo
        End If
        If frmSierraMFRInfo.Visible Then
            frmSierraMFRInfo.BringToFront()
        Else
            frmSierraMFRInfo.Show()
        End If
    End Sub

    Private Sub SierraOnOffSettings()
        If frmSierraOnOffSettings Is Nothing OrElse frmSierraOnOffSettings.IsDisposed Then
            frmSierraOnOffSettings = New SierraOnOffSettings
        End If
        If frmSierraOnOffSettings.Visible Then
            frmSierraOnOffSettings.BringToFront()
        Else
            frmSierraOnOffSettings.Show()
        End If
    End Sub

    Private Sub SierraCurrentSenseEstimator()
        If frmSierraCurrentSenseEstimator Is Nothing OrElse frmSierraCurrentSenseEstimator.IsDisposed Then
            frmSierraCurrentSenseEstimator = New SierraCurrentSenseEstimator
        End If
        If frmSierraCurrentSenseEstimator.Visible Then
            frmSierraCurrentSenseEstimator.BringToFront()
        Else
            frmSierraCurrentSenseEstimator.Show()
        End If
    End Sub

    Private Sub SierraVoutControl()
        If frmSierraVoutControl Is Nothing OrElse frmSierraVoutControl.IsDisposed Then
            frmSierraVoutControl = New SierraVoutControl
        End If
        If frmSierraVoutControl.Visible Then
            frmSierraVoutControl.BringToFront()
        Else
            frmSierraVoutControl.Show()
        End If
    End Sub

    ' Show PMBus Command form
    Private Sub SierraPMBusCommand()
        If frmSierraPMBus Is Nothing OrElse frmSierraPMBus.IsDisposed Then
            frmSierraPMBus = New SierraPMBus
        End If
        If frmSierraPMBus.Visible Then
            frmSierraPMBus.BringToFront()
        Else
            frmSierraPMBus.Show()
        End If
    End Sub

    ' Show PMBus Configuration form
    Private Sub SierraPMBusConfiguration()
        ' Has the same body as SierraShowPMBusConfiguration. This private copy serves the menu,
        ' and the public one can be called from other windows.
        If frmSierraPMBusConfiguration Is Nothing OrElse frmSierraPMBusConfiguration.IsDisposed Then
            frmSierraPMBusConfiguration = New SierraPMBusConfiguration
        End If
        If frmSierraPMBusConfiguration.Visible Then
            frmSierraPMBusConfiguration.BringToFront()
        Else
            frmSierraPMBusConfiguration.Show()
        End If
    End Sub

    ' Show PMBus Configuration form
    Public Sub SierraShowPMBusConfiguration()
        If frmSierraPMBusConfiguration Is Nothing OrElse frmSierraPMBusConfiguration.IsDisposed Then
            frmSierraPMBusConfiguration = New SierraPMBusConfiguration
        End If
        If frmSierraPMBusConfiguration.Visible Then
            frmSierraPMBusConfiguration.BringToFront()
        Else
            frmSierraPMBusConfiguration.Show()
        End If
    End Sub

#End Region

    ' Show BRIVERIA form
    Private Sub SierraBriveria()
        If frmSierraBriveria Is Nothing OrElse frmSierraBriveria.IsDisposed Then
            frmSierraBriveria = New SierraBriveria
        End If
        If frmSierraBriveria.Visible Then
            frmSierraBriveria.BringToFront()
        Else
            frmSierraBriveria.Show()
        End If
    End Sub

    ' Show BRIVERIA frmSierraBriveriaRegisterTable
    Private Sub SierraBriveriaRegister()
        ' The return value is ignored here, while SierraTorritix stops when it is -1.
        TerribleSpaghettiHack()
        ' Builds the Briveria dictionary before creating the table, as SierraBriveriaRegisterTable
        ' does.
        If frmSierraBriveriaRegisterTable Is Nothing OrElse frmSierraBriveriaRegisterTable.IsDisposed Then
            BuildSierraBriveriaRegisterDictionary()
            frmSierraBriveriaRegisterTable = New SierraBriveriaRegisterTable
        End If
        If frmSierraBriveriaRegisterTable.Visible Then
            frmSierraBriveriaRegisterTable.BringToFront()
        Else
            frmSierraBriveriaRegisterTable.Show()
        End If
    End Sub

    ' Show SONY Register Table
    Private Sub SierraSonyRegister()
        ' The window opens whatever TerribleSpaghettiHack returns.
        TerribleSpaghettiHack()
        If frmSierraSonyRegisterTable Is Nothing OrElse frmSierraSonyRegisterTable.IsDisposed Then
            ' This replaces the dictionary's whole contents, so any Briveria entries loaded
            ' earlier are dropped.
            BuildSierraSonyRegisterDictionary()
            frmSierraSonyRegisterTable = New SierraSonyRegisterTable
        End If
        If frmSierraSonyRegisterTable.Visible Then
            frmSierraSonyRegisterTable.BringToFront()
        Else
            frmSierraSonyRegisterTable.Show()
        End If
    End Sub

    Private Sub BuildSierraSonyRegisterDictionary()
        ' Reads SierraSonyRegisters as a two-dimensional string table with 15 columns per row,
        ' converts each column, and stores one RegisterClass per row under its name.
        Dim r As RegisterClass
        Dim RegisterName As String
        Dim RegisterPageIndex As Byte
        Dim RegisterPageOffset As Integer
        Dim RegisterMask As Byte
        Dim RegisterShift As Integer
        Dim RegisterDefaultValue As Integer
        Dim RegisterMemoryType As String
        Dim RegisterNVMLocation As String
        Dim RegisterEEAddress As Integer
        Dim RegisterEncrypted As Boolean
        Dim RegisterMin As Single
        Dim RegisterMax As Single
        Dim RegisterResolution As Single
        Dim RegisterDefaultPercent As Single
        Dim RegisterAccessType As String

        ' Clearing first makes the dictionary hold only this table's rows, whatever was built
        ' before.
        SierraRegisterDictionary.Clear()

        ' A failed conversion or a duplicate name ends the loop at that row. Rows already added
        ' stay in the dictionary, and the error is shown.
        Try

            ' Length counts every element of the 2-D array, so dividing by the 15 columns gives
            ' the row count. For example, 40 rows × 15 = 600 elements, 600 / 15 = 40, and the loop
            ' runs from 0 to 39.
            For RegisterIndex As Integer = 0 To (SierraSonyRegisters.Length / 15) - 1
                RegisterName = SierraSonyRegisters(RegisterIndex, 0)
                RegisterPageIndex = CByte(SierraSonyRegisters(RegisterIndex, 1))
                RegisterPageOffset = CInt(SierraSonyRegisters(RegisterIndex, 2))
                RegisterMask = CByte(SierraSonyRegisters(RegisterIndex, 3))
                RegisterShift = CInt(SierraSonyRegisters(RegisterIndex, 4))
                RegisterDefaultValue = CInt(SierraSonyRegisters(RegisterIndex, 5))
                RegisterMemoryType = SierraSonyRegisters(RegisterIndex, 6)
                ' Column 7 holds the EE address and column 8 the NVM location, in that order,
                ' matching the constructor's argument order.
                RegisterEEAddress = CInt(SierraSonyRegisters(RegisterIndex, 7))
                RegisterNVMLocation = SierraSonyRegisters(RegisterIndex, 8)
                ' CBool accepts text such as "True" or "False" or a numeric string. Any other text
                ' throws and stops the build.
                RegisterEncrypted = CBool(SierraSonyRegisters(RegisterIndex, 9))
                RegisterMin = CSng(SierraSonyRegisters(RegisterIndex, 10))
                RegisterMax = CSng(SierraSonyRegisters(RegisterIndex, 11))
                RegisterResolution = CSng(SierraSonyRegisters(RegisterIndex, 12))
                RegisterDefaultPercent = CSng(SierraSonyRegisters(RegisterIndex, 13))
                RegisterAccessType = SierraSonyRegisters(RegisterIndex, 14)
                r = New RegisterClass(RegisterName, RegisterPageIndex, RegisterPageOffset, RegisterMask, RegisterShift, RegisterDefaultValue, RegisterMemoryType, RegisterEEAddress, RegisterNVMLocation, RegisterEncrypted, RegisterMin, RegisterMax, RegisterResolution, RegisterDefaultPercent, RegisterAccessType, "")
                ' Add throws on a name that is already present, so a repeated register name stops
                ' the build here.
                SierraRegisterDictionary.Add(RegisterName, r)

            Next RegisterIndex

        Catch ex As Exception
            ' Shows the full exception text, including the stack trace.
            MsgBox(ex.ToString)
        End Try

    End Sub

    ' SIERRA
    ' Show Torritix's Tool
    Private Sub SierraTorritix()
        ' A result of -1 stops the tool before any selection check.
        If TerribleSpaghettiHack() = -1 Then
            Exit Sub
        End If
        ' A SelectedDeviceIndex of -1 means no device is selected. This is checked before the
        ' Device lookup below, which needs a valid index.
        If SelectedDeviceIndex = -1 Then
            MsgBox("No Device has selected in the tree view device manager. Please select the device and then launch this tool")
            Exit Sub
        End If
        ' Only devices whose Family is "Sierra" may open this tool.
        If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family = "Sierra" Then
            If frmSierraTorritix Is Nothing OrElse frmSierraTorritix.IsDisposed Then
                frmSierraTorritix = New SierraTorritix
            End If
            If frmSierraTorritix.Visible Then
                frmSierraTorritix.BringToFront()
            Else
                frmSierraTorritix.Show()
            End If
        Else
            MsgBox("This design tool is for Sierra devices only.")
            Exit Sub
        End If

    End Sub

    Private Sub SierraBGenerateMicFile(ByVal partNumber As String)
        ' The part number is used only when the generator window is created. An existing window
        ' just gets focus and keeps the part number it was built with.
        If frmSierraBMicFile Is Nothing OrElse frmSierraBMicFile.IsDisposed Then
            frmSierraBMicFile = New SierraBMicFileGenerator(partNumber)
            frmSierraBMicFile.Show()
            frmSierraBMicFile.Focus()
        Else
            frmSierraBMicFile.Focus()
        End If
    End Sub

    ' adds a new device to the tree view
    Private Sub AddSierraBDevice(ByVal groupIndex As Integer, ByVal partNumber As String, ByVal i2cAddress As Byte)

        ' add a new device
        Dim newKey As Integer = Generator.Next(1, 10000)
        ' The new device is appended before NumberOfDevices is incremented. For example, a group
        ' with 2 devices (indexes 0 and 1) has NumberOfDevices = 2, so the new device sits at
        ' index 2, which equals Device(NumberOfDevices) in the lines below.
        Dim device As New DeviceClass(partNumber)
        Board.Group(groupIndex).Device.Add(device)

        ' add a new tv node
        Dim tvn As New Windows.Forms.TreeNode
        tvn.Name = "Device" & newKey.ToString
        tvn.NodeFont = New Font(trvDeviceMgr.Font, FontStyle.Bold)
        tvn.ImageIndex = 0
        tvn.SelectedImageIndex = 0
        ' In 8-bit mode the 7-bit address is shown doubled. For example, 0x40 becomes "0x80", and
        ' 0x05 becomes "0x0A". PadLeft keeps at least two hex digits.
        If Use8BitAddress Then
            tvn.Text = Board.Group(groupIndex).Device(Board.Group(groupIndex).NumberOfDevices).DeviceText & " - 0x" & Hex(i2cAddress * 2).PadLeft(2, "0"c) & " (" _
            & Board.Group(groupIndex).Device(Board.Group(groupIndex).NumberOfDevices).PartNumber & ")"
        Else
            tvn.Text = Board.Group(groupIndex).Device(Board.Group(groupIndex).NumberOfDevices).DeviceText & " - 0x" & Hex(i2cAddress).PadLeft(2, "0"c) & " (" _
            & Board.Group(groupIndex).Device(Board.Group(groupIndex).NumberOfDevices).PartNumber & ")"
        End If
        tvn.ToolTipText = "Blue : Offline" & vbCrLf & "Green : Online no faults." & vbCrLf & "Red : Online with faults." & vbCrLf & "Yellow : Wrong product ID" & vbCrLf & "Grey : Incorrect i2c address"
        ' The tree has the root at Nodes(0), then group nodes by groupIndex, then device nodes.
        ' The new device node goes under its group.
        trvDeviceMgr.Nodes(0).Nodes(groupIndex).Nodes.Add(tvn)

        Dim stvn As New Windows.Forms.TreeNode
        stvn.Name = "LoopA"
        stvn.Text = "Loop A - Vout : 0.000V Iout : 0.00A T : 0°C"
        stvn.ToolTipText = "Blue : Offline" & vbCrLf & "Green : Online no faults." & vbCrLf & "Red : Online with faults." & vbCrLf & "Grey : Incorrect i2c address"
        ' The device node is found again by its generated Name so that the Loop A and Loop B child
        ' nodes can be attached under it.
        trvDeviceMgr.Nodes(0).Nodes(groupIndex).Nodes.Item(tvn.Name).Nodes.Add(stvn)

        stvn = New Windows.Forms.TreeNode
        stvn.Name = "LoopB"
        stvn.Text = "Loop B - Vout : 0.000V Iout : 0.00A T : 0°C"
        stvn.ToolTipText = "Blue : Offline" & vbCrLf & "Green : Online no faults." & vbCrLf & "Red : Online with faults." & vbCrLf & "Grey : Incorrect i2c address"
        trvDeviceMgr.Nodes(0).Nodes(groupIndex).Nodes.Item(tvn.Name).Nodes.Add(stvn)

        ' initialize PMBus data
        Dim deviceIndex As Integer = Board.Group(groupIndex).NumberOfDevices
        ' Both rows, 0 and 1, of PMBusData get a zero hex string two characters per command byte.
        ' A 2-byte command gets "0000". PadLeft never shortens, so 0 or 1 byte gives "00". Errors
        ' are swallowed, so the device is still counted even if this loop stops partway.
        Try
            For Each command As GlobalVariables.stPMBusCommand In SierraBPMBusCommandList.SierraBPMBusCommandByCode
                Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code) = "00".PadLeft(command.NumberOfBytes * 2, "0"c)
                Board.Group(groupIndex).Device(deviceIndex).PMBusData(1, command.Code) = "00".PadLeft(command.NumberOfBytes * 2, "0"c)
            Next
        Catch ex As Exception

        End Try

        ' update total number of devices and selected device
        Board.Group(groupIndex).NumberOfDevices += 1
        ' The group count was incremented just above, and this keeps the board-wide total in step
        ' with it.
        TotalDevices += 1
        ' Selects the node keyed "Board" and expands the whole tree, so the new device and its
        ' loop nodes are visible.
        trvDeviceMgr.SelectedNode = trvDeviceMgr.Nodes("Board")
        TreeViewExpand = True
        trvDeviceMgr.SelectedNode.ExpandAll()

    End Sub

    Private Sub SierraCurrentSense()
        If frmSierraCurrentSense Is Nothing OrElse frmSierraCurrentSense.IsDisposed Then
            frmSierraCurrentSense = New SierraCurrentSense
        End If
        If frmSierraCurrentSense.Visible Then
            frmSierraCurrentSense.BringToFront()
        Else
            frmSierraCurrentSense.Show()
        End If
    End Sub

    Private Sub SierraTelemetry()
        If frmSierraTelemetry Is Nothing OrElse frmSierraTelemetry.IsDisposed Then
            frmSierraTelemetry = New SierraTelemetry
        End If
        If frmSierraTelemetry.Visible Then
            frmSierraTelemetry.BringToFront()
        Else
            frmSierraTelemetry.Show()
        End If
    End Sub

    Private Sub SierraSummary()
        If frmSierraSummary Is Nothing OrElse frmSierraSummary.IsDisposed Then
            frmSierraSummary = New SierraSummary
        End If
        If frmSierraSummary.Visible Then
            frmSierraSummary.BringToFront()
        Else
            frmSierraSummary.Show()
        End If
    End Sub

    Private Sub SierraRegisterTable()
        If frmSierraRegisterTable Is Nothing OrElse frmSierraRegisterTable.IsDisposed Then
            frmSierraRegisterTable = New SierraRegisterTable
        End If
        If frmSierraRegisterTable.Visible Then
            frmSierraRegisterTable.BringToFront()
        Else
            frmSierraRegisterTable.Show()
        End If
    End Sub

    ''' <summary>
    ''' The Briveria table lists the register map and the Briveria registers, and looks both up in
    ''' the one dictionary, so the dictionary holds the instance's registers and a register for
    ''' each Briveria row.
    ''' </summary>
    Private Sub BuildSierraBriveriaRegisterDictionary()
        ' Starts from the instance's register dictionary, then adds the Briveria rows. Assigning
        ' through the indexer adds a new name or replaces an existing one, so a Briveria row
        ' overrides a register of the same name. Among repeated Briveria names, the last row wins.
        ' This differs from the Sony build, which uses Add.
        BuildSierraRegisterDictionary()
        ' GetUpperBound(0) gives the last row index directly, whatever the number of columns.
        For i As Integer = 0 To SierraBriveriaRegisters.GetUpperBound(0)
            SierraRegisterDictionary(SierraBriveriaRegisters(i, 0)) = NewSierraRegister(SierraBriveriaRegisters, i)
        Next
    End Sub

    Private Sub SierraGenerateMicFile(ByVal partNumber As String)
        ' Behaves like SierraBGenerateMicFile: an already open generator keeps the part number it
        ' was built with.
        If frmSierraMicFile Is Nothing OrElse frmSierraMicFile.IsDisposed Then
            frmSierraMicFile = New SierraMicFileGenerator(partNumber)
            frmSierraMicFile.Show()
            frmSierraMicFile.Focus()
        Else
            frmSierraMicFile.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Writes one Sierra device as a system file of one device, as SierraBSaveDeviceFile does.
    ''' </summary>
    Private Sub SierraSaveDeviceFile(ByVal fileName As String, ByVal groupIndex As Integer, ByVal deviceIndex As Integer)
        SierraBSaveDeviceFile(fileName, groupIndex, deviceIndex)
    End Sub

    ' adds a new device to the tree view
    Private Sub AddSierraDevice(ByVal groupIndex As Integer, ByVal partNumber As String, ByVal i2cAddress As Byte)
        ' Sierra devices are added like SierraB ones; only the PMBus command list differs.
        AddSierraBDevice(groupIndex, partNumber, i2cAddress)
        ' AddSierraBDevice has already incremented NumberOfDevices, so the new device is at
        ' NumberOfDevices - 1. For example, after adding to an empty group the count is 1 and the
        ' index is 0.
        Dim deviceIndex As Integer = Board.Group(groupIndex).NumberOfDevices - 1
        Try
            ' Sets zero data for each code in the Sierra command list. Codes found only in the
            ' SierraB list keep the zeros written by AddSierraBDevice.
            For Each command As GlobalVariables.stPMBusCommand In SierraPMBusCommandList.SierraPMBusCommandByCode
                Board.Group(groupIndex).Device(deviceIndex).PMBusData(0, command.Code) = "00".PadLeft(command.NumberOfBytes * 2, "0"c)
                Board.Group(groupIndex).Device(deviceIndex).PMBusData(1, command.Code) = "00".PadLeft(command.NumberOfBytes * 2, "0"c)
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SierraPhaseAndFrequency()
        If frmSierraPhaseAndFrequency Is Nothing OrElse frmSierraPhaseAndFrequency.IsDisposed Then
            frmSierraPhaseAndFrequency = New SierraPhaseAndFrequency
        End If
        If frmSierraPhaseAndFrequency.Visible Then
            frmSierraPhaseAndFrequency.BringToFront()
        Else
            frmSierraPhaseAndFrequency.Show()
        End If
    End Sub
    Private Sub SierraEngineering()
        If frmSierraEngineering Is Nothing OrElse frmSierraEngineering.IsDisposed Then
            frmSierraEngineering = New SierraEngineering
        End If
        If frmSierraEngineering.Visible Then
            frmSierraEngineering.BringToFront()
        Else
            frmSierraEngineering.Show()
        End If
    End Sub

End Class
