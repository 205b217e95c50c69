Imports System.IO
Imports System.Windows.Forms
Imports TahoeGUI

''' <summary>
''' The tools of the i2c Bus, Engineering, Emulators, Customers and Help menus, each opened from MainForm.
''' </summary>
Public Class ToolsTests

    ''' <summary>Connects the adapter stand-in with a device at 40h, as the USB timer finds it.</summary>
    Private Shared Sub ConnectAdapter(setting As String)
        Environment.SetEnvironmentVariable("TAHOEGUI_ADAPTER", setting)
        UsbCommandModule.InitializeUsbTimer()
        For tick As Integer = 1 To 10
            UsbCommandModule.TmrUsb_tick(Nothing, EventArgs.Empty)
        Next
    End Sub

    Private Shared Sub DisconnectAdapter()
        Environment.SetEnvironmentVariable("TAHOEGUI_ADAPTER", Nothing)
        For tick As Integer = 1 To 10
            UsbCommandModule.TmrUsb_tick(Nothing, EventArgs.Empty)
        Next
        UsbCommandModule.StopUsbTimer()
    End Sub

    <Fact>
    Public Sub DebuggerGroupOfThreeIsSavedLoadedAndSent()
        ConnectAdapter("40")
        Try
            Dim frm = BoardWith("XDPE12284B")
            Click(frm, "tsmI2cDebugger_Click")
            Dim page = OpenPage(Of I2CBusDebugger)()
            page.TabControl1.SelectedTab = page.tabGroupCommand
            For Each code In {"21", "22", "23"}
                page.txtGroupCmdAddress.Text = "40"
                page.txtGroupCmdCommand.Text = code
                page.txtGroupCmdLowByte.Text = "5" & code.Substring(1)
                page.txtGroupCmdHighByte.Text = "01"
                page.btnGroupCmdAdd.PerformClick()
            Next
            Dim file = Path.Combine(Path.GetTempPath(), "tools-group.cmd")
            page.SaveGroupCommands(file)
            page.lvwGroupCmd.Items.Clear()
            page.LoadGroupCommands(file)
            Assert.Equal(3, page.lvwGroupCmd.Items.Count)
            page.btnGroupCmdSend.PerformClick()
            Assert.Equal("Group command sent", page.tssMessage.Text)
            page.TabControl1.SelectedTab = page.TabPage3
            page.TextBox1.Text = "40"
            page.TextBox2.Text = "23"
            page.Button1.PerformClick()
            Assert.Equal("53", page.TextBox3.Text)
        Finally
            DisconnectAdapter()
        End Try
    End Sub

End Class
