Imports System.Windows.Forms
Imports TahoeGUI

''' <summary>
''' The Sequoia family's jobs, each from MainForm for an XDPE14284A added as Add Device adds it.
''' </summary>
Public Class SeqTests

    ''' <summary>A board with one XDPE14284A (or the part given), and the layout scale that the main form's Load sets.</summary>
    Private Shared Function SequoiaBoard(Optional partNumber As String = "XDPE14284A") As MainForm
        Dim frm = BoardWith(partNumber)
        GlobalVariables.Xscale = frm.Size.Width / 712
        GlobalVariables.Yscale = frm.Size.Height / 556
        Return frm
    End Function

    Private Shared Function Register(name As String) As RegisterClass
        Return CType(SequoiaRegisterModule.Sequoia.GetType().GetField(name).GetValue(SequoiaRegisterModule.Sequoia), RegisterClass)
    End Function

    Private Shared Function Page(typeName As String) As Form
        Application.DoEvents()
        Return Application.OpenForms.Cast(Of Form)().Single(Function(f) f.GetType().Name = typeName)
    End Function

    Private Shared Sub SetAsAUserWould(control As Control, value As String)
        If TypeOf control Is NumericUpDown Then
            CType(control, NumericUpDown).Value = CDec(value)
        ElseIf TypeOf control Is ComboBox Then
            CType(control, ComboBox).SelectedIndex = CInt(value)
        ElseIf TypeOf control Is CheckBox Then
            CType(control, CheckBox).Checked = (value = "1")
        Else
            control.Text = value
            control.GetType().GetMethod("OnValidated", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(control, {EventArgs.Empty})
        End If
    End Sub

    ''' <summary>Each design page opens from its menu item; a value set on it and written reads back in the register image.</summary>
    <Theory>
    <InlineData("tsmPhaseFrequency_Click", "SequoiaPhaseAndFrequency", "chkAutoPhaseDetect", "1", "AUTO_PH_DETECT_EN", 1)>
    <InlineData("tsmInputSettings_Click", "SequoiaInputSettings", "nudVinFixed", "1", "VIN_FIX", 1)>
    <InlineData("tsmCurrentSense_Click", "SequoiaCurrentSense", "nudLoopAPositionAdjust", "0", "LP0_PWMCNT_ADJ", 4)>
    <InlineData("tsmTempSettings_Click", "SequoiaTempSettings", "cboLoopATempSource", "1", "LP0_TEMP_SRC", 1)>
    <InlineData("tsmOnOffSettings_Click", "SequoiaOnOffSettings", "cboVRShutdownOnFault", "1", "MODE_SHUTDOWN_FAULT", 1)>
    <InlineData("tsmFeedbackLoop_Click", "SequoiaFeedbackLoop", "chkLoopAVinScaleEnable", "1", "LP0_PID_SCALE_VIN_EN", 1)>
    <InlineData("tsmNonlinearControl_Click", "SequoiaNonLinearControl", "nudLoopAAtrh1Threshold", "6", "LP0_ATRH1_PS01_THR", 6)>
    <InlineData("tsmCurrentBalance_Click", "SequoiaCurrentBalance", "nudLoopAKp", "1", "LP0_IBAL_KP", 1)>
    <InlineData("tsmPowerStateTransition_Click", "SequoiaPowerStateTransition", "chkLoopAIgnoreSetPS", "1", "PD_IGNORE_PS", 1)>
    <InlineData("tsmIntelSVID_Click", "SequoiaVR14", "nudLoopASRFast", "1", "LP0_DVID_SR_FAST", 1)>
    <InlineData("tsmAMDSVI2_Click", "SequoiaSVI2", "cboHeaderSetting", "1", "SVI2_SWAP_LP0_LP1_ADDR", 1)>
    <InlineData("tsmNvidiaPWM_Click", "SequoiaPWM", "chkLowPerformanceMode", "1", "PWM_VID_V12_AUX_EN", 1)>
    <InlineData("tsmTelemetry_Click", "SequoiaTelemetry", "nudLoopASlowFilter", "2", "LP0_KFP_SLOW_INDEX", 2)>
    <InlineData("tsmMultiFunction_Click", "SequoiaMultiFunction", "cboBvrReadyFunction", "1", "GP0_PAD_SEL", 1)>
    <InlineData("tsmMFRInfo_Click", "SequoiaMFRInfo", "txtUserData0", "1234", "USER_DATA0", &H1234)>
    <InlineData("tsmMISC_Click", "SequoiaMisc", "chkLoopAAutoPhaseStartup", "1", "LP0_AUTOPHASE_STARTUP", 1)>
    <InlineData("tsmOverclocking_Click", "SequoiaOverclocking", "chkEnableOverclocking", "1", "OVERCLOCK_EN", 1)>
    <InlineData("tsmManualVIDControl_Click", "SequoiaVoutControl", "cboLoopBVout", "100", "LP1_VID_SETTING_I2C", 55)>
    <InlineData("tsmPMBusConfiguration_Click", "SequoiaPMBusConfiguration", "cboLoopAMarginHigh", "1", "LP0_VOUT_MARGIN_HIGH", 1)>
    <InlineData("tsmEngineering_Click", "SequoiaEngineering", "cboLoopAPfmStartHigh", "1", "LP0_PFM_EN_START_HIGH", 1)>
    <InlineData("tsmCurrentSenseEstimator_Click", "SequoiaCurrentSenseEstimator", "cboLoopAPwmwinTrDly", "1", "LP0_PWMWIN_TR_DLY", 1)>
    <InlineData("tsmBriveria_Click", "SequoiaBriveria", "chkLoopBEnableGamerPin", "1", "LP1_GAMER_PIN_EN", 1)>
    <InlineData("tsmNorrano_Click", "SequoiaNorrano", "cboFanFrequency", "1", "GIG_PWM_FAN_SEL", 1)>
    <InlineData("tsmTorritix_Click", "SequoiaTorritix", "nudLoopAIoffset", "1", "IOFFSET_ALT", 1)>
    Public Sub DesignPageWritesWhatIsSetOnIt(menuHandler As String, pageType As String, controlName As String, value As String, registerName As String, expected As Integer)
        Dim frm = SequoiaBoard()
        UsbCommandModule.UpdateRegisterValue(0, 0, SequoiaRegisterModule.Sequoia.LP0_NPH_MAX, 4)
        UsbCommandModule.UpdateRegisterValue(0, 0, SequoiaRegisterModule.Sequoia.LP0_OSRATE, 10)
        Click(frm, menuHandler)
        Dim designPage = Page(pageType)
        SetAsAUserWould(designPage.Controls.Find(controlName, True).Single(), value)
        Click(designPage, "btnWrite_Click")
        Assert.Equal(expected, UsbCommandModule.GetRegisterValue(0, 0, Register(registerName)))
    End Sub

    ''' <summary>Outside VR14 mode, the Intel VR14 page's Write takes an empty power-in-max box as 0, as VR14 mode does.</summary>
    <Fact>
    Public Sub VR14WriteTakesAnEmptyPowerInMaxAsZeroOutsideVR14Mode()
        Dim frm = SequoiaBoard()
        UsbCommandModule.UpdateRegisterValue(0, 0, SequoiaRegisterModule.Sequoia.PIN_MAX, 100)
        Click(frm, "tsmIntelSVID_Click")
        Dim vr14 = OpenPage(Of SequoiaVR14)()
        vr14.cboLoopASvidSupport.SelectedIndex = 1
        vr14.txtBoxLoopAPwrInMax2Eh.Text = ""
        Click(vr14, "btnWrite_Click")
        Assert.Equal(0, UsbCommandModule.GetRegisterValue(0, 0, SequoiaRegisterModule.Sequoia.PIN_MAX))
    End Sub

    ''' <summary>Current Sense Estimator writes each loop's auto-zero setting into that loop's own register.</summary>
    <Fact>
    Public Sub CurrentSenseEstimatorWritesEachLoopsAutoZero()
        Dim frm = SequoiaBoard()
        UsbCommandModule.UpdateRegisterValue(0, 0, SequoiaRegisterModule.Sequoia.LP1_NPH_MAX, 1)
        Click(frm, "tsmCurrentSenseEstimator_Click")
        Dim estimator = Page("SequoiaCurrentSenseEstimator")
        SetAsAUserWould(estimator.Controls.Find("cboLoopAAutoZero", True).Single(), "2")
        SetAsAUserWould(estimator.Controls.Find("cboLoopBAutoZero", True).Single(), "5")
        Click(estimator, "btnWrite_Click")
        Assert.Equal(2, UsbCommandModule.GetRegisterValue(0, 0, Register("VS0_AUTO_ZERO")))
        Assert.Equal(5, UsbCommandModule.GetRegisterValue(0, 0, Register("VS1_AUTO_ZERO")))
    End Sub

    ''' <summary>A register table opened from its menu item writes the field selected in its page list.</summary>
    <Theory>
    <InlineData("tsmBriveriaRegisterTable_Click", "SequoiaRegisterTable")>
    <InlineData("tsmSonyRegisterTable_Click", "SequoiaSonyRegisterTable")>
    Public Sub RegisterTableWritesTheSelectedField(menuHandler As String, tableType As String)
        Dim frm = SequoiaBoard()
        Dim level = GlobalVariables.Board.UserLevel
        Using login As New PelrebexUserLogin
            login.txtUSerLevel.Text = "MOUNTAIN"
            Click(login, "btnOK_Click")
        End Using
        Click(frm, menuHandler)
        GlobalVariables.Board.UserLevel = level
        Dim table = Page(tableType)
        Dim field = SequoiaRegisterModule.Sequoia.LP0_NPH_MAX
        Dim pageList = CType(table.GetType().GetField("lbxRegisterPage", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(table), ListBox())
        pageList(field.PageIndex).SelectedItem = field.Register
        CType(table.Controls.Find("nudRegisterValue", True).Single(), NumericUpDown).Value = 3
        Click(table, "btnWriteRegister_Click")
        Assert.Equal(3, UsbCommandModule.GetRegisterValue(0, 0, field))
    End Sub

    ''' <summary>A double-click on the Sony table's page list while it lists nothing (the user is neither Sony nor MOUNTAIN) adds no group row.</summary>
    <Fact>
    Public Sub SonyTableDoubleClickOnAnEmptyPageListAddsNoRow()
        Dim frm = SequoiaBoard()
        Click(frm, "tsmSonyRegisterTable_Click")
        Dim table = Page("SequoiaSonyRegisterTable")
        Dim pageList = CType(table.GetType().GetField("lbxRegisterPage", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(table), ListBox())
        Run(table, "lbxRegisterPage_DoubleClick", pageList(0), EventArgs.Empty)
        Assert.Equal(0, CType(table.Controls.Find("dgvGroupCommand", True).Single(), DataGridView).RowCount)
    End Sub

    ''' <summary>The Register Map writes a whole word by page and address, and a saved group of registers (.cmd) once loaded.</summary>
    <Fact>
    Public Sub RegisterMapWritesAWordAndAGroup()
        Dim frm = SequoiaBoard()
        Click(frm, "tsmBriveriaRegisterTable_Click")
        Dim table = OpenPage(Of SequoiaRegisterTable)()
        Dim field = SequoiaRegisterModule.Sequoia.LP0_NPH_MAX
        table.tbcRegister.SelectedIndex = field.PageIndex
        table.txtWordAddress.Text = Hex(field.Address)
        table.txtWordData.Text = Hex(5 << field.Start).PadLeft(4, "0"c)
        Click(table, "btnWordWrite_Click")
        Assert.Equal(5, UsbCommandModule.GetRegisterValue(0, 0, field))

        Dim group = IO.Path.Combine(IO.Path.GetTempPath(), "seqtests.cmd")
        IO.File.WriteAllText(group, field.Register & "," & Hex(field.Page) & "," & Hex(field.Address) & ",7" & vbCrLf)
        AnswerFileDialog(group)
        Click(table, "btnGroupLoad_Click")
        Click(table, "btnGroupWrite_Click")
        Assert.Equal(7, UsbCommandModule.GetRegisterValue(0, 0, field))
        IO.File.Delete(group)
    End Sub

    ''' <summary>
    ''' Copy Loop A to B (B to A), with a value of its own in every field: each loop B (A) field on its
    ''' loop page then holds its loop A (B) twin's value, and so do the fields the routine copies one by
    ''' one; no other field changes (the loops' telemetry on page 40h neither). Loop mode 1 pairs no
    ''' channels, and fault masks of 0 stay as they are.
    ''' </summary>
    <Theory>
    <InlineData("tsmCopyLoopAToLoopB_Click", "LP0_", "LP1_", "ATSEN_", "BTSEN_", "", "_LP1", "Loop A design is copied to Loop B.")>
    <InlineData("tsmCopyLoopBToLoopA_Click", "LP1_", "LP0_", "BTSEN_", "ATSEN_", "_LP1", "", "Loop B design is copied to Loop A.")>
    Public Sub CopyLoopCopiesTheLoopSettings(handler As String, fromLoop As String, toLoop As String, fromSensor As String, toSensor As String, fromSuffix As String, toSuffix As String, message As String)
        Dim frm = SequoiaBoard()
        Dim values = SetEveryField(SequoiaRegisterModule.SequoiaRegisterArray, SequoiaRegisterModule.Sequoia,
                                   New Dictionary(Of String, Integer) From {{"LOOP_MODE", 1}, {"FAULT1_MASK_LP", 0}, {"FAULT2_MASK_LP", 0}})
        Dim expected = values.ToDictionary(Function(v) v.Key, Function(v) If(v.Key.StartsWith(toLoop) AndAlso FieldOf(SequoiaRegisterModule.Sequoia, v.Key).Page <> &H40 AndAlso values.ContainsKey(fromLoop & v.Key.Substring(4)), values(fromLoop & v.Key.Substring(4)), v.Value))
        For Each name In {"TEMP_TRIM", "MEAS_EN", "TEMP_SOURCE_TYPE"}
            expected(toSensor & name) = values(fromSensor & name)
        Next
        For Each name In {"DR_NL_GAIN", "DR_NL_KNEE", "DR_NL_GAIN_ALT", "DR_NL_KNEE_ALT", "IOFFSET_ALT"}
            expected(name & toSuffix) = values(name & fromSuffix)
        Next
        AnswerMessages()
        Click(frm, handler)
        Dim copied = ValuesOf(SequoiaRegisterModule.Sequoia, values.Keys)
        Assert.Empty(values.Keys.Where(Function(name) copied(name) <> expected(name)))
        Assert.Equal({message}, Messages)
    End Sub

    ''' <summary>
    ''' A board saved as a system file and loaded back holds every field's value; MCFG_EN the program
    ''' saves as 0, as the checksum is taken.
    ''' </summary>
    <Fact>
    Public Sub SavedBoardLoadsBackWithEveryFieldsValue()
        Dim frm = SequoiaBoard()
        Dim values = SetEveryField(SequoiaRegisterModule.SequoiaRegisterArray, SequoiaRegisterModule.Sequoia, New Dictionary(Of String, Integer) From {{"MCFG_EN", 0}})
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "sequoia-board.xsf")
        Run(frm, "SaveSystemFile", path)
        Run(frm, "LoadSystemFile", path, False)
        frm.Timer1.Stop()
        SelectDevice(0, 0)
        Assert.Equal(values, ValuesOf(SequoiaRegisterModule.Sequoia, values.Keys))
        IO.File.Delete(path)
    End Sub

    ''' <summary>The Sony summary lists each register of the loop and global configuration pages once, with its value, and exports the list as CSV.</summary>
    <Fact>
    Public Sub SonySummaryListsAndExportsTheRegisterValues()
        Const summaryType = "SequoiaSonySummary"
        Dim frm = SequoiaBoard()
        UsbCommandModule.UpdateRegisterValue(0, 0, SequoiaRegisterModule.Sequoia.LP0_NPH_MAX, 4)
        Click(frm, "tsmSonySequoiaSummary_Click")
        Dim summary = Page(summaryType)
        Dim list = CType(summary.Controls.Find("lvwSummary", True).Single(), ListView)
        Dim row = list.Items.Cast(Of ListViewItem)().Single(Function(item) item.Text = "lp0_nph_max")
        Assert.Equal("0x4", row.SubItems(3).Text)

        Dim csv = IO.Path.Combine(IO.Path.GetTempPath(), summaryType & ".csv")
        AnswerFileDialog(csv)
        Click(summary, "btnExportExcel_Click")
        Assert.Contains(IO.File.ReadAllLines(csv), Function(line) line.StartsWith("lp0_nph_max,0x" & Hex(SequoiaRegisterModule.Sequoia.LP0_NPH_MAX.Page) & ",") AndAlso line.Contains(",0x4,"))
        IO.File.Delete(csv)
    End Sub

    ''' <summary>The Sony summary opened while the second device is selected lists that device's values.</summary>
    <Fact>
    Public Sub SonySummaryListsTheSelectedDevice()
        Dim frm = SequoiaBoard()
        Run(frm, "AddDevice", 0, "XDPE14284A", CByte(&H42))
        UsbCommandModule.UpdateRegisterValue(0, 1, SequoiaRegisterModule.Sequoia.LP0_NPH_MAX, 5)
        SelectDevice(0, 1)
        Click(frm, "tsmSonySequoiaSummary_Click")
        Dim list = CType(Page("SequoiaSonySummary").Controls.Find("lvwSummary", True).Single(), ListView)
        Assert.Equal("0x5", list.Items.Cast(Of ListViewItem)().Single(Function(item) item.Text = "lp0_nph_max").SubItems(3).Text)
    End Sub

    ''' <summary>A Write on another page before the summary is first shown leaves the summary to list at its Load.</summary>
    <Fact>
    Public Sub SummaryTakesAWriteBeforeItIsShown()
        Dim frm = SequoiaBoard()
        Dim summary As New SequoiaSummary()
        frm.NotifyPropertyChanged("Sequoia")
        summary.Show()
        Assert.NotEmpty(CType(summary.Controls.Find("lvwSummary", True).Single(), ListView).Items)
    End Sub

    ''' <summary>The summary lists each register of the loop and global configuration pages once, with its value, at the user level the program starts with and at FAE.</summary>
    <Theory>
    <InlineData("DESIGNER")>
    <InlineData("FAE")>
    Public Sub SummaryListsEachRegisterOnce(userLevel As String)
        SequoiaBoard()
        UsbCommandModule.UpdateRegisterValue(0, 0, SequoiaRegisterModule.Sequoia.LP0_NPH_MAX, 4)
        Dim level = GlobalVariables.Board.UserLevel
        Using login As New PelrebexUserLogin
            login.txtUSerLevel.Text = userLevel
            Click(login, "btnOK_Click")
        End Using
        Dim summary As New SequoiaSummary()
        summary.Show()
        GlobalVariables.Board.UserLevel = level
        Dim list = CType(summary.Controls.Find("lvwSummary", True).Single(), ListView)
        Dim row = list.Items.Cast(Of ListViewItem)().Single(Function(item) item.Text = "lp0_nph_max")
        Assert.Equal("0x4", row.SubItems(3).Text)
    End Sub

    ''' <summary>Set Trim / NVM / Reg Password write the unlock code into the device's password register.</summary>
    <Theory>
    <InlineData("tsmSetTrimPassword_Click", "TRIM_PASSWORD", SequoiaModule.Sequoia_TRIM_PASSWORD)>
    <InlineData("tsmSetNvmPassword_Click", "NVM_PASSWORD", SequoiaModule.Sequoia_NVM_PASSWORD)>
    <InlineData("tsmSetRegPassword_Click", "REG_PASSWORD", SequoiaModule.Sequoia_REG_PASSWORD)>
    Public Sub SetPasswordWritesTheUnlockCode(menuHandler As String, registerName As String, code As Integer)
        Dim frm = SequoiaBoard()
        Click(frm, menuHandler)
        Assert.Equal(code, UsbCommandModule.GetRegisterValue(0, 0, Register(registerName)))
    End Sub

    ''' <summary>PMBus Commands: a command picked from the list and given a value is encoded into the device's PMBus data on Write.</summary>
    <Fact>
    Public Sub PMBusCommandEncodesTheValueSet()
        Dim frm = SequoiaBoard()
        Click(frm, "tsmPMBus_Click")
        Dim pmbus = OpenPage(Of SequoiaPMBus)()
        pmbus.cboPMBcommand.SelectedItem = pmbus.cboPMBcommand.Items.Cast(Of Object)().First(Function(item) item.ToString().StartsWith("4F OT_FAULT_LIMIT"))
        Dim loopValues = CType(pmbus.GetType().GetField("nudLoop", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(pmbus), NumericUpDown())
        loopValues(0).Value = 100
        Click(pmbus, "btnWrite_Click")
        Assert.Equal("0064", GlobalVariables.Board.Group(0).Device(0).PMBusData(0, &H4F))
    End Sub

    ''' <summary>PMBus Commands: a Write that fails, TON_DELAY on a new part whose delay the list lacks, leaves the PMBus line free, and the next Write writes.</summary>
    <Fact>
    Public Sub PMBusWriteThatFailsLeavesTheLineFree()
        Dim frm = SequoiaBoard()
        Click(frm, "tsmPMBus_Click")
        Dim pmbus = OpenPage(Of SequoiaPMBus)()
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        pmbus.cboPMBcommand.SelectedItem = pmbus.cboPMBcommand.Items.Cast(Of Object)().First(Function(item) item.ToString().StartsWith("60 TON_DELAY"))
        Dim delays = CType(pmbus.GetType().GetField("cboLoop", flags).GetValue(pmbus), ComboBox())
        Assert.Equal(-1, delays(0).SelectedIndex)
        Record.Exception(Sub() Click(pmbus, "btnWrite_Click"))
        Assert.False(CBool(pmbus.GetType().GetField("PMBusBusy", flags).GetValue(pmbus)))
        delays(0).SelectedIndex = 0
        delays(1).SelectedIndex = 0
        Click(pmbus, "btnWrite_Click")
        Assert.Equal("E801", GlobalVariables.Board.Group(0).Device(0).PMBusData(0, &H60))
    End Sub

    ''' <summary>
    ''' Save Device File writes two devices as File › Generate Programming File takes them: through Browse into two
    ''' image slots, and Create writes an .xcf of two images; Load Device File adds a saved device back.
    ''' </summary>
    <Fact>
    Public Sub SavedDeviceFilesMakeAProgrammingFileAndLoadBack()
        Dim frm = SequoiaBoard()
        Run(frm, "AddDevice", 0, "XDPE14284A", CByte(&H42))
        Run(frm, "SequoiaGenerateMicFile", "XDPE14284A")
        Dim saved = ProgrammingFileOfTwoSavedDevices(frm, OpenPage(Of SequoiaMicFileGenerator)())
        Assert.Contains("Image Count : 2", saved.Xcf)
        LoadDeviceFile(frm, saved.Files(1))
        Assert.Equal(&H42, CInt(GlobalVariables.Board.Group(0).Device(2).i2cAddress))

        ' The .xcf loaded into a new generator and created again holds the same images and checksums.
        OpenPage(Of SequoiaMicFileGenerator)().Close()
        Run(frm, "SequoiaGenerateMicFile", "XDPE14284A")
        Dim generator = OpenPage(Of SequoiaMicFileGenerator)()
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
        Dim frm = SequoiaBoard()
        Run(frm, "AddDevice", 0, "XDPE14284A", CByte(&H42))
        Run(frm, "SequoiaGenerateMicFile", "XDPE14284A")
        Dim generator = OpenPage(Of SequoiaMicFileGenerator)()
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
        Dim image = Function(xcf As String(), n As Integer) xcf.SkipWhile(Function(line) Not line.StartsWith("[Image 0" & n & "]")).Take(19).Select(Function(line) line.Replace("[Image 0" & n & "]", "")).ToList()
        ' The same device file in slots 1 and 2: only slot 2 is enabled now, as slot 1 was the first time.
        Assert.Equal(image(first.Xcf, 1), image(second, 2))
        Assert.NotEqual(image(first.Xcf, 1), image(second, 1))
    End Sub

    ''' <summary>
    ''' Multi Function shows the pins of the device selected: after an XDPE14284A, whose BVR enable group
    ''' is disabled, an XDPE14286A shows its own BVR enable function, and its PIN alert LPM# opens the LPM
    ''' output selection.
    ''' </summary>
    <Fact>
    Public Sub MultiFunctionShowsTheSelectedDevicesPins()
        Dim frm = SequoiaBoard()
        Run(frm, "AddDevice", 0, "XDPE14286A", CByte(&H42))
        UsbCommandModule.UpdateRegisterValue(0, 0, SequoiaRegisterModule.Sequoia.GP1_PAD_SEL, 0)
        UsbCommandModule.UpdateRegisterValue(0, 1, SequoiaRegisterModule.Sequoia.GP1_PAD_SEL, 3)
        UsbCommandModule.UpdateRegisterValue(0, 1, SequoiaRegisterModule.Sequoia.PIN_ALERT_PAD_SEL, 2)
        Click(frm, "tsmMultiFunction_Click")
        Dim multiFunction = OpenPage(Of SequoiaMultiFunction)()
        SelectDevice(0, 1)
        Click(multiFunction, "btnRefresh_Click")
        Assert.Equal({3, 1}, {multiFunction.cboBvrEnFunction.SelectedIndex, multiFunction.cboPinAlertFunction.SelectedIndex})
        Assert.True(multiFunction.grpLPMOutputSelection.Enabled)
    End Sub

    ''' <summary>A Write on one page refreshes the other open pages that show the same register.</summary>
    <Fact>
    Public Sub WriteRefreshesTheOtherOpenPages()
        Dim frm = SequoiaBoard()
        UsbCommandModule.UpdateRegisterValue(0, 0, SequoiaRegisterModule.Sequoia.LP0_NPH_MAX, 4)
        UsbCommandModule.UpdateRegisterValue(0, 0, SequoiaRegisterModule.Sequoia.LP0_OSRATE, 10)
        Click(frm, "tsmMISC_Click")
        Dim misc = OpenPage(Of SequoiaMisc)()
        Assert.False(misc.chkEnableAutoPhaseDetect.Checked)
        Click(frm, "tsmPhaseFrequency_Click")
        Dim phaseAndFrequency = OpenPage(Of SequoiaPhaseAndFrequency)()
        phaseAndFrequency.chkAutoPhaseDetect.Checked = True
        Click(phaseAndFrequency, "btnWrite_Click")
        Assert.True(misc.chkEnableAutoPhaseDetect.Checked)
    End Sub

    ''' <summary>
    ''' AMD SVI2 with Vboot taken from the SVI2 pin, as a new part has it, shows no Vboot; its Write keeps
    ''' the Vboot the device holds.
    ''' </summary>
    <Fact>
    Public Sub Svi2WriteKeepsTheVbootWhileTheSvi2PinSetsIt()
        Dim frm = SequoiaBoard()
        UsbCommandModule.UpdateRegisterValue(0, 0, SequoiaRegisterModule.Sequoia.LP0_VBOOT, 100)
        Click(frm, "tsmAMDSVI2_Click")
        Click(Page("SequoiaSVI2"), "btnWrite_Click")
        Assert.Equal(100, UsbCommandModule.GetRegisterValue(0, 0, SequoiaRegisterModule.Sequoia.LP0_VBOOT))
    End Sub

    ''' <summary>Torritix in loop mode 6+3: the phase Loop B Phase 3, written, shows again after the write.</summary>
    <Fact>
    Public Sub TorritixLoopBPhase3ReadsBackInLoopMode6Plus3()
        Dim frm = SequoiaBoard()
        UsbCommandModule.UpdateRegisterValue(0, 0, SequoiaRegisterModule.Sequoia.LOOP_MODE, 5)
        Click(frm, "tsmTorritix_Click")
        Dim torritix = OpenPage(Of SequoiaTorritix)()
        torritix.cboPhaseSelection.SelectedItem = "Loop B Phase 3"
        Click(torritix, "btnWrite_Click")
        Assert.Equal("Loop B Phase 3", torritix.cboPhaseSelection.SelectedItem)
    End Sub

    ''' <summary>Overclocking opened on a part with overclocking on shows the overclocking values the device holds.</summary>
    <Fact>
    Public Sub OverclockingOnShowsTheDevicesValues()
        Dim frm = SequoiaBoard()
        UsbCommandModule.UpdateRegisterValue(0, 0, SequoiaRegisterModule.Sequoia.OVERCLOCK_EN, 1)
        UsbCommandModule.UpdateRegisterValue(0, 0, SequoiaRegisterModule.Sequoia.LP0_VOUT_MAX_OVRCLK, 1)
        Click(frm, "tsmOverclocking_Click")
        Assert.Equal(1, OpenPage(Of SequoiaOverclocking)().cboLoopAVoutMax.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Nvidia PWM: once the 0% duty voltage is raised, the 100% duty voltage goes no lower than it, so the
    ''' slope written is not negative and the page shows what it wrote.
    ''' </summary>
    <Fact>
    Public Sub PwmFullDutyVoltageGoesNoLowerThanARaisedZeroDutyVoltage()
        Dim frm = SequoiaBoard()
        Click(frm, "tsmNvidiaPWM_Click")
        Dim pwm = OpenPage(Of SequoiaPWM)()
        pwm.nudVoutDC0.Value = 1.2D
        pwm.nudVoutDC100.Value = pwm.nudVoutDC100.Minimum
        Click(pwm, "btnWrite_Click")
        Assert.Equal(0, UsbCommandModule.GetRegisterValue(0, 0, Register("PWM_VID_SLOPE")))
        Assert.Equal(1.2D, pwm.nudVoutDC100.Value)
    End Sub

    ''' <summary>
    ''' Power State Transition, while another loop A tab is shown, takes in the PS0 auto-phasing
    ''' that another page wrote, so the page's own Write keeps it.
    ''' </summary>
    <Fact>
    Public Sub PowerStateTransitionKeepsWhatAnotherPageWroteUnderAHiddenTab()
        Dim frm = SequoiaBoard()
        Click(frm, "tsmPowerStateTransition_Click")
        Dim powerStates = OpenPage(Of SequoiaPowerStateTransition)()
        powerStates.tbcLoopA.SelectedTab = powerStates.tabLoopAAutoPhasing
        Click(frm, "tsmBriveriaRegisterTable_Click")
        Dim table = OpenPage(Of SequoiaRegisterTable)()
        Dim field = SequoiaRegisterModule.Sequoia.LP0_PD_EN_AUTOPHASE
        Dim pageList = CType(table.GetType().GetField("lbxRegisterPage", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(table), ListBox())
        pageList(field.PageIndex).SelectedItem = field.Register
        table.nudRegisterValue.Value = 1
        Click(table, "btnWriteRegister_Click")
        Click(powerStates, "btnWrite_Click")
        Assert.Equal(1, UsbCommandModule.GetRegisterValue(0, 0, field))
    End Sub

    ''' <summary>Runs the step on the dialog of the type once the program shows it (modally).</summary>
    Private Shared Sub WhenShown(Of T As Form)(takeStep As Action(Of T))
        Dim watch As New Timer With {.Interval = 200}
        AddHandler watch.Tick, Sub()
                                   Dim dialog = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                                   If dialog Is Nothing Then Return
                                   watch.Stop()
                                   takeStep(dialog)
                               End Sub
        watch.Start()
    End Sub

    ''' <summary>A board of one Sequoia device on the adapter stand-in at 0x40, online.</summary>
    Private Shared Function OnlineSequoiaBoard(Optional partNumber As String = "XDPE14284A") As MainForm
        ConnectAdapter("40")
        Dim frm = SequoiaBoard(partNumber)
        GlobalVariables.Board.Group(0).Device(0).i2cAddress = &H40
        GlobalVariables.Board.Group(0).Device(0).i2cOK = 2
        Return frm
    End Function

    ''' <summary>
    ''' Save Registers to NVM lists the device with the attempts it has left, read from it, and uploads once the
    ''' warning is accepted.
    ''' </summary>
    <Fact>
    Public Sub NvmSaveUploadsTheDevice()
        Try
            Dim frm = OnlineSequoiaBoard()
            Dim attempts = SequoiaRegisterModule.Sequoia.B1_MTP_REM_S
            UsbCommandModule.UpdateRegisterValue(0, 0, attempts, 5)
            UsbCommandModule.WriteRegister(0, 0, attempts)
            UsbCommandModule.UpdateRegisterValue(0, 0, attempts, 0)
            Dim listed As Object = Nothing, status As String = Nothing
            WhenShown(Of NVMSaveRegisters)(Sub(dialog)
                                               listed = dialog.dgvRailList.Rows(0).Cells(2).Value
                                               WhenShown(Of NVMUploadWarning)(Sub(warning) warning.DialogResult = DialogResult.OK)
                                               Click(dialog, "btnUpload_Click")
                                               status = dialog.tssMessage.Text
                                               dialog.Close()
                                           End Sub)
            Click(frm, "tsmSaveRegistersToNVM_Click")
            Assert.Equal({"5", "NVM upload succeeded"}, {CStr(listed), status})
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    ''' <summary>Online, a page's Write sends the value to the device: it reads back from the device.</summary>
    <Fact>
    Public Sub DesignPageWritesToTheDeviceOnline()
        Try
            Dim frm = OnlineSequoiaBoard()
            Click(frm, "tsmInputSettings_Click")
            Dim inputSettings = OpenPage(Of SequoiaInputSettings)()
            inputSettings.nudVinFixed.Value = 3
            Click(inputSettings, "btnWrite_Click")
            Dim vinFixed = SequoiaRegisterModule.Sequoia.VIN_FIX
            UsbCommandModule.UpdateRegisterValue(0, 0, vinFixed, 0)
            Assert.Equal(0, UsbCommandModule.ReadRegister(0, 0, vinFixed))
            Assert.Equal(3, UsbCommandModule.GetRegisterValue(0, 0, vinFixed))
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    ''' <summary>Input Settings warns when the Iin sense amplifier is chosen on the TSEN2 pin that Vaux also uses.</summary>
    <Fact>
    Public Sub InputSettingsWarnsOfTheSharedTsen2Pin()
        Dim frm = SequoiaBoard()
        UsbCommandModule.UpdateRegisterValue(0, 0, SequoiaRegisterModule.Sequoia.TS_VAUX_SRC_SEL, 3)
        Click(frm, "tsmInputSettings_Click")
        Dim inputSettings = OpenPage(Of SequoiaInputSettings)()
        inputSettings.cboIinSource.SelectedIndex = 0
        inputSettings.cboIinSource.SelectedIndex = 1
        Assert.Contains(Marks(inputSettings), Function(m) m.Contains("TSEN2"))
    End Sub

    ''' <summary>Online, the input current source that Input Settings writes for a two-source part reaches the device.</summary>
    <Fact>
    Public Sub InputCurrentSourceOfATwoSourcePartReachesTheDevice()
        Try
            Dim frm = OnlineSequoiaBoard("XDPE14283A")
            Click(frm, "tsmInputSettings_Click")
            Dim inputSettings = OpenPage(Of SequoiaInputSettings)()
            inputSettings.cboIinSource.SelectedIndex = 1
            Click(inputSettings, "btnWrite_Click")
            Dim source = SequoiaRegisterModule.Sequoia.ISYS_SRC_SEL
            UsbCommandModule.UpdateRegisterValue(0, 0, source, 0)
            UsbCommandModule.ReadRegister(0, 0, source)
            Assert.Equal(1, UsbCommandModule.GetRegisterValue(0, 0, source))
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    ''' <summary>
    ''' Online, OTP shutdown 125 and VR HOT 100 set on Temp Settings and written read back unchanged from the
    ''' device through the Register Map.
    ''' </summary>
    <Fact>
    Public Sub TemperatureLimitsReadBackThroughTheRegisterMap()
        Try
            Dim frm = OnlineSequoiaBoard()
            Click(frm, "tsmTempSettings_Click")
            Dim tempSettings = OpenPage(Of SequoiaTempSettings)()
            tempSettings.nudLoopAOtpShutdown.Value = 125
            tempSettings.nudLoopAVRHOT.Value = 100
            Click(tempSettings, "btnWrite_Click")
            Click(frm, "tsmBriveriaRegisterTable_Click")
            Dim table = OpenPage(Of SequoiaRegisterTable)()
            Dim pageList = CType(table.GetType().GetField("lbxRegisterPage", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(table), ListBox())
            Dim readBack As New List(Of Decimal)
            For Each field In {SequoiaRegisterModule.Sequoia.LP0_TEMP_SHUT_THR, SequoiaRegisterModule.Sequoia.LP0_TMAX}
                UsbCommandModule.UpdateRegisterValue(0, 0, field, 0)
                pageList(field.PageIndex).SelectedItem = field.Register
                Click(table, "btnReadRegister_Click")
                readBack.Add(table.nudRegisterValue.Value)
            Next
            Assert.Equal({125D, 100D}, readBack)
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    ''' <summary>
    ''' Online, the Intel VR14 page's Write sends loop B's max VID offset into loop B's own register, whose other
    ''' bits stay as they were, and the third input power sensor address to the device.
    ''' </summary>
    <Fact>
    Public Sub VR14WriteSendsLoopBOffsetAndThirdSensorAddress()
        Try
            Dim frm = OnlineSequoiaBoard()
            UsbCommandModule.UpdateRegisterValue(0, 0, SequoiaRegisterModule.Sequoia.LP0_VIDOMAX_H_CAPA, &H80)
            UsbCommandModule.UpdateRegisterValue(0, 0, SequoiaRegisterModule.Sequoia.LP1_VIDOMAX_H_CAPA, &H40)
            Click(frm, "tsmIntelSVID_Click")
            Dim vr14 = OpenPage(Of SequoiaVR14)()
            vr14.nudLoopBMaxVidOffset.Value = 1
            vr14.cboInputPowerSensorSVIDAddressOpt3.SelectedIndex = 5
            Click(vr14, "btnWrite_Click")
            Dim readBack As New List(Of Integer)
            For Each field In {SequoiaRegisterModule.Sequoia.LP1_VIDOMAX_H_CAPA, SequoiaRegisterModule.Sequoia.XV_SPS_ADDR3}
                UsbCommandModule.UpdateRegisterValue(0, 0, field, 0)
                UsbCommandModule.ReadRegister(0, 0, field)
                readBack.Add(UsbCommandModule.GetRegisterValue(0, 0, field))
            Next
            Assert.Equal({&H40, 5}, readBack)
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    ''' <summary>The current sense design tool copies its design onto the Current Sense page, whose Write then sends it.</summary>
    <Fact>
    Public Sub CurrentSenseDesignToolCopiesItsDesignToThePage()
        Dim frm = SequoiaBoard()
        Click(frm, "tsmCurrentSense_Click")
        Dim currentSense = OpenPage(Of SequoiaCurrentSense)()
        Click(currentSense, "btnCurrentSenseDesignTool_Click")
        Dim tool = OpenPage(Of SequoiaCurrentSenseDesignTool)()
        tool.cboCurrentSenseType.SelectedItem = "Sapphire/Denali"
        Click(tool, "btnCoppyLoopA_Click")
        Click(currentSense, "btnWrite_Click")
        Assert.Equal(4, UsbCommandModule.GetRegisterValue(0, 0, SequoiaRegisterModule.Sequoia.LP0_TRAVELER))
    End Sub

    ''' <summary>On the Current Sense page a change of loop B's current sense type shows or hides loop B's fields, not loop A's.</summary>
    <Fact>
    Public Sub CurrentSenseLoopBTypeLeavesLoopAAlone()
        Dim frm = SequoiaBoard()
        Click(frm, "tsmCurrentSense_Click")
        Dim currentSense = OpenPage(Of SequoiaCurrentSense)()
        currentSense.cboLoopBCurrentSenseType.SelectedIndex = 0
        currentSense.cboLoopACurrentSenseType.SelectedIndex = 0
        currentSense.cboLoopAPowerStage.SelectedIndex = 0
        Assert.True(currentSense.cboLoopACb.Visible)
        currentSense.cboLoopBCurrentSenseType.SelectedIndex = 1
        Assert.True(currentSense.cboLoopACb.Visible)
    End Sub

    ''' <summary>
    ''' On the Current Sense page loop A's Sapphire/Denali stage, as LP0_TRAVELER 4 loads it, takes the
    ''' Traveler capability and labels, as loop B's does, not the shunt ones.
    ''' </summary>
    <Fact>
    Public Sub CurrentSenseLoopADenaliTakesLoopBsCapabilityLabels()
        Dim frm = SequoiaBoard()
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP1_NPH_MAX"), 2)
        For Each loopName In {"LP0_", "LP1_"}
            UsbCommandModule.UpdateRegisterValue(0, 0, Register(loopName & "DCR_MODE"), 0)
            UsbCommandModule.UpdateRegisterValue(0, 0, Register(loopName & "TRAVELER"), 4)
        Next
        AnswerMessages()
        Click(frm, "tsmCurrentSense_Click")
        Dim currentSense = OpenPage(Of SequoiaCurrentSense)()
        Assert.Equal({2, 2}, {currentSense.cboLoopAPowerStage.SelectedIndex, currentSense.cboLoopBPowerStage.SelectedIndex})
        Assert.Equal({currentSense.chkLoopBUseRc.Text, currentSense.lblLoopBDCReff.Text}, {currentSense.chkLoopAUseRc.Text, currentSense.lblLoopADCReff.Text})
    End Sub

    ''' <summary>On Current Balance a new-Fsw step equal to OSRATE is taken and written; the new frequency stays as last shown.</summary>
    <Fact>
    Public Sub CurrentBalanceTakesAStepEqualToOsrate()
        Dim frm = SequoiaBoard()
        UsbCommandModule.UpdateRegisterValue(0, 0, SequoiaRegisterModule.Sequoia.LP0_NPH_MAX, 4)
        UsbCommandModule.UpdateRegisterValue(0, 0, SequoiaRegisterModule.Sequoia.LP0_OSRATE, 5)
        Click(frm, "tsmCurrentBalance_Click")
        Dim balance = OpenPage(Of SequoiaCurrentBalance)()
        balance.nudLoopANewFsw.Value = 4
        Assert.Equal("12500", balance.txtLoopANewFswActual.Text)
        balance.nudLoopANewFsw.Value = 5
        Click(balance, "btnWrite_Click")
        Assert.Equal(5, UsbCommandModule.GetRegisterValue(0, 0, SequoiaRegisterModule.Sequoia.LP0_IBAL_OSRATE_DELTA))
        Assert.Equal("12500", balance.txtLoopANewFswActual.Text)
    End Sub

    ''' <summary>
    ''' The input sense design tool works out Current Sense Amplifier gains for a part that offers two
    ''' sense types as for one that offers three.
    ''' </summary>
    <Fact>
    Public Sub InputSenseDesignToolWorksOutTheAmplifierOnEveryPart()
        Dim gains As New List(Of String)
        For Each part In {"XDPE14284A", "XDPE14283A"}
            Dim frm = SequoiaBoard(part)
            Click(frm, "tsmInputSettings_Click")
            Click(OpenPage(Of SequoiaInputSettings)(), "btnInputSenseDesignTool_Click")
            Dim tool = OpenPage(Of SequoiaInputSenseDesignTool)()
            tool.cboInputSenseType.SelectedItem = "Current Sense Amplifier"
            gains.Add(tool.txtVinSenseGain.Text & " " & tool.txtIinSenseGain.Text)
        Next
        Assert.Equal(gains(0), gains(1))
    End Sub

    ''' <summary>The Feedback Loop plots each plot type it offers: Output Impedance w/o AVP draws its curve.</summary>
    <Fact>
    Public Sub FeedbackLoopPlotsTheOutputImpedanceWithoutAvp()
        Dim frm = SequoiaBoard()
        UsbCommandModule.UpdateRegisterValue(0, 0, SequoiaRegisterModule.Sequoia.LP0_NPH_MAX, 4)
        UsbCommandModule.UpdateRegisterValue(0, 0, SequoiaRegisterModule.Sequoia.LP0_OSRATE, 10)
        Click(frm, "tsmFeedbackLoop_Click")
        Dim feedbackLoop = OpenPage(Of SequoiaFeedbackLoop)()
        feedbackLoop.cboLoopAPlotType.SelectedIndex = 6
        Assert.Contains(feedbackLoop.chtLoopA.Series("Gain").Points, Function(p) p.YValues(0) <> 0)
    End Sub

    ''' <summary>Manual VID Control flags the loop B voltage chosen once the CPU's VID has risen past it, and keeps no other.</summary>
    <Fact>
    Public Sub ManualVidControlFlagsAVoltageTheCpuHasPassed()
        Dim frm = SequoiaBoard()
        UsbCommandModule.UpdateRegisterValue(0, 0, SequoiaRegisterModule.Sequoia.LP1_VID_TABLE, 0)
        UsbCommandModule.UpdateRegisterValue(0, 0, SequoiaRegisterModule.Sequoia.LP1_VID_SETTING, 10)
        Click(frm, "tsmManualVIDControl_Click")
        Dim voutControl = OpenPage(Of SequoiaVoutControl)()
        Assert.Equal("0.100", voutControl.cboLoopBVout.SelectedItem)
        UsbCommandModule.UpdateRegisterValue(0, 0, SequoiaRegisterModule.Sequoia.LP1_VID_SETTING, 11)
        frm.NotifyPropertyChanged(Nothing)
        Assert.Equal(-1, voutControl.cboLoopBVout.SelectedIndex)
        Assert.Contains(Marks(voutControl), Function(m) m.Contains("cboLoopBVout"))
    End Sub

    ''' <summary>
    ''' A new XDPE14284A from the Device menu, on its default image: each Design page opens and
    ''' its Write writes with no exception and no validation mark.
    ''' </summary>
    <Fact>
    Public Sub NewDeviceDesignPagesOpenAndWrite()
        Assert.Empty(DesignPageFaults(BoardFromMenu(MainModule.frmMain.tsmXDPE14284A)))
    End Sub

End Class
