Imports System.IO
Imports System.Windows.Forms
Imports TahoeGUI

''' <summary>
''' The tools of the i2c Bus, Engineering, Emulators, Customers and Help menus, each opened from MainForm.
''' </summary>
Public Class ToolsTests

    ''' <summary>
    ''' Each test calls this from its Finally block, so the adapter and the module's USB timer are
    ''' torn down even when an assertion fails.
    ''' </summary>
    Private Shared Sub DisconnectAdapter()
        GuiSteps.DisconnectAdapter()
        UsbCommandModule.StopUsbTimer()
    End Sub

    ''' <summary>Answers the next dialog of the type the steps show, as a user would, until it closes.</summary>
    Private Shared Sub AnswerDialog(Of T As Form)(answer As Action(Of T))
        ' This is a Windows Forms timer, so its Tick runs on the UI thread from whatever message
        ' loop is pumping. It still fires while the step being tested waits inside a dialog's own
        ' loop. The 200 ms interval means the answer can run several times on one dialog.
        Dim watch As New Timer With {.Interval = 200}
        ' The flag tells "not shown yet" apart from "shown and since closed". The timer stops only
        ' in the second case, so it keeps polling until the dialog first appears.
        Dim seen As Boolean
        AddHandler watch.Tick, Sub()
                                   Dim dialog = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                                   If dialog IsNot Nothing AndAlso dialog.Visible Then
                                       seen = True
                                       ' The answer runs on every tick while the dialog is
                                       ' visible. A handler that must wait for a state, like the
                                       ' download's Exit button, checks for that state itself.
                                       answer(dialog)
                                   ElseIf seen Then
                                       watch.Stop()
                                   End If
                               End Sub
        watch.Start()
    End Sub

    <Fact>
    Public Sub DebuggerGroupOfThreeIsSavedLoadedAndSent()
        ConnectAdapter("40")
        Try
            Dim frm = BoardWith("XDPE12284B")
            Click(frm, "tsmI2cDebugger_Click")
            Dim page = OpenPage(Of I2CBusDebugger)()
            page.TabControl1.SelectedTab = page.tabGroupCommand
            ' Three entries are made so the saved file, reloaded into the cleared list, must give
            ' back exactly three rows.
            For Each code In {"21", "22", "23"}
                page.txtGroupCmdAddress.Text = "40"
                page.txtGroupCmdCommand.Text = code
                ' The low byte ends in the command's last digit. Command "23" gets "5" & "3" =
                ' "53", which is the value read back from command 23 after the send.
                page.txtGroupCmdLowByte.Text = "5" & code.Substring(1)
                page.txtGroupCmdHighByte.Text = "01"
                page.btnGroupCmdAdd.PerformClick()
            Next
            Dim file = Path.Combine(Path.GetTempPath(), "tools-group.cmd")
            page.SaveGroupCommands(file)
            ' The list is cleared before loading, so the count of three can only come from the
            ' file, not from the rows added above.
            page.lvwGroupCmd.Items.Clear()
            page.LoadGroupCommands(file)
            Assert.Equal(3, page.lvwGroupCmd.Items.Count)
            page.btnGroupCmdSend.PerformClick()
            Assert.Equal("Group command sent", page.tssMessage.Text)
            page.TabControl1.SelectedTab = page.TabPage3
            page.TextBox1.Text = "40"
            page.TextBox2.Text = "23"
            page.Button1.PerformClick()
            ' "53" is the low byte given to command 23 in the group. Reading it back on another
            ' tab shows the group send reached the device.
            Assert.Equal("53", page.TextBox3.Text)
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    <Fact>
    Public Sub DebuggerSendsRawBytesAndReceivesThemBack()
        ConnectAdapter("40")
        Try
            Dim frm = BoardWith("XDPE12284B")
            Click(frm, "tsmI2cDebugger_Click")
            Dim page = OpenPage(Of I2CBusDebugger)()
            page.TabControl1.SelectedTab = page.TabPage1
            page.txtSlaveAddress.Text = "40"
            page.nudNoTxData.Value = 3
            ' The first transmitted byte, 21, is the register. The two bytes after it, 55 and 01,
            ' are what the two-byte Receive Only is expected to return.
            page.txtTxData1.Text = "21"
            page.txtTxData2.Text = "55"
            page.txtTxData3.Text = "01"
            page.btnWrite.PerformClick()
            page.nudNoRxData.Value = 2
            page.btnReceiveOnly.PerformClick()
            Assert.Equal({"55", "01"}, {page.txtRxData1.Text, page.txtRxData2.Text})
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    <Fact>
    Public Sub DebuggerPmbusWordIsWrittenAndReadBack()
        ConnectAdapter("40")
        Try
            Dim frm = BoardWith("XDPE12284B")
            Click(frm, "tsmI2cDebugger_Click")
            Dim page = OpenPage(Of I2CBusDebugger)()
            page.TabControl1.SelectedTab = page.TabPage4
            page.nudPmbAddress.Value = &H40
            page.nudPmbCmdCode.Value = &H21
            ' Index 2 is the transfer type the test uses for a two-byte word. The read fills RD1
            ' and RD2 and leaves RD3 empty, with the low byte 34 first and the high byte 12
            ' second.
            page.cboPmbType.SelectedIndex = 2
            page.txtPmbWD1.Text = "34"
            page.txtPmbWD2.Text = "12"
            page.btnPmbWrite.PerformClick()
            page.btnPmbRead.PerformClick()
            Assert.Equal({"34", "12", ""}, {page.txtPmbRD1.Text, page.txtPmbRD2.Text, page.txtPmbRD3.Text})
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    <Theory>
    <InlineData("tsmSvi3Emulator_Click", "LanletraSvi3Emulator")>
    Public Sub EmulatorOpensFromItsMenu(handler As String, pageType As String)
        ConnectAdapter("40")
        Try
            Dim frm = BoardWith("XDPE12284B")
            Click(frm, handler)
            ' DoEvents lets the newly shown form handle its pending messages before the open forms
            ' are checked.
            Application.DoEvents()
            ' Exactly one visible open form may have the expected type name, so a duplicate window
            ' fails the test as well.
            Assert.Single(Application.OpenForms.Cast(Of Form)(), Function(f) f.GetType().Name = pageType AndAlso f.Visible)
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    ''' <summary>
    ''' The SVI2 script of two frames, one to VDD and one to VDDNB, runs on the SVID dongle; the telemetry the
    ''' regulators then send shows each rail at its frame's VID.
    ''' </summary>
    <Fact>
    Public Sub Svi2EmulatorRunsItsScriptOnTheBus()
        ConnectAdapter("svid:0:1")
        Try
            Dim frm = BoardWith("XDPE12284B")
            Click(frm, "tsmSvi2Emulator_Click")
            Dim page = OpenPage(Of LanletraSvi2Emulator)()
            page.TabControl1.SelectedTab = page.TabControl1.TabPages.Cast(Of TabPage)().First(Function(t) t.Contains(page.btnS2Add))
            ' AnswerMessages is set before the first Run so the "no frame" message is collected
            ' instead of blocking. Running with an empty script must give exactly that one
            ' message.
            AnswerMessages()
            page.btnS2Run.PerformClick()
            Assert.Equal({"Please add an SVI2 Frame first"}, Messages)
            ' Each tuple holds the VDD flag and a VID. True selects VDD only and False selects
            ' VDDNB only, since the two boxes are always set opposite.
            For Each frame In {(True, &H58), (False, &H28)}
                page.chkS2Vdd.Checked = frame.Item1
                page.chkS2Vddnb.Checked = Not frame.Item1
                page.nudS2Vid.Value = frame.Item2
                page.btnS2Add.PerformClick()
                page.btnS2Add.PerformClick()
            Next
            page.btnS2Run.PerformClick()
            page.chkS2Tfn.Checked = True
            For tick = 1 To 11
                Click(page, "Timer1_Tick")
            Next
            ' Under the SVI2 VID rule, voltage = 1.55 V − VID × 6.25 mV. For VDD, &H58 = 88 gives
            ' 1.55 − 0.55 = 1.000 V. For VDDNB, &H28 = 40 gives 1.55 − 0.25 = 1.300 V.
            Assert.Equal({"1.000 V", "1.300 V"}, {page.lblS2VddV.Text, page.lblS2VddnbV.Text})
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    ''' <summary>
    ''' Intel SVID on the SVID dongle: Set Cmd's SetVID changes the regulator's VID register, which GetReg then
    ''' reads, and Scan lists the regulators on the bus.
    ''' </summary>
    <Fact>
    Public Sub SvidEmulatorSetsTheRegulatorAndScansTheBus()
        ConnectAdapter("svid:0:1")
        Try
            Dim frm = BoardWith("XDPE12284B")
            Click(frm, "tsmSvidEmulator_Click")
            Dim page = OpenPage(Of SvidMFEmulator)()
            page.nudStQkAddress.Value = 1
            page.nudStQkCmd.Value = 1
            ' The data 5A goes to the regulator at address 1 through Set Cmd. GetReg on register
            ' 31 must then return the same byte, which shows the command changed the regulator's
            ' state.
            page.txtStQkData.Text = "5A"
            page.btnStSetCmd.PerformClick()
            page.txtStQkReg.Text = "31"
            page.btnStGetReg.PerformClick()
            Assert.Equal("5A", page.txtStQkRxData.Text)
            page.btnScanSvidBus.PerformClick()
            ' The connect string "svid:0:1" puts regulators at addresses 0 and 1 for the scan to
            ' find. Blank lines are filtered out so line breaks around the listing do not count as
            ' entries.
            Assert.Equal({"0x0", "0x1"}, page.txtScanSvidBus.Lines.Where(Function(line) line <> "").ToArray())
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    <Fact>
    Public Sub PwmEmulatorSendsTheVoutToTheAdapter()
        ConnectAdapter("40")
        Try
            Dim frm = BoardWith("XDPE12284B")
            Click(frm, "tsmPwmEmulator_Click")
            Dim page = OpenPage(Of nVidiaPwmEmulator)()
            page.nudNVout.Value = 35
            page.btnNVoutSend.PerformClick()
            ' The value is checked in the adapter's FPGA registers, read back through the module,
            ' not in the form. Register 0 must hold the 35 sent, and register 1 the value 3.
            UsbCommandModule.ReadFpgaReg(0)
            Assert.Equal(35, UsbCommandModule.FpgaRxData(0))
            UsbCommandModule.ReadFpgaReg(1)
            Assert.Equal(3, UsbCommandModule.FpgaRxData(0))
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    <Fact>
    Public Sub HighSpeedMasterStartsItsTransfer()
        ConnectAdapter("40")
        Try
            Dim frm = BoardWith("XDPE12284B")
            Click(frm, "tsmHighSpeedI2cMaster_Click")
            Dim page = OpenPage(Of HighSpeedI2CMaster)()
            page.txtaddress.Text = "40"
            ' 300 does not fit in a byte, so the form must refuse it with the 0–255 message.
            page.txtholdlow.Text = "300"
            AnswerMessages()
            page.Button22.PerformClick()
            Assert.Equal({"Timing values must be numbers from 0 to 255."}, Messages)
            UsbCommandModule.ReadFpgaReg(1)
            ' Register 1 still reads 0 after the rejected click, which shows that nothing was
            ' started with the bad timing.
            Assert.Equal(0, UsbCommandModule.FpgaRxData(0))
            page.txtholdlow.Text = "0"
            page.Button22.PerformClick()
            UsbCommandModule.ReadFpgaReg(1)
            ' With a valid timing of 0, the transfer starts. Register 1 reads &H80 and register 0
            ' reads 1 afterwards.
            Assert.Equal(&H80, UsbCommandModule.FpgaRxData(0))
            UsbCommandModule.ReadFpgaReg(0)
            Assert.Equal(1, UsbCommandModule.FpgaRxData(0))
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    <Fact>
    Public Sub AddressScannerListsTheDevicesOnTheBus()
        ConnectAdapter("40:63:41")
        Try
            Dim frm = BoardWith("XDPE12284B")
            ' The box is unchecked before its handler runs, so the handler sees 7-bit addressing.
            ' The scan then lists the device as 0x40 rather than its shifted 8-bit form.
            frm.tsmUse8BitAddress.Checked = False
            Click(frm, "tsmUse8BitAddress_Click")
            Click(frm, "tsmScanAddress_Click")
            Dim page = OpenPage(Of i2cBusForm)()
            ' The bus speed is chosen before the scan. The 400 kHz choice must leave the shared
            ' module's DelayFactor at 0.25, and the last assertion checks that.
            page.rad400KHz.Checked = True
            page.btnScanSMBus.PerformClick()
            ' Single fails if the scan lists no row or more than one, so the connected devices
            ' must show up as exactly one summary entry.
            Dim found = CType(page.Controls("lvwSummary"), ListView).Items.Cast(Of ListViewItem)().Single()
            Assert.Equal({"0x40", "0x41", "IR38163"}, {found.Text, found.SubItems(1).Text, found.SubItems(2).Text})
            Assert.Equal(0.25, UsbCommandModule.DelayFactor)
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    <Fact>
    Public Sub SnifferCapturesTheTrafficAfterItsTrigger()
        ConnectAdapter("40")
        Try
            Dim frm = BoardWith("XDPE12284B")
            ' The menu item's Checked state is set first because its Click handler adds or removes
            ' the sniffer control depending on that state. The same pairing at the end removes it.
            frm.tsmI2cSniffer.Checked = True
            Click(frm, "tsmI2cSniffer_Click")
            Dim sniffer = frm.Controls.OfType(Of i2cSnifferUC)().Single()
            sniffer.chkSnifferAddress.Checked = True
            ' The trigger is the 8-bit address byte with the R/W bit. A write to 40h gives 40h
            ' shifted left one bit, which is 80h.
            sniffer.txtSnifferAddress.Text = "80"
            Click(sniffer, "btnSnifferRun_Click")
            ' The button reading Stop shows that capture is running before any traffic is sent.
            Assert.Equal("Stop", sniffer.btnSnifferRun.Text)
            UsbCommandModule.i2cWriteRegister(CByte(&H40), CByte(&H21), CByte(&H55))
            ' Clicking Run a second time stops the capture, so the listed frames can be read.
            Click(sniffer, "btnSnifferRun_Click")
            Dim frame = sniffer.lvwSniffer.Items.Cast(Of ListViewItem)().First()
            Assert.Contains("55", frame.SubItems(2).Text)
            frm.tsmI2cSniffer.Checked = False
            Click(frm, "tsmI2cSniffer_Click")
            ' Unchecking and clicking again must take the sniffer control off the form entirely,
            ' not just hide it.
            Assert.Empty(frm.Controls.OfType(Of i2cSnifferUC)())
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    ''' <summary>
    ''' The trigger is the address byte with its R/W bit, as the capture lists it: A0 waits through a write to 52h
    ''' from the i2c Debugger and triggers on a write to 50h.
    ''' </summary>
    <Fact>
    Public Sub SnifferStatusShowsTheTriggerOfADebuggerFrame()
        ' A0 is the write byte of 50h (50h × 2). The write to 52h gives A4, which does not match,
        ' so the status must still wait. It changes only after the write to 50h.
        WithSnifferAndDebugger("50,52", "A0",
            Sub(sniffer, debugger)
                debugger.nudNoTxData.Value = 2
                debugger.txtTxData1.Text = "21"
                debugger.txtTxData2.Text = "55"
                Dim states As New List(Of String)
                For Each address In {"52", "50"}
                    debugger.txtSlaveAddress.Text = address
                    debugger.btnWrite.PerformClick()
                    ' The status label is filled by the sniffer's timer, so the event loop is
                    ' pumped before each status read. Without it, both reads could show the same
                    ' old text.
                    SnifferPolls()
                    states.Add(sniffer.lblSnifferState.Text)
                Next
                Assert.Equal({"Waiting for trigger...", "Triggered. Filling buffer..."}, states)
            End Sub)
    End Sub

    ''' <summary>A Receive Only sends no register byte: from 52h the sniffer lists the read frame alone, and A4 waits on.</summary>
    <Fact>
    Public Sub SnifferListsAReceiveOnlyAsOneReadFrame()
        ' A4 is the write byte of 52h. A Receive Only is a read, so it does not trigger, and the
        ' status stays at waiting.
        WithSnifferAndDebugger("52", "A4",
            Sub(sniffer, debugger)
                debugger.txtSlaveAddress.Text = "52"
                debugger.btnReceiveOnly.PerformClick()
                SnifferPolls()
                Assert.Equal("Waiting for trigger...", sniffer.lblSnifferState.Text)
                ' Stopping the capture lets its list be read. The only row is the read frame,
                ' because no register byte was written before it.
                Click(sniffer, "btnSnifferRun_Click")
                Assert.Equal({"0xA4[R]"}, sniffer.lvwSniffer.Items.Cast(Of ListViewItem)().Select(Function(row) row.SubItems(1).Text))
            End Sub)
    End Sub

    ''' <summary>The sniffer running with its address trigger, and the i2c Debugger's i2c tab, each from its menu item.</summary>
    Private Shared Sub WithSnifferAndDebugger(devices As String, trigger As String, act As Action(Of i2cSnifferUC, I2CBusDebugger))
        ' ConnectAdapter and BoardWith run before the Try so that the Finally block can always
        ' reach frm to remove the sniffer.
        ConnectAdapter(devices)
        Dim frm = BoardWith("XDPE12284B")
        Try
            frm.tsmI2cSniffer.Checked = True
            Click(frm, "tsmI2cSniffer_Click")
            Dim sniffer = frm.Controls.OfType(Of i2cSnifferUC)().Single()
            sniffer.chkSnifferAddress.Checked = True
            sniffer.txtSnifferAddress.Text = trigger
            ' The sniffer is started before the debugger opens, so every frame the debugger sends
            ' during act is already being watched.
            Click(sniffer, "btnSnifferRun_Click")
            Click(frm, "tsmI2cDebugger_Click")
            Dim debugger = OpenPage(Of I2CBusDebugger)()
            debugger.TabControl1.SelectedTab = debugger.TabPage1
            act(sniffer, debugger)
        Finally
            ' The menu item is unchecked and its handler run before disconnecting, so the sniffer
            ' control is removed whether act passed or threw.
            frm.tsmI2cSniffer.Checked = False
            Click(frm, "tsmI2cSniffer_Click")
            DisconnectAdapter()
        End Try
    End Sub

    ''' <summary>Half a second for the sniffer's status timer, which asks the adapter every millisecond.</summary>
    Private Shared Sub SnifferPolls()
        ' The loop pumps messages for 500 ms instead of sleeping. A Thread.Sleep would block the
        ' UI thread, and the sniffer's timer would never tick.
        Dim until = DateTime.Now.AddMilliseconds(500)
        While DateTime.Now < until
            Application.DoEvents()
        End While
    End Sub

    ''' <summary>An Intel hex record of 16 bytes at the address, with its checksum.</summary>
    Private Shared Function HexRecord(address As Integer, value As Byte) As String
        ' The record is built as length 16, address high byte, address low byte, type 0, then the
        ' same data byte 16 times. For &H1400 = 5120, the address bytes are 5120 \ 256 = &H14 and
        ' 5120 Mod 256 = 0.
        Dim bytes = New Byte() {16, CByte(address \ 256), CByte(address Mod 256), 0}.Concat(Enumerable.Repeat(value, 16)).ToArray()
        ' The checksum is the two's complement of the byte sum. Mod binds tighter than minus, so
        ' this is (256 − sum Mod 256) Mod 256. For &H1400 filled with &H11, the sum is 16 + 20 + 0
        ' + 0 + 16 × 17 = 308, and 308 Mod 256 = 52, so 256 − 52 = 204, which is &HCC. The outer
        ' Mod turns a result of 256 into 0 so CByte does not overflow.
        Dim checksum = CByte((256 - bytes.Sum(Function(b) CInt(b)) Mod 256) Mod 256)
        Return ":" & String.Concat(bytes.Concat({checksum}).Select(Function(b) b.ToString("X2")))
    End Function

    <Fact>
    Public Sub DongleUpdateSendsThePagesOfTheHexFile()
        ConnectAdapter("40")
        ' The file name is built from the module's DonglePN plus a fixed suffix in the application
        ' folder. It is deleted in the Finally block so a leftover file cannot reach later runs.
        Dim hexFile = Path.Combine(Application.StartupPath, UsbCommandModule.DonglePN & "_GardeTo.hex")
        Try
            Dim frm = BoardWith("XDPE12284B")
            ' The records at &H1400 and &H1410 are adjacent, while &H1600 stands apart. The last
            ' line is the Intel hex end-of-file record.
            File.WriteAllLines(hexFile, {HexRecord(&H1400, &H11), HexRecord(&H1410, &H22), HexRecord(&H1600, &H33), ":00000001FF"})
            Dim progress As String = Nothing
            AnswerDialog(Of DownloadForm)(Sub(download)
                                              ' The answer runs on every tick but acts only once
                                              ' Exit is enabled. The progress text is therefore
                                              ' captured when the update has finished, not while
                                              ' it is still running.
                                              If download.btnExit.Enabled Then
                                                  progress = download.lblProgress.Text
                                                  download.btnExit.PerformClick()
                                              End If
                                          End Sub)
            AnswerMessages()
            Click(frm, "tsmFirmwareUpdate_Click")
            ' No message box may appear during the update. Any error message the update raises
            ' would fail the test here.
            Assert.Empty(Messages)
            Assert.Equal("Firmware update completed. Click Exit to quit.", progress)
        Finally
            File.Delete(hexFile)
            DisconnectAdapter()
        End Try
    End Sub

    <Fact>
    Public Sub LinearCalculatorTurnsOnePointFiveVoltsIntoBytesAndBack()
        Dim frm = BoardWith("XDPE12284B")
        Click(frm, "tsbLinearFormat_Click")
        Dim page = OpenPage(Of LinearFormatCalculator)()
        page.nudVout.Value = 1.5D
        page.btnVout2Byte.PerformClick()
        ' "01 80" is 0x0180 = 384, and 384 / 256 = 1.5. The value is set to 0 next so the reverse
        ' conversion has to rebuild 1.5 from the bytes alone.
        Assert.Equal({"01", "80"}, {page.txtVoutCommandHigh.Text, page.txtVoutCommandLow.Text})
        page.nudVout.Value = 0
        page.btnByte2Vout.PerformClick()
        Assert.Equal(1.5D, page.nudVout.Value)
        page.txtVoutCommandLow.Text = "8"
        page.btnByte2Vout.PerformClick()
        ' Low byte 08 gives 0x0108 = 264, and 264 / 256 = 1.03125, shown rounded to "1.031 V".
        Assert.Equal("1.031 V", page.lblActualVout.Text)
        page.txtValue.Text = "1.5"
        page.nudExponent.Value = -2
        page.btnValueToLinear.PerformClick()
        page.btnLinearToByte.PerformClick()
        ' In Linear11, 1.5 with exponent −2 has mantissa 1.5 / 0.25 = 6. The exponent −2 in
        ' five-bit two's complement is 11110b = 30, and 30 × 2048 = 0xF000. Adding the mantissa
        ' gives 0xF006, so the bytes are F0 and 06.
        Assert.Equal({"F0", "06"}, {page.txtHighByte.Text, page.txtLowByte.Text})
        ' The value is cleared first so that "1.5" can only come back from the bytes, through the
        ' linear step.
        page.txtValue.Text = "0"
        page.btnByteToLinear.PerformClick()
        page.btnLinearToValue.PerformClick()
        Assert.Equal("1.5", page.txtValue.Text)
    End Sub

    ''' <summary>
    ''' The TOB tool's current-measurement chart draws its curve up to the step where OCP × phases × load line
    ''' reaches 0.5 V (8 phases of 45 A at 2 mΩ and 30 A a phase: past 150 A), and none after it, where no
    ''' offset factor applies, instead of the previous step's value.
    ''' </summary>
    <Fact>
    Public Sub TobCurrentChartStopsWhereTheOffsetFactorEnds()
        Dim frm = BoardWith("XDPE12284B")
        Using tob As New TOB()
            ' The form is shown and its inputs set before the picture is captured. DrawToBitmap
            ' then copies whatever the picture box holds at that point.
            tob.Show()
            tob.nudLoadline.Value = 2
            tob.nudNphase.Value = 8
            tob.nudOCP.Value = 45
            tob.nudPhaseCurrent.Value = 30
            tob.nudIoutMax.Value = 200
            Using chart As New System.Drawing.Bitmap(tob.picImon.Width, tob.picImon.Height)
                tob.picImon.DrawToBitmap(chart, New System.Drawing.Rectangle(0, 0, chart.Width, chart.Height))
                ' The axis runs from x = 35 to 15 px short of the right edge.
                Dim at = Function(amps As Integer) CInt(35 + amps * (chart.Width - 50) / 200)
                ' A column counts as green if any of its pixels has G more than 40 above both R
                ' and B. This picks out the curve and ignores grey axes and text.
                Dim greenColumns = Enumerable.Range(0, chart.Width).Where(
                    Function(x) Enumerable.Range(0, chart.Height).Any(
                        Function(y)
                            Dim c = chart.GetPixel(x, y)
                            ' Color components are Bytes, and VB arithmetic on two Bytes stays
                            ' Byte and throws when the result goes negative. Widening G to Integer
                            ' first lets the difference go below zero.
                            Return CInt(c.G) - c.R > 40 AndAlso CInt(c.G) - c.B > 40
                        End Function)).ToList()
                Assert.Contains(at(140), greenColumns)
                ' The two-pixel margin past the 152 A column allows for the width of the drawn
                ' line at its last point.
                Assert.DoesNotContain(greenColumns, Function(x) x >= at(152) + 2)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub CustomerCodeShowsItsMenu()
        Dim frm = BoardWith("XDPE12284B")
        Dim customer = GlobalVariables.Board.Customer
        ' The menu is hidden first, so its becoming available can only come from the login.
        frm.tsmNorrano.Visible = False
        Try
            AnswerDialog(Of CustomerLogin)(Sub(login)
                                               login.txtCustomer.Text = "norrano88"
                                               login.btnOK.PerformClick()
                                           End Sub)
            Click(frm, "tsmCustomerLogin_Click")
            Assert.Equal("NORRANO", GlobalVariables.Board.Customer)
            Assert.True(frm.tsmNorrano.Available)
        Finally
            ' Board.Customer is shared global state, so the Finally block restores it and later
            ' tests are not affected by this login.
            GlobalVariables.Board.Customer = customer
        End Try
    End Sub

    <Fact>
    Public Sub PelrebexUserLevelShowsTheEmulators()
        Dim frm = BoardWith("XDPE12284B")
        Dim level = GlobalVariables.Board.UserLevel
        ' The item is hidden first, so its becoming available afterwards can only come from the
        ' new user level.
        frm.tsmSvi2Emulator.Visible = False
        Try
            AnswerDialog(Of PelrebexUserLogin)(Sub(login)
                                                   login.txtUSerLevel.Text = "mountain"
                                                   login.btnOK.PerformClick()
                                               End Sub)
            Click(frm, "tsmPelrebexUserLogin_Click")
            Assert.Equal("MOUNTAIN", GlobalVariables.Board.UserLevel)
            Assert.True(frm.tsmSvi2Emulator.Available)
        Finally
            ' UserLevel is shared on the global board, so the earlier value is restored even if an
            ' assertion fails.
            GlobalVariables.Board.UserLevel = level
        End Try
    End Sub

    <Fact>
    Public Sub OracleFixesTheProductIdTrim()
        ConnectAdapter("40")
        Try
            Dim frm = BoardWith("XDPE14283A")
            Dim device = GlobalVariables.Board.Group(0).Device(0)
            device.i2cAddress = &H40
            ' The device is given address 40h, matching the connected adapter, before the tool
            ' runs. The tool then acts on the device this test controls.
            device.i2cOK = 2
            Click(frm, "tsmOracle_Click")
            OpenPage(Of Oracle)().btnFxiProductID.PerformClick()
            Dim trim = SequoiaRegisterModule.Sequoia.SPARE_EXTRA_TRIM5
            ' The cached register value is overwritten with 0 before the read. The &H86 checked
            ' below can then only come from the device through ReadRegister, not from the cache.
            UsbCommandModule.UpdateRegisterValue(0, 0, trim.PageIndex, trim.Address, 0)
            UsbCommandModule.ReadRegister(0, 0, trim.PageIndex, trim.Address)
            Assert.Equal(&H86, UsbCommandModule.GetRegisterValue(0, 0, trim.PageIndex, trim.Address))
        Finally
            DisconnectAdapter()
        End Try
    End Sub

End Class
