Imports System.Windows.Forms
Imports TahoeGUI

''' <summary>
''' The SierraB (XDPE12284B) jobs behind the licence gate, each started by the handler its menu item
''' calls, for a device added as Add Device adds it, on the offline register image.
''' </summary>
Public Class SierrabTests

    Public Sub New()
        ' MainForm's Load sets the scale the register tables size their grids by; the tests never show MainForm.
        GlobalVariables.Xscale = 1 : GlobalVariables.Yscale = 1
    End Sub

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
        Dim c = page.Controls.Find(controlName, True).Single()
        If TypeOf c Is NumericUpDown Then
            Dim n = CType(c, NumericUpDown)
            n.Value = If(n.Value <> n.Maximum, n.Maximum, n.Minimum)
        ElseIf TypeOf c Is ComboBox Then
            Dim cb = CType(c, ComboBox)
            cb.SelectedIndex = If(cb.SelectedIndex <> cb.Items.Count - 1, cb.Items.Count - 1, 0)
        ElseIf TypeOf c Is CheckBox Then
            CType(c, CheckBox).Checked = Not CType(c, CheckBox).Checked
        Else
            c.Text = "1234"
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
        Environment.SetEnvironmentVariable("TAHOEGUI_ADAPTER", "40")
        UsbCommandModule.InitializeUsbTimer()
        For tick As Integer = 1 To 10
            UsbCommandModule.TmrUsb_tick(Nothing, EventArgs.Empty)
        Next
        GlobalVariables.Board.Group(0).Device(0).i2cAddress = &H40
        GlobalVariables.Board.Group(0).Device(0).i2cOK = 2
    End Sub

    Private Shared Sub DisconnectAdapter()
        Environment.SetEnvironmentVariable("TAHOEGUI_ADAPTER", Nothing)
        For tick As Integer = 1 To 10
            UsbCommandModule.TmrUsb_tick(Nothing, EventArgs.Empty)
        Next
    End Sub

    <Theory>
    <InlineData("tsmPhaseFrequency_Click", "SierraBPhaseAndFrequency", "cboLoopAFsw", "LP0_OSRATE")>
    <InlineData("tsmInputSettings_Click", "SierraBInputSettings", "cboVinSource", "VIN_SRC_SEL")>
    <InlineData("tsmVoutSettings_Click", "SierraBOutputSettings", "nudLoopAVidCode", "LP0_VID_SETTING_I2C")>
    <InlineData("tsmCurrentSense_Click", "SierraBCurrentSense", "cboLoopACurrentSenseType", "LP0_DCR_MODE")>
    <InlineData("tsmTempSettings_Click", "SierraBTempSettings", "nudLoopAOtpShutdown", "LP0_TEMP_SHUT_THR")>
    <InlineData("tsmOnOffSettings_Click", "SierraBOnOffSettings", "cboVRShutdownOnFault", "MODE_SHUTDOWN_FAULT")>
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

End Class
