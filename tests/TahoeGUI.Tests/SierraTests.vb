Imports System.Reflection
Imports System.Windows.Forms
Imports TahoeGUI

''' <summary>
''' The Sierra family's jobs, each started from the main form's menu handler for an XDPE12284A
''' added through Add Device, on the offline device image or through the adapter stand-in.
''' </summary>
Public Class SierraTests
    Implements IDisposable

    Private Const Part As String = "XDPE12284A"
    Private ReadOnly OnLineAtStart As Boolean = GlobalVariables.OnLineMode
    Private ReadOnly LevelAtStart As String = GlobalVariables.Board.UserLevel

    ''' <summary>The other tests find the online mode and user level as they were before this one.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        GlobalVariables.OnLineMode = OnLineAtStart
        GlobalVariables.Board.UserLevel = LevelAtStart
    End Sub

    <Fact>
    Public Sub AddDeviceMakesASierraDevice()
        Dim frm = BoardWith(Part)
        Dim device = GlobalVariables.Board.Group(0).Device(0)
        Assert.Equal("Sierra", device.Family)
        Assert.EndsWith("(" & Part & ")", frm.trvDeviceMgr.Nodes(0).Nodes(0).Nodes(0).Text)
    End Sub

    ''' <summary>
    ''' Each design page opens from its menu item, shows the register of one of its controls, and
    ''' its Write puts the value set on that control into the register, which the page shows again.
    ''' </summary>
    <Theory>
    <InlineData("tsmPhaseFrequency_Click", "SierraPhaseAndFrequency", "chkAutoPhaseDetect")>
    <InlineData("tsmInputSettings_Click", "SierraInputSettings", "nudVinFixed")>
    <InlineData("tsmTempSettings_Click", "SierraTempSettings", "nudTsen1Offset")>
    <InlineData("tsmOnOffSettings_Click", "SierraOnOffSettings", "nudConfigDelay")>
    <InlineData("tsmFeedbackLoop_Click", "SierraFeedbackLoop", "chkLoopAVinScaleEnable")>
    <InlineData("tsmNonlinearControl_Click", "SierraNonLinearControl", "nudLoopAAtrh1Threshold")>
    <InlineData("tsmCurrentBalance_Click", "SierraCurrentBalance", "cboLoopADetectionDuration")>
    <InlineData("tsmPowerStateTransition_Click", "SierraPowerStateTransition", "nudLoopARebalancingTime")>
    <InlineData("tsmIntelSVID_Click", "SierraSVID", "nudLoopATempMax")>
    <InlineData("tsmAMDSVI2_Click", "SierraSVI2", "chkEnableLanletraOCP")>
    <InlineData("tsmNvidiaPWM_Click", "SierraPWM", "nudLoopAPhaseCount")>
    <InlineData("tsmMultiFunction_Click", "SierraMultiFunction", "cboBvrReadyFunction")>
    <InlineData("tsmMISC_Click", "SierraMisc", "nudLoopADutyCycle")>
    <InlineData("tsmOverclocking_Click", "SierraOverclocking", "chkEnableOverclocking")>
    <InlineData("tsmPMBusConfiguration_Click", "SierraPMBusConfiguration", "cboLoopAMarginLow")>
    <InlineData("tsmEngineering_Click", "SierraEngineering", "cboLoopAPfmStartHigh")>
    <InlineData("tsmCurrentSenseEstimator_Click", "SierraCurrentSenseEstimator", "cboLoopAPwmwinTrDly")>
    <InlineData("tsmBriveria_Click", "SierraBriveria", "chkLoopAEnableGamerPin")>
    <InlineData("tsmNorrano_Click", "SierraNorrano", "cboFanFrequency")>
    <InlineData("tsmTorritix_Click", "SierraTorritix", "nudIoffset")>
    Public Sub DesignPageWritesTheRegisterOfItsControl(handler As String, pageName As String, controlName As String)
        Dim frm = OfflineBoard()
        GlobalVariables.Board.UserLevel = "MOUNTAIN"
        ' Four phases at an OSRATE that the four-phase frequency table holds; Loop B has no phases.
        UsbCommandModule.UpdateRegisterValue(0, 0, SierraRegisterModule.Sierra.LP0_NPH_MAX, 4)
        UsbCommandModule.UpdateRegisterValue(0, 0, SierraRegisterModule.Sierra.LP0_OSRATE, 9)
        UsbCommandModule.UpdateRegisterValue(0, 0, SierraRegisterModule.Sierra.LP1_OSRATE, 9)
        Click(frm, handler)
        Dim page = VisiblePage(pageName)
        Dim register = ControlRegister(page, controlName)
        Dim control = page.Controls.Find(controlName, True).Single()
        Dim before = UsbCommandModule.GetRegisterValue(0, 0, register)

        Dim shown = ChangeAsAUser(control)
        WriteButton(page).PerformClick()

        Assert.NotEqual(before, UsbCommandModule.GetRegisterValue(0, 0, register))
        Assert.Equal(shown, ValueOf(control))
    End Sub

    ''' <summary>Current Sense Estimator writes each loop's auto-zero setting into that loop's own register.</summary>
    <Fact>
    Public Sub CurrentSenseEstimatorWritesEachLoopsAutoZero()
        Dim frm = OfflineBoard()
        UsbCommandModule.UpdateRegisterValue(0, 0, SierraRegisterModule.Sierra.LP1_NPH_MAX, 1)
        Click(frm, "tsmCurrentSenseEstimator_Click")
        Dim page = VisiblePage("SierraCurrentSenseEstimator")
        CType(page.Controls.Find("cboLoopAAutoZero", True).Single(), ComboBox).SelectedIndex = 2
        CType(page.Controls.Find("cboLoopBAutoZero", True).Single(), ComboBox).SelectedIndex = 5
        WriteButton(page).PerformClick()
        Assert.Equal(2, UsbCommandModule.GetRegisterValue(0, 0, SierraRegisterModule.Sierra.VS0_AUTO_ZERO))
        Assert.Equal(5, UsbCommandModule.GetRegisterValue(0, 0, SierraRegisterModule.Sierra.VS1_AUTO_ZERO))
    End Sub

    ''' <summary>
    ''' The pages that show the device rather than set it open from their menu items: the Output
    ''' Settings page (its register controls are not in this tree), Telemetry and the configuration
    ''' Summary (its CSV export asks for the file in a dialog).
    ''' </summary>
    <Theory>
    <InlineData("tsmVoutSettings_Click", "SierraOutputSettings")>
    <InlineData("tsmTelemetry_Click", "SierraTelemetry")>
    <InlineData("tsbSummary_Click", "SierraSummary")>
    Public Sub ViewPageOpensFromItsMenuItem(handler As String, pageName As String)
        Dim frm = OfflineBoard()
        AnswerMessages()
        Click(frm, handler)
        VisiblePage(pageName)
        Assert.True(Messages.Count = 0, String.Join("|", Messages))
    End Sub

    ''' <summary>
    ''' With the adapter, a design page's Write reaches the device: the register reads back from it.
    ''' </summary>
    <Fact>
    Public Sub DesignPageWriteReachesTheDeviceThroughTheAdapter()
        Dim frm = OnlineBoard()
        Try
            Click(frm, "tsmOnOffSettings_Click")
            Dim page = VisiblePage("SierraOnOffSettings")
            Dim register = ControlRegister(page, "nudConfigDelay")
            CType(page.Controls.Find("nudConfigDelay", True).Single(), NumericUpDown).Value = 7
            WriteButton(page).PerformClick()
            UsbCommandModule.UpdateRegisterValue(0, 0, register, 0)
            Assert.Equal(0, UsbCommandModule.ReadRegister(0, 0, register))
            Assert.Equal(7, UsbCommandModule.GetRegisterValue(0, 0, register))
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    ''' <summary>
    ''' PMBus Commands writes the value set for a command to the device, and a Read brings it back.
    ''' </summary>
    <Fact>
    Public Sub PmbusCommandWritesAndReadsBack()
        Dim frm = OnlineBoard()
        Try
            Click(frm, "tsmPMBus_Click")
            Dim page = CType(VisiblePage("SierraPMBus"), SierraPMBus)
            page.cboPMBcommand.SelectedItem = page.cboPMBcommand.Items.Cast(Of Object)().First(Function(item) CStr(item).StartsWith("27"))
            Dim loopA = CType(Member(page, "nudLoop"), NumericUpDown())(0)
            loopA.Value = 10
            page.btnWrite.PerformClick()
            GlobalVariables.Board.Group(0).Device(0).PMBusData(0, &H27) = "0000"
            page.btnRead.PerformClick()
            Assert.Equal(10, loopA.Value)
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    ''' <summary>
    ''' Multi Function, refreshed for a part that uses a pin group another part greys out, shows that
    ''' group from the registers: the FAULT2 pin of an XDPE12286A after an XDPE12284A.
    ''' </summary>
    <Fact>
    Public Sub MultiFunctionRefreshFillsTheGroupsThePartEnables()
        Dim frm = OfflineBoard()
        Run(frm, "AddDevice", 0, "XDPE12286A", CByte(&H41))
        ' Code 3 is the Fault2 function.
        UsbCommandModule.UpdateRegisterValue(0, 1, SierraRegisterModule.Sierra.FAULT2_PAD_SEL, 3)
        SelectDevice(0, 0)
        Click(frm, "tsmMultiFunction_Click")
        Dim page = CType(VisiblePage("SierraMultiFunction"), SierraMultiFunction)
        SelectDevice(0, 1)
        Click(page, "btnRefresh_Click")
        Assert.True(page.grpFAULT2.Enabled)
        Assert.Equal("Fault2", page.cboFault2Function.Text)
    End Sub

    ''' <summary>
    ''' Save Registers to NVM lists the Sierra rail with the attempts the device has left, and its
    ''' Upload, once confirmed, commits the registers and reports success.
    ''' </summary>
    <Fact>
    Public Sub NvmSaveCommitsTheSierraRail()
        Dim frm = OnlineBoard()
        Try
            UsbCommandModule.UpdateRegisterValue(0, 0, SierraRegisterModule.Sierra.B1_MTP_REM_S, 5)
            UsbCommandModule.WriteRegister(0, 0, SierraRegisterModule.Sierra.B1_MTP_REM_S)
            Dim rail As String = Nothing, status As String = Nothing
            ' Two timers, as a timer waits for its own tick: one answers the save dialog, the other
            ' the warning that its Upload shows.
            Dim steps As New Timer With {.Interval = 200}
            AddHandler steps.Tick,
                Sub()
                    For Each save In Application.OpenForms.OfType(Of NVMSaveRegisters)().Where(Function(f) rail Is Nothing).ToList()
                        rail = save.dgvRailList.Rows(0).Cells(1).Value & " " & save.dgvRailList.Rows(0).Cells(2).Value
                        save.btnUpload.PerformClick()
                        status = save.tssMessage.Text
                        save.Close()
                    Next
                End Sub
            Dim confirm As New Timer With {.Interval = 200}
            AddHandler confirm.Tick,
                Sub()
                    For Each warning In Application.OpenForms.OfType(Of NVMUploadWarning)().ToList()
                        warning.btnOK.PerformClick()
                    Next
                End Sub
            steps.Start()
            confirm.Start()
            Click(frm, "tsmSaveRegistersToNVM_Click")
            steps.Stop()
            confirm.Stop()
            Assert.Equal("Sierra 5", rail)
            Assert.Equal("NVM upload succeeded", status)
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    ''' <summary>
    ''' On the Current Sense page every number box shown for Loop A writes the register that the page
    ''' names for it, and the sense type and power stage write LP0_DCR_MODE and LP0_TRAVELER.
    ''' </summary>
    <Fact>
    Public Sub CurrentSenseControlsChangeTheRegistersTheyName()
        Dim frm = OfflineBoard()
        ' DCR sensing on the normal power stage.
        UsbCommandModule.UpdateRegisterValue(0, 0, SierraRegisterModule.Sierra.LP0_DCR_MODE, 1)
        Click(frm, "tsmCurrentSense_Click")
        Dim page = CType(VisiblePage("SierraCurrentSense"), SierraCurrentSense)
        page.cboLoopACurrentSenseType.SelectedIndex = 1
        page.cboLoopAPowerStage.SelectedIndex = 1
        WriteButton(page)
        Dim boxes = AllControls(page.tabLoopA).OfType(Of NumericUpDown)().
            Where(Function(n) n.Visible AndAlso n.Enabled AndAlso ControlRegisterOrNothing(page, n.Name) IsNot Nothing).ToList()
        Assert.NotEmpty(boxes)
        Dim shown As New Dictionary(Of NumericUpDown, Decimal)
        For Each box In boxes
            box.Value = Math.Min(box.Maximum, box.Value + 3 * box.Increment)
            shown(box) = box.Value
        Next
        WriteButton(page).PerformClick()

        For Each box In boxes
            Assert.True(UsbCommandModule.GetRegisterValue(0, 0, ControlRegister(page, box.Name)) <> 0, box.Name)
            Assert.Equal(shown(box), box.Value)
        Next
        Assert.Equal(0, UsbCommandModule.GetRegisterValue(0, 0, SierraRegisterModule.Sierra.LP0_DCR_MODE))
        Assert.Equal(2, UsbCommandModule.GetRegisterValue(0, 0, SierraRegisterModule.Sierra.LP0_TRAVELER))
    End Sub

    ''' <summary>
    ''' The Register Map and the Sony register table write the value set for the register picked in
    ''' a page's list, and their map grid then shows the word.
    ''' </summary>
    <Theory>
    <InlineData("tsmBriveriaRegisterTable_Click", "SierraRegisterTable")>
    <InlineData("tsmSonyRegisterTable_Click", "SierraSonyRegisterTable")>
    Public Sub RegisterTableWritesThePickedRegister(handler As String, tableName As String)
        Dim frm = OfflineBoard()
        ' The level at which the tables list the registers.
        GlobalVariables.Board.UserLevel = "MOUNTAIN"
        Click(frm, handler)
        Dim table = VisiblePage(tableName)
        Dim pageList = CType(Member(table, "lbxRegisterPage"), ListBox())(0)
        pageList.SelectedIndex = 2
        Dim register = SierraRegisterModule.SierraRegisterDictionary(CStr(pageList.SelectedItem))
        CType(Member(table, "nudRegisterValue"), NumericUpDown).Value = 1234
        CType(Member(table, "btnWriteRegister"), Button).PerformClick()

        Assert.Equal(1234, UsbCommandModule.GetRegisterValue(0, 0, register))
        Dim grid = CType(Member(table, "dgvRegisterMap"), DataGridView())(0)
        Assert.Equal("04D2", CStr(grid(register.Address Mod 16 + 1, register.Address \ 16).Value))
    End Sub

    ''' <summary>
    ''' The Register Map and the Sony register table, turned back to a page whose list shows another
    ''' register, keep the value of the register picked last in the edit box after a Write, so a
    ''' second Write puts the same value into it again.
    ''' </summary>
    <Theory>
    <InlineData("tsmBriveriaRegisterTable_Click", "SierraRegisterTable")>
    <InlineData("tsmSonyRegisterTable_Click", "SierraSonyRegisterTable")>
    Public Sub RegisterTableWritesThePickedRegisterAfterATabTurn(handler As String, tableName As String)
        Dim frm = OfflineBoard()
        GlobalVariables.Board.UserLevel = "MOUNTAIN"
        Click(frm, handler)
        Dim table = VisiblePage(tableName)
        Dim lists = CType(Member(table, "lbxRegisterPage"), ListBox())
        Dim tabs = CType(Member(table, "tbcRegister"), TabControl)
        ' Load selects the first register of the first page.
        UsbCommandModule.UpdateRegisterValue(0, 0, SierraRegisterModule.SierraRegisterDictionary(CStr(lists(0).SelectedItem)), 1)
        tabs.SelectedIndex = 1
        lists(1).SelectedIndex = 2
        Dim picked = SierraRegisterModule.SierraRegisterDictionary(CStr(lists(1).SelectedItem))
        tabs.SelectedIndex = 0
        CType(Member(table, "nudRegisterValue"), NumericUpDown).Value = 0
        CType(Member(table, "btnWriteRegister"), Button).PerformClick()
        CType(Member(table, "btnWriteRegister"), Button).PerformClick()

        Assert.Equal(0, UsbCommandModule.GetRegisterValue(0, 0, picked))
    End Sub

    ''' <summary>
    ''' The Register Map's command group writes the value of each row: a register double-clicked in
    ''' a page's list becomes a row. (Saving and loading a group as .cmd asks for the file in a
    ''' dialog.)
    ''' </summary>
    <Fact>
    Public Sub RegisterMapCommandGroupWritesItsRows()
        Dim frm = OfflineBoard()
        GlobalVariables.Board.UserLevel = "MOUNTAIN"
        Click(frm, "tsmBriveriaRegisterTable_Click")
        Dim table = CType(VisiblePage("SierraRegisterTable"), SierraRegisterTable)
        Dim pageList = CType(Member(table, "lbxRegisterPage"), ListBox())(0)
        pageList.SelectedIndex = 3
        Run(table, "lbxRegisterPage_DoubleClick", pageList, EventArgs.Empty)
        Dim row = table.dgvGroupCommand.Rows(table.dgvGroupCommand.RowCount - 1)
        row.Cells(3).Value = "2A"
        table.tabRegMapOrGrpCommand.SelectedTab = table.tabGroupCommand
        table.btnGroupWrite.PerformClick()
        Assert.Equal(&H2A, UsbCommandModule.GetRegisterValue(0, 0, SierraRegisterModule.SierraRegisterDictionary(CStr(row.Cells(0).Value))))
    End Sub

    ''' <summary>A listed group command whose file is not in the Group Commands folder loads nothing into an empty grid.</summary>
    <Fact>
    Public Sub RegisterMapGroupCommandWithNoFileLeavesTheGridEmpty()
        Dim frm = OfflineBoard()
        GlobalVariables.Board.UserLevel = "MOUNTAIN"
        Click(frm, "tsmBriveriaRegisterTable_Click")
        Dim table = CType(VisiblePage("SierraRegisterTable"), SierraRegisterTable)
        table.dgvGroupCommand.Rows.Clear()
        table.lbxGroupCommand.SelectedIndex = table.lbxGroupCommand.Items.Add("saved elsewhere")
        Run(table, "LoadGroupCommand")
        Assert.Equal(0, table.dgvGroupCommand.RowCount)
    End Sub

    ''' <summary>The Register Map's Move Up and Move Down with an empty command group leave it empty.</summary>
    <Fact>
    Public Sub RegisterMapMovesNothingInAnEmptyCommandGroup()
        Dim frm = OfflineBoard()
        GlobalVariables.Board.UserLevel = "MOUNTAIN"
        Click(frm, "tsmBriveriaRegisterTable_Click")
        Dim table = CType(VisiblePage("SierraRegisterTable"), SierraRegisterTable)
        table.dgvGroupCommand.Rows.Clear()
        table.tabRegMapOrGrpCommand.SelectedTab = table.tabGroupCommand
        table.btnGroupCmdMoveUp.PerformClick()
        table.btnGroupCmdMoveDown.PerformClick()
        Assert.Equal(0, table.dgvGroupCommand.RowCount)
    End Sub

    ''' <summary>The Register Map's search lists the registers whose names hold the keyword typed.</summary>
    <Fact>
    Public Sub RegisterMapSearchFindsTheTypedName()
        Dim frm = OfflineBoard()
        GlobalVariables.Board.UserLevel = "MOUNTAIN"
        Click(frm, "tsmBriveriaRegisterTable_Click")
        Dim table = CType(VisiblePage("SierraRegisterTable"), SierraRegisterTable)
        table.txtKeyWord.Text = "nph_max"
        Assert.Contains("lp0_nph_max", table.lbxSearchResult.Items.Cast(Of String)())
    End Sub

    ''' <summary>The Register Map's word write puts the word typed in at the address typed in.</summary>
    <Fact>
    Public Sub RegisterMapWritesAWord()
        Dim frm = OfflineBoard()
        GlobalVariables.Board.UserLevel = "MOUNTAIN"
        Click(frm, "tsmBriveriaRegisterTable_Click")
        Dim table = CType(VisiblePage("SierraRegisterTable"), SierraRegisterTable)
        table.txtWordAddress.Text = "0005"
        table.txtWordData.Text = "abcd"
        table.btnWordWrite.PerformClick()
        Assert.Equal(&HABCD, UsbCommandModule.GetRegisterValue(0, 0, 0, 5))
    End Sub

    ''' <summary>The Manufacturer Info page writes the hex typed into its MFR_ID box.</summary>
    <Fact>
    Public Sub MfrInfoWritesTheTypedHex()
        Dim frm = OfflineBoard()
        Click(frm, "tsmMFRInfo_Click")
        Dim page = CType(VisiblePage("SierraMFRInfo"), SierraMFRInfo)
        page.txtMfrID.Text = "1A2B"
        WriteButton(page).PerformClick()
        Assert.Equal(&H1A2B, UsbCommandModule.GetRegisterValue(0, 0, SierraRegisterModule.Sierra.MFR_ID))
    End Sub

    ''' <summary>
    ''' Manual VID Control writes the VID of the output voltage picked for Loop B. (Loop A writes by
    ''' the device's DeviceMode, which nothing sets for a Sierra device.)
    ''' </summary>
    <Fact>
    Public Sub ManualVidControlWritesThePickedVoltage()
        Dim frm = OfflineBoard()
        UsbCommandModule.UpdateRegisterValue(0, 0, SierraRegisterModule.Sierra.LP1_NPH_MAX, 2)
        Click(frm, "tsmManualVIDControl_Click")
        Dim page = CType(VisiblePage("SierraVoutControl"), SierraVoutControl)
        Dim before = UsbCommandModule.GetRegisterValue(0, 0, SierraRegisterModule.Sierra.LP1_VID_SETTING_I2C)
        page.cboLoopBVout.SelectedIndex = page.cboLoopBVout.Items.Count - 1
        WriteButton(page).PerformClick()
        Assert.NotEqual(before, UsbCommandModule.GetRegisterValue(0, 0, SierraRegisterModule.Sierra.LP1_VID_SETTING_I2C))
    End Sub

    ''' <summary>
    ''' Save Device File writes two devices as the programming-file generator opened for the part takes them
    ''' (Browse, into two image slots), and Create writes an .xcf of two images; Load Device File adds one back.
    ''' </summary>
    <Fact>
    Public Sub ProgrammingFileGeneratorTakesTheSavedDevices()
        Dim frm = OfflineBoard()
        Run(frm, "AddDevice", 0, Part, CByte(&H42))
        Run(frm, "SierraGenerateMicFile", Part)
        Dim saved = ProgrammingFileOfTwoSavedDevices(frm, OpenPage(Of SierraMicFileGenerator)())
        Assert.Contains("Image Count : 2", saved.Xcf)
        LoadDeviceFile(frm, saved.Files(1))
        Assert.Equal(&H42, CInt(GlobalVariables.Board.Group(0).Device(2).i2cAddress))

        ' The .xcf loaded into a new generator and created again holds the same images and checksums.
        OpenPage(Of SierraMicFileGenerator)().Close()
        Run(frm, "SierraGenerateMicFile", Part)
        Dim generator = OpenPage(Of SierraMicFileGenerator)()
        Dim again = IO.Path.ChangeExtension(saved.Files(1), "xcf")
        IO.File.Delete(again)
        AnswerFileDialog(IO.Path.ChangeExtension(saved.Files(0), "xcf"))
        Run(generator, "btnLoad_Click", generator, EventArgs.Empty)
        AnswerFileDialog(again)
        Run(generator, "btnCreate_Click", generator, EventArgs.Empty)
        Assert.Equal(saved.Xcf.SkipWhile(Function(line) Not line.StartsWith("[Image")), IO.File.ReadAllLines(again).SkipWhile(Function(line) Not line.StartsWith("[Image")))
    End Sub

    ''' <summary>Each password item writes its unlock code into its password register.</summary>
    <Theory>
    <InlineData("tsmSetTrimPassword_Click", "TRIM_PASSWORD", SierraModule.SIERRA_TRIM_PASSWORD)>
    <InlineData("tsmSetNvmPassword_Click", "NVM_PASSWORD", SierraModule.SIERRA_NVM_PASSWORD)>
    <InlineData("tsmSetRegPassword_Click", "REG_PASSWORD", SierraModule.SIERRA_REG_PASSWORD)>
    Public Sub PasswordItemWritesItsCode(handler As String, registerName As String, code As Integer)
        Dim frm = OfflineBoard()
        Click(frm, handler)
        Assert.Equal(code, UsbCommandModule.GetRegisterValue(0, 0, SierraRegisterModule.SierraRegisterDictionary(registerName.ToLower)))
    End Sub

    ''' <summary>
    ''' A board with the part on it, offline as the main form's timer leaves it when no adapter
    ''' answers: the pages then write to the device image.
    ''' </summary>
    Private Function OfflineBoard() As MainForm
        Dim frm = BoardWith(Part)
        Run(frm, "Timer1_Tick", frm, EventArgs.Empty)
        frm.Timer1.Stop()
        SelectDevice(0, 0)
        ' The scale the tables size their columns by, as the main form's Load sets it at start.
        GlobalVariables.Xscale = frm.Size.Width / 712
        GlobalVariables.Yscale = frm.Size.Height / 556
        Return frm
    End Function

    ''' <summary>
    ''' A board with the part on it behind the adapter stand-in, online as the main form's timer
    ''' leaves it when the adapter answers; the device is at 40h and answering.
    ''' </summary>
    Private Function OnlineBoard() As MainForm
        ConnectAdapter("40")
        Dim frm = BoardWith(Part)
        Run(frm, "Timer1_Tick", frm, EventArgs.Empty)
        frm.Timer1.Stop()
        SelectDevice(0, 0)
        Dim device = GlobalVariables.Board.Group(0).Device(0)
        device.i2cAddress = &H40
        device.i2cOK = 2
        Return frm
    End Function

    ''' <summary>The page's Write button, once its error check has enabled it.</summary>
    Private Function WriteButton(page As Form) As Button
        Dim button = CType(page.Controls.Find("btnWrite", True).Single(), Button)
        Dim until = DateTime.Now.AddSeconds(5)
        While Not button.Enabled AndAlso DateTime.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Assert.True(button.Enabled, "Write stays disabled")
        Return button
    End Function

    Private Function VisiblePage(typeName As String) As Form
        Application.DoEvents()
        Return Application.OpenForms.Cast(Of Form)().Single(Function(f) f.GetType().Name = typeName AndAlso f.Visible)
    End Function

    Private Function ControlRegister(page As Form, controlName As String) As RegisterClass
        Return CType(Member(page, "ControlDictionary"), Dictionary(Of String, RegisterClass))(controlName)
    End Function

    Private Function ControlRegisterOrNothing(page As Form, controlName As String) As RegisterClass
        Dim register As RegisterClass = Nothing
        CType(Member(page, "ControlDictionary"), Dictionary(Of String, RegisterClass)).TryGetValue(controlName, register)
        Return register
    End Function

    ''' <summary>A field or control of the form, whatever its access.</summary>
    Private Function Member(target As Object, name As String) As Object
        Const Flags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        Dim propertyInfo = target.GetType().GetProperty(name, Flags)
        Return If(propertyInfo IsNot Nothing, propertyInfo.GetValue(target), target.GetType().GetField(name, Flags).GetValue(target))
    End Function

    Private Function AllControls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>Sets the control to another value, as a user would, and gives that value.</summary>
    Private Function ChangeAsAUser(control As Control) As Decimal
        If TypeOf control Is NumericUpDown Then
            Dim nud = CType(control, NumericUpDown)
            nud.Value = If(nud.Value = nud.Maximum, nud.Minimum, nud.Maximum)
        ElseIf TypeOf control Is ComboBox Then
            Dim cbo = CType(control, ComboBox)
            cbo.SelectedIndex = If(cbo.SelectedIndex = cbo.Items.Count - 1, 0, cbo.Items.Count - 1)
        Else
            Dim chk = CType(control, CheckBox)
            chk.Checked = Not chk.Checked
        End If
        Application.DoEvents()
        Return ValueOf(control)
    End Function

    Private Function ValueOf(control As Control) As Decimal
        If TypeOf control Is NumericUpDown Then Return CType(control, NumericUpDown).Value
        If TypeOf control Is ComboBox Then Return CType(control, ComboBox).SelectedIndex
        Return If(CType(control, CheckBox).Checked, 1, 0)
    End Function

    ''' <summary>
    ''' A new XDPE12284A from the Device menu, on its default image: each Design page opens and
    ''' its Write writes with no exception and no validation mark.
    ''' </summary>
    <Fact>
    Public Sub NewDeviceDesignPagesOpenAndWrite()
        Assert.Empty(DesignPageFaults(BoardFromMenu(MainModule.frmMain.tsmXDPE12284A)))
    End Sub

    ''' <summary>
    ''' Current Sense, loop B: a stored Sapphire/Denali stage (diff-amp sensing, LP1_TRAVELER 4) is
    ''' shown selected, and DCR sensing picked on the normal stage shows Rb, as for loop A.
    ''' </summary>
    <Fact>
    Public Sub CurrentSenseLoopBShowsTheStoredStageAndRb()
        Dim frm = OfflineBoard()
        UsbCommandModule.UpdateRegisterValue(0, 0, SierraRegisterModule.Sierra.LP1_NPH_MAX, 2)
        UsbCommandModule.UpdateRegisterValue(0, 0, SierraRegisterModule.Sierra.LP1_DCR_MODE, 0)
        UsbCommandModule.UpdateRegisterValue(0, 0, SierraRegisterModule.Sierra.LP1_TRAVELER, 4)
        Click(frm, "tsmCurrentSense_Click")
        Dim page = CType(VisiblePage("SierraCurrentSense"), SierraCurrentSense)
        Assert.Equal("Sapphire/Denali", CStr(page.cboLoopBPowerStage.SelectedItem))
        UsbCommandModule.UpdateRegisterValue(0, 0, SierraRegisterModule.Sierra.LP1_TRAVELER, 0)
        page.tbcTopLevel.SelectedTab = page.tabLoopB
        page.cboLoopBCurrentSenseType.SelectedIndex = 0
        Assert.True(page.nudLoopBRb.Visible)
    End Sub

    ''' <summary>
    ''' Feedback Loop writes 1/L for 161 nH, whose quotient 327680 / 161 / 32 = 63.6 rounds to the
    ''' top of its band, as exponent 5 and the largest mantissa, not as mantissa 0 (half the value).
    ''' </summary>
    <Fact>
    Public Sub FeedbackLoopWritesOneOverLAtTheTopOfItsBand()
        Dim frm = OfflineBoard()
        Click(frm, "tsmFeedbackLoop_Click")
        Dim page = VisiblePage("SierraFeedbackLoop")
        CType(page.Controls.Find("nudLoopALbuck", True).Single(), NumericUpDown).Value = 161
        WriteButton(page).PerformClick()
        ' Exponent 0101, mantissa 11111.
        Assert.Equal(&B010111111, UsbCommandModule.GetRegisterValue(0, 0, SierraRegisterModule.Sierra.LP0_ONE_OVER_L))
    End Sub

    ''' <summary>
    ''' Nvidia PWM in low performance mode: a pin moved to another pad writes the earlier pad's
    ''' select back to 0, so only the chosen pin stays selected.
    ''' </summary>
    <Fact>
    Public Sub PwmPinMovedLeavesOnlyTheNewPinSelected()
        Dim frm = OfflineBoard()
        GlobalVariables.Board.UserLevel = "MOUNTAIN"
        UsbCommandModule.UpdateRegisterValue(0, 0, SierraRegisterModule.Sierra.PWM_VID_V12_AUX_EN, 1)
        UsbCommandModule.UpdateRegisterValue(0, 0, SierraRegisterModule.Sierra.GP0_PAD_SEL, 1)
        Click(frm, "tsmNvidiaPWM_Click")
        Dim page = CType(VisiblePage("SierraPWM"), SierraPWM)
        page.cboPinSelection.SelectedIndex = 1
        WriteButton(page).PerformClick()
        Assert.Equal({0, 1}, {SierraRegisterModule.Sierra.GP0_PAD_SEL, SierraRegisterModule.Sierra.GP1_PAD_SEL}.Select(Function(r) UsbCommandModule.GetRegisterValue(0, 0, r)))
    End Sub

    ''' <summary>
    ''' PMBus Commands' lists: a TON_DELAY picked is written as that delay's code, and a 2.4 V
    ''' VOUT_OV_FAULT_LIMIT as the Write stores it (614/256 V) shows again as 2.4V.
    ''' </summary>
    <Fact>
    Public Sub PmbusListCommandsKeepThePickedLevel()
        Dim frm = OfflineBoard()
        Click(frm, "tsmPMBus_Click")
        Dim page = CType(VisiblePage("SierraPMBus"), SierraPMBus)
        Dim levels = CType(Member(page, "cboLoop"), ComboBox())
        page.cboPMBcommand.SelectedItem = page.cboPMBcommand.Items.Cast(Of Object)().First(Function(item) CStr(item).StartsWith("60"))
        levels(0).SelectedItem = "1.0ms"
        levels(1).SelectedItem = "1.0ms"
        page.btnWrite.PerformClick()
        Assert.Equal("E808", GlobalVariables.Board.Group(0).Device(0).PMBusData(0, &H60))
        GlobalVariables.Board.Group(0).Device(0).PMBusData(0, &H40) = "C266"
        page.cboPMBcommand.SelectedItem = page.cboPMBcommand.Items.Cast(Of Object)().First(Function(item) CStr(item).StartsWith("40"))
        Assert.Equal("2.4V", levels(0).Text)
    End Sub

    ''' <summary>With input power measured, Input Settings caps Vin OVP at the PI slope's limit in half volts: slope 96 gives 4.5 V.</summary>
    <Fact>
    Public Sub InputSettingsCapsVinOvpInHalfVolts()
        Dim frm = OfflineBoard()
        UsbCommandModule.UpdateRegisterValue(0, 0, SierraRegisterModule.Sierra.PI_MEAS_EN, 1)
        UsbCommandModule.UpdateRegisterValue(0, 0, SierraRegisterModule.Sierra.PI_VIN_PWL_SLOPE, 96)
        Click(frm, "tsmInputSettings_Click")
        Assert.Equal(4.5D, CType(VisiblePage("SierraInputSettings"), SierraInputSettings).nudVinOVP.Maximum)
    End Sub

End Class
