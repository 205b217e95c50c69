Imports System.IO
Imports System.Windows.Forms
Imports TahoeGUI

''' <summary>
''' Malibu R1/R2, Opus and Manhattan SVID devices behind the licence gate, each job started from
''' the main form as its menu item starts it.
''' </summary>
Public Class MalibuTests

    <Fact>
    Public Sub SystemFileWithMalibuR2AndOpusLoads()
        Dim frm = BoardWith("XDPE12284B")
        Dim path = System.IO.Path.GetTempFileName()
        File.WriteAllLines(path, {
            "XDP System File Version : 3.0", "i2c Address Format : 7-Bit", "Number of Devices : 2",
            "//Group 0 : Rail", "//Device 0 : Core",
            "Part Number : TDA38640R2", "i2c Address : 0x40", "pmb Address : 0x10",
            "[User Properties]", "[End User Properties]",
            "[Config Data] TDA38640R2 - 0x40", "0040 12 34", "[End Config Data]",
            "//Group 0 : Rail", "//Device 1 : Memory",
            "Part Number : PXE1610C", "i2c Address : 0x60",
            "[User Properties]", "[End User Properties]",
            "[Config Data] PXE1610C - 0x60", "2F00 ---- 0042", "[End Config Data]", "[End]"})
        Try
            Run(frm, "LoadSystemFile", path, False)
            File.Delete(path)
            Dim devices = GlobalVariables.Board.Group(0).Device
            Assert.Equal({"MalibuR2", "Opus"}, devices.Select(Function(d) d.Family).ToArray())
            Assert.Equal(&H60, devices(1).i2cAddress)
            Assert.Equal("34", devices(0).Buffer(&H41))
            Assert.Equal("0042", devices(1).PageBuffer(4, 1))
        Finally
            ' The file's 7-bit format turned Use 8-bit i2c Address off: the other tests run with it on.
            frm.tsmUse8BitAddress.Checked = True
            Click(frm, "tsmUse8BitAddress_Click")
        End Try
    End Sub

    <Fact>
    Public Sub MalibuR2InputSettingsWriteReadsBack()
        Dim frm = BoardWith("TDA38640R2")
        Click(frm, "tsmInputSettings_Click")
        Dim page = OpenPage(Of MalibuR2InputSettings)()
        page.nudIinSenseGain.Value = 7
        page.btnWrite.PerformClick()
        Assert.Equal(7, UsbCommandModule.GetRegisterValue(0, 0, MalibuR2RegisterModule.MalibuR2.IIN_GAIN_USER))
    End Sub

    <Fact>
    Public Sub MalibuR2InputSettingsShownAgainWritesTheDeviceNowSelected()
        Dim frm = BoardWith("TDA38640R2")
        Run(frm, "AddDevice", 0, "TDA38641R2", CByte(&H41))
        Click(frm, "tsmInputSettings_Click")
        OpenPage(Of MalibuR2InputSettings)().btnClose.PerformClick()
        SelectDevice(0, 1)
        Click(frm, "tsmInputSettings_Click")
        Dim page = OpenPage(Of MalibuR2InputSettings)()
        page.nudIinSenseGain.Value = 7
        page.btnWrite.PerformClick()
        Assert.Equal({0, 7}, {0, 1}.Select(Function(d) UsbCommandModule.GetRegisterValue(0, d, MalibuR2RegisterModule.MalibuR2.IIN_GAIN_USER)))
    End Sub

    <Fact>
    Public Sub MalibuR1InputSettingsWriteReadsBack()
        Dim frm = BoardWith("TDA38640R1")
        Click(frm, "tsmInputSettings_Click")
        Dim page = OpenPage(Of MalibuR1InputSettings)()
        page.nudIinSenseGain.Value = 7
        page.btnWrite.PerformClick()
        Assert.Equal(7, UsbCommandModule.GetRegisterValue(0, 0, MalibuR1RegisterModule.MalibuR1.IIN_GAIN_USER))
    End Sub

    ' Closed (hidden) and shown again, the page shows the registers as they are now.
    <Fact>
    Public Sub MalibuR1InputSettingsShownAgainShowsTheRegisters()
        Dim frm = BoardWith("TDA38640R1")
        Click(frm, "tsmInputSettings_Click")
        Dim page = OpenPage(Of MalibuR1InputSettings)()
        page.btnClose.PerformClick()
        UsbCommandModule.UpdateRegisterValue(0, 0, MalibuR1RegisterModule.MalibuR1.IIN_GAIN_USER, 5)
        Click(frm, "tsmInputSettings_Click")
        Assert.Equal(5D, page.nudIinSenseGain.Value)
    End Sub

    <Fact>
    Public Sub MalibuR2OutputSettingsWriteReadsBack()
        Dim frm = BoardWith("TDA38640R2")
        Click(frm, "tsmVoutSettings_Click")
        Dim page = OpenPage(Of MalibuR2OutputSettings)()
        page.cboLoopZero.SelectedIndex = 3
        page.btnWrite.PerformClick()
        Assert.Equal(3, UsbCommandModule.GetRegisterValue(0, 0, MalibuR2RegisterModule.MalibuR2.LOOP_COMPENSATION_FILTER_ZERO_0))
    End Sub

    <Fact>
    Public Sub MalibuR1OutputSettingsWriteKeepsTheStoredBootVoltage()
        ' A TDA38641R1 whose boot voltage comes from its pin: the page lists the pin's voltage alone.
        Dim frm = BoardWith("TDA38641R1")
        UsbCommandModule.UpdateRegisterValue(0, 0, MalibuR1RegisterModule.MalibuR1.SVID_VBOOT, 100)
        Click(frm, "tsmVoutSettings_Click")
        Dim page = OpenPage(Of MalibuR1OutputSettings)()
        page.cboLoopZero.SelectedIndex = 3
        page.btnWrite.PerformClick()
        Assert.Equal({3, 100}, {MalibuR1RegisterModule.MalibuR1.LOOP_COMPENSATION_FILTER_ZERO_0, MalibuR1RegisterModule.MalibuR1.SVID_VBOOT}.Select(Function(r) UsbCommandModule.GetRegisterValue(0, 0, r)))
    End Sub

    <Theory>
    <InlineData("TDA38640R1", "MalibuR1PMBus")>
    <InlineData("TDA38640R2", "MalibuR2PMBus")>
    Public Sub MalibuPMBusOperationKeepsSoftOffOnWrite(partNumber As String, pageType As String)
        Dim frm = BoardWith(partNumber)
        ' OPERATION bits 7..6 = 01: soft off.
        GlobalVariables.Board.Group(0).Device(0).PMBusData(0, &H1) = "40"
        Click(frm, "tsmPMBus_Click")
        Dim page = Application.OpenForms.Cast(Of Form)().Single(Function(f) f.GetType().Name = pageType)
        Dim commands = CType(page.Controls.Find("cboPMBcommand", True).Single(), ComboBox)
        commands.SelectedItem = commands.Items.Cast(Of String)().First(Function(item) item.EndsWith(" OPERATION"))
        Dim mode = CType(page.Controls.Find("cboLoop", True).First(Function(c) c.Visible), ComboBox)
        Assert.Equal("Soft Off", mode.Text)
        CType(page.Controls.Find("btnWrite", True).Single(), Button).PerformClick()
        Assert.Equal("40", GlobalVariables.Board.Group(0).Device(0).PMBusData(0, &H1))
    End Sub

    <Fact>
    Public Sub MalibuR2PMBusCommandWriteReadsBackThroughTheAdapter()
        WithAdapter(
            Sub(frm, device)
                Click(frm, "tsmPMBus_Click")
                Dim page = OpenPage(Of MalibuR2PMBus)()
                page.cboPMBcommand.SelectedItem = page.cboPMBcommand.Items.Cast(Of String)().First(Function(item) item.EndsWith(" TON_DELAY"))
                Dim delay = CType(page.Controls.Find("nudLoop", True).First(Function(c) c.Visible), NumericUpDown)
                delay.Value = 4
                page.btnWrite.PerformClick()
                device.PMBusData(0, &H60) = "0000"
                delay.Value = 0
                page.btnRead.PerformClick()
                Assert.Equal(4D, delay.Value)
            End Sub, "TDA38640R2")
    End Sub

    <Theory>
    <InlineData("TDA38640R2", "tsmTelemetry_Click", "MalibuR2Telemetry")>
    <InlineData("TDA38640R2", "tsmIntelSVID_Click", "MalibuIntelSvid")>
    <InlineData("TDA38640R1", "tsmTelemetry_Click", "MalibuR1Telemetry")>
    <InlineData("TDA38640R1", "tsmVoutSettings_Click", "MalibuR1OutputSettings")>
    <InlineData("TDA38640R1", "tsmPMBus_Click", "MalibuR1PMBus")>
    <InlineData("TDA38640", "tsmTelemetry_Click", "MalibuTelemetry")>
    <InlineData("TDA38640", "tsmPMBus_Click", "MalibuPMBus")>
    Public Sub MalibuPageOpens(partNumber As String, handler As String, pageType As String)
        Dim frm = BoardWith(partNumber)
        Click(frm, handler)
        Application.DoEvents()
        Assert.Single(Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = pageType AndAlso f.Visible))
    End Sub

    <Theory>
    <InlineData("TDA38640R1", "MalibuR1RegisterTable")>
    <InlineData("TDA38640R2", "MalibuR2RegisterTable")>
    Public Sub MalibuRegisterTableWriteReadsBack(partNumber As String, tableType As String)
        Dim frm = BoardWith(partNumber)
        Click(frm, "tsmBriveriaRegisterTable_Click")
        ' The Malibu and R2 tables are MalibuR1RegisterTables too: each is the one of its own type.
        Dim table = Application.OpenForms.OfType(Of MalibuR1RegisterTable)().Single(Function(f) f.GetType().Name = tableType)
        table.txtKeyWord.Text = "iin_gain_user"
        table.lbxSearchResult.SelectedItem = "iin_gain_user"
        ' The click handler is the base form's: Click looks only at the table's own type.
        GetType(MalibuR1RegisterTable).GetMethod("lbxSearchResult_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(table, {table, EventArgs.Empty})
        table.nudRegisterValue.Value = 9
        table.btnWriteRegister.PerformClick()
        Assert.Equal(9, UsbCommandModule.GetRegisterValue(0, 0, If(partNumber.EndsWith("R1"), MalibuR1RegisterModule.MalibuR1.IIN_GAIN_USER, MalibuR2RegisterModule.MalibuR2.IIN_GAIN_USER)))
    End Sub

    ''' <summary>A listed group command whose file is not in the Group Commands folder loads nothing into an empty grid.</summary>
    <Fact>
    Public Sub MalibuR1GroupCommandWithNoFileLeavesTheGridEmpty()
        Dim frm = BoardWith("TDA38640R1")
        Click(frm, "tsmBriveriaRegisterTable_Click")
        Dim table = OpenPage(Of MalibuR1RegisterTable)()
        table.dgvGroupCommand.Rows.Clear()
        table.lbxGroupCommand.SelectedIndex = table.lbxGroupCommand.Items.Add("saved elsewhere")
        Run(table, "LoadGroupCommand")
        Assert.Equal(0, table.dgvGroupCommand.RowCount)
    End Sub

    ''' <summary>Word Read and Word Write with an address that is not hex report it and read or write nothing.</summary>
    <Fact>
    Public Sub MalibuR1WordReadAndWriteReportAnAddressThatIsNotHex()
        Dim frm = BoardWith("TDA38640R1")
        Click(frm, "tsmBriveriaRegisterTable_Click")
        Dim table = OpenPage(Of MalibuR1RegisterTable)()
        table.txtWordAddress.Text = "G1"
        table.txtWordData.Text = "0012"
        Click(table, "btnWordRead_Click")
        Assert.Equal(Drawing.Color.Red, table.tssMessage.ForeColor)
        Click(table, "btnWordWrite_Click")
        Assert.NotEqual("", table.errWriteButton.GetError(table.btnWordWrite))
    End Sub

    <Fact>
    Public Sub DesignWizardWalksToSummaryAndWritesToTheGui()
        Dim frm = BoardWith("TDA38640")
        InDesignWizard(Of TDA38640Wizard)(frm,
            Sub(wizard)
                wizard.nudI2cAddress.Value = &H45
                wizard.btnSettingOptions.PerformClick()
                ' A blank image holds no switching frequency of the list: pick one, as a user must.
                wizard.cboExtFsw.SelectedIndex = 0
                wizard.btnWriteToDevice.PerformClick()
                Assert.Equal(2, wizard.tabDesignWizard.SelectedIndex)
                wizard.btnWriteToDevice.PerformClick()
            End Sub)
        Dim device = GlobalVariables.Board.Group(0).Device(0)
        Assert.Equal(&H45, device.i2cAddress)
        Assert.Equal(DeviceClassConstants.PN_TDA38640, device.PartNumber)
    End Sub

    ''' <summary>
    ''' The R1 programming-file generator's Clear All empties the image slots it has, here the five
    ''' typed in at once; a file browsed into a slot that is no device file leaves the slot to be
    ''' filled; and Create then asks for configuration files before it asks where to save.
    ''' </summary>
    <Fact>
    Public Sub MalibuR1GeneratorClearAllEmptiesTheSlotsItHas()
        Dim frm = BoardWith("TDA38640R1")
        Run(frm, "MalibuR1GenerateMicFile", "TDA38640R1")
        Dim generator = OpenPage(Of MalibuR1MicFileGenerator)()
        Dim notes = Path.Combine(Path.GetTempPath(), "malibur1-notes.txt")
        File.WriteAllLines(notes, {"Notes", "on the board"})
        Dim saveAsked = False
        ' A save dialog that opens is cancelled, so that a Create that goes on to it ends.
        Dim watch As New Timer With {.Interval = 200}
        AddHandler watch.Tick, Sub()
                                   For Each dialog In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "DialogForm" AndAlso f.Visible).ToList()
                                       saveAsked = True
                                       dialog.DialogResult = DialogResult.Cancel
                                   Next
                               End Sub
        Try
            generator.nudNoImages.Value = 5
            Click(generator, "btnClearAll_Click")
            Assert.Equal("Click here to add or delete the configuration file", generator.Controls("lblConfigFile4").Text)
            AnswerMessages()
            AnswerFileDialog(notes)
            Click(generator, "btnBrowse_Click")
            Assert.Equal({"This is not a xsf file."}, Messages)
            Assert.Equal("Double click here to add the configuration file", generator.Controls("lblConfigFile0").Text)
            AnswerMessages()
            watch.Start()
            Click(generator, "btnCreate_Click")
            Assert.False(saveAsked)
            Assert.Equal({"Please select configuration files first."}, Messages)
        Finally
            watch.Dispose()
            generator.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Two saved devices through Browse into two image slots make a programming file; loaded into a
    ''' new generator, which opens with one slot, it shows each image once and, created again, holds the
    ''' same settings, images and checksums.
    ''' </summary>
    <Theory>
    <InlineData("TDA38640R1", "MalibuR1")>
    <InlineData("TDA38640R2", "MalibuR2")>
    Public Sub MalibuProgrammingFileLoadedAndCreatedAgainKeepsItsImages(partNumber As String, family As String)
        Dim frm = BoardWith(partNumber)
        Run(frm, "AddDevice", 0, partNumber, CByte(&H42))
        ' The user bank byte that the [CNFG] line carries: byte 2 of the first image's row 0000.
        GlobalVariables.Board.Group(0).Device(0).Buffer(2) = "5A"
        Run(frm, family & "GenerateMicFile", partNumber)
        Dim generator = Application.OpenForms.Cast(Of Form)().Single(Function(f) f.GetType().Name = family & "MicFileGenerator")
        CType(generator.Controls("nudNoImages"), NumericUpDown).Value = 2
        Dim saved = ProgrammingFileOfTwoSavedDevices(frm, generator)
        generator.Close()
        Run(frm, family & "GenerateMicFile", partNumber)
        generator = Application.OpenForms.Cast(Of Form)().Single(Function(f) f.GetType().Name = family & "MicFileGenerator")
        Try
            AnswerFileDialog(Path.ChangeExtension(saved.Files(0), "xcf"))
            Click(generator, "btnLoad_Click")
            Assert.Empty(Messages)
            Assert.Equal({"[Image 00]", "[Image 01]"}, generator.Controls.Cast(Of Control)().Where(Function(c) c.Name.StartsWith("lblConfigFile")).Select(Function(c) c.Text.Substring(0, 10)))
            Dim again = Path.ChangeExtension(saved.Files(1), "xcf")
            File.Delete(again)
            AnswerFileDialog(again)
            Click(generator, "btnCreate_Click")
            Assert.Equal(saved.Xcf.SkipWhile(Function(line) line <> "[CNFG]"), File.ReadAllLines(again).SkipWhile(Function(line) line <> "[CNFG]"))
        Finally
            generator.Close()
        End Try
    End Sub

    <Fact>
    Public Sub MalibuR1DesignWizardCountsBitsAsTheRegisterTableDoes()
        Dim frm = BoardWith("TDA38640R1")
        ' Protocol 7 (bits 12:8 of 44h) is VR13 at 5 mV: read from other bits, the wizard takes 10 mV.
        UsbCommandModule.UpdateRegisterValue(0, 0, MalibuR1RegisterModule.MalibuR1.SVID_PROTOCOL_ID, 7)
        InDesignWizard(Of TDA38640R1Wizard)(frm,
            Sub(wizard)
                wizard.nudVboot.Value = 1D
                wizard.btnWriteToDevice.PerformClick()
                wizard.btnWriteToDevice.PerformClick()
            End Sub)
        ' 1 V at 5 mV is VID code 151, in the top byte of 48h.
        Assert.Equal(151, UsbCommandModule.GetRegisterValue(0, 0, MalibuR1RegisterModule.MalibuR1.SVID_VBOOT))
    End Sub

    <Fact>
    Public Sub MalibuR2DesignWizardWritesAnR2Device()
        Dim frm = BoardWith("TDA38640R2")
        InDesignWizard(Of TDA38640R2Wizard)(frm,
            Sub(wizard)
                wizard.cboFsw.SelectedItem = wizard.cboFsw.Items(1)
                wizard.btnWriteToDevice.PerformClick()
                wizard.btnWriteToDevice.PerformClick()
            End Sub)
        Dim device = GlobalVariables.Board.Group(0).Device(0)
        Assert.Equal("TDA38640R2", device.PartNumber)
        Assert.NotEqual(0, device.LoopNumber(0).SwitchFrequency)
    End Sub

    <Fact>
    Public Sub MalibuR1DesignWizardWritesTheProtocolOfTheChosenVr()
        Dim frm = BoardWith("TDA38640R1")
        ' Protocol 4 is VR13 at 10 mV; VR14 at 10 mV is protocol 10.
        UsbCommandModule.UpdateRegisterValue(0, 0, MalibuR1RegisterModule.MalibuR1.SVID_PROTOCOL_ID, 4)
        InDesignWizard(Of TDA38640R1Wizard)(frm,
            Sub(wizard)
                wizard.radVR14.Checked = True
                wizard.btnWriteToDevice.PerformClick()
                wizard.btnWriteToDevice.PerformClick()
            End Sub)
        Assert.Equal(10, UsbCommandModule.GetRegisterValue(0, 0, MalibuR1RegisterModule.MalibuR1.SVID_PROTOCOL_ID))
    End Sub

    <Fact>
    Public Sub MalibuR1DesignWizardSummaryShowsTheExtendedFrequency()
        Dim frm = BoardWith("TDA38640R1")
        Dim rows As String() = Nothing
        InDesignWizard(Of TDA38640R1Wizard)(frm,
            Sub(wizard)
                wizard.nudVboot.Value = 1D
                wizard.btnSettingOptions.PerformClick()
                wizard.cboExtFsw.SelectedItem = "1200"
                wizard.btnWriteToDevice.PerformClick()
                rows = wizard.lvwSummary1.Items.Cast(Of ListViewItem)().Concat(wizard.lvwSummary2.Items.Cast(Of ListViewItem)()).Select(Function(row) row.SubItems(1).Text).ToArray()
            End Sub)
        Assert.Contains("1200 KHz", rows)
    End Sub

    <Fact>
    Public Sub MalibuR2DesignWizardKeepsTheDeviceAddresses()
        Dim frm = BoardWith("TDA38641R2")
        Dim device = GlobalVariables.Board.Group(0).Device(0)
        device.i2cAddress = &H51
        device.LoopNumber(0).PMBusAddress = &H11
        InDesignWizard(Of TDA38641R2Wizard)(frm,
            Sub(wizard)
                wizard.btnWriteToDevice.PerformClick()
                wizard.btnWriteToDevice.PerformClick()
            End Sub)
        ' Write to GUI put the wizard's device in the board's place.
        Dim written = GlobalVariables.Board.Group(0).Device(0)
        Assert.NotSame(device, written)
        Assert.Equal(Of Integer)({&H51, &H11}, {written.i2cAddress, written.LoopNumber(0).PMBusAddress})
    End Sub

    <Fact>
    Public Sub MalibuDesignWizardOpensForTheDeviceSelectedEachTime()
        Dim frm = BoardWith("TDA38640R2")
        Run(frm, "AddDevice", 0, "TDA38641R2", CByte(&H41))
        Dim opened As New List(Of String)
        For index = 0 To 1
            SelectDevice(0, index)
            InDesignWizard(Of Form)(frm, Sub(wizard) opened.Add(wizard.GetType().Name))
        Next
        Assert.Equal({"TDA38640R2Wizard", "TDA38641R2Wizard"}, opened)
    End Sub

    <Fact>
    Public Sub FirstGenerationMalibuDesignWizardOpensForTheDeviceSelectedEachTime()
        Dim frm = BoardWith("TDA38640")
        Run(frm, "AddDevice", 0, "TDA38641", CByte(&H41))
        Dim added = GlobalVariables.Board.Group(0).Device(1)
        Dim opened As New List(Of String)
        For index = 0 To 1
            SelectDevice(0, index)
            InDesignWizard(Of Form)(frm,
                Sub(wizard)
                    opened.Add(wizard.GetType().Name)
                    Dim second = TryCast(wizard, TDA38641Wizard)
                    If second Is Nothing Then Exit Sub
                    ' What a blank image lacks on the Basic tab; the error timer then enables Next.
                    second.txtRailName.Text = "Rail"
                    second.nudVin.Value = 12
                    second.radVR13.Checked = True
                    For wait = 1 To 50
                        Application.DoEvents()
                        Threading.Thread.Sleep(20)
                    Next
                    second.btnWriteToDevice.PerformClick()
                    second.btnWriteToDevice.PerformClick()
                End Sub)
        Next
        Assert.Equal({"TDA38640Wizard", "TDA38641Wizard"}, opened)
        ' Write to GUI on the second part's wizard put its device in the board's place, with its part number.
        Assert.NotSame(added, GlobalVariables.Board.Group(0).Device(1))
        Assert.Equal({"TDA38640", "TDA38641"}, GlobalVariables.Board.Group(0).Device.Select(Function(d) d.PartNumber))
    End Sub

    <Fact>
    Public Sub TestModeTDA38641R1DesignWizardTakesTheExtendedFrequency()
        Dim frm = BoardWith("TDA38641R1")
        UsbCommandModule.UpdateRegisterValue(0, 0, MalibuR1RegisterModule.MalibuR1.TEST_IN_PROGRESS_RMAP, 1)
        UsbCommandModule.UpdateRegisterValue(0, 0, MalibuR1RegisterModule.MalibuR1.TON_OVERRIDE_PIN, 1)
        InDesignWizard(Of TDA38641R1Wizard)(frm,
            Sub(wizard)
                ' The override makes the Basic tab's frequency a choice too: a blank image holds none.
                wizard.cboFsw.SelectedIndex = 0
                wizard.btnSettingOptions.PerformClick()
                wizard.cboExtFsw.SelectedItem = "1200"
                wizard.btnWriteToDevice.PerformClick()
                wizard.btnWriteToDevice.PerformClick()
            End Sub)
        Assert.Equal(1200.0F, GlobalVariables.Board.Group(0).Device(0).LoopNumber(0).SwitchFrequency)
    End Sub

    ' Back from the summary to the extended page clears the page first: the fast slew rate loses
    ' its selection on the way, which must not stop the wizard.
    <Theory>
    <InlineData("TDA38641R1")>
    <InlineData("TDA38641R2")>
    <InlineData("TDA38641")>
    Public Sub TDA38641DesignWizardGoesBackFromTheSummaryToTheExtendedPage(partNumber As String)
        Dim frm = BoardWith(partNumber)
        Dim page As Integer = -1
        Dim steps As Action(Of Form) =
            Sub(wizard)
                Dim options = CType(wizard.Controls.Find("btnSettingOptions", True).Single(), Button)
                options.PerformClick()
                CType(wizard.Controls.Find("btnWriteToDevice", True).Single(), Button).PerformClick()
                options.PerformClick()
                page = CType(wizard.Controls.Find("tabDesignWizard", True).Single(), TabControl).SelectedIndex
            End Sub
        Select Case partNumber
            Case "TDA38641R1" : InDesignWizard(Of TDA38641R1Wizard)(frm, steps)
            Case "TDA38641R2" : InDesignWizard(Of TDA38641R2Wizard)(frm, steps)
            Case Else : InDesignWizard(Of TDA38641Wizard)(frm, steps)
        End Select
        Assert.Equal(1, page)
    End Sub

    ''' <summary>
    ''' Clicks the design wizard's menu item and answers Yes to its warning. The pages are modal, so
    ''' timers step through them as a user would (a Mono timer does not tick again inside its own
    ''' tick, so each page has its own): Next on the first page, then the steps on the wizard, which
    ''' is closed after them.
    ''' </summary>
    Private Sub InDesignWizard(Of TWizard As Form)(frm As MainForm, steps As Action(Of TWizard))
        Dim selectionStep As New Timer With {.Interval = 300}
        Dim wizardStep As New Timer With {.Interval = 300}
        AddHandler selectionStep.Tick,
            Sub()
                Dim selection = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.GetType().Name.EndsWith("WizardInitialConfigSelection"))
                If selection Is Nothing Then Exit Sub
                selectionStep.Stop()
                wizardStep.Start()
                Click(selection, "btnNext_Click")
            End Sub
        AddHandler wizardStep.Tick,
            Sub()
                Dim wizard = Application.OpenForms.OfType(Of TWizard)().FirstOrDefault(Function(f) f.Visible)
                If wizard Is Nothing Then Exit Sub
                wizardStep.Stop()
                steps(wizard)
                wizard.Close()
            End Sub
        selectionStep.Start()
        AnswerMessages(DialogResult.Yes)
        Click(frm, "tsmMalibuDesignWizard_Click")
        selectionStep.Dispose()
        wizardStep.Dispose()
    End Sub

    <Fact>
    Public Sub OpusPMBusCommandWriteReadsBack()
        Dim frm = BoardWith("PXE1610C")
        Click(frm, "tsmPMBus_Click")
        Dim page = OpenPage(Of OpusPMBus)()
        page.cboPMBcommand.SelectedItem = page.cboPMBcommand.Items.Cast(Of String)().First(Function(item) item.EndsWith(" TON_DELAY"))
        CType(page.Controls.Find("nudLoopA", True).First(Function(c) c.Visible), NumericUpDown).Value = 4
        page.btnWrite.PerformClick()
        ' TON_DELAY is Linear with exponent -4: 4 ms is 64 counts, 0xE040.
        Assert.Equal("E040", GlobalVariables.Board.Group(0).Device(0).PMBusData(0, &H60))
        ' The input undervoltage response is one setting for the device, chosen in the common combo.
        page.cboPMBcommand.SelectedItem = page.cboPMBcommand.Items.Cast(Of String)().First(Function(item) item.EndsWith(" VIN_UV_FAULT_RESPONSE"))
        page.Controls.Find("cboLoop", True).OfType(Of ComboBox)().Single(Function(c) c.Items.Contains("hiccup shutdown")).SelectedIndex = 0
        page.btnWrite.PerformClick()
        Assert.Equal("B9", GlobalVariables.Board.Group(0).Device(0).PMBusData(0, &H5A))
    End Sub

    ''' <summary>A poll of the PMBus page fills the rows under SMBALERT_MASK with the mask bytes that Read Once shows there.</summary>
    <Fact>
    Public Sub MalibuPMBusPollShowsTheSmbAlertMasksAsReadOnceDoes()
        WithAdapter(
            Sub(frm, device)
                Click(frm, "tsmPMBus_Click")
                Dim page = OpenPage(Of MalibuPMBus)()
                Dim summary = CType(page.Controls.Find("lvwSummary", True).Single(), ListView)
                Dim masks = Function() summary.Items.Cast(Of ListViewItem)().Where(Function(row) row.Text = "").Select(Function(row) row.SubItems(2).Text).ToList()
                Click(page, "tmrPMBus_Tick")
                Dim polled = masks()
                Assert.DoesNotContain("", polled)
                Click(page, "btnReadOnce_Click")
                Assert.Equal(masks(), polled)
            End Sub, "TDA38640")
    End Sub

    <Fact>
    Public Sub MalibuR2WriteAndReadGoThroughTheAdapter()
        WithAdapter(
            Sub(frm, device)
                UsbCommandModule.UpdateRegisterValue(0, 0, MalibuR2RegisterModule.MalibuR2.IIN_GAIN_USER, 5)
                Click(frm, "tsmWriteDevice_Click")
                UsbCommandModule.UpdateRegisterValue(0, 0, MalibuR2RegisterModule.MalibuR2.IIN_GAIN_USER, 0)
                Click(frm, "tsmReadDevice_Click")
                Assert.Equal(5, UsbCommandModule.GetRegisterValue(0, 0, MalibuR2RegisterModule.MalibuR2.IIN_GAIN_USER))
            End Sub, "TDA38640R2")
    End Sub

    <Fact>
    Public Sub MalibuR2SyncDialogWritesAndReadsEveryDeviceThroughTheAdapter()
        Dim frm = BoardWith("TDA38640R2")
        Run(frm, "AddDevice", 0, "TDA38641R2", CByte(&H41))
        Dim gain = MalibuR2RegisterModule.MalibuR2.IIN_GAIN_USER
        ConnectAdapter("40,41")
        Try
            For Each toDevice In {True, False}
                For d = 0 To 1
                    UsbCommandModule.UpdateRegisterValue(0, d, gain, If(toDevice, 5 + d, 0))
                    ' Not in sync, as a device that has just begun to answer.
                    frm.trvDeviceMgr.Nodes(0).Nodes(0).Nodes(d).ImageIndex = 0
                Next
                ' The status poll finds both answering, and the status timer's sync dialog asks at the
                ' first; "do this for all" answers for the second.
                Dim choose As New Timer With {.Interval = 300}
                AddHandler choose.Tick,
                    Sub()
                        Dim dialog = Application.OpenForms.OfType(Of GuiDeviceSync)().FirstOrDefault(Function(f) f.Visible)
                        If dialog Is Nothing Then Exit Sub
                        choose.Stop()
                        dialog.chkDoThisForAll.Checked = True
                        Call If(toDevice, dialog.btnWrite, dialog.btnRead).PerformClick()
                    End Sub
                choose.Start()
                UsbCommandModule.GetBoardStatus()
                Run(frm, "Timer1_Tick", frm, EventArgs.Empty)
                frm.Timer1.Stop()
                choose.Dispose()
            Next
            Assert.Equal({5, 6}, {0, 1}.Select(Function(d) UsbCommandModule.GetRegisterValue(0, d, gain)))
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    <Fact>
    Public Sub ManhattanWriteAndReadGoThroughTheAdapter()
        WithAdapter(
            Sub(frm, device)
                device.Buffer(&H30) = "5A"
                ' The device manager's sync writes, then reads, every device that answers.
                GlobalVariables.DoThisforAllDevices = 2
                Run(frm, "UpdateTreeView")
                device.Buffer(&H30) = "00"
                GlobalVariables.DoThisforAllDevices = 1
                frm.trvDeviceMgr.Nodes(0).Nodes(0).Nodes(0).ImageIndex = 0
                Run(frm, "UpdateTreeView")
                Assert.Equal("5A", device.Buffer(&H30))
            End Sub, "IR38163")
    End Sub

    <Fact>
    Public Sub MalibuR1TrimPatchProgramsThroughTheAdapter()
        WithAdapter(
            Sub(frm, device)
                Click(frm, "tsmTrimPatch_Click")
                Dim page = OpenPage(Of MalibuR1TrimPatch)()
                page.btnProgram.PerformClick()
                Assert.False(page.btnProgram.Enabled)
                Assert.NotNull(page.picWrite.Image)
                ' Exit puts the status poll back on, which the trim patch item turned off.
                page.btnExit.PerformClick()
                Assert.True(UsbCommandModule.CheckBoardStatus)
            End Sub, "TDA38640R1")
    End Sub

    <Fact>
    Public Sub OpusClearFaultsSendsTheCommandThroughTheAdapter()
        WithAdapter(
            Sub(frm, device)
                Click(frm, "tsmTelemetry_Click")
                Dim page = OpenPage(Of OpusTelemetry)()
                GlobalVariables.OnLineMode = True ' as the status poll sets it while the adapter is online
                UsbCommandModule.UpdateRegisterValue(0, 0, OpusRegisterModule.Opus.CLR_FAULTS_SEND_BYTE, 3)
                page.btnClearFaults.PerformClick()
                UsbCommandModule.UpdateRegisterValue(0, 0, OpusRegisterModule.Opus.CLR_FAULTS_SEND_BYTE, 0)
                UsbCommandModule.ReadRegister(0, 0, OpusRegisterModule.Opus.CLR_FAULTS_SEND_BYTE)
                ' GetRegisterValue gives 0 for any Opus field; the word read back stands in the page buffer.
                Assert.Equal("0003", device.PageBuffer(0, OpusRegisterModule.Opus.CLR_FAULTS_SEND_BYTE.Address))
            End Sub, "PXE1610C")
    End Sub

    <Fact>
    Public Sub OpusTelemetryListsTheFaultsTickAfterTick()
        WithAdapter(
            Sub(frm, device)
                Click(frm, "tsmTelemetry_Click")
                Dim page = OpenPage(Of OpusTelemetry)()
                For tick = 1 To 3
                    UsbCommandModule.GetBoardStatus()
                    ' The bits the device's status reports (the stand-in's status reports none).
                    For Each bit In {3, 40, 82, 107}
                        device.LoopAFault(bit) = 1
                    Next
                    Run(page, "timerTelemetry_Tick", page, EventArgs.Empty)
                Next
                Assert.Equal({"Fault bit 3", "Fault bit 40", "Fault bit 82", "Driver is not Ready"}, page.lstLoopAFaults.Items.Cast(Of String)())
                ' The tree counts the faults of loop A (bits 0 to 62) and marks its node; the device is in sync (icon 2).
                GlobalVariables.OnLineMode = True
                frm.trvDeviceMgr.Nodes(0).Nodes(0).Nodes(0).ImageIndex = 2
                Run(frm, "UpdateTreeView")
                Assert.Equal(3, frm.trvDeviceMgr.Nodes(0).Nodes(0).Nodes(0).Nodes(0).ImageIndex)
            End Sub, "PXE1610C")
    End Sub

    ''' <summary>
    ''' A board of one device of the part at I2C address 0x40 and PMBus address 0x10, answering
    ''' through the adapter stand-in.
    ''' </summary>
    Private Sub WithAdapter(steps As Action(Of MainForm, DeviceClass), partNumber As String)
        ConnectAdapter("40,10")
        Try
            Dim frm = BoardWith(partNumber)
            Dim device = GlobalVariables.Board.Group(0).Device(0)
            device.i2cAddress = &H40
            device.LoopNumber(0).PMBusAddress = &H10
            device.i2cOK = 2
            steps(frm, device)
        Finally
            GlobalVariables.DoThisforAllDevices = 0
            DisconnectAdapter()
        End Try
    End Sub

    <Theory>
    <InlineData("tsmPXE1610C", "Opus", "OpusTelemetry")>
    <InlineData("tsmIR38163", "ManhattanSVID", "ManhattanSVIDTelemetry")>
    Public Sub AddDeviceThenTelemetryOpens(menuItem As String, family As String, pageType As String)
        Dim frm = BoardWith("XDPE12284B")
        Dim item = frm.GetType().GetField("_" & menuItem, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(frm)
        Run(frm, "tsmAddDevice_Click", item, EventArgs.Empty)
        ' Add Device starts the main form's timers again; the tests drive the form themselves.
        frm.Timer1.Stop()
        UsbCommandModule.StopUsbTimer()
        SelectDevice(0, 1)
        Assert.Equal(family, GlobalVariables.Board.Group(0).Device(1).Family)
        Click(frm, "tsmTelemetry_Click")
        Application.DoEvents()
        Assert.Single(Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = pageType AndAlso f.Visible))
    End Sub

    <Fact>
    Public Sub MalibuR1DesignWizardWritesAnSvidAddressAboveNine()
        Dim frm = BoardWith("TDA38640R1")
        InDesignWizard(Of TDA38640R1Wizard)(frm,
            Sub(wizard)
                wizard.nudSvidAddress.Value = &HA
                wizard.btnWriteToDevice.PerformClick()
                wizard.btnWriteToDevice.PerformClick()
            End Sub)
        Assert.Equal(&HA, UsbCommandModule.GetRegisterValue(0, 0, MalibuR1RegisterModule.MalibuR1.SVID_LOCAL_ADDRESS))
    End Sub

    <Fact>
    Public Sub MalibuR2DesignWizardWritesTheExtendedOperation()
        Dim frm = BoardWith("TDA38640R2")
        InDesignWizard(Of TDA38640R2Wizard)(frm,
            Sub(wizard)
                wizard.btnSettingOptions.PerformClick()
                wizard.cboExtFsw.SelectedIndex = 0
                ' Regulator On without Margining: OPERATION (01h) = 40h.
                wizard.cboExtOperation.SelectedIndex = 1
                wizard.btnWriteToDevice.PerformClick()
                wizard.btnWriteToDevice.PerformClick()
            End Sub)
        ' A command's low byte sits at 200h + 2 x its code in the device image.
        Assert.Equal("40", GlobalVariables.Board.Group(0).Device(0).Buffer(&H202))
    End Sub

    <Fact>
    Public Sub MalibuR2DesignWizardWritesBackTheBasicSettingsAsShown()
        Dim frm = BoardWith("TDA38641R2")
        ' In test mode, FCCM set by register (DEM) while the Ton pin (0) would give FCCM.
        UsbCommandModule.UpdateRegisterValue(0, 0, MalibuR1RegisterModule.MalibuR1.TEST_IN_PROGRESS_RMAP, 1)
        UsbCommandModule.UpdateRegisterValue(0, 0, MalibuR1RegisterModule.MalibuR1.FCCM_OVERRIDE_PIN, 1)
        UsbCommandModule.UpdateRegisterValue(0, 0, MalibuR1RegisterModule.MalibuR1.FCCM_MODE, 0)
        UsbCommandModule.UpdateRegisterValue(0, 0, MalibuR1RegisterModule.MalibuR1.TON_PIN_VALUE, 0)
        InDesignWizard(Of TDA38641R2Wizard)(frm,
            Sub(wizard)
                wizard.nudSvidAddress.Value = 10
                wizard.btnWriteToDevice.PerformClick()
                wizard.btnWriteToDevice.PerformClick()
            End Sub)
        Assert.Equal(0, UsbCommandModule.GetRegisterValue(0, 0, MalibuR1RegisterModule.MalibuR1.FCCM_MODE))
        Assert.Equal(10, UsbCommandModule.GetRegisterValue(0, 0, MalibuR1RegisterModule.MalibuR1.SVID_LOCAL_ADDRESS))
    End Sub

    <Fact>
    Public Sub MalibuR2DesignWizardExtendedWriteKeepsTheOverriddenCurrentLimit()
        Dim frm = BoardWith("TDA38641R2")
        Dim device = GlobalVariables.Board.Group(0).Device(0)
        UsbCommandModule.UpdateRegisterValue(0, 0, MalibuR1RegisterModule.MalibuR1.ILIM_DOCP_OVERRIDE_PIN, 1)
        ' IOUT_OC_FAULT_LIMIT (46h) = 30 A: mantissa 480 at 2^-4.
        device.Buffer(&H28C) = "E0" : device.Buffer(&H28D) = "E1"
        InDesignWizard(Of TDA38641R2Wizard)(frm,
            Sub(wizard)
                wizard.btnSettingOptions.PerformClick()
                wizard.btnWriteToDevice.PerformClick()
                wizard.btnWriteToDevice.PerformClick()
            End Sub)
        device = GlobalVariables.Board.Group(0).Device(0)
        Assert.Equal({"E0", "E1"}, {device.Buffer(&H28C), device.Buffer(&H28D)})
    End Sub

    <Fact>
    Public Sub TDA38740DesignWizardWritesTheExtendedOperation()
        Dim frm = BoardWith("TDA38740")
        InDesignWizard(Of TDA38740Wizard)(frm,
            Sub(wizard)
                wizard.btnSettingOptions.PerformClick()
                wizard.cboExtFsw.SelectedIndex = 0
                ' Open Loop Voltage - No Slew Rate
                wizard.cboExtOperation.SelectedIndex = 2
                wizard.btnWriteToDevice.PerformClick()
                wizard.btnWriteToDevice.PerformClick()
            End Sub)
        ' OPERATION (01h) is a byte command: 80h in the low byte of its buffer slot.
        Assert.Equal("80", GlobalVariables.Board.Group(0).Device(0).Buffer(512 + 2))
    End Sub

End Class
