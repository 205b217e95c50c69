Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports TahoeGUI

''' <summary>
''' The core jobs of the main form behind the licence gate and the USB adapter stand-in: the main
''' form is the program's own, and each step calls what its menu item calls.
''' </summary>
Public Class CoreTests

    ''' <summary>Runs the action on the modal dialog of the type once the next step shows it.</summary>
    Private Shared Sub WhenShown(Of T As Form)(action As Action(Of T))
        Dim watch As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler watch.Tick, Sub()
                                   Dim dialog = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible AndAlso f IsNot MainModule.frmMain)
                                   If dialog Is Nothing Then Exit Sub
                                   watch.Stop()
                                   action(dialog)
                               End Sub
        watch.Start()
    End Sub

    ''' <summary>
    ''' The adapter stand-in plugged in with the devices of the setting: the status bar's timer
    ''' (offline yet), the USB timer finding the adapter, the status bar's timer setting the online
    ''' mode, as on a licensed start, then the status poll finding the devices; both timers then rest.
    ''' </summary>
    Private Shared Sub PlugAdapter(setting As String)
        Environment.SetEnvironmentVariable("TAHOEGUI_ADAPTER", setting)
        StatusBarTick()
        UsbTicks(10)
        StatusBarTick()
        UsbTicks(20)
    End Sub

    ''' <summary>The adapter unplugged and seen gone; the online mode is left as at the program's start, for the tests after.</summary>
    Private Shared Sub UnplugAdapter()
        Environment.SetEnvironmentVariable("TAHOEGUI_ADAPTER", Nothing)
        UsbTicks(10)
        StatusBarTick()
        GlobalVariables.OnLineMode = True
    End Sub

    Private Shared Sub UsbTicks(count As Integer)
        UsbCommandModule.InitializeUsbTimer()
        For tick As Integer = 1 To count
            UsbCommandModule.TmrUsb_tick(Nothing, EventArgs.Empty)
        Next
    End Sub

    Private Shared Sub StatusBarTick()
        Dim frm = MainModule.frmMain
        Run(frm, "Timer1_Tick", frm, EventArgs.Empty)
        frm.Timer1.Stop()
    End Sub

    ''' <summary>Clicks the node as the left mouse button does.</summary>
    Private Shared Sub ClickNode(node As TreeNode)
        Dim frm = MainModule.frmMain
        Dim at = node.Bounds.Location + New Size(2, 2)
        Run(frm, "trvDeviceMgr_MouseDown", frm.trvDeviceMgr, New MouseEventArgs(MouseButtons.Left, 1, at.X, at.Y, 0))
    End Sub

    ''' <summary>A board of two groups: a SierraB device in group 1, a Sequoia and a SierraB C device in group 2, added from the menu.</summary>
    Private Shared Function TwoGroupBoard() As MainForm
        ' The menu's Add Device pauses the USB timer, which a licensed start has made.
        UsbCommandModule.InitializeUsbTimer()
        UsbCommandModule.StopUsbTimer()
        Dim frm = BoardWith("XDPE12284B")
        Click(frm, "tsmAddGroup_Click")
        ClickNode(frm.trvDeviceMgr.Nodes(0).Nodes(1))
        Run(frm, "tsmAddDevice_Click", frm.tsmXDPE14284A, EventArgs.Empty)
        ClickNode(frm.trvDeviceMgr.Nodes(0).Nodes(1))
        Run(frm, "tsmAddDevice_Click", frm.tsmXDPE12284C, EventArgs.Empty)
        frm.Timer1.Stop()
        Return frm
    End Function

    ' The start without a licence: the program says how to activate one and leaves Help alone enabled.
    <Fact>
    Public Sub StartWithoutLicenceLeavesOnlyHelp()
        Dim frm = MainModule.frmMain
        AnswerMessages(DialogResult.OK)
        Run(frm, "Form1_Load", frm, EventArgs.Empty)
        Run(frm, "MainForm_Shown", frm, EventArgs.Empty)
        frm.Timer1.Stop()
        Try
            Assert.Contains("Help => Activate License", Messages.Single())
            Dim enabled = frm.MenuStrip1.Items.Cast(Of ToolStripItem)().Where(Function(i) i.Enabled)
            Assert.Equal({frm.mnuHelp.Name}, enabled.Select(Function(i) i.Name))
            Assert.False(GlobalVariables.ValidLicense)
        Finally
            For Each c As Control In frm.Controls
                c.Enabled = True
            Next
            For Each item As ToolStripItem In frm.MenuStrip1.Items
                item.Enabled = True
            Next
        End Try
    End Sub

    ' A second start while the first one holds the single-instance mutex says so and ends.
    <Fact>
    Public Sub SecondStartIsRefused()
        Dim held As New ManualResetEvent(False), done As New ManualResetEvent(False)
        Dim holder As New Thread(Sub()
                                     Using m As New Mutex(True, "Tahoe GUI")
                                         held.Set()
                                         done.WaitOne()
                                         m.ReleaseMutex()
                                     End Using
                                 End Sub)
        holder.Start()
        held.WaitOne()
        Try
            AnswerMessages(DialogResult.OK)
            MainModule.Main()
            Assert.Contains("Only one instance of Tahoe GUI can be run at a time.", Messages.Single())
        Finally
            done.Set()
            holder.Join()
        End Try
    End Sub

    ' Groups and devices added from the menus, a device deleted, then its group.
    <Fact>
    Public Sub BoardTreeAddsAndDeletesGroupsAndDevices()
        Dim frm = TwoGroupBoard()
        Dim board = GlobalVariables.Board
        Assert.Equal({1, 2}, board.Group.Select(Function(g) g.Device.Count))
        Assert.Equal({"Sequoia", "SierraB"}, board.Group(1).Device.Select(Function(d) d.Family))
        frm.trvDeviceMgr.SelectedNode = frm.trvDeviceMgr.Nodes(0).Nodes(1).Nodes(0)
        Click(frm, "tsmDeleteDevice_Click")
        Assert.Equal("XDPE12284C", board.Group(1).Device.Single().PartNumber)
        ClickNode(frm.trvDeviceMgr.Nodes(0).Nodes(1))
        Click(frm, "cmsDeleteGroup_Click")
        Assert.Equal(1, board.Group.Count)
        Assert.Equal(1, frm.trvDeviceMgr.Nodes(0).Nodes.Count)
    End Sub

    ' A double click on a device opens the DeviceEditor; OK keeps the address and the description.
    <Fact>
    Public Sub DeviceEditorChangesAddressAndDescription()
        Dim frm = BoardWith("XDPE12284B")
        ClickNode(frm.trvDeviceMgr.Nodes(0).Nodes(0).Nodes(0))
        WhenShown(Of DeviceEditor)(Sub(editor)
                                       editor.nudI2cAddress.Value = If(GlobalVariables.Use8BitAddress, &H8A, &H45)
                                       editor.txtDescription.Text = "VCORE"
                                       editor.DialogResult = DialogResult.OK
                                   End Sub)
        Dim node = frm.trvDeviceMgr.Nodes(0).Nodes(0).Nodes(0)
        Run(frm, "trvDeviceMgr_NodeMouseDoubleClick", frm.trvDeviceMgr, New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 2, 0, 0))
        Dim device = GlobalVariables.Board.Group(0).Device(0)
        Assert.Equal(&H45, CInt(device.i2cAddress))
        Assert.Equal("VCORE", device.DeviceText)
        ' Cancel keeps the description as it was.
        WhenShown(Of DeviceEditor)(Sub(editor)
                                       editor.txtDescription.Text = "VDDQ"
                                       editor.DialogResult = DialogResult.Cancel
                                   End Sub)
        Run(frm, "trvDeviceMgr_NodeMouseDoubleClick", frm.trvDeviceMgr, New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 2, 0, 0))
        Assert.Equal("VCORE", device.DeviceText)
    End Sub

    ' The selected device dragged onto another group moves there, in the tree and on the
    ' board, and stays selected there: clicks and the status bar's timer go on.
    <Fact>
    Public Sub DragMovesDeviceToAnotherGroup()
        Dim frm = TwoGroupBoard()
        Dim tree = frm.trvDeviceMgr
        Dim dragged = tree.Nodes(0).Nodes(1).Nodes(1)
        Dim moved = GlobalVariables.Board.Group(1).Device(1)
        ClickNode(dragged)
        Dim drop = tree.PointToScreen(tree.Nodes(0).Nodes(0).Bounds.Location + New Size(2, 2))
        Run(frm, "trvDeviceMgr_DragDrop", tree, New DragEventArgs(New DataObject(dragged), 0, drop.X, drop.Y, DragDropEffects.Move, DragDropEffects.Move))
        Assert.Same(moved, GlobalVariables.Board.Group(0).Device(1))
        Assert.Same(dragged, tree.Nodes(0).Nodes(0).Nodes(1))
        Assert.Equal(1, GlobalVariables.Board.Group(1).Device.Count)
        Assert.Equal({0, 1}, {GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex})
        Dim online = GlobalVariables.OnLineMode
        StatusBarTick()
        GlobalVariables.OnLineMode = online
        ClickNode(tree.Nodes(0).Nodes(1).Nodes(0))
        Click(frm, "tsmReadAllDevices_Click")
        Assert.Equal("Ready", frm.tssMessage.Text)
    End Sub

    ' Selecting a device of another family closes the pages of the one selected before.
    <Fact>
    Public Sub SelectingAnotherFamilyClosesItsPages()
        Dim frm = TwoGroupBoard()
        ClickNode(frm.trvDeviceMgr.Nodes(0).Nodes(0).Nodes(0))
        Click(frm, "tsmShowCRC_Click")
        Assert.NotNull(OpenPage(Of RegisterCRCForm)())
        ClickNode(frm.trvDeviceMgr.Nodes(0).Nodes(1).Nodes(0))
        Assert.Empty(Application.OpenForms.OfType(Of RegisterCRCForm)())
        Assert.Equal(1, GlobalVariables.SelectedGroupIndex)
        Assert.Equal(0, GlobalVariables.SelectedDeviceIndex)
    End Sub

    ' A board of two groups and three devices saved to an .xsf, listed in the MRU list and loaded back from it equal.
    <Fact>
    Public Sub SystemFileLoadsBackEqualFromRecentFiles()
        Dim frm = TwoGroupBoard()
        Dim board = GlobalVariables.Board
        board.Group(1).Device(1).DeviceText = "VDDQ"
        UsbCommandModule.UpdateRegisterValue(1, 1, SierraBRegisterModule.SierraB.LP0_VBOOT, 5)
        Dim before = board.Group.Select(Function(g) String.Join(",", g.Device.Select(Function(d) d.PartNumber & "@" & Hex(d.i2cAddress) & d.DeviceText))).ToList()
        Dim path = IO.Path.Combine(Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "core-board")).FullName, "board.xsf")
        Run(frm, "SaveSystemFile", path)
        Run(frm, "Form1_Load", frm, EventArgs.Empty)
        Dim mru = frm.GetType().GetProperty("m_MruList", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm)
        mru.Add(path)
        BoardWith("XDPE10280")
        AnswerMessages(DialogResult.No)
        frm.tsmMruSystemFiles.DropDownItems(0).PerformClick()
        frm.Timer1.Stop()
        Assert.Equal(before, board.Group.Select(Function(g) String.Join(",", g.Device.Select(Function(d) d.PartNumber & "@" & Hex(d.i2cAddress) & d.DeviceText))).ToList())
        Assert.Equal(5, UsbCommandModule.GetRegisterValue(1, 1, SierraBRegisterModule.SierraB.LP0_VBOOT))
    End Sub

    ' A system file that cannot be written is reported and gives no name back, so it is not taken for saved.
    <Fact>
    Public Sub SystemFileThatCannotBeWrittenGivesNoName()
        Dim frm = BoardWith("XDPE12284B")
        AnswerMessages()
        Assert.Null(Run(frm, "SaveSystemFile", Path.Combine(Path.GetTempPath(), "core-no-such-folder", "board.xsf")))
        Assert.Single(Messages)
    End Sub

    ' A device file picked for a config slot that cannot be read is reported, and the slot is not
    ' shown as loaded.
    <Fact>
    Public Sub ConfigFileListReportsADeviceFileItCannotRead()
        Dim row As New ConfigFileListUC
        row.lblConfigFile.Tag = "0"
        Dim shown = row.lblConfigFile.ForeColor
        AnswerMessages()
        AnswerFileDialog(Path.Combine(Path.GetTempPath(), "core-no-such-device.xsf"))
        Run(row, "lblConfigFile_Click", row.lblConfigFile, EventArgs.Empty)
        Assert.Single(Messages)
        Assert.Equal(shown, row.lblConfigFile.ForeColor)
    End Sub

    ' With Append CRC and Time Stamp checked, Save Whole System As names the file after its
    ' checksum and time, and the recent-files item opens that file.
    <Fact>
    Public Sub AppendCrcNamesTheSavedFile()
        UsbCommandModule.InitializeUsbTimer()
        UsbCommandModule.StopUsbTimer()
        Run(MainModule.frmMain, "Form1_Load", MainModule.frmMain, EventArgs.Empty)
        Dim frm = BoardWith("XDPE12284B")
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "core-crc")).FullName
        For Each old In Directory.GetFiles(folder)
            File.Delete(old)
        Next
        frm.tsmAppendCRC.Checked = True
        Try
            AnswerFileDialog(Path.Combine(folder, "board.xsf"))
            Click(frm, "tsmSaveSystemFile_Click")
        Finally
            frm.tsmAppendCRC.Checked = False
        End Try
        Assert.Matches("^board_[0-9A-F]{8}_[0-9]{8}_[0-9]{6}\.xsf$", Path.GetFileName(Directory.GetFiles(folder).Single()))
        BoardWith("XDPE10280")
        AnswerMessages(DialogResult.No)
        frm.tsmMruSystemFiles.DropDownItems(0).PerformClick()
        frm.Timer1.Stop()
        UsbCommandModule.StopUsbTimer()
        Assert.Equal("XDPE12284B", GlobalVariables.Board.Group(0).Device(0).PartNumber)
    End Sub

    ' Save Device File writes the selected device; Load Device File adds it to the selected group.
    <Fact>
    Public Sub DeviceFileLoadsIntoTheSelectedGroup()
        Dim frm = BoardWith("XDPE12284B")
        UsbCommandModule.UpdateRegisterValue(0, 0, SierraBRegisterModule.SierraB.LP0_VBOOT, 3)
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "core-device.xsf")
        Run(frm, "SierraBSaveDeviceFile", path, 0, 0)
        Run(frm, "LoadDevices", File.ReadAllLines(path), 0)
        Dim loaded = GlobalVariables.Board.Group(0).Device(1)
        Assert.Equal("XDPE12284B", loaded.PartNumber)
        Assert.Equal(&H40, CInt(loaded.i2cAddress))
        Assert.Equal(3, UsbCommandModule.GetRegisterValue(0, 1, SierraBRegisterModule.SierraB.LP0_VBOOT))
    End Sub

    ' DefaultSystem.xsf and DefaultOptions.txt written at exit are read at the next start.
    <Fact>
    Public Sub DefaultSystemAndOptionsComeBackAtStart()
        Dim frm = BoardWith("XDPE12284B")
        frm.tsmAppendCRC.Checked = True
        Run(frm, "SaveDefaultSystem")
        Run(frm, "SaveOptions")
        frm.tsmAppendCRC.Checked = False
        BoardWith("XDPE10280")
        Run(frm, "LoadDefaultSystem")
        Run(frm, "LoadOptions")
        frm.Timer1.Stop()
        Assert.Equal("XDPE12284B", GlobalVariables.Board.Group(0).Device.Single().PartNumber)
        Assert.True(frm.tsmAppendCRC.Checked)
        frm.tsmAppendCRC.Checked = False
    End Sub

    ' With Use 8-bit i2c Address unchecked the files carry 7-bit addresses and load back the same.
    <Fact>
    Public Sub SevenBitAddressesSaveAndLoadBack()
        Dim frm = BoardWith("XDPE12284B")
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "core-7bit.xsf")
        frm.tsmUse8BitAddress.Checked = False
        Try
            Click(frm, "tsmUse8BitAddress_Click")
            Run(frm, "SaveSystemFile", path)
            Run(frm, "LoadSystemFile", path, False)
            frm.Timer1.Stop()
            Assert.Equal("7-Bit", frm.tss8BitAddress.Text)
            Assert.Contains("i2c Address : 0x40", File.ReadAllLines(path))
            Assert.Equal(&H40, CInt(GlobalVariables.Board.Group(0).Device.Single().i2cAddress))
        Finally
            frm.tsmUse8BitAddress.Checked = True
            Click(frm, "tsmUse8BitAddress_Click")
        End Try
    End Sub

    ' Write All Devices puts the image into the device, Read All Devices brings it back.
    <Fact>
    Public Sub WriteAllThenReadAllThroughTheAdapter()
        Dim frm = BoardWith("XDPE12284B")
        PlugAdapter("40")
        Try
            Dim register = SierraBRegisterModule.SierraB.LP0_VBOOT
            UsbCommandModule.UpdateRegisterValue(0, 0, register, 6)
            Click(frm, "tsmWriteAllDevices_Click")
            UsbCommandModule.UpdateRegisterValue(0, 0, register, 0)
            Click(frm, "tsmReadAllDevices_Click")
            Assert.Equal(6, UsbCommandModule.GetRegisterValue(0, 0, register))
        Finally
            UnplugAdapter()
        End Try
    End Sub

    ' The fields the pages write lie in the ranges Write All Devices writes; a value in each
    ' reaches the adapter stand-in, and Read All Devices brings it back.
    <Theory>
    <InlineData("XDPE10280", "PS4_OUT_LOOP_EN FAULT1_MASK_LP FAULT2_MASK_LP LP0_FORCE_DUTY_EN LP0_PWM_FORCE_SOURCE")>
    <InlineData("XDPE12284A", "PS4_OUT_LOOP_EN FAULT1_MASK_LP FAULT2_MASK_LP LP1_VR_EN_SEL MDAC_EN MDAC_IMON_SEL XV_VADDR_MODULO LP0_XV_MODULO_SHIFT LP1_XV_MODULO_SHIFT PIP_RMUX_CAL_EN")>
    <InlineData("XDPE12284B", "PS4_OUT_LOOP_EN LP0_HSS_ILIMIT LP1_HSS_ILIMIT")>
    <InlineData("XDPE14284A", "PS4_OUT_LOOP_EN LP0_HSS_ILIMIT LP1_HSS_ILIMIT")>
    Public Sub WriteAllCarriesTheFieldsThePagesWrite(part As String, names As String)
        Dim frm = BoardWith(part)
        Dim registers = New Dictionary(Of String, Object) From {{"Tahoe", TahoeRegisterModule.Tahoe}, {"Sierra", SierraRegisterModule.Sierra},
            {"SierraB", SierraBRegisterModule.SierraB}, {"Sequoia", SequoiaRegisterModule.Sequoia}}(GlobalVariables.Board.Group(0).Device(0).Family)
        Dim fields = names.Split(" "c).ToDictionary(Function(name) name, Function(name) FieldOf(registers, name))
        PlugAdapter("40")
        Try
            For Each field In fields.Values
                UsbCommandModule.UpdateRegisterValue(0, 0, field, (1 << field.Length) - 1)
            Next
            Click(frm, "tsmWriteAllDevices_Click")
            For Each field In fields.Values
                UsbCommandModule.UpdateRegisterValue(0, 0, field, 0)
            Next
            Click(frm, "tsmReadAllDevices_Click")
            Assert.Empty(fields.Where(Function(f) UsbCommandModule.GetRegisterValue(0, 0, f.Value) <> (1 << f.Value.Length) - 1).Select(Function(f) f.Key))
        Finally
            UnplugAdapter()
        End Try
    End Sub

    ''' <summary>
    ''' On a new part of each family from the Device menu, each delta box of the Non-Linear
    ''' Control page, and each Verror threshold box, takes its Minimum and its Maximum with no mark
    ''' and Write enabled; each written at the end of its range away from 0 reads back when the page
    ''' opens again.
    ''' </summary>
    <Theory>
    <InlineData("tsmXDPE10280")>
    <InlineData("tsmXDPE12284A")>
    <InlineData("tsmXDPE12284C")>
    <InlineData("tsmXDPE14284A")>
    Public Sub NewDeviceNonLinearDeltasTakeTheirRange(item As String)
        Dim frm = BoardFromMenu(CType(GetType(MainForm).GetProperty(item, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(MainModule.frmMain), ToolStripMenuItem))
        ' Offline, as the status bar's timer leaves it with no adapter.
        Dim onLine = GlobalVariables.OnLineMode
        StatusBarTick()
        Try
            Click(frm, "tsmNonlinearControl_Click")
            Dim page = Application.OpenForms.Cast(Of Form)().Single(Function(f) f IsNot frm AndAlso f.Visible)
            Dim deltas = AllControls(page).OfType(Of NumericUpDown)().Where(Function(box) box.Name.EndsWith("Delta") OrElse box.Name.EndsWith("Verror")).ToList()
            For Each box In deltas
                For Each value In {box.Minimum, box.Maximum}
                    box.Value = value
                    Assert.Empty(Marks(page))
                Next
                If box.Maximum = 0 Then box.Value = box.Minimum
            Next
            ' The page's error timer (500 ms) enables Write once it finds no error.
            For wait As Integer = 1 To 40
                Application.DoEvents()
                Thread.Sleep(20)
            Next
            Assert.True(page.Controls.Find("btnWrite", True).Single().Enabled)
            Dim written = deltas.ToDictionary(Function(box) box.Name, Function(box) box.Value)
            Click(page, "btnWrite_Click")
            page.Dispose()
            Click(frm, "tsmNonlinearControl_Click")
            page = Application.OpenForms.Cast(Of Form)().Single(Function(f) f IsNot frm AndAlso f.Visible)
            Assert.Equal(written, written.ToDictionary(Function(box) box.Key, Function(box) CType(page.Controls.Find(box.Key, True).Single(), NumericUpDown).Value))
            page.Dispose()
        Finally
            GlobalVariables.OnLineMode = onLine
        End Try
    End Sub

    ' Clear All Faults sends to the families that have the command and names the others.
    <Fact>
    Public Sub ClearFaultsRefusesAPartWithoutTheCommand()
        Dim frm = BoardWith("XDPE12284B")
        PlugAdapter("40")
        Try
            Run(frm, "AddDevice", 0, DeviceClassConstants.PN_PXE1610C, CByte(&H41))
            AnswerMessages(DialogResult.OK)
            Click(frm, "tsmClearAllFaults_Click")
            Assert.Equal({"Not a supported device"}, Messages)
            Assert.Equal(Color.White, frm.tssMessage.BackColor)
        Finally
            UnplugAdapter()
        End Try
    End Sub

    ' Set Enable High and Low drive the board's Enable pin; the label shows the level read back.
    <Fact>
    Public Sub EnableHighAndLowDriveThePin()
        Dim frm = BoardWith("XDPE12284B")
        PlugAdapter("40")
        Try
            Click(frm, "tsmEnableHigh_Click")
            Assert.Equal("EN H", frm.tssEnable.Text)
            Click(frm, "tsmEnableLow_Click")
            Assert.Equal("EN L", frm.tssEnable.Text)
        Finally
            UnplugAdapter()
        End Try
    End Sub

    ' The status poll finds the device the adapter lists and the tree shows it online.
    <Fact>
    Public Sub StatusPollTurnsTheListedDeviceGreen()
        Dim frm = BoardWith("XDPE12284B")
        PlugAdapter("40")
        Try
            Run(frm, "AddDevice", 0, "XDPE12284B", CByte(&H41))
            GlobalVariables.Board.Group(0).Device(1).i2cAddress = &H41
            WhenShown(Of GuiDeviceSync)(Sub(sync) sync.btnRead.PerformClick())
            Run(frm, "Timer1_Tick", frm, EventArgs.Empty)
            frm.Timer1.Stop()
            Assert.Equal({2, 0}, GlobalVariables.Board.Group(0).Device.Select(Function(d) d.i2cOK))
            Assert.Equal(2, frm.trvDeviceMgr.Nodes(0).Nodes(0).Nodes(0).ImageIndex)
        Finally
            UnplugAdapter()
        End Try
    End Sub

    ' With the adapter the status bar shows it online; a click on the label works offline.
    <Fact>
    Public Sub OnlineLabelShowsTheAdapterAndToggles()
        Dim frm = BoardWith("XDPE12284B")
        PlugAdapter("40")
        Try
            Assert.Equal("Online", frm.tssOnline.Text)
            Assert.Equal("USB005 v59.9", frm.tssHardware.Text)
            Click(frm, "tssOnline_Click")
            Run(frm, "Timer1_Tick", frm, EventArgs.Empty)
            Assert.Equal("Offline", frm.tssOnline.Text)
        Finally
            Click(frm, "tssOnline_Click")
            UnplugAdapter()
        End Try
    End Sub

    ' Without the setting the status bar shows Offline.
    <Fact>
    Public Sub WithoutTheSettingTheStatusBarShowsOffline()
        Dim frm = BoardWith("XDPE12284B")
        UnplugAdapter()
        Assert.Equal("Offline", frm.tssOnline.Text)
        Assert.False(UsbCommandModule.UsbOk)
    End Sub

    ' Auto Populate builds a group of the devices the scan finds; without a licence only the demo parts.
    <Fact>
    Public Sub AutoPopulateTakesTheDemoPartsWithoutLicence()
        Dim frm = BoardWith("XDPE12284B")
        PlugAdapter("40:87,42:63")
        Try
            frm.Timer1.Start()
            AnswerMessages(DialogResult.No, DialogResult.OK, DialogResult.OK)
            Click(frm, "tsbPopulateDevice_Click")
            frm.Timer1.Stop()
            Dim device = GlobalVariables.Board.Group.Single().Device.Single()
            Assert.Equal("IR38163", device.PartNumber)
            Assert.Equal(&H42, CInt(device.i2cAddress))
        Finally
            UnplugAdapter()
        End Try
    End Sub

    ' Auto Populate is refused while the status bar shows Offline.
    <Fact>
    Public Sub AutoPopulateIsRefusedOffline()
        Dim frm = BoardWith("XDPE12284B")
        UnplugAdapter()
        AnswerMessages(DialogResult.OK)
        Click(frm, "tsbPopulateDevice_Click")
        Assert.Equal({"Please uncheck the offline mode first."}, Messages)
        Assert.Equal("XDPE12284B", GlobalVariables.Board.Group(0).Device.Single().PartNumber)
    End Sub

    ' Save Registers to NVM uploads the checked rails and shows the attempts left.
    <Fact>
    Public Sub SaveToNvmUploadsTheRail()
        Dim frm = BoardWith("XDPE12284B")
        PlugAdapter("40")
        Try
            UsbCommandModule.UpdateRegisterValue(0, 0, SierraBRegisterModule.SierraB.B1_MTP_REM_S, 7)
            UsbCommandModule.WriteRegister(0, 0, SierraBRegisterModule.SierraB.B1_MTP_REM_S)
            Dim rows As String = "", message As String = ""
            WhenShown(Of NVMSaveRegisters)(Sub(page)
                                               WhenShown(Of NVMUploadWarning)(Sub(warning) warning.DialogResult = DialogResult.OK)
                                               page.btnUpload.PerformClick()
                                               rows = page.dgvRailList.Rows(0).Cells(0).Value & " " & page.dgvRailList.Rows(0).Cells(2).Value
                                               message = page.tssMessage.Text
                                               page.Close()
                                           End Sub)
            Click(frm, "tsmSaveRegistersToNVM_Click")
            Assert.Equal(If(GlobalVariables.Use8BitAddress, "U1(0x80) 6", "U1(0x40) 6"), rows)
            Assert.Equal("NVM upload succeeded", message)
        Finally
            UnplugAdapter()
        End Try
    End Sub

    ' Restore Registers from NVM sends the restore to the checked rails and reads the board again.
    <Fact>
    Public Sub RestoreFromNvmReadsTheBoardAgain()
        Dim frm = BoardWith("XDPE12284B")
        PlugAdapter("40")
        Try
            Dim register = SierraBRegisterModule.SierraB.LP0_VBOOT
            UsbCommandModule.UpdateRegisterValue(0, 0, register, 4)
            UsbCommandModule.WriteRegister(0, 0, register)
            UsbCommandModule.UpdateRegisterValue(0, 0, register, 0)
            Dim message As String = ""
            WhenShown(Of NVMRestoreRegisters)(Sub(page)
                                                  page.btnOK.PerformClick()
                                                  message = page.tssMessage.Text
                                                  page.Close()
                                              End Sub)
            Click(frm, "tsmRestoreNVMToRegisters_Click")
            Assert.Equal("Restore NVM to register succeeded", message)
            Assert.Equal(4, UsbCommandModule.GetRegisterValue(0, 0, register))
        Finally
            UnplugAdapter()
        End Try
    End Sub

    ' Show OTP and Register CRC lists the device with the CRC read from its OTP registers.
    <Fact>
    Public Sub RegisterCrcShowsTheStoredCrc()
        Dim frm = BoardWith("XDPE12284B")
        PlugAdapter("40")
        Try
            GlobalVariables.Board.Group(0).Device(0).DeviceText = "VCORE"
            UsbCommandModule.UpdateRegisterValue(0, 0, SierraBRegisterModule.SierraB.DOWNLOAD_CONFIG_0_CRC_1, &H1234)
            UsbCommandModule.UpdateRegisterValue(0, 0, SierraBRegisterModule.SierraB.DOWNLOAD_CONFIG_0_CRC_0, &H5678)
            UsbCommandModule.WriteRegister(0, 0, SierraBRegisterModule.SierraB.DOWNLOAD_CONFIG_0_CRC_1)
            UsbCommandModule.WriteRegister(0, 0, SierraBRegisterModule.SierraB.DOWNLOAD_CONFIG_0_CRC_0)
            UsbCommandModule.UpdateRegisterValue(0, 0, SierraBRegisterModule.SierraB.DOWNLOAD_CONFIG_0_CRC_1, 0)
            Click(frm, "tsmShowCRC_Click")
            Dim row = OpenPage(Of RegisterCRCForm)().dgvRegisterCRC.Rows(0)
            Assert.Equal(If(GlobalVariables.Use8BitAddress, "VCORE - 0x80", "VCORE - 0x40"), row.Cells(0).Value)
            Assert.Equal("12345678", row.Cells(2).Value)
        Finally
            UnplugAdapter()
        End Try
    End Sub

    ' The status poll reads a Manhattan part with the short reply and the device after it.
    <Fact>
    Public Sub StatusPollReadsTheDeviceAfterAShortReplyPart()
        Dim frm = BoardWith("IR38165")
        Run(frm, "AddDevice", 0, "XDPE12284B", CByte(&H41))
        PlugAdapter("40:64,41")
        Try
            Assert.Equal({2, 2}, GlobalVariables.Board.Group(0).Device.Select(Function(d) d.i2cOK))
        Finally
            UnplugAdapter()
        End Try
    End Sub

End Class
