Imports System.Windows.Forms
Imports TahoeGUI

''' <summary>
''' The SierraB (XDPE12284B) jobs behind the licence gate, each started by the handler its menu item
''' calls, for a device added as Add Device adds it, on the offline register image.
''' </summary>
Public Class SierrabTests

    Private Shared Function Register(name As String) As RegisterClass
        Return CType(GetType(SierraBRegisterModule.SierraBRegister).GetField(name).GetValue(SierraBRegisterModule.SierraB), RegisterClass)
    End Function

    Private Shared Function Value(name As String) As Integer
        Return UsbCommandModule.GetRegisterValue(0, 0, Register(name))
    End Function

    Private Shared Function Page(typeName As String) As Form
        Application.DoEvents()
        Return Application.OpenForms.Cast(Of Form)().Single(Function(f) f.GetType().Name = typeName)
    End Function

    ''' <summary>Changes the control as a user would: the other end of its range, the last item, the other state, a new text.</summary>
    Private Shared Sub Change(page As Form, controlName As String)
        Dim control = page.Controls.Find(controlName, True).Single()
        If TypeOf control Is NumericUpDown Then
            Dim nud = CType(control, NumericUpDown)
            nud.Value = If(nud.Value <> nud.Maximum, nud.Maximum, nud.Minimum)
        ElseIf TypeOf control Is ComboBox Then
            Dim cbo = CType(control, ComboBox)
            cbo.SelectedIndex = If(cbo.SelectedIndex <> cbo.Items.Count - 1, cbo.Items.Count - 1, 0)
        ElseIf TypeOf control Is CheckBox Then
            CType(control, CheckBox).Checked = Not CType(control, CheckBox).Checked
        Else
            control.Text = "1234"
        End If
    End Sub

    ''' <summary>Clicks Write once the page's timer has enabled it, as a user waits for it.</summary>
    Private Shared Sub Write(page As Form)
        Dim button = CType(page.Controls.Find("btnWrite", True).Single(), Button)
        For wait As Integer = 1 To 100
            If button.Enabled Then Exit For
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Next
        button.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>The adapter stand-in found and the device answering at its address, as TmrUsb_tick and the first read leave them.</summary>
    Private Shared Sub ConnectAdapter()
        GuiSteps.ConnectAdapter("40")
        GlobalVariables.Board.Group(0).Device(0).i2cAddress = &H40
        GlobalVariables.Board.Group(0).Device(0).i2cOK = 2
    End Sub

    <Theory>
    <InlineData("tsmPhaseFrequency_Click", "SierraBPhaseAndFrequency", "cboLoopAFsw", "LP0_OSRATE")>
    <InlineData("tsmInputSettings_Click", "SierraBInputSettings", "cboVinSource", "VIN_SRC_SEL")>
    <InlineData("tsmVoutSettings_Click", "SierraBOutputSettings", "nudLoopAVidCode", "LP0_VID_SETTING_I2C")>
    <InlineData("tsmCurrentSense_Click", "SierraBCurrentSense", "cboLoopACurrentSenseType", "LP0_DCR_MODE")>
    <InlineData("tsmTempSettings_Click", "SierraBTempSettings", "nudLoopAOtpShutdown", "LP0_TEMP_SHUT_THR")>
    <InlineData("tsmOnOffSettings_Click", "SierraBOnOffSettings", "cboVRShutdownOnFault", "MODE_SHUTDOWN_FAULT")>
    <InlineData("tsmFeedbackLoop_Click", "SierraBFeedbackLoop", "chkLoopAVinScaleEnable", "LP0_PID_SCALE_VIN_EN")>
    <InlineData("tsmNonlinearControl_Click", "SierraBNonLinearControl", "cboLoopAAtrh2OffTime", "LP0_ATRH3_TOFF")>
    <InlineData("tsmCurrentBalance_Click", "SierraBCurrentBalance", "cboLoopADetectionDuration", "LP0_IBAL_NFSW_CYCLE_DETECT")>
    <InlineData("tsmPowerStateTransition_Click", "SierraBPowerStateTransition", "chkLoopAIgnoreSetPS", "PD_IGNORE_PS")>
    <InlineData("tsmIntelSVID_Click", "SierraBSVID", "cboLoopASRSlow", "LP0_SR_SLOW_SEL_OTP")>
    <InlineData("tsmIntelVR14_Click", "SierraBVR14", "", "")>
    <InlineData("tsmAMDSVI2_Click", "SierraBSVI2", "cboHeaderSetting", "SVI2_SWAP_LP0_LP1_ADDR")>
    <InlineData("tsmNvidiaPWM_Click", "SierraBPWM", "nudStandbyVout", "VAUX_VID_STDBY")>
    <InlineData("tsmTelemetry_Click", "SierraBTelemetry", "nudLoopASlowFilter", "LP0_KFP_SLOW_INDEX")>
    <InlineData("tsmMultiFunction_Click", "SierraBMultiFunction", "cboBvrReadyFunction", "GP0_PAD_SEL")>
    <InlineData("tsmMFRInfo_Click", "SierraBMFRInfo", "txtMfrID", "MFR_ID")>
    <InlineData("tsmMISC_Click", "SierraBMisc", "nudLoopADutyCycle", "LP0_FORCE_DUTY")>
    <InlineData("tsmOverclocking_Click", "SierraBOverclocking", "cboLoopAVoutMax", "LP0_VOUT_MAX_OVRCLK")>
    <InlineData("tsmManualVIDControl_Click", "SierraBVoutControl", "cboLoopBVout", "LP1_VID_SETTING_I2C")>
    <InlineData("tsmPMBusConfiguration_Click", "SierraBPMBusConfiguration", "cboLoopAOperation", "LP0_OPERATION")>
    <InlineData("tsmEngineering_Click", "SierraBEngineering", "chkLoopAPfmTonScaleEn", "LP0_PFM_TON_SCALE_EN")>
    <InlineData("tsmCurrentSenseEstimator_Click", "SierraBCurrentSenseEstimator", "cboLoopAPwmwinDly", "LP0_PWMWIN_DLY")>
    <InlineData("tsmBriveria_Click", "SierraBBriveria", "chkLoopAEnableGamerPin", "LP0_GAMER_PIN_EN")>
    <InlineData("tsmNorrano_Click", "SierraBNorrano", "cboFanFrequency", "GIG_PWM_FAN_SEL")>
    <InlineData("tsmTorritix_Click", "SierraBTorritix", "nudLoopAIoffset", "IOFFSET_ALT")>
    Public Sub DesignPageWritesTheRegisterItsControlNames(handler As String, pageType As String, controlName As String, registerName As String)
        Dim frm = BoardWith("XDPE12284B")
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP0_NPH_MAX"), 4)
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP0_OSRATE"), 10)
        ConnectAdapter()
        Try
            AnswerMessages()
            Click(frm, handler)
            Dim designPage = Page(pageType)
            Assert.True(designPage.Visible)
            If controlName = "" Then Return
            Dim before = Value(registerName)
            Change(designPage, controlName)
            Write(designPage)
            Assert.NotEqual(before, Value(registerName))
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    ''' <summary>
    ''' AMD SVI2 with Vboot taken from the SVI2 pin, as a new part has it, shows no Vboot; its Write keeps
    ''' the Vboot the device holds.
    ''' </summary>
    <Fact>
    Public Sub Svi2WriteKeepsTheVbootWhileTheSvi2PinSetsIt()
        Dim frm = BoardWith("XDPE12284B")
        ConnectAdapter()
        Try
            UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP0_VBOOT"), 100)
            UsbCommandModule.WriteRegister(0, 0, Register("LP0_VBOOT"))
            AnswerMessages()
            Click(frm, "tsmAMDSVI2_Click")
            Write(Page("SierraBSVI2"))
            Assert.Equal(100, Value("LP0_VBOOT"))
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    ''' <summary>
    ''' Intel SVID with the input power rail at SVID address 0xD shows the emulator's PIN alert threshold
    ''' the device holds, and its Write keeps it.
    ''' </summary>
    <Fact>
    Public Sub SvidWriteKeepsTheEmulatorPinAlertThreshold()
        Dim frm = BoardWith("XDPE12284B")
        ConnectAdapter()
        Try
            UsbCommandModule.UpdateRegisterValue(0, 0, Register("XV_SPS_ADDR1"), 13)
            UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP3_PIN_ALERT_THR"), 100)
            UsbCommandModule.WriteRegister(0, 0, Register("XV_SPS_ADDR1"))
            UsbCommandModule.WriteRegister(0, 0, Register("LP3_PIN_ALERT_THR"))
            AnswerMessages()
            Click(frm, "tsmIntelSVID_Click")
            Write(Page("SierraBSVID"))
            Assert.Equal(100, Value("LP3_PIN_ALERT_THR"))
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    ''' <summary>Temp Settings opened on a TSEN1 enable and source pair that none of its items stands for leaves the pair as it is.</summary>
    <Fact>
    Public Sub TempSettingsKeepsATsen1PairItDoesNotList()
        Dim frm = BoardWith("XDPE12284B")
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP0_NPH_MAX"), 4)
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP0_OSRATE"), 10)
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("ATSEN_TEMP_SOURCE_TYPE"), 1)
        ConnectAdapter()
        Try
            AnswerMessages()
            Click(frm, "tsmTempSettings_Click")
            Write(Page("SierraBTempSettings"))
            Assert.Equal({0, 1}, {Value("ATSEN_MEAS_EN"), Value("ATSEN_TEMP_SOURCE_TYPE")})
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    ''' <summary>Acts on the dialog of the type once the next step shows it modally.</summary>
    Private Shared Sub WhenShown(Of T As Form)(act As Action(Of T))
        Dim watch As New Timer With {.Interval = 100}
        AddHandler watch.Tick, Sub()
                                   Dim dialog = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                                   If dialog Is Nothing Then Return
                                   watch.Stop()
                                   act(dialog)
                               End Sub
        watch.Start()
    End Sub

    <Fact>
    Public Sub OutputSettingsOpensForLoopBFromTheVR14PageAndWritesLoopB()
        Dim frm = BoardWith("XDPE12284B")
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP1_NPH_MAX"), 2)
        ConnectAdapter()
        Try
            AnswerMessages()
            Click(frm, "tsmIntelVR14_Click")
            Click(Page("SierraBVR14"), "btnLoopBLoadlineSlope_Click")
            Dim output = OpenPage(Of SierraBOutputSettings)()
            Assert.Same(output.tabLoopB, output.tbcTopLevel.SelectedTab)
            output.nudLoopBVidCode.Value = 100
            Write(output)
            Assert.Equal(100, Value("LP1_VID_SETTING_I2C"))
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    <Fact>
    Public Sub OutputSettingsLatchOffSetsTheShutdownBitAndClearsTheHiccupBit()
        Dim frm = BoardWith("XDPE12284B")
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("HICCUP_SHUTDOWN_MASK_15_0"), &H80)
        ConnectAdapter()
        Try
            AnswerMessages()
            Click(frm, "tsmVoutSettings_Click")
            Dim output = OpenPage(Of SierraBOutputSettings)()
            output.tbcLoopA.SelectedTab = output.tabVoutProtection
            output.cboLoopAOovpResponse.SelectedIndex = 2
            Write(output)
            Assert.Equal(&H80, Value("SHUTDOWN_MASK_15_0") And &H80)
            Assert.Equal(0, Value("HICCUP_SHUTDOWN_MASK_15_0") And &H80)
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    ''' <summary>Output Settings' Write with a total threshold box left empty still writes the controls after it.</summary>
    <Fact>
    Public Sub OutputSettingsWritesPastAnEmptyTotalThreshold()
        Dim frm = BoardWith("XDPE12284B")
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP1_NPH_MAX"), 2)
        AnswerMessages()
        Click(frm, "tsmVoutSettings_Click")
        Dim output = OpenPage(Of SierraBOutputSettings)()
        output.txtLoopAInstOcpTotalThr.Text = ""
        output.nudLoopBVidCode.Value = 100
        Write(output)
        Assert.Equal(100, Value("LP1_VID_SETTING_I2C"))
    End Sub

    ''' <summary>Output Settings refreshed on a loop A VID table past its list marks the stop on its Refresh button.</summary>
    <Fact>
    Public Sub OutputSettingsMarksARefreshThatStops()
        Dim frm = BoardWith("XDPE12284B")
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP0_VID_TABLE"), 7)
        AnswerMessages()
        Click(frm, "tsmVoutSettings_Click")
        Dim output = OpenPage(Of SierraBOutputSettings)()
        Assert.NotEqual("", output.ErrorProvider1.GetError(output.Controls.Find("btnRefresh", True).Single()))
    End Sub

    ''' <summary>Output Settings shows loop B's own VID table, and Write leaves it as the device holds it.</summary>
    <Fact>
    Public Sub OutputSettingsKeepsLoopBsVidTable()
        Dim frm = BoardWith("XDPE12284B")
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP1_NPH_MAX"), 2)
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("SVI2_ENABLE_CFG"), 1)
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("PWM_VID_EN"), 1)
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP0_VID_TABLE"), 1)
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP1_VID_TABLE"), 2)
        Click(frm, "tsmVoutSettings_Click")
        Dim output = OpenPage(Of SierraBOutputSettings)()
        Assert.Equal("6.25mV", output.cboLoopBVidTable.SelectedItem)
        Write(output)
        Assert.Equal(2, Value("LP1_VID_TABLE"))
    End Sub

    ''' <summary>Input Settings writes a number box that lies on a tab it does not show.</summary>
    <Fact>
    Public Sub InputSettingsWritesANumberBoxOfAHiddenTab()
        Dim frm = BoardWith("XDPE12284B")
        Click(frm, "tsmInputSettings_Click")
        Dim inputSettings = OpenPage(Of SierraBInputSettings)()
        Assert.NotSame(inputSettings.tabVauxSense, inputSettings.tbcTopLevel.SelectedTab)
        Dim before = Value("VAUX_ON_THR")
        Change(inputSettings, "nudVauxOn")
        Write(inputSettings)
        Assert.NotEqual(before, Value("VAUX_ON_THR"))
    End Sub

    <Fact>
    Public Sub CurrentBalanceAsksForTheSwitchingFrequencyWhenLoopBHasPhases()
        Dim frm = BoardWith("XDPE12284B")
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP0_NPH_MAX"), 4)
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP1_NPH_MAX"), 2)
        AnswerMessages()
        Click(frm, "tsmCurrentBalance_Click")
        Application.DoEvents()
        Assert.Empty(Application.OpenForms.OfType(Of SierraBCurrentBalance)().Where(Function(f) f.Visible))
        Assert.Equal({"Please go to Phase and Frequency design tool to set Fsw"}, Messages)
    End Sub

    <Fact>
    Public Sub CurrentBalanceAsksForLoopASwitchingFrequencyWhenLoopBHasNoPhases()
        Dim frm = BoardWith("XDPE12284B")
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP0_NPH_MAX"), 4)
        AnswerMessages()
        Click(frm, "tsmCurrentBalance_Click")
        Application.DoEvents()
        Assert.Empty(Application.OpenForms.OfType(Of SierraBCurrentBalance)().Where(Function(f) f.Visible))
        Assert.Equal({"Please go to Phase and Frequency design tool to set Fsw"}, Messages)
    End Sub

    <Fact>
    Public Sub NonLinearControlAtrh2EnableKeepsTheAtrh1FastBit()
        Dim frm = BoardWith("XDPE12284B")
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP0_NPH_MAX"), 4)
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP0_PD_EN_ADD_FAST_ATRH"), 1)
        ConnectAdapter()
        Try
            AnswerMessages()
            Click(frm, "tsmNonlinearControl_Click")
            Dim nonLinear = OpenPage(Of SierraBNonLinearControl)()
            nonLinear.cboLoopAAtrh2Control.SelectedIndex = 1
            Write(nonLinear)
            Assert.Equal(3, Value("LP0_PD_EN_ADD_FAST_ATRH"))
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    ''' <summary>On Current Sense a loop that uses Rc, with Rb and Rc of 50 kOhm, shows its network time constant, Rb parallel to Rc times Cb.</summary>
    <Theory>
    <InlineData("A")>
    <InlineData("B")>
    Public Sub CurrentSenseShowsTheNetworkOfLargeRbAndRc(loopName As String)
        Dim frm = BoardWith("XDPE12284B")
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP0_NPH_MAX"), 4)
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP1_NPH_MAX"), 2)
        AnswerMessages()
        Click(frm, "tsmCurrentSense_Click")
        Dim currentSense = Page("SierraBCurrentSense")
        Dim find = Function(name As String) currentSense.Controls.Find(name.Replace("#", loopName), True).Single()
        CType(find("chkLoop#UseRc"), CheckBox).Checked = True
        CType(find("nudLoop#Rc"), NumericUpDown).Value = 50000
        CType(find("nudLoop#Rb"), NumericUpDown).Value = 50000
        Assert.Equal(Format(25000 * CSng(CType(find("cboLoop#Cb"), ComboBox).SelectedItem), "0"), find("txtLoop#tNetwork").Text)
    End Sub

    ''' <summary>
    ''' On Current Sense loop A's resistor sense switched from Big Rock to Sapphire/Denali hides loop A's
    ''' DCR and resistor groups, as loading that stage does, and leaves loop B's DCR group shown.
    ''' </summary>
    <Fact>
    Public Sub CurrentSenseLoopADenaliHidesLoopAsGroups()
        Dim frm = BoardWith("XDPE12284B")
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP0_NPH_MAX"), 4)
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP1_NPH_MAX"), 2)
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP0_DCR_MODE"), 0)
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP0_TRAVELER"), 2)
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP1_DCR_MODE"), 1)
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP1_TRAVELER"), 0)
        AnswerMessages()
        Click(frm, "tsmCurrentSense_Click")
        Dim currentSense = OpenPage(Of SierraBCurrentSense)()
        currentSense.tbcTopLevel.SelectedTab = currentSense.tabLoopA
        Assert.True(currentSense.cboLoopACb.Visible)
        currentSense.cboLoopAPowerStage.SelectedIndex = 2
        Assert.False(currentSense.cboLoopACb.Visible)
        Assert.False(currentSense.nudLoopARc.Visible)
        currentSense.tbcTopLevel.SelectedTab = currentSense.tabLoopB
        Assert.True(currentSense.cboLoopBCb.Visible)
    End Sub

    ''' <summary>
    ''' On Current Sense loop A's Sapphire/Denali stage, as LP0_TRAVELER 4 loads it, takes the
    ''' Traveler capability and labels, as loop B's does, not the shunt ones.
    ''' </summary>
    <Fact>
    Public Sub CurrentSenseLoopADenaliTakesLoopBsCapabilityLabels()
        Dim frm = BoardWith("XDPE12284B")
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP0_NPH_MAX"), 4)
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP1_NPH_MAX"), 2)
        For Each loopName In {"LP0_", "LP1_"}
            UsbCommandModule.UpdateRegisterValue(0, 0, Register(loopName & "DCR_MODE"), 0)
            UsbCommandModule.UpdateRegisterValue(0, 0, Register(loopName & "TRAVELER"), 4)
        Next
        AnswerMessages()
        Click(frm, "tsmCurrentSense_Click")
        Dim currentSense = OpenPage(Of SierraBCurrentSense)()
        Assert.Equal({2, 2}, {currentSense.cboLoopAPowerStage.SelectedIndex, currentSense.cboLoopBPowerStage.SelectedIndex})
        Assert.Equal({currentSense.chkLoopBUseRc.Text, currentSense.lblLoopBDCReff.Text}, {currentSense.chkLoopAUseRc.Text, currentSense.lblLoopADCReff.Text})
    End Sub

    ''' <summary>
    ''' Loop B's calibration zeroes loop B's channel offsets while it measures, as loop A's takes the
    ''' channels before them for the same LOOP_MODE (7 as 2: loop A on 1 to 4; 6 as 5: loop A on 1 to 5),
    ''' leaves loop A's, and puts them back when the load prompt is cancelled.
    ''' </summary>
    <Theory>
    <InlineData(7, 5)>
    <InlineData(6, 6)>
    Public Sub CurrentSenseLoopBCalibrationZeroesLoopBsChannelOffsets(loopMode As Integer, firstLoopBChannel As Integer)
        Dim frm = BoardWith("XDPE12284B")
        Dim channels = {"CH4_IOFFSET", "CH5_IOFFSET", "CH6_IOFFSET", "CH7_IOFFSET", "CH8_IOFFSET"}
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LOOP_MODE"), loopMode)
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP0_NPH_MAX"), 4)
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP1_NPH_MAX"), 2)
        For Each name In channels
            UsbCommandModule.UpdateRegisterValue(0, 0, Register(name), 5)
        Next
        AnswerMessages()
        Click(frm, "tsmCurrentSense_Click")
        Dim currentSense = Page("SierraBCurrentSense")
        ' The load prompt is a plain modal Form: the offsets are read while it shows, then it is cancelled.
        Dim measured As Integer() = Nothing
        Dim watch As New Timer With {.Interval = 100}
        AddHandler watch.Tick, Sub()
                                   Dim prompt = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType() Is GetType(Form) AndAlso f.Visible)
                                   If prompt Is Nothing Then Return
                                   watch.Stop()
                                   measured = channels.Select(AddressOf Value).ToArray()
                                   prompt.DialogResult = DialogResult.Cancel
                               End Sub
        watch.Start()
        Click(currentSense, "btnloopBCalibrating_Click")
        Assert.Equal(Enumerable.Range(4, 5).Select(Function(ch) If(ch < firstLoopBChannel, 5, 0)).ToArray(), measured)
        Assert.Equal({5, 5, 5, 5, 5}, channels.Select(AddressOf Value).ToArray())
    End Sub

    ''' <summary>On Current Sense Estimator each loop's auto-zero list is written into that loop's own register.</summary>
    <Fact>
    Public Sub CurrentSenseEstimatorWritesEachLoopsAutoZero()
        Dim frm = BoardWith("XDPE12284B")
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP0_NPH_MAX"), 4)
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP1_NPH_MAX"), 1)
        ConnectAdapter()
        Try
            Click(frm, "tsmCurrentSenseEstimator_Click")
            Dim estimator = Page("SierraBCurrentSenseEstimator")
            Change(estimator, "cboLoopAAutoZero")
            Dim chosen = CType(estimator.Controls.Find("cboLoopAAutoZero", True).Single(), ComboBox).SelectedIndex
            CType(estimator.Controls.Find("cboLoopBAutoZero", True).Single(), ComboBox).SelectedIndex = 5
            Write(estimator)
            Assert.Equal(chosen, Value("VS0_AUTO_ZERO"))
            Assert.Equal(5, Value("VS1_AUTO_ZERO"))
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    ''' <summary>The Feedback Loop plots each plot type it offers: Output Impedance w/o AVP draws its curve.</summary>
    <Fact>
    Public Sub FeedbackLoopPlotsTheOutputImpedanceWithoutAvp()
        Dim frm = BoardWith("XDPE12284B")
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP0_NPH_MAX"), 4)
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("LP0_OSRATE"), 10)
        AnswerMessages()
        Click(frm, "tsmFeedbackLoop_Click")
        Dim feedbackLoop = OpenPage(Of SierraBFeedbackLoop)()
        feedbackLoop.cboLoopAPlotType.SelectedIndex = 6
        Assert.Contains(feedbackLoop.chtLoopA.Series("Gain").Points, Function(p) p.YValues(0) <> 0)
    End Sub

    ''' <summary>
    ''' Nvidia PWM in low performance mode: the pin chosen takes the place of the pin set before, and the
    ''' page shows it again after the Write.
    ''' </summary>
    <Fact>
    Public Sub PwmPinChosenReplacesThePinSetBefore()
        Dim frm = BoardWith("XDPE12286B")
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("PWM_VID_V12_AUX_EN"), 1)
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("GP0_PAD_SEL"), 1)
        AnswerMessages()
        Click(frm, "tsmNvidiaPWM_Click")
        Dim pwm = OpenPage(Of SierraBPWM)()
        pwm.cboPinSelection.SelectedItem = "MP_FAULT1"
        Click(pwm, "btnWrite_Click")
        Assert.Equal({0, 1}, {Value("GP0_PAD_SEL"), Value("FAULT1_PAD_SEL")})
        Assert.Equal("MP_FAULT1", pwm.cboPinSelection.SelectedItem)
    End Sub

    ''' <summary>
    ''' Multi Function, refreshed for a part that uses a pin group another part greys out, shows that
    ''' group from the registers: the FAULT2 pin of an XDPE12286C after an XDPE12284B.
    ''' </summary>
    <Fact>
    Public Sub MultiFunctionRefreshFillsTheGroupsThePartEnables()
        Dim frm = BoardWith("XDPE12284B")
        Run(frm, "AddDevice", 0, "XDPE12286C", CByte(&H41))
        ' Code 3 is the Fault2 function.
        UsbCommandModule.UpdateRegisterValue(0, 1, Register("FAULT2_PAD_SEL"), 3)
        AnswerMessages()
        Click(frm, "tsmMultiFunction_Click")
        Dim multiFunction = OpenPage(Of SierraBMultiFunction)()
        SelectDevice(0, 1)
        Click(multiFunction, "btnRefresh_Click")
        Assert.True(multiFunction.grpFAULT2.Enabled)
        Assert.Equal("Fault2", multiFunction.cboFault2Function.Text)
    End Sub

    <Theory>
    <InlineData("tsmBriveriaRegisterTable_Click", "SierraBRegisterTable", "")>
    <InlineData("tsmSonyRegisterTable_Click", "SierraBSonyRegisterTable", "Sony")>
    Public Sub RegisterTableWritesTheSelectedRegister(handler As String, pageType As String, customer As String)
        Dim frm = BoardWith("XDPE12284B")
        GlobalVariables.Board.Customer = customer
        ConnectAdapter()
        Try
            AnswerMessages()
            Click(frm, handler)
            Dim table = Page(pageType)
            Dim list = CType(CType(table.Controls.Find("tbcRegister", True).Single(), TabControl).TabPages(0).Controls(0), ListBox)
            list.SelectedItem = "lp0_kavp"
            CType(table.Controls.Find("nudRegisterValue", True).Single(), NumericUpDown).Value = 123
            CType(table.Controls.Find("btnWriteRegister", True).Single(), Button).PerformClick()
            Assert.Equal(123, Value("LP0_KAVP"))
            Assert.Empty(Messages)
        Finally
            GlobalVariables.Board.Customer = ""
            DisconnectAdapter()
        End Try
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
        Dim frm = BoardWith("XDPE12284B")
        Dim values = SetEveryField(SierraBRegisterModule.SierraBRegisterArray, SierraBRegisterModule.SierraB,
                                   New Dictionary(Of String, Integer) From {{"LOOP_MODE", 1}, {"FAULT1_MASK_LP", 0}, {"FAULT2_MASK_LP", 0}})
        Dim expected = values.ToDictionary(Function(v) v.Key, Function(v) If(v.Key.StartsWith(toLoop) AndAlso FieldOf(SierraBRegisterModule.SierraB, v.Key).Page <> &H40 AndAlso values.ContainsKey(fromLoop & v.Key.Substring(4)), values(fromLoop & v.Key.Substring(4)), v.Value))
        For Each name In {"TEMP_TRIM", "MEAS_EN", "TEMP_SOURCE_TYPE"}
            expected(toSensor & name) = values(fromSensor & name)
        Next
        For Each name In {"DR_NL_GAIN", "DR_NL_KNEE", "DR_NL_GAIN_ALT", "DR_NL_KNEE_ALT", "IOFFSET_ALT"}
            expected(name & toSuffix) = values(name & fromSuffix)
        Next
        AnswerMessages()
        Click(frm, handler)
        Dim copied = ValuesOf(SierraBRegisterModule.SierraB, values.Keys)
        Assert.Empty(values.Keys.Where(Function(name) copied(name) <> expected(name)))
        Assert.Equal({message}, Messages)
    End Sub

    ''' <summary>
    ''' Output Settings' P2CL threshold of loop A sets loop A's HSS current limit (0.6 x 7 gives 4), on its
    ''' loop page, so Copy Loop A to B carries it to loop B.
    ''' </summary>
    <Fact>
    Public Sub CopyLoopCarriesTheHssCurrentLimitOutputSettingsWrites()
        Dim frm = BoardWith("XDPE12284B")
        ' Offline, as the status bar's timer leaves it with no adapter.
        Dim onLine = GlobalVariables.OnLineMode
        Run(frm, "Timer1_Tick", frm, EventArgs.Empty)
        frm.Timer1.Stop()
        Try
            AnswerMessages()
            Click(frm, "tsmVoutSettings_Click")
            Dim output = OpenPage(Of SierraBOutputSettings)()
            output.tbcLoopA.SelectedTab = output.tabIoutProtection
            output.cboLoopAP2CLThr.SelectedItem = "7"
            Write(output)
            Click(frm, "tsmCopyLoopAToLoopB_Click")
            Assert.Equal({4, 4}, {Value("LP0_HSS_ILIMIT"), Value("LP1_HSS_ILIMIT")})
        Finally
            GlobalVariables.OnLineMode = onLine
        End Try
    End Sub

    ''' <summary>
    ''' A board saved as a system file and loaded back holds every field's value; MCFG_EN the program
    ''' saves as 0, as the checksum is taken.
    ''' </summary>
    <Fact>
    Public Sub SavedBoardLoadsBackWithEveryFieldsValue()
        Dim frm = BoardWith("XDPE12284B")
        Dim values = SetEveryField(SierraBRegisterModule.SierraBRegisterArray, SierraBRegisterModule.SierraB, New Dictionary(Of String, Integer) From {{"MCFG_EN", 0}})
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "sierrab-board.xsf")
        Run(frm, "SaveSystemFile", path)
        Run(frm, "LoadSystemFile", path, False)
        frm.Timer1.Stop()
        SelectDevice(0, 0)
        Assert.Equal(values, ValuesOf(SierraBRegisterModule.SierraB, values.Keys))
        IO.File.Delete(path)
    End Sub

    <Theory>
    <InlineData("tsmSetTrimPassword_Click", "TRIM_PASSWORD", SierraBModule.SIERRAB_TRIM_PASSWORD)>
    <InlineData("tsmSetNvmPassword_Click", "NVM_PASSWORD", SierraBModule.SIERRAB_NVM_PASSWORD)>
    <InlineData("tsmSetRegPassword_Click", "REG_PASSWORD", SierraBModule.SIERRAB_REG_PASSWORD)>
    Public Sub PasswordItemWritesItsCodeToTheDevice(handler As String, registerName As String, code As Integer)
        Dim frm = BoardWith("XDPE12284B")
        ConnectAdapter()
        Try
            Click(frm, handler)
            UsbCommandModule.UpdateRegisterValue(0, 0, Register(registerName), 0)
            Assert.Equal(0, UsbCommandModule.ReadRegister(0, 0, Register(registerName)))
            Assert.Equal(code, Value(registerName))
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    <Fact>
    Public Sub ProgrammingFileGeneratorTakesTheSavedDeviceFile()
        Dim frm = BoardWith("XDPE12284B")
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "sierrab-test.xsf")
        Run(frm, "SierraBSaveDeviceFile", file, 0, 0)
        AnswerMessages()
        WhenShown(Of SelectDevice)(Sub(dialog)
                                       dialog.radSierraB.Checked = True
                                       dialog.cboSierraB.SelectedItem = "XDPE12284B"
                                       dialog.btnOK.PerformClick()
                                   End Sub)
        Click(frm, "tsmGenerateConfigFile_Click")
        Dim generator = OpenPage(Of SierraBMicFileGenerator)()
        ' The address is the one the file names, as Browse reads it; LoadDeviceFile takes the path by reference, which GuiSteps.Run does not match.
        Dim address = IO.File.ReadAllLines(file).First(Function(line) line.StartsWith("i2c Address :")).Substring(14)
        generator.GetType().GetMethod("LoadDeviceFile", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(generator, {file, address})
        Assert.Empty(Messages)
        Assert.True(generator.Controls.Cast(Of Control)().Any(Function(c) c.Text = "sierrab-test.xsf"))
    End Sub

    ''' <summary>
    ''' Two saved devices through Browse into two image slots make an .xcf; loaded into a new generator and
    ''' created again, it holds the same images and checksums.
    ''' </summary>
    <Fact>
    Public Sub ProgrammingFileLoadedAndCreatedAgainKeepsItsChecksums()
        Dim frm = BoardWith("XDPE12284B")
        Run(frm, "AddDevice", 0, "XDPE12284B", CByte(&H42))
        Run(frm, "SierraBGenerateMicFile", "XDPE12284B")
        Dim saved = ProgrammingFileOfTwoSavedDevices(frm, OpenPage(Of SierraBMicFileGenerator)())
        OpenPage(Of SierraBMicFileGenerator)().Close()
        Run(frm, "SierraBGenerateMicFile", "XDPE12284B")
        Dim generator = OpenPage(Of SierraBMicFileGenerator)()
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
        Dim frm = BoardWith("XDPE12284B")
        Run(frm, "AddDevice", 0, "XDPE12284B", CByte(&H42))
        Run(frm, "SierraBGenerateMicFile", "XDPE12284B")
        Dim generator = OpenPage(Of SierraBMicFileGenerator)()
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

    <Fact>
    Public Sub PMBusCommandWrittenReadsBackFromTheDevice()
        Dim frm = BoardWith("XDPE12284B")
        ConnectAdapter()
        Try
            AnswerMessages()
            Click(frm, "tsmPMBus_Click")
            Dim pmbus = OpenPage(Of SierraBPMBus)()
            Dim command = SierraBPMBusCommandList.SierraBPMBusCommandByCode.First(Function(c) c.Command = "OT_WARN_LIMIT")
            pmbus.cboPMBcommand.SelectedItem = pmbus.cboPMBcommand.Items.Cast(Of Object)().First(Function(item) CByte("&H" & item.ToString().Substring(0, 2)) = command.Code)
            Dim editor = CType(pmbus.GetType().GetField("nudLoop", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(pmbus), NumericUpDown())(0)
            editor.Value = editor.Minimum + editor.Increment
            Dim before = GlobalVariables.Board.Group(0).Device(0).PMBusData(0, command.Code)
            pmbus.btnWrite.PerformClick()
            Assert.NotEqual(before, GlobalVariables.Board.Group(0).Device(0).PMBusData(0, command.Code))
            Assert.Empty(Messages)
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    ''' <summary>
    ''' A TON_DELAY that matches no listed delay on loop A leaves its list with no selection; Write, with
    ''' a delay chosen for loop B, writes loop B's and keeps loop A's.
    ''' </summary>
    <Fact>
    Public Sub PMBusWriteKeepsALoopWithNoSelection()
        Dim frm = BoardWith("XDPE12284B")
        ConnectAdapter()
        Try
            AnswerMessages()
            Click(frm, "tsmPMBus_Click")
            Dim pmbus = OpenPage(Of SierraBPMBus)()
            Dim command = SierraBPMBusCommandList.SierraBPMBusCommandByCode.First(Function(c) c.Command = "TON_DELAY")
            pmbus.cboPMBcommand.SelectedItem = pmbus.cboPMBcommand.Items.Cast(Of Object)().First(Function(item) CByte("&H" & item.ToString().Substring(0, 2)) = command.Code)
            Dim device = GlobalVariables.Board.Group(0).Device(0)
            device.PMBusData(0, command.Code) = "E800"
            device.PMBusData(1, command.Code) = "E801"
            Assert.Equal(0, UsbCommandModule.WritePMBusRegister(0, 0, command, False))
            pmbus.btnRead.PerformClick()
            Dim lists = CType(pmbus.GetType().GetField("cboLoop", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(pmbus), ComboBox())
            Assert.Equal(-1, lists(0).SelectedIndex)
            lists(1).SelectedIndex = 2
            Click(pmbus, "btnWrite_Click")
            Assert.Equal(0, UsbCommandModule.ReadPMBusRegister(0, 0, command, False))
            Assert.Equal({"E800", "E805"}, {device.PMBusData(0, command.Code), device.PMBusData(1, command.Code)})
            Assert.Empty(Messages)
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    ''' <summary>
    ''' With the adapter plugged in and no device answering at the device's address, as the status
    ''' poll finds it, a PMBus command's write reaches no device and reports a failure, as its read does.
    ''' </summary>
    <Fact>
    Public Sub PMBusWriteToADeviceThatDoesNotAnswerFails()
        GuiSteps.ConnectAdapter("41")
        Try
            Dim frm = BoardWith("XDPE12284B")
            Run(frm, "Timer1_Tick", frm, EventArgs.Empty)
            frm.Timer1.Stop()
            Assert.True(GlobalVariables.OnLineMode)
            Assert.NotEqual(2, CInt(GlobalVariables.Board.Group(0).Device(0).i2cOK))
            Dim command = SierraBPMBusCommandList.SierraBPMBusCommandByCode.First(Function(c) c.Command = "OT_WARN_LIMIT")
            Assert.Equal(-2, UsbCommandModule.ReadPMBusRegister(0, 0, command, False))
            Assert.Equal(-2, UsbCommandModule.WritePMBusRegister(0, 0, command, False))
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    ''' <summary>
    ''' A Read Once or poll that throws, here on a summary listed before the TORRITIX commands were
    ''' enabled, leaves the PMBus line free: the next one, on the summary listed again, fills it.
    ''' </summary>
    <Theory>
    <InlineData("btnReadOnce_Click")>
    <InlineData("tmrPMBus_Tick")>
    Public Sub PMBusReadThatThrowsLeavesTheNextReadToRun(handler As String)
        Dim frm = BoardWith("XDPE12284B")
        ConnectAdapter()
        Try
            AnswerMessages()
            Click(frm, "tsmPMBus_Click")
            Dim pmbus = OpenPage(Of SierraBPMBus)()
            UsbCommandModule.UpdateRegisterValue(0, 0, Register("PMB_TORRITIX_EN"), 1)
            Assert.ThrowsAny(Of Exception)(Sub() Click(pmbus, handler))
            pmbus.PopulateSummary()
            Click(pmbus, handler)
            pmbus.tmrPMBus.Stop()
            Dim summary = CType(pmbus.GetType().GetField("_lvwSummary", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(pmbus), ListView)
            Assert.NotEqual("", summary.Items(0).SubItems(2).Text)
        Finally
            DisconnectAdapter()
        End Try
    End Sub

    ''' <summary>Save Config with the TORRITIX commands listed writes each readable one, MFR_SPECIFIC_10 among them.</summary>
    <Fact>
    Public Sub PMBusSaveConfigWritesTheTorritixCommands()
        Dim frm = BoardWith("XDPE12284B")
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("PMB_TORRITIX_EN"), 1)
        AnswerMessages()
        Click(frm, "tsmPMBus_Click")
        Dim pmbus = OpenPage(Of SierraBPMBus)()
        Dim csv = IO.Path.Combine(IO.Path.GetTempPath(), "sierrab-pmbus.csv")
        IO.File.Delete(csv)
        AnswerFileDialog(csv)
        Click(pmbus, "btnSaveConfig_Click")
        Assert.Contains(IO.File.ReadAllLines(csv), Function(line) line.Contains(",MFR_SPECIFIC_10,"))
    End Sub

    ''' <summary>
    ''' A new XDPE12284C from the Device menu, on its default image: each Design page opens and
    ''' its Write writes with no exception and no validation mark.
    ''' </summary>
    <Fact>
    Public Sub NewDeviceDesignPagesOpenAndWrite()
        Assert.Empty(DesignPageFaults(BoardFromMenu(MainModule.frmMain.tsmXDPE12284C)))
    End Sub

End Class
