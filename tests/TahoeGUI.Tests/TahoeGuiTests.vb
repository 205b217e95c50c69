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
