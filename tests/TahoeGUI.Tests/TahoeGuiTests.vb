Imports System.Windows.Forms
Imports TahoeGUI

''' <summary>
''' The GUI's jobs behind the licence gate: the main form is the program's own (MainModule.frmMain),
''' and each step calls the routine that its menu item calls.
''' </summary>
Public Class TahoeGuiTests

    <Fact>
    Public Sub LicenceGateRefusesAnyKey()
        Assert.False(New LicenseKey().TestKey("0000-0000-0000-0000", "user"))
    End Sub

    <Fact>
    Public Sub AddDeviceGivesTheFamilyOfThePart()
        BoardWith("XDPE12284B")
        Dim device = GlobalVariables.Board.Group(0).Device(0)
        Assert.Equal("SierraB", device.Family)
        Assert.Equal("XDPE12284B", device.PartNumber)
    End Sub

    <Theory>
    <InlineData("XDPE10280")>
    <InlineData("XDPE12284A")>
    <InlineData("XDPE12284B")>
    <InlineData("XDPE14284A")>
    Public Sub OfflineRegisterWriteReadsBack(partNumber As String)
        BoardWith(partNumber)
        Dim device = GlobalVariables.Board.Group(0).Device(0)
        Dim register As RegisterClass
        Select Case device.Family
            Case "Tahoe" : register = TahoeRegisterModule.Tahoe.LP0_NPH_MAX
            Case "Sierra" : register = SierraRegisterModule.Sierra.LP0_NPH_MAX
            Case "SierraB" : register = SierraBRegisterModule.SierraB.LP0_NPH_MAX
            Case Else : register = SequoiaRegisterModule.Sequoia.LP0_NPH_MAX
        End Select
        UsbCommandModule.UpdateRegisterValue(0, 0, register, 5)
        Assert.Equal(5, UsbCommandModule.GetRegisterValue(0, 0, register))
    End Sub

    <Fact>
    Public Sub NoAdapterMeansNoDevice()
        Environment.SetEnvironmentVariable("TAHOEGUI_ADAPTER", Nothing)
        Dim count As Integer = -1
        Assert.Equal(USBXpressModule.SI_SUCCESS, USBXpressModule.SI_GetNumDevices(count))
        Assert.Equal(0, count)
    End Sub

    <Fact>
    Public Sub AdapterKeepsWhatTheDeviceIsWritten()
        ConnectAdapter("40")
        Try
            Assert.True(UsbCommandModule.UsbOk)
            BoardWith("XDPE12284B")
            Dim device = GlobalVariables.Board.Group(0).Device(0)
            device.i2cAddress = &H40
            device.i2cOK = 2
            Dim register = SierraBRegisterModule.SierraB.LP0_NPH_MAX
            UsbCommandModule.UpdateRegisterValue(0, 0, register, 6)
            Assert.Equal(0, UsbCommandModule.WriteRegister(0, 0, register))
            UsbCommandModule.UpdateRegisterValue(0, 0, register, 0)
            Assert.Equal(0, UsbCommandModule.ReadRegister(0, 0, register))
            Assert.Equal(6, UsbCommandModule.GetRegisterValue(0, 0, register))
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    <Fact>
    Public Sub RegisterMapOpensWithTheFamilysRegisters()
        Dim frm = BoardWith("TDA38640")
        Click(frm, "tsmBriveriaRegisterTable_Click")
        Dim table = OpenPage(Of MalibuRegisterTable)()
        Assert.Same(MalibuRegisterModule.MalibuRegisterDictionary, table.RegisterDictionary)
        Assert.NotEmpty(table.RegisterDictionary)
        table.Close()
    End Sub

    ''' <summary>Auto Populate disposes every open page: a disposed page's timers stop with it.</summary>
    <Fact>
    Public Sub DisposedPageStopsItsTimers()
        Dim frm = BoardWith("XDPE14284A")
        Click(frm, "tsmIntelSVID_Click")
        Dim page = OpenPage(Of SequoiaVR14)()
        Assert.True(page.timerSVIDTelemetry.Enabled)
        page.Dispose()
        Assert.False(page.timerSVIDTelemetry.Enabled)
    End Sub

End Class
