Imports System.Windows.Forms
Imports TahoeGUI
Imports TahoeGUI.TahoeRegisterModule

''' <summary>
''' The Tahoe family's jobs, each started as its menu item starts it, for a device added through Add Device.
''' </summary>
Public Class TahoeTests

    ''' <summary>
    ''' A board with one XDPE10280, as Add Device leaves it, with 4 + 2 phases at 1250 and 1389 kHz
    ''' (AddDevice alone loads no default image, so it has no phases).
    ''' </summary>
    Private Function TahoeBoard() As MainForm
        Dim frm = BoardWith("XDPE10280")
        UsbCommandModule.UpdateRegisterValue(0, 0, Tahoe.LP0_NPH_MAX, 4)
        UsbCommandModule.UpdateRegisterValue(0, 0, Tahoe.LP0_OSRATE, 10)
        UsbCommandModule.UpdateRegisterValue(0, 0, Tahoe.LP1_NPH_MAX, 2)
        UsbCommandModule.UpdateRegisterValue(0, 0, Tahoe.LP1_OSRATE, 18)
        GlobalVariables.Board.Customer = ""
        Return frm
    End Function

    ''' <summary>
    ''' Drops a Register Map left hidden by an earlier test, so that the next one lists the registers
    ''' of the customer then logged in, as at the program's start.
    ''' </summary>
    Private Sub DropRegisterMap()
        For Each table In Application.OpenForms.OfType(Of TahoeRegisterTable)().ToList()
            table.RegisterUpdate = Nothing
            table.Dispose()
        Next
    End Sub

    Private Function ShownPage(frm As MainForm) As Form
        Application.DoEvents()
        Return Application.OpenForms.Cast(Of Form)().Single(Function(f) f IsNot frm AndAlso f.Visible)
    End Function

    ''' <summary>Sets the control to another value, as a user would.</summary>
    Private Sub Change(control As Control)
        If TypeOf control Is NumericUpDown Then
            Dim nud = DirectCast(control, NumericUpDown)
            nud.Value = If(nud.Value = nud.Maximum, nud.Minimum, nud.Maximum)
        ElseIf TypeOf control Is ComboBox Then
            Dim cbo = DirectCast(control, ComboBox)
            cbo.SelectedIndex = If(cbo.SelectedIndex = cbo.Items.Count - 1, 0, cbo.Items.Count - 1)
        Else
            DirectCast(control, CheckBox).Checked = Not DirectCast(control, CheckBox).Checked
        End If
    End Sub

    <Theory>
    <InlineData("tsmPhaseFrequency_Click", "cboLoopAFsw", "LP0_OSRATE")>
    <InlineData("tsmInputSettings_Click", "cboVinSource", "VIN_SRC_SEL")>
    <InlineData("tsmCurrentSense_Click", "cboLoopACurrentSenseType", "LP0_DCR_MODE")>
    <InlineData("tsmTempSettings_Click", "nudLoopATempOffset", "ATSEN_TEMP_TRIM")>
    <InlineData("tsmOnOffSettings_Click", "cboVRShutdownOnFault", "MODE_SHUTDOWN_FAULT")>
    <InlineData("tsmFeedbackLoop_Click", "chkLoopAVinScaleEnable", "LP0_PID_SCALE_VIN_EN")>
    <InlineData("tsmNonlinearControl_Click", "nudLoopAAtrh1Threshold", "LP0_ATRH1_PS01_THR")>
    <InlineData("tsmCurrentBalance_Click", "nudLoopAKp", "LP0_IBAL_KP")>
    <InlineData("tsmPowerStateTransition_Click", "chkLoopAIgnoreSetPS", "PD_IGNORE_PS")>
    <InlineData("tsmIntelSVID_Click", "nudLoopASRFast", "LP0_DVID_SR_FAST")>
    <InlineData("tsmAMDSVI2_Click", "cboHeaderSetting", "SVI2_SWAP_LP0_LP1_ADDR")>
    <InlineData("tsmNvidiaPWM_Click", "cboVbootSelection", "PWM_VID_VBOOT_VID_SEL")>
    <InlineData("tsmTelemetry_Click", "nudLoopASlowFilter", "LP0_KFP_SLOW_INDEX")>
    <InlineData("tsmMultiFunction_Click", "cboBVRREADYFunction", "GP0_PAD_SEL")>
    <InlineData("tsmMISC_Click", "nudLoopADutyCycle", "LP0_FORCE_DUTY")>
    <InlineData("tsmOverclocking_Click", "chkEnableOverclocking", "OVERCLOCK_EN")>
    <InlineData("tsmEngineering_Click", "cboLoopAPfmStartHigh", "LP0_PFM_EN_START_HIGH")>
    <InlineData("tsmCurrentSenseEstimator_Click", "cboLoopAPwmwinTrDly", "LP0_PWMWIN_TR_DLY")>
    <InlineData("tsmBriveria_Click", "cboLoopBPowerStateType", "LP1_GAMER_PS_EN")>
    <InlineData("tsmNorrano_Click", "cboFanFrequency", "GIG_PWM_FAN_SEL")>
    Public Sub DesignPageWritesTheChangedValue(handler As String, controlName As String, registerName As String)
        Dim frm = TahoeBoard()
        AnswerMessages()
        Click(frm, handler)
        Dim page = ShownPage(frm)
        Dim register = TahoeRegisterDictionary(registerName.ToLower)
        Dim before = UsbCommandModule.GetRegisterValue(0, 0, register)
        Change(page.Controls.Find(controlName, True).Single())
        Click(page, "btnWrite_Click")
        Application.DoEvents()
        Assert.NotEqual(before, UsbCommandModule.GetRegisterValue(0, 0, register))
        Assert.Empty(Messages)
    End Sub

    ''' <summary>Current Sense Estimator writes each loop's auto-zero setting into that loop's own register.</summary>
    <Fact>
    Public Sub CurrentSenseEstimatorWritesEachLoopsAutoZero()
        Dim frm = TahoeBoard()
        AnswerMessages()
        Click(frm, "tsmCurrentSenseEstimator_Click")
        Dim page = ShownPage(frm)
        DirectCast(page.Controls.Find("cboLoopAAutoZero", True).Single(), ComboBox).SelectedIndex = 2
        DirectCast(page.Controls.Find("cboLoopBAutoZero", True).Single(), ComboBox).SelectedIndex = 5
        Click(page, "btnWrite_Click")
        Assert.Equal(2, UsbCommandModule.GetRegisterValue(0, 0, Tahoe.VS0_AUTO_ZERO))
        Assert.Equal(5, UsbCommandModule.GetRegisterValue(0, 0, Tahoe.VS1_AUTO_ZERO))
        Assert.Empty(Messages)
    End Sub

    <Theory>
    <InlineData("tsmVoutSettings_Click", "LP0_VOUT_MAX")>
    <InlineData("tsmMFRInfo_Click", "MFR_REVISION")>
    Public Sub RegisterGridPageWritesTheEditedRow(handler As String, registerName As String)
        Dim frm = TahoeBoard()
        AnswerMessages()
        Click(frm, handler)
        Dim page = ShownPage(frm)
        Dim grid = DirectCast(page.Controls.Find("dgvLoopA", True).Single(), DataGridView)
        grid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(0).Value) = registerName.ToLower).Cells(1).Value = 7
        Click(page, "btnWrite_Click")
        Assert.Equal(7, UsbCommandModule.GetRegisterValue(0, 0, TahoeRegisterDictionary(registerName.ToLower)))
        Assert.Empty(Messages)
    End Sub

    ''' <summary>
    ''' The register tables, each for the customer that its menu item is shown to (the Briveria item
    ''' opens the Register Map with the customer's registers listed).
    ''' </summary>
    <Theory>
    <InlineData("tsmBriveriaRegisterTable_Click", "BRIVERIA", "LP0_GAMER_VID")>
    <InlineData("tsmSonyRegisterTable_Click", "Sony", "PG70_STATUS_08_ADDR")>
    Public Sub RegisterTableWritesTheSelectedField(handler As String, customer As String, registerName As String)
        Dim frm = TahoeBoard()
        GlobalVariables.Board.Customer = customer
        DropRegisterMap()
        AnswerMessages()
        Click(frm, handler)
        Dim table = ShownPage(frm)
        Dim register = TahoeRegisterDictionary(registerName.ToLower)
        Dim pages = DirectCast(table.Controls.Find("tbcRegister", True).Single(), TabControl)
        pages.SelectedIndex = register.PageIndex
        DirectCast(pages.TabPages(register.PageIndex).Controls(0), ListBox).SelectedItem = registerName.ToLower
        DirectCast(table.Controls.Find("nudRegisterValue", True).Single(), NumericUpDown).Value = 3
        Click(table, "btnWriteRegister_Click")
        Assert.Equal(3, UsbCommandModule.GetRegisterValue(0, 0, register))
        Assert.Empty(Messages)
    End Sub

    ''' <summary>
    ''' The Sony register table writes a word; turned to a page with no register picked and closed (it
    ''' hides), it stays quiet while another page writes and refreshes the open pages.
    ''' </summary>
    <Fact>
    Public Sub SonyTableWritesAWordAndLetsOtherPagesWrite()
        Dim frm = TahoeBoard()
        GlobalVariables.Board.Customer = "Sony"
        Try
            AnswerMessages()
            Click(frm, "tsmSonyRegisterTable_Click")
            Dim table = OpenPage(Of TahoeSonyRegisterTable)()
            table.txtWordAddress.Text = Hex(Tahoe.LP0_KAVP.Address).PadLeft(4, "0"c)
            table.txtWordData.Text = Hex(1 << Tahoe.LP0_KAVP.Start).PadLeft(4, "0"c)
            Click(table, "btnWordWrite_Click")
            Assert.Equal(1, UsbCommandModule.GetRegisterValue(0, 0, Tahoe.LP0_KAVP))
            table.tbcRegister.SelectedIndex = 2
            table.Close()
            Click(frm, "tsmManualVIDControl_Click")
            Dim page = OpenPage(Of TahoeVoutControl)()
            DirectCast(page.Controls.Find("cboLoopBVout", True).Single(), ComboBox).SelectedItem = "0.010"
            Click(page, "btnWrite_Click")
            Assert.Equal(154, UsbCommandModule.GetRegisterValue(0, 0, Tahoe.LP1_VID_SETTING_I2C))
            Assert.Empty(Messages)
        Finally
            GlobalVariables.Board.Customer = ""
        End Try
    End Sub

    ''' <summary>
    ''' Save Device File writes the .xsf that the programming-file generator takes in, through Add file
    ''' (Browse) into two image slots: the second file dialog opens at the file added first.
    ''' </summary>
    <Fact>
    Public Sub SavedDeviceFileLoadsIntoTheProgrammingFileGenerator()
        Dim frm = TahoeBoard()
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "tahoe-device-test.xsf")
        Run(frm, "TahoeSaveDeviceFile", file, 0, 0)
        Assert.Contains("Part Number : XDPE10280", IO.File.ReadAllText(file))
        AnswerMessages()
        Run(frm, "TahoeGenerateMicFile", "XDPE10280")
        Dim generator = OpenPage(Of TahoeMicFileGenerator)()
        AnswerFileDialog(file)
        Click(generator, "btnBrowse_Click")
        Run(generator, "lblConfigFile_Click", generator.Controls("lblConfigFile1"), EventArgs.Empty)
        AnswerFileDialog(file)
        Click(generator, "btnBrowse_Click")
        Assert.True(Messages.Count = 0, String.Join(" | ", Messages))
        Assert.Equal({"tahoe-device-test.xsf", "tahoe-device-test.xsf"}, {generator.Controls("lblConfigFile0").Text, generator.Controls("lblConfigFile1").Text})
        generator.Close()
    End Sub

    ''' <summary>
    ''' Two saved devices through Browse into two image slots make an .xcf; loaded into a new generator and
    ''' created again, it holds the same images and checksums.
    ''' </summary>
    <Fact>
    Public Sub ProgrammingFileLoadedAndCreatedAgainKeepsItsChecksums()
        Dim frm = TahoeBoard()
        Run(frm, "AddDevice", 0, "XDPE10280", CByte(&H42))
        Run(frm, "TahoeGenerateMicFile", "XDPE10280")
        Dim saved = ProgrammingFileOfTwoSavedDevices(frm, OpenPage(Of TahoeMicFileGenerator)())
        OpenPage(Of TahoeMicFileGenerator)().Close()
        Run(frm, "TahoeGenerateMicFile", "XDPE10280")
        Dim generator = OpenPage(Of TahoeMicFileGenerator)()
        Dim again = IO.Path.ChangeExtension(saved.Files(1), "xcf")
        IO.File.Delete(again)
        AnswerFileDialog(IO.Path.ChangeExtension(saved.Files(0), "xcf"))
        Run(generator, "btnLoad_Click", generator, EventArgs.Empty)
        AnswerFileDialog(again)
        Run(generator, "btnCreate_Click", generator, EventArgs.Empty)
        Assert.Equal(saved.Xcf.SkipWhile(Function(line) Not line.StartsWith("[Image")), IO.File.ReadAllLines(again).SkipWhile(Function(line) Not line.StartsWith("[Image")))
    End Sub

    ''' <summary>
    ''' Created once, then a higher image slot added and created again: the second file enables the select
    ''' pin of its own last image alone, as the first did of its last one.
    ''' </summary>
    <Fact>
    Public Sub ProgrammingFileCreatedAgainEnablesOnlyItsLastImage()
        Dim frm = TahoeBoard()
        Run(frm, "AddDevice", 0, "XDPE10280", CByte(&H42))
        Run(frm, "TahoeGenerateMicFile", "XDPE10280")
        Dim generator = OpenPage(Of TahoeMicFileGenerator)()
        Dim first = ProgrammingFileOfTwoSavedDevices(frm, generator)
        Dim again = IO.Path.ChangeExtension(first.Files(1), "xcf")
        IO.File.Delete(again)
        Run(generator, "lblConfigFile_Click", generator.Controls("lblConfigFile2"), EventArgs.Empty)
        AnswerFileDialog(first.Files(1))
        Run(generator, "btnBrowse_Click", generator, EventArgs.Empty)
        AnswerFileDialog(again)
        Run(generator, "btnCreate_Click", generator, EventArgs.Empty)
        Assert.Empty(Messages)
        Dim second = IO.File.ReadAllLines(again)
        Dim image = Function(xcf As String(), n As Integer) xcf.SkipWhile(Function(line) Not line.StartsWith("[Image 0" & n & "]")).Take(14).Select(Function(line) line.Replace("[Image 0" & n & "]", "")).ToList()
        ' The same device file in slots 1 and 2: only slot 2 is enabled now, as slot 1 was the first time.
        Assert.Equal(image(first.Xcf, 1), image(second, 2))
        Assert.NotEqual(image(first.Xcf, 1), image(second, 1))
    End Sub

    ''' <summary>Device menu › Add Device › Tahoe › XDPE10280, with DCR sense picked in the dialog that follows.</summary>
    <Fact>
    Public Sub AddDeviceMenuAddsTheTahoePart()
        Dim frm = TahoeBoard()
        Dim dialogWatch As New Timer With {.Interval = 200}
        AddHandler dialogWatch.Tick, Sub()
                                         For Each dialog In Application.OpenForms.OfType(Of IntelDcrOrIntegrated)().Where(Function(f) f.Visible).ToList()
                                             dialog.radIntelDcr.Checked = True
                                             dialog.btnOK.PerformClick()
                                         Next
                                     End Sub
        dialogWatch.Start()
        Try
            Run(frm, "tsmAddDevice_Click", frm.tsmXDPE10280, EventArgs.Empty)
        Finally
            ' Add Device starts the main form's status timer and the USB timer: the other tests run without them.
            dialogWatch.Stop()
            frm.Timer1.Stop()
            UsbCommandModule.StopUsbTimer()
        End Try
        Dim device = GlobalVariables.Board.Group(0).Device(1)
        Assert.Equal("Tahoe", device.Family)
        Assert.Equal("XDPE10280", device.PartNumber)
    End Sub

    ''' <summary>Write All Devices, then Read All Registers from Device, through the adapter stand-in.</summary>
    <Fact>
    Public Sub TahoeDeviceIsWrittenAndReadBackThroughTheAdapter()
        ConnectAdapter("40")
        Try
            Dim frm = TahoeBoard()
            Dim device = GlobalVariables.Board.Group(0).Device(0)
            device.i2cAddress = &H40
            device.i2cOK = 2
            Click(frm, "tsmWriteAllDevices_Click")
            UsbCommandModule.UpdateRegisterValue(0, 0, Tahoe.LP0_NPH_MAX, 0)
            Click(frm, "tsmReadDevice_Click")
            Assert.Equal(4, UsbCommandModule.GetRegisterValue(0, 0, Tahoe.LP0_NPH_MAX))
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    ''' <summary>
    ''' Save Registers to NVM programs the new part through the adapter stand-in: its attempts left drop by one, and
    ''' after a later change Restore Registers from NVM reads back the saved value.
    ''' </summary>
    <Fact>
    Public Sub NvmSaveProgramsTheTahoeDeviceAndRestoreLoadsItBack()
        ConnectAdapter("40")
        Dim steps As New Timer With {.Interval = 200}, confirm As New Timer With {.Interval = 200}
        Try
            Dim frm = TahoeBoard()
            GlobalVariables.Board.Group(0).Device(0).i2cOK = 2
            UsbCommandModule.WriteRegister(0, 0, Tahoe.LP0_NPH_MAX)
            Dim attempts As String = Nothing, status As String = Nothing
            ' Two timers, as a timer waits for its own tick: one answers the dialogs, the other the warning.
            AddHandler steps.Tick,
                Sub()
                    For Each save In Application.OpenForms.OfType(Of NVMSaveRegisters)().Where(Function(f) f.Visible).ToList()
                        attempts = CStr(save.dgvRailList.Rows(0).Cells(2).Value)
                        save.btnUpload.PerformClick()
                        attempts &= " " & CStr(save.dgvRailList.Rows(0).Cells(2).Value)
                        status = save.tssMessage.Text
                        save.Close()
                    Next
                    For Each restore In Application.OpenForms.OfType(Of NVMRestoreRegisters)().Where(Function(f) f.Visible).ToList()
                        restore.btnOK.PerformClick()
                        restore.Close()
                    Next
                End Sub
            AddHandler confirm.Tick,
                Sub()
                    For Each warning In Application.OpenForms.OfType(Of NVMUploadWarning)().ToList()
                        warning.btnOK.PerformClick()
                    Next
                End Sub
            steps.Start()
            confirm.Start()
            Click(frm, "tsmSaveRegistersToNVM_Click")
            UsbCommandModule.UpdateRegisterValue(0, 0, Tahoe.LP0_NPH_MAX, 2)
            UsbCommandModule.WriteRegister(0, 0, Tahoe.LP0_NPH_MAX)
            Click(frm, "tsmRestoreNVMToRegisters_Click")
            Assert.Equal({"10 9", "NVM upload succeeded"}, {attempts, status})
            Assert.Equal(4, UsbCommandModule.GetRegisterValue(0, 0, Tahoe.LP0_NPH_MAX))
        Finally
            steps.Stop()
            confirm.Stop()
            DisconnectAdapter()
        End Try
    End Sub

    ''' <summary>Manual VID Control: loop B's voltage is sent as its VID code, counted down from 1.55 V in 10 mV steps.</summary>
    <Fact>
    Public Sub ManualVidControlWritesTheLoopBVidCode()
        Dim frm = TahoeBoard()
        AnswerMessages()
        Click(frm, "tsmManualVIDControl_Click")
        Dim page = OpenPage(Of TahoeVoutControl)()
        DirectCast(page.Controls.Find("cboLoopBVout", True).Single(), ComboBox).SelectedItem = "0.010"
        Click(page, "btnWrite_Click")
        Assert.Equal(154, UsbCommandModule.GetRegisterValue(0, 0, Tahoe.LP1_VID_SETTING_I2C))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub SummaryListsTheRegisterValues()
        Dim frm = TahoeBoard()
        Click(frm, "tsbSummary_Click")
        Dim summary = OpenPage(Of TahoeSummary)().Controls.OfType(Of ListView)().Single()
        Assert.Equal("0x4", summary.Items.Cast(Of ListViewItem)().Single(Function(row) row.Text = "lp0_nph_max").SubItems(3).Text)
    End Sub

    Private Function RegisterMap(frm As MainForm) As TahoeRegisterTable
        DropRegisterMap()
        Click(frm, "tsmBriveriaRegisterTable_Click")
        Dim table = OpenPage(Of TahoeRegisterTable)()
        table.tbcRegister.SelectedIndex = 0
        Return table
    End Function

    ''' <summary>Register Map: the keyword typed in the search box lists the registers whose names hold it.</summary>
    <Fact>
    Public Sub RegisterMapSearchFindsTheTypedName()
        Dim table = RegisterMap(TahoeBoard())
        table.txtKeyWord.Text = "nph_max"
        Assert.Contains("lp0_nph_max", table.lbxSearchResult.Items.Cast(Of String)())
    End Sub

    ''' <summary>Register Map: a register double-clicked into the group list, its value edited, and Write Group.</summary>
    <Fact>
    Public Sub RegisterMapWritesACommandGroup()
        Dim frm = TahoeBoard()
        AnswerMessages()
        Dim table = RegisterMap(frm)
        Dim list = DirectCast(table.tbcRegister.TabPages(0).Controls(0), ListBox)
        list.SelectedItem = "lp0_kavp"
        table.dgvGroupCommand.Rows.Clear()
        Run(table, "lbxRegisterPage_DoubleClick", list, EventArgs.Empty)
        table.dgvGroupCommand.Rows(0).Cells(3).Value = "1F"
        Click(table, "btnGroupWrite_Click")
        Assert.Equal(31, UsbCommandModule.GetRegisterValue(0, 0, Tahoe.LP0_KAVP))
        Assert.Empty(Messages)
    End Sub

    ''' <summary>Register Map: a raw word written by page and address lands in the field at that word.</summary>
    <Fact>
    Public Sub RegisterMapWritesAWord()
        Dim frm = TahoeBoard()
        AnswerMessages()
        Dim table = RegisterMap(frm)
        table.txtWordAddress.Text = Hex(Tahoe.LP0_KAVP.Page) & Hex(Tahoe.LP0_KAVP.Address).PadLeft(2, "0"c)
        table.txtWordData.Text = Hex(6 << Tahoe.LP0_KAVP.Start).PadLeft(4, "0"c)
        Click(table, "btnWordWrite_Click")
        Assert.Equal(6, UsbCommandModule.GetRegisterValue(0, 0, Tahoe.LP0_KAVP))
        Assert.Empty(Messages)
    End Sub

    ''' <summary>
    ''' A new XDPE10280 from the Device menu (DCR sense, the dialog's first choice), on its default
    ''' image: each Design page opens and its Write writes with no exception and no validation mark.
    ''' </summary>
    <Fact>
    Public Sub NewDeviceDesignPagesOpenAndWrite()
        Assert.Empty(DesignPageFaults(BoardFromMenu(MainModule.frmMain.tsmXDPE10280)))
    End Sub

    ''' <summary>
    ''' Current Sense in loop mode 3 on bond option 0: loop B's phase 2 offset shows and writes back
    ''' CH7_IOFFSET, the register that Write puts it in.
    ''' </summary>
    <Fact>
    Public Sub CurrentSenseKeepsLoopBPhase2OffsetInItsRegister()
        Dim frm = TahoeBoard()
        UsbCommandModule.UpdateRegisterValue(0, 0, Tahoe.LOOP_MODE, 3)
        UsbCommandModule.UpdateRegisterValue(0, 0, Tahoe.BOND_OPTION_TRIM, 0)
        UsbCommandModule.UpdateRegisterValue(0, 0, Tahoe.CH4_IOFFSET, 5)
        UsbCommandModule.UpdateRegisterValue(0, 0, Tahoe.CH7_IOFFSET, 2)
        AnswerMessages()
        Click(frm, "tsmCurrentSense_Click")
        Click(ShownPage(frm), "btnWrite_Click")
        Assert.Equal(2, UsbCommandModule.GetRegisterValue(0, 0, Tahoe.CH7_IOFFSET))
        Assert.Empty(Messages)
    End Sub

    ''' <summary>Current Balance's error timer ticks on while no device is selected in the main window.</summary>
    <Fact>
    Public Sub CurrentBalanceTimerTicksWithNoDeviceSelected()
        Dim frm = TahoeBoard()
        Click(frm, "tsmCurrentBalance_Click")
        Dim page = OpenPage(Of TahoeCurrentBalance)()
        Try
            GlobalVariables.SelectedDeviceIndex = -1
            Run(page, "tmrErrorProvider_Tick", page.tmrErrorProvider, EventArgs.Empty)
            Assert.True(page.tmrErrorProvider.Enabled)
        Finally
            SelectDevice(0, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Feedback Loop: a loop B PID scaling the device holds past the list's items is refreshed as no
    ''' selection, and Write leaves it as the device holds it.
    ''' </summary>
    <Fact>
    Public Sub FeedbackLoopWriteKeepsAnUnlistedPidScaling()
        Dim frm = TahoeBoard()
        AnswerMessages()
        Click(frm, "tsmFeedbackLoop_Click")
        Dim page = OpenPage(Of TahoeFeedbackLoop)()
        UsbCommandModule.UpdateRegisterValue(0, 0, Tahoe.LP1_PID_NPH_SCALE_STRENGTH, 5)
        frm.NotifyPropertyChanged("Tahoe")
        Assert.Equal(-1, page.cboLoopBPidScaling.SelectedIndex)
        Click(page, "btnWrite_Click")
        Assert.Equal(5, UsbCommandModule.GetRegisterValue(0, 0, Tahoe.LP1_PID_NPH_SCALE_STRENGTH))
    End Sub

    ''' <summary>
    ''' Misc in loop mode 3 on bond option 0: loop B's phase 2 gain shows CH7_APC, the channel that its
    ''' open-loop box uses, not loop A's phase 4 channel.
    ''' </summary>
    <Fact>
    Public Sub MiscShowsLoopBPhase2GainFromItsChannel()
        Dim frm = TahoeBoard()
        UsbCommandModule.UpdateRegisterValue(0, 0, Tahoe.LOOP_MODE, 3)
        UsbCommandModule.UpdateRegisterValue(0, 0, Tahoe.BOND_OPTION_TRIM, 0)
        UsbCommandModule.UpdateRegisterValue(0, 0, Tahoe.CH4_APC, 5)
        UsbCommandModule.UpdateRegisterValue(0, 0, Tahoe.CH7_APC, 2)
        AnswerMessages()
        Click(frm, "tsmMISC_Click")
        Assert.Equal(0.002D, OpenPage(Of TahoeMisc)().nudLoopBIsenGainPh2.Value)
        Assert.Empty(Messages)
    End Sub

    ''' <summary>
    ''' Pages left open while the board node is selected (no device) stay quiet when the main window
    ''' reads the devices and tells the pages that the Tahoe registers changed.
    ''' </summary>
    <Fact>
    Public Sub OpenPagesStayQuietWhenTheBoardIsReadWithNoDeviceSelected()
        Dim frm = TahoeBoard()
        AnswerMessages()
        For Each item In {"tsmPhaseFrequency_Click", "tsmPowerStateTransition_Click", "tsmNvidiaPWM_Click", "tsmIntelSVID_Click", "tsmTempSettings_Click", "tsmTelemetry_Click",
                          "tsmOnOffSettings_Click", "tsmNonlinearControl_Click", "tsmOverclocking_Click", "tsmAMDSVI2_Click"}
            Click(frm, item)
        Next
        Try
            GlobalVariables.SelectedDeviceIndex = -1
            frm.NotifyPropertyChanged("Tahoe")
            Assert.Empty(Messages)
        Finally
            SelectDevice(0, 0)
        End Try
    End Sub

    ''' <summary>Summary, opened with the board's second device selected, lists that device's values.</summary>
    <Fact>
    Public Sub SummaryListsTheSelectedDevicesValues()
        Dim frm = TahoeBoard()
        Run(frm, "AddDevice", 0, "XDPE10280", CByte(&H42))
        UsbCommandModule.UpdateRegisterValue(0, 1, Tahoe.LP0_NPH_MAX, 7)
        SelectDevice(0, 1)
        Click(frm, "tsbSummary_Click")
        Dim summary = OpenPage(Of TahoeSummary)().Controls.OfType(Of ListView)().Single()
        Assert.Equal("0x7", summary.Items.Cast(Of ListViewItem)().Single(Function(row) row.Text = "lp0_nph_max").SubItems(3).Text)
    End Sub

    ''' <summary>
    ''' Register Map: a search result double-clicked into the group list, while its page list still holds
    ''' it and a register of another page was picked since, carries its own value into Write Group.
    ''' </summary>
    <Fact>
    Public Sub RegisterMapSearchResultJoinsTheGroupWithItsOwnValue()
        Dim frm = TahoeBoard()
        UsbCommandModule.UpdateRegisterValue(0, 0, Tahoe.LP0_KAVP, 6)
        AnswerMessages()
        Dim table = RegisterMap(frm)
        DirectCast(table.tbcRegister.TabPages(2).Controls(0), ListBox).SelectedItem = "lp0_nph_max"
        DirectCast(table.tbcRegister.TabPages(0).Controls(0), ListBox).SelectedItem = "lp0_kavp"
        table.txtKeyWord.Text = "nph_max"
        table.lbxSearchResult.SelectedItem = "lp0_nph_max"
        Run(table.lbxSearchResult, "OnClick", EventArgs.Empty)
        table.dgvGroupCommand.Rows.Clear()
        Run(table, "lbxSearchResult_DoubleClick", table.lbxSearchResult, EventArgs.Empty)
        Click(table, "btnGroupWrite_Click")
        Assert.Equal(4, UsbCommandModule.GetRegisterValue(0, 0, Tahoe.LP0_NPH_MAX))
        Assert.Empty(Messages)
    End Sub

End Class
