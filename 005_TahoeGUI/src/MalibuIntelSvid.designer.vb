Partial Class MalibuIntelSvid
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.tbcTopLevel = New System.Windows.Forms.TabControl
        Me.tabLoopA = New System.Windows.Forms.TabPage
        Me.tbcLoopA = New System.Windows.Forms.TabControl
        Me.tabLoopATelemetry = New System.Windows.Forms.TabPage
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtLoopAEnableToSVIDReadyDEC = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtLoopASRSlowDEC = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.lblLoopAPinHEX = New System.Windows.Forms.Label
        Me.txtLoopATelePin = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtLoopATelelIout = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtLoopATemperatureHEX = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtLoopATeleActualPin = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtLoopATeleActualIout = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtLoopATemperatureZoneHEX = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtLoopATemperatureDEC = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.picLoopAVRSettled = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.picLoopAThermalAlert = New System.Windows.Forms.PictureBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.picLoopAICCMaxError = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.picLoopAParityError = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.picLoopADataFrameError = New System.Windows.Forms.PictureBox
        Me.txtLoopASVIDAddress = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.tabLoopASvidSetting = New System.Windows.Forms.TabPage
        Me.Label123 = New System.Windows.Forms.Label
        Me.grpVR13HC = New System.Windows.Forms.GroupBox
        Me.nudLoopAIccMaxAdd = New System.Windows.Forms.NumericUpDown
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.nudLoopAPinMaxAdd = New System.Windows.Forms.NumericUpDown
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.txtLoopAActualPinMax = New System.Windows.Forms.TextBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.txtLoopAActualIccMax = New System.Windows.Forms.TextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.cboLoopAVR13Support = New System.Windows.Forms.ComboBox
        Me.chkLoopARejectVIDOverVoutMax = New System.Windows.Forms.CheckBox
        Me.cboLoopASVIDIoutReportScaling = New System.Windows.Forms.ComboBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.cboLoopAAllCallSelection = New System.Windows.Forms.ComboBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.cboLoopAVIDTable = New System.Windows.Forms.ComboBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cboLoopADefaultMultiVRConfigBit1 = New System.Windows.Forms.ComboBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.cboLoopADefaultMultiVRConfigBit0 = New System.Windows.Forms.ComboBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.nudLoopACapability = New System.Windows.Forms.NumericUpDown
        Me.Label153 = New System.Windows.Forms.Label
        Me.cboLoopAProtocolID = New System.Windows.Forms.ComboBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.nudLoopAVinFullScale = New System.Windows.Forms.NumericUpDown
        Me.Label124 = New System.Windows.Forms.Label
        Me.Label125 = New System.Windows.Forms.Label
        Me.nudLoopAPinMax = New System.Windows.Forms.NumericUpDown
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.btnLoopALoadlineSlope = New System.Windows.Forms.Button
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtLoopALoadlineSlope = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.cboLoopAVoutMax = New System.Windows.Forms.ComboBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.cboLoopAVboot = New System.Windows.Forms.ComboBox
        Me.nudLoopATolerance = New System.Windows.Forms.NumericUpDown
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.nudLoopATempMax = New System.Windows.Forms.NumericUpDown
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.nudLoopAICCMax = New System.Windows.Forms.NumericUpDown
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.cboLoopASRSlow = New System.Windows.Forms.ComboBox
        Me.nudLoopASRFast = New System.Windows.Forms.NumericUpDown
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.tabLoopASVIDEmulatorThroughI2C = New System.Windows.Forms.TabPage
        Me.pnlLoopATest = New System.Windows.Forms.Panel
        Me.cboLoopAI2CPowerState = New System.Windows.Forms.ComboBox
        Me.cboLoopAI2CSRSlow = New System.Windows.Forms.ComboBox
        Me.cboLoopAI2CVoutMax = New System.Windows.Forms.ComboBox
        Me.nudLoopAI2CVIDOffset = New System.Windows.Forms.NumericUpDown
        Me.pnlLoopAEmulatorHC = New System.Windows.Forms.Panel
        Me.lblLoopAHcActive = New System.Windows.Forms.Label
        Me.cboLoopAI2cHcActive = New System.Windows.Forms.ComboBox
        Me.nudLoopAI2CPinAlertAdd = New System.Windows.Forms.NumericUpDown
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.nudLoopAI2CPinAlert = New System.Windows.Forms.NumericUpDown
        Me.lblLoopAI2CPinAlert = New System.Windows.Forms.Label
        Me.lblLoopAI2CPinAlertUnit = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.nudLoopAI2CIVID3I = New System.Windows.Forms.NumericUpDown
        Me.txtLoopAI2CActualPinAlert = New System.Windows.Forms.TextBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.txtLoopAI2CVID = New System.Windows.Forms.TextBox
        Me.Label185 = New System.Windows.Forms.Label
        Me.cboLoopAI2CIVID1VID = New System.Windows.Forms.ComboBox
        Me.grpLoopAI2CMultiVRConfig = New System.Windows.Forms.GroupBox
        Me.cboLoopAI2CMultiVRConfigBit1 = New System.Windows.Forms.ComboBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.cboLoopAI2CMultiVRConfigBit0 = New System.Windows.Forms.ComboBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.chkLoopAI2CEnabledWriteFunction = New System.Windows.Forms.CheckBox
        Me.nudLoopAI2CIVID2I = New System.Windows.Forms.NumericUpDown
        Me.grpLoopAI2CWP = New System.Windows.Forms.GroupBox
        Me.Label163 = New System.Windows.Forms.Label
        Me.txtLoopAI2CWP4 = New System.Windows.Forms.TextBox
        Me.Label162 = New System.Windows.Forms.Label
        Me.txtLoopAI2CWP3 = New System.Windows.Forms.TextBox
        Me.Label161 = New System.Windows.Forms.Label
        Me.txtLoopAI2CWP2 = New System.Windows.Forms.TextBox
        Me.Label159 = New System.Windows.Forms.Label
        Me.txtLoopAI2CWP1 = New System.Windows.Forms.TextBox
        Me.Label157 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.txtLoopAI2CWP0 = New System.Windows.Forms.TextBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.lblLoopAI2CWP1 = New System.Windows.Forms.Label
        Me.lblLoopAI2CWP0 = New System.Windows.Forms.Label
        Me.cboLoopAI2CIVID3VID = New System.Windows.Forms.ComboBox
        Me.Label184 = New System.Windows.Forms.Label
        Me.nudLoopAI2CIVID1I = New System.Windows.Forms.NumericUpDown
        Me.Label183 = New System.Windows.Forms.Label
        Me.lblLoopAI2CVIDOffsetUnit = New System.Windows.Forms.Label
        Me.cboLoopAI2CIVID2VID = New System.Windows.Forms.ComboBox
        Me.lblLoopAI2CVoutMaxUnit = New System.Windows.Forms.Label
        Me.lblLoopAI2CVIDOffset = New System.Windows.Forms.Label
        Me.lblLoopAI2CPowerState = New System.Windows.Forms.Label
        Me.lblLoopAI2CVoutMax = New System.Windows.Forms.Label
        Me.lblLoopAI2CSRSlow = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.tabLoopB = New System.Windows.Forms.TabPage
        Me.tbcLoopB = New System.Windows.Forms.TabControl
        Me.tabLoopBTelemetry = New System.Windows.Forms.TabPage
        Me.Label68 = New System.Windows.Forms.Label
        Me.txtLoopBEnableToSVIDReadyDEC = New System.Windows.Forms.TextBox
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.txtLoopBSRSlowDEC = New System.Windows.Forms.TextBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.txtLoopBTelePin = New System.Windows.Forms.TextBox
        Me.Label73 = New System.Windows.Forms.Label
        Me.txtLoopBTeleIout = New System.Windows.Forms.TextBox
        Me.Label74 = New System.Windows.Forms.Label
        Me.txtLoopBTemperatureHEX = New System.Windows.Forms.TextBox
        Me.Label75 = New System.Windows.Forms.Label
        Me.txtLoopBTeleActualPin = New System.Windows.Forms.TextBox
        Me.Label76 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.txtLoopBTeleActualIout = New System.Windows.Forms.TextBox
        Me.Label78 = New System.Windows.Forms.Label
        Me.txtLoopBTemperatureZoneHEX = New System.Windows.Forms.TextBox
        Me.Label79 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.txtLoopBTemperatureDEC = New System.Windows.Forms.TextBox
        Me.Label81 = New System.Windows.Forms.Label
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Label82 = New System.Windows.Forms.Label
        Me.picLoopBVRSettled = New System.Windows.Forms.PictureBox
        Me.Label83 = New System.Windows.Forms.Label
        Me.picLoopBThermalAlert = New System.Windows.Forms.PictureBox
        Me.Label84 = New System.Windows.Forms.Label
        Me.picLoopBICCMaxError = New System.Windows.Forms.PictureBox
        Me.Label85 = New System.Windows.Forms.Label
        Me.picLoopBParityError = New System.Windows.Forms.PictureBox
        Me.Label86 = New System.Windows.Forms.Label
        Me.picLoopBDataFrameError = New System.Windows.Forms.PictureBox
        Me.txtLoopBSVIDAddress = New System.Windows.Forms.TextBox
        Me.Label87 = New System.Windows.Forms.Label
        Me.tabLoopBSvidSetting = New System.Windows.Forms.TabPage
        Me.chkLoopBRejectVIDOverVoutMax = New System.Windows.Forms.CheckBox
        Me.cboLoopBSVIDIoutReportScaling = New System.Windows.Forms.ComboBox
        Me.Label88 = New System.Windows.Forms.Label
        Me.cboLoopBAllCallSelection = New System.Windows.Forms.ComboBox
        Me.Label89 = New System.Windows.Forms.Label
        Me.cboLoopBVIDTable = New System.Windows.Forms.ComboBox
        Me.Label90 = New System.Windows.Forms.Label
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.cboLoopBDefaultMultiVRConfigBit1 = New System.Windows.Forms.ComboBox
        Me.Label91 = New System.Windows.Forms.Label
        Me.cboLoopBDefaultMultiVRConfigBit0 = New System.Windows.Forms.ComboBox
        Me.Label92 = New System.Windows.Forms.Label
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.nudLoopBCapability = New System.Windows.Forms.NumericUpDown
        Me.Label154 = New System.Windows.Forms.Label
        Me.cboLoopBProtocolID = New System.Windows.Forms.ComboBox
        Me.Label93 = New System.Windows.Forms.Label
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.nudLoopBVinFullScale = New System.Windows.Forms.NumericUpDown
        Me.Label126 = New System.Windows.Forms.Label
        Me.Label127 = New System.Windows.Forms.Label
        Me.nudLoopBPinMax = New System.Windows.Forms.NumericUpDown
        Me.Label94 = New System.Windows.Forms.Label
        Me.Label95 = New System.Windows.Forms.Label
        Me.btnLoopBLoadlineSlope = New System.Windows.Forms.Button
        Me.Label96 = New System.Windows.Forms.Label
        Me.txtLoopBLoadlineSlope = New System.Windows.Forms.TextBox
        Me.Label97 = New System.Windows.Forms.Label
        Me.Label98 = New System.Windows.Forms.Label
        Me.Label99 = New System.Windows.Forms.Label
        Me.cboLoopBVoutMax = New System.Windows.Forms.ComboBox
        Me.Label100 = New System.Windows.Forms.Label
        Me.Label101 = New System.Windows.Forms.Label
        Me.cboLoopBVboot = New System.Windows.Forms.ComboBox
        Me.nudLoopBTolerance = New System.Windows.Forms.NumericUpDown
        Me.Label102 = New System.Windows.Forms.Label
        Me.Label103 = New System.Windows.Forms.Label
        Me.nudLoopBTempMax = New System.Windows.Forms.NumericUpDown
        Me.Label104 = New System.Windows.Forms.Label
        Me.Label105 = New System.Windows.Forms.Label
        Me.nudLoopBICCMax = New System.Windows.Forms.NumericUpDown
        Me.Label106 = New System.Windows.Forms.Label
        Me.Label107 = New System.Windows.Forms.Label
        Me.Label108 = New System.Windows.Forms.Label
        Me.Label109 = New System.Windows.Forms.Label
        Me.cboLoopBSRSlow = New System.Windows.Forms.ComboBox
        Me.nudLoopBSRFast = New System.Windows.Forms.NumericUpDown
        Me.Label110 = New System.Windows.Forms.Label
        Me.Label111 = New System.Windows.Forms.Label
        Me.tabLoopBSVIDEmulatorThroughI2C = New System.Windows.Forms.TabPage
        Me.txtLoopBI2CVID = New System.Windows.Forms.TextBox
        Me.pnlLoopBTest = New System.Windows.Forms.Panel
        Me.cboLoopBI2CSRSlow = New System.Windows.Forms.ComboBox
        Me.cboLoopBI2CVoutMax = New System.Windows.Forms.ComboBox
        Me.cboLoopBI2CPowerState = New System.Windows.Forms.ComboBox
        Me.nudLoopBI2CVIDOffset = New System.Windows.Forms.NumericUpDown
        Me.nudLoopBI2CPinAlert = New System.Windows.Forms.NumericUpDown
        Me.Label66 = New System.Windows.Forms.Label
        Me.nudLoopBI2CIVID3I = New System.Windows.Forms.NumericUpDown
        Me.nudLoopBI2CIVID2I = New System.Windows.Forms.NumericUpDown
        Me.nudLoopBI2CIVID1I = New System.Windows.Forms.NumericUpDown
        Me.cboLoopBI2CIVID3VID = New System.Windows.Forms.ComboBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.cboLoopBI2CIVID2VID = New System.Windows.Forms.ComboBox
        Me.cboLoopBI2CIVID1VID = New System.Windows.Forms.ComboBox
        Me.grpLoopBI2CMultiVRConfig = New System.Windows.Forms.GroupBox
        Me.cboLoopBI2CMultiVRConfigBit1 = New System.Windows.Forms.ComboBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.cboLoopBI2CMultiVRConfigBit0 = New System.Windows.Forms.ComboBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.chkLoopBI2CEnabledWriteFunction = New System.Windows.Forms.CheckBox
        Me.grpLoopBI2CWP = New System.Windows.Forms.GroupBox
        Me.Label164 = New System.Windows.Forms.Label
        Me.txtLoopBI2CWP4 = New System.Windows.Forms.TextBox
        Me.Label165 = New System.Windows.Forms.Label
        Me.txtLoopBI2CWP3 = New System.Windows.Forms.TextBox
        Me.Label166 = New System.Windows.Forms.Label
        Me.txtLoopBI2CWP2 = New System.Windows.Forms.TextBox
        Me.Label167 = New System.Windows.Forms.Label
        Me.txtLoopBI2CWP1 = New System.Windows.Forms.TextBox
        Me.Label168 = New System.Windows.Forms.Label
        Me.txtLoopBI2CWP0 = New System.Windows.Forms.TextBox
        Me.Label118 = New System.Windows.Forms.Label
        Me.Label119 = New System.Windows.Forms.Label
        Me.Label120 = New System.Windows.Forms.Label
        Me.Label121 = New System.Windows.Forms.Label
        Me.Label122 = New System.Windows.Forms.Label
        Me.lblLoopBI2CPinAlertUnit = New System.Windows.Forms.Label
        Me.lblLoopBI2CPinAlert = New System.Windows.Forms.Label
        Me.lblLoopBI2CVIDOffsetUnit = New System.Windows.Forms.Label
        Me.lblLoopBI2CVoutMaxUnit = New System.Windows.Forms.Label
        Me.lblLoopBI2CVIDOffset = New System.Windows.Forms.Label
        Me.lblLoopBI2CPowerState = New System.Windows.Forms.Label
        Me.lblLoopBI2CVoutMax = New System.Windows.Forms.Label
        Me.Label134 = New System.Windows.Forms.Label
        Me.tabMISC = New System.Windows.Forms.TabPage
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.nudMiscLotCode = New System.Windows.Forms.NumericUpDown
        Me.nudMiscDateCode = New System.Windows.Forms.NumericUpDown
        Me.Label142 = New System.Windows.Forms.Label
        Me.Label141 = New System.Windows.Forms.Label
        Me.txtMiscProductRevision = New System.Windows.Forms.TextBox
        Me.Label140 = New System.Windows.Forms.Label
        Me.txtMiscProductID = New System.Windows.Forms.TextBox
        Me.Label139 = New System.Windows.Forms.Label
        Me.chkVbootWhenVADDRGND = New System.Windows.Forms.CheckBox
        Me.Label138 = New System.Windows.Forms.Label
        Me.cboVRReadyInPS4 = New System.Windows.Forms.ComboBox
        Me.Label137 = New System.Windows.Forms.Label
        Me.cboAlertOnVboot = New System.Windows.Forms.ComboBox
        Me.Label136 = New System.Windows.Forms.Label
        Me.cboVIDDACHigh = New System.Windows.Forms.ComboBox
        Me.tabSvidAddress = New System.Windows.Forms.TabPage
        Me.grpInputPowerSensorRail = New System.Windows.Forms.GroupBox
        Me.Label156 = New System.Windows.Forms.Label
        Me.cboResetCondition = New System.Windows.Forms.ComboBox
        Me.GroupBox25 = New System.Windows.Forms.GroupBox
        Me.Label67 = New System.Windows.Forms.Label
        Me.txtActualPinAlert = New System.Windows.Forms.TextBox
        Me.Label112 = New System.Windows.Forms.Label
        Me.nudPinAlertAdd = New System.Windows.Forms.NumericUpDown
        Me.Label113 = New System.Windows.Forms.Label
        Me.Label114 = New System.Windows.Forms.Label
        Me.nudPinAlert = New System.Windows.Forms.NumericUpDown
        Me.Label181 = New System.Windows.Forms.Label
        Me.Label182 = New System.Windows.Forms.Label
        Me.Label180 = New System.Windows.Forms.Label
        Me.cboPowerState = New System.Windows.Forms.ComboBox
        Me.chkEnableSVIDEmulatorThroughI2C = New System.Windows.Forms.CheckBox
        Me.grpPowerSensor = New System.Windows.Forms.GroupBox
        Me.txtCapability = New System.Windows.Forms.TextBox
        Me.Label143 = New System.Windows.Forms.Label
        Me.txtPinMaxAdd = New System.Windows.Forms.TextBox
        Me.Label115 = New System.Windows.Forms.Label
        Me.txtActualMaxPin = New System.Windows.Forms.TextBox
        Me.Label116 = New System.Windows.Forms.Label
        Me.Label117 = New System.Windows.Forms.Label
        Me.Label128 = New System.Windows.Forms.Label
        Me.cboAllCallSelection = New System.Windows.Forms.ComboBox
        Me.Label179 = New System.Windows.Forms.Label
        Me.cboProtocolID = New System.Windows.Forms.ComboBox
        Me.Label178 = New System.Windows.Forms.Label
        Me.Label177 = New System.Windows.Forms.Label
        Me.txtMaxInputPower = New System.Windows.Forms.TextBox
        Me.Label176 = New System.Windows.Forms.Label
        Me.Label175 = New System.Windows.Forms.Label
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.dgvSvidAddress = New System.Windows.Forms.DataGridView
        Me.Xaddr = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.LoopA = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.LoopB = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label146 = New System.Windows.Forms.Label
        Me.cboSVIDAddressSetting = New System.Windows.Forms.ComboBox
        Me.lblLoopBAddressBase = New System.Windows.Forms.Label
        Me.cboLoopBAddressBase = New System.Windows.Forms.ComboBox
        Me.Label144 = New System.Windows.Forms.Label
        Me.cboLoopAAddressBase = New System.Windows.Forms.ComboBox
        Me.cboInputPowerSensorSVIDAddress = New System.Windows.Forms.ComboBox
        Me.tabPsys = New System.Windows.Forms.TabPage
        Me.Label133 = New System.Windows.Forms.Label
        Me.grpPsysInputPower = New System.Windows.Forms.GroupBox
        Me.Label148 = New System.Windows.Forms.Label
        Me.nudPsysPinOffset = New System.Windows.Forms.NumericUpDown
        Me.Label129 = New System.Windows.Forms.Label
        Me.nudPsysPinGain = New System.Windows.Forms.NumericUpDown
        Me.Label145 = New System.Windows.Forms.Label
        Me.cboPsysSource = New System.Windows.Forms.ComboBox
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.nudPsysCounter2 = New System.Windows.Forms.NumericUpDown
        Me.pnlPsys = New System.Windows.Forms.Panel
        Me.Label152 = New System.Windows.Forms.Label
        Me.Label149 = New System.Windows.Forms.Label
        Me.Label135 = New System.Windows.Forms.Label
        Me.Label147 = New System.Windows.Forms.Label
        Me.nudPsysDeassertion = New System.Windows.Forms.NumericUpDown
        Me.txtPsysDeassertion = New System.Windows.Forms.TextBox
        Me.nudPsysAssertion = New System.Windows.Forms.NumericUpDown
        Me.txtPsysAssertion = New System.Windows.Forms.TextBox
        Me.nudPsysWarning2 = New System.Windows.Forms.NumericUpDown
        Me.Label131 = New System.Windows.Forms.Label
        Me.txtPsysWarning2 = New System.Windows.Forms.TextBox
        Me.nudPsysWarning1 = New System.Windows.Forms.NumericUpDown
        Me.Label130 = New System.Windows.Forms.Label
        Me.txtPsysWarning1 = New System.Windows.Forms.TextBox
        Me.nudPsysCritical = New System.Windows.Forms.NumericUpDown
        Me.lblPsysWarning2 = New System.Windows.Forms.Label
        Me.Label155 = New System.Windows.Forms.Label
        Me.nudPsysWarning1Threshold = New System.Windows.Forms.Label
        Me.Label158 = New System.Windows.Forms.Label
        Me.txtPsysCritical = New System.Windows.Forms.TextBox
        Me.nudPsysCounter1 = New System.Windows.Forms.NumericUpDown
        Me.chkPsysEnableWrite = New System.Windows.Forms.CheckBox
        Me.txtPsysCounter2 = New System.Windows.Forms.TextBox
        Me.Label150 = New System.Windows.Forms.Label
        Me.Label160 = New System.Windows.Forms.Label
        Me.Label151 = New System.Windows.Forms.Label
        Me.txtPsysCounter1 = New System.Windows.Forms.TextBox
        Me.Label132 = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnWrite = New System.Windows.Forms.Button
        Me.tbcTopLevel.SuspendLayout()
        Me.tabLoopA.SuspendLayout()
        Me.tbcLoopA.SuspendLayout()
        Me.tabLoopATelemetry.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.picLoopAVRSettled, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoopAThermalAlert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoopAICCMaxError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoopAParityError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoopADataFrameError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopASvidSetting.SuspendLayout()
        Me.grpVR13HC.SuspendLayout()
        CType(Me.nudLoopAIccMaxAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAPinMaxAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudLoopACapability, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudLoopAVinFullScale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAPinMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopATolerance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopATempMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAICCMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopASRFast, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopASVIDEmulatorThroughI2C.SuspendLayout()
        Me.pnlLoopATest.SuspendLayout()
        CType(Me.nudLoopAI2CVIDOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLoopAEmulatorHC.SuspendLayout()
        CType(Me.nudLoopAI2CPinAlertAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAI2CPinAlert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAI2CIVID3I, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoopAI2CMultiVRConfig.SuspendLayout()
        CType(Me.nudLoopAI2CIVID2I, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoopAI2CWP.SuspendLayout()
        CType(Me.nudLoopAI2CIVID1I, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopB.SuspendLayout()
        Me.tbcLoopB.SuspendLayout()
        Me.tabLoopBTelemetry.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.picLoopBVRSettled, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoopBThermalAlert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoopBICCMaxError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoopBParityError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoopBDataFrameError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopBSvidSetting.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        CType(Me.nudLoopBCapability, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        CType(Me.nudLoopBVinFullScale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBPinMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBTolerance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBTempMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBICCMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBSRFast, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopBSVIDEmulatorThroughI2C.SuspendLayout()
        Me.pnlLoopBTest.SuspendLayout()
        CType(Me.nudLoopBI2CVIDOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBI2CPinAlert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBI2CIVID3I, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBI2CIVID2I, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBI2CIVID1I, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoopBI2CMultiVRConfig.SuspendLayout()
        Me.grpLoopBI2CWP.SuspendLayout()
        Me.tabMISC.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        CType(Me.nudMiscLotCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMiscDateCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSvidAddress.SuspendLayout()
        Me.grpInputPowerSensorRail.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        CType(Me.nudPinAlertAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPinAlert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPowerSensor.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        CType(Me.dgvSvidAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPsys.SuspendLayout()
        Me.grpPsysInputPower.SuspendLayout()
        CType(Me.nudPsysPinOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPsysPinGain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox15.SuspendLayout()
        CType(Me.nudPsysCounter2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPsys.SuspendLayout()
        CType(Me.nudPsysDeassertion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPsysAssertion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPsysWarning2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPsysWarning1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPsysCritical, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPsysCounter1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbcTopLevel
        '
        Me.tbcTopLevel.Controls.Add(Me.tabLoopA)
        Me.tbcTopLevel.Controls.Add(Me.tabLoopB)
        Me.tbcTopLevel.Controls.Add(Me.tabMISC)
        Me.tbcTopLevel.Controls.Add(Me.tabSvidAddress)
        Me.tbcTopLevel.Controls.Add(Me.tabPsys)
        Me.tbcTopLevel.ItemSize = New System.Drawing.Size(55, 18)
        Me.tbcTopLevel.Location = New System.Drawing.Point(1, 2)
        Me.tbcTopLevel.Name = "tbcTopLevel"
        Me.tbcTopLevel.SelectedIndex = 0
        Me.tbcTopLevel.Size = New System.Drawing.Size(662, 472)
        Me.tbcTopLevel.TabIndex = 3
        '
        'tabLoopA
        '
        Me.tabLoopA.BackColor = System.Drawing.Color.Azure
        Me.tabLoopA.Controls.Add(Me.tbcLoopA)
        Me.tabLoopA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabLoopA.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopA.Name = "tabLoopA"
        Me.tabLoopA.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopA.Size = New System.Drawing.Size(654, 446)
        Me.tabLoopA.TabIndex = 0
        Me.tabLoopA.Text = "Loop A"
        '
        'tbcLoopA
        '
        Me.tbcLoopA.Controls.Add(Me.tabLoopATelemetry)
        Me.tbcLoopA.Controls.Add(Me.tabLoopASvidSetting)
        Me.tbcLoopA.Controls.Add(Me.tabLoopASVIDEmulatorThroughI2C)
        Me.tbcLoopA.Location = New System.Drawing.Point(6, 6)
        Me.tbcLoopA.Name = "tbcLoopA"
        Me.tbcLoopA.SelectedIndex = 0
        Me.tbcLoopA.Size = New System.Drawing.Size(609, 434)
        Me.tbcLoopA.TabIndex = 0
        '
        'tabLoopATelemetry
        '
        Me.tabLoopATelemetry.Controls.Add(Me.Label19)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopAEnableToSVIDReadyDEC)
        Me.tabLoopATelemetry.Controls.Add(Me.Label20)
        Me.tabLoopATelemetry.Controls.Add(Me.Label17)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopASRSlowDEC)
        Me.tabLoopATelemetry.Controls.Add(Me.Label18)
        Me.tabLoopATelemetry.Controls.Add(Me.lblLoopAPinHEX)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopATelePin)
        Me.tabLoopATelemetry.Controls.Add(Me.Label15)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopATelelIout)
        Me.tabLoopATelemetry.Controls.Add(Me.Label14)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopATemperatureHEX)
        Me.tabLoopATelemetry.Controls.Add(Me.Label12)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopATeleActualPin)
        Me.tabLoopATelemetry.Controls.Add(Me.Label13)
        Me.tabLoopATelemetry.Controls.Add(Me.Label9)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopATeleActualIout)
        Me.tabLoopATelemetry.Controls.Add(Me.Label11)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopATemperatureZoneHEX)
        Me.tabLoopATelemetry.Controls.Add(Me.Label10)
        Me.tabLoopATelemetry.Controls.Add(Me.Label8)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopATemperatureDEC)
        Me.tabLoopATelemetry.Controls.Add(Me.Label7)
        Me.tabLoopATelemetry.Controls.Add(Me.GroupBox1)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopASVIDAddress)
        Me.tabLoopATelemetry.Controls.Add(Me.Label1)
        Me.tabLoopATelemetry.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopATelemetry.Name = "tabLoopATelemetry"
        Me.tabLoopATelemetry.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopATelemetry.Size = New System.Drawing.Size(601, 408)
        Me.tabLoopATelemetry.TabIndex = 0
        Me.tabLoopATelemetry.Text = "Telemetry"
        Me.tabLoopATelemetry.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(504, 215)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(18, 13)
        Me.Label19.TabIndex = 25
        Me.Label19.Text = "us"
        '
        'txtLoopAEnableToSVIDReadyDEC
        '
        Me.txtLoopAEnableToSVIDReadyDEC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAEnableToSVIDReadyDEC.Location = New System.Drawing.Point(466, 212)
        Me.txtLoopAEnableToSVIDReadyDEC.Name = "txtLoopAEnableToSVIDReadyDEC"
        Me.txtLoopAEnableToSVIDReadyDEC.ReadOnly = True
        Me.txtLoopAEnableToSVIDReadyDEC.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopAEnableToSVIDReadyDEC.TabIndex = 10
        Me.txtLoopAEnableToSVIDReadyDEC.Text = "100"
        Me.txtLoopAEnableToSVIDReadyDEC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(318, 215)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(143, 13)
        Me.Label20.TabIndex = 23
        Me.Label20.Text = "Enable to SVID Ready (2Dh)"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(504, 185)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(38, 13)
        Me.Label17.TabIndex = 22
        Me.Label17.Text = "mV/us"
        '
        'txtLoopASRSlowDEC
        '
        Me.txtLoopASRSlowDEC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopASRSlowDEC.Location = New System.Drawing.Point(466, 182)
        Me.txtLoopASRSlowDEC.Name = "txtLoopASRSlowDEC"
        Me.txtLoopASRSlowDEC.ReadOnly = True
        Me.txtLoopASRSlowDEC.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopASRSlowDEC.TabIndex = 9
        Me.txtLoopASRSlowDEC.Text = "10"
        Me.txtLoopASRSlowDEC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(385, 185)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(75, 13)
        Me.Label18.TabIndex = 20
        Me.Label18.Text = "SR-Slow (25h)"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAPinHEX
        '
        Me.lblLoopAPinHEX.AutoSize = True
        Me.lblLoopAPinHEX.Location = New System.Drawing.Point(257, 267)
        Me.lblLoopAPinHEX.Name = "lblLoopAPinHEX"
        Me.lblLoopAPinHEX.Size = New System.Drawing.Size(29, 13)
        Me.lblLoopAPinHEX.TabIndex = 19
        Me.lblLoopAPinHEX.Text = "HEX"
        '
        'txtLoopATelePin
        '
        Me.txtLoopATelePin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopATelePin.Location = New System.Drawing.Point(219, 264)
        Me.txtLoopATelePin.Name = "txtLoopATelePin"
        Me.txtLoopATelePin.ReadOnly = True
        Me.txtLoopATelePin.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopATelePin.TabIndex = 8
        Me.txtLoopATelePin.Text = "100"
        Me.txtLoopATelePin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(257, 241)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 13)
        Me.Label15.TabIndex = 17
        Me.Label15.Text = "HEX"
        '
        'txtLoopATelelIout
        '
        Me.txtLoopATelelIout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopATelelIout.Location = New System.Drawing.Point(219, 238)
        Me.txtLoopATelelIout.Name = "txtLoopATelelIout"
        Me.txtLoopATelelIout.ReadOnly = True
        Me.txtLoopATelelIout.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopATelelIout.TabIndex = 6
        Me.txtLoopATelelIout.Text = "100"
        Me.txtLoopATelelIout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(257, 188)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 13)
        Me.Label14.TabIndex = 15
        Me.Label14.Text = "HEX"
        '
        'txtLoopATemperatureHEX
        '
        Me.txtLoopATemperatureHEX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopATemperatureHEX.Location = New System.Drawing.Point(219, 185)
        Me.txtLoopATemperatureHEX.Name = "txtLoopATemperatureHEX"
        Me.txtLoopATemperatureHEX.ReadOnly = True
        Me.txtLoopATemperatureHEX.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopATemperatureHEX.TabIndex = 3
        Me.txtLoopATemperatureHEX.Text = "100"
        Me.txtLoopATemperatureHEX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(182, 267)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(18, 13)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "W"
        '
        'txtLoopATeleActualPin
        '
        Me.txtLoopATeleActualPin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopATeleActualPin.Location = New System.Drawing.Point(144, 264)
        Me.txtLoopATeleActualPin.Name = "txtLoopATeleActualPin"
        Me.txtLoopATeleActualPin.ReadOnly = True
        Me.txtLoopATeleActualPin.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopATeleActualPin.TabIndex = 7
        Me.txtLoopATeleActualPin.Text = "20"
        Me.txtLoopATeleActualPin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(46, 267)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(94, 13)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "Pin (1Bh)"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(182, 241)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(14, 13)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "A"
        '
        'txtLoopATeleActualIout
        '
        Me.txtLoopATeleActualIout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopATeleActualIout.Location = New System.Drawing.Point(144, 238)
        Me.txtLoopATeleActualIout.Name = "txtLoopATeleActualIout"
        Me.txtLoopATeleActualIout.ReadOnly = True
        Me.txtLoopATeleActualIout.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopATeleActualIout.TabIndex = 5
        Me.txtLoopATeleActualIout.Text = "20"
        Me.txtLoopATeleActualIout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(46, 241)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(94, 13)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Iout (15h)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopATemperatureZoneHEX
        '
        Me.txtLoopATemperatureZoneHEX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopATemperatureZoneHEX.Location = New System.Drawing.Point(144, 212)
        Me.txtLoopATemperatureZoneHEX.Name = "txtLoopATemperatureZoneHEX"
        Me.txtLoopATemperatureZoneHEX.ReadOnly = True
        Me.txtLoopATemperatureZoneHEX.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopATemperatureZoneHEX.TabIndex = 4
        Me.txtLoopATemperatureZoneHEX.Text = "123"
        Me.txtLoopATemperatureZoneHEX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(18, 215)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(122, 13)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Temperature Zone (12h)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(182, 188)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(18, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "°C"
        '
        'txtLoopATemperatureDEC
        '
        Me.txtLoopATemperatureDEC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopATemperatureDEC.Location = New System.Drawing.Point(144, 185)
        Me.txtLoopATemperatureDEC.Name = "txtLoopATemperatureDEC"
        Me.txtLoopATemperatureDEC.ReadOnly = True
        Me.txtLoopATemperatureDEC.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopATemperatureDEC.TabIndex = 2
        Me.txtLoopATemperatureDEC.Text = "123"
        Me.txtLoopATemperatureDEC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(46, 188)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(94, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Temperature (17h)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.picLoopAVRSettled)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.picLoopAThermalAlert)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.picLoopAICCMaxError)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.picLoopAParityError)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.picLoopADataFrameError)
        Me.GroupBox1.Location = New System.Drawing.Point(26, 66)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(350, 91)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Status (11h, 10h)"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(288, 58)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 27)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "VR Settled"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picLoopAVRSettled
        '
        Me.picLoopAVRSettled.BackgroundImage = My.Resources.Resources.WhiteGreen
        Me.picLoopAVRSettled.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopAVRSettled.Location = New System.Drawing.Point(294, 19)
        Me.picLoopAVRSettled.Name = "picLoopAVRSettled"
        Me.picLoopAVRSettled.Size = New System.Drawing.Size(38, 38)
        Me.picLoopAVRSettled.TabIndex = 8
        Me.picLoopAVRSettled.TabStop = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(213, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 27)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Thermal Alert"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picLoopAThermalAlert
        '
        Me.picLoopAThermalAlert.BackgroundImage = My.Resources.Resources.WhiteGreen
        Me.picLoopAThermalAlert.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopAThermalAlert.Location = New System.Drawing.Point(225, 19)
        Me.picLoopAThermalAlert.Name = "picLoopAThermalAlert"
        Me.picLoopAThermalAlert.Size = New System.Drawing.Size(38, 38)
        Me.picLoopAThermalAlert.TabIndex = 6
        Me.picLoopAThermalAlert.TabStop = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(144, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 27)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "ICC Max Error"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picLoopAICCMaxError
        '
        Me.picLoopAICCMaxError.BackgroundImage = My.Resources.Resources.WhiteGreen
        Me.picLoopAICCMaxError.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopAICCMaxError.Location = New System.Drawing.Point(156, 19)
        Me.picLoopAICCMaxError.Name = "picLoopAICCMaxError"
        Me.picLoopAICCMaxError.Size = New System.Drawing.Size(38, 38)
        Me.picLoopAICCMaxError.TabIndex = 4
        Me.picLoopAICCMaxError.TabStop = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(82, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 27)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Parity Error"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picLoopAParityError
        '
        Me.picLoopAParityError.BackgroundImage = My.Resources.Resources.WhiteGreen
        Me.picLoopAParityError.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopAParityError.Location = New System.Drawing.Point(87, 19)
        Me.picLoopAParityError.Name = "picLoopAParityError"
        Me.picLoopAParityError.Size = New System.Drawing.Size(38, 38)
        Me.picLoopAParityError.TabIndex = 2
        Me.picLoopAParityError.TabStop = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(1, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 27)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Data Frame Error"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picLoopADataFrameError
        '
        Me.picLoopADataFrameError.BackgroundImage = My.Resources.Resources.WhiteGreen
        Me.picLoopADataFrameError.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopADataFrameError.Location = New System.Drawing.Point(18, 19)
        Me.picLoopADataFrameError.Name = "picLoopADataFrameError"
        Me.picLoopADataFrameError.Size = New System.Drawing.Size(38, 38)
        Me.picLoopADataFrameError.TabIndex = 0
        Me.picLoopADataFrameError.TabStop = False
        '
        'txtLoopASVIDAddress
        '
        Me.txtLoopASVIDAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopASVIDAddress.Location = New System.Drawing.Point(117, 24)
        Me.txtLoopASVIDAddress.Name = "txtLoopASVIDAddress"
        Me.txtLoopASVIDAddress.ReadOnly = True
        Me.txtLoopASVIDAddress.Size = New System.Drawing.Size(28, 20)
        Me.txtLoopASVIDAddress.TabIndex = 1
        Me.txtLoopASVIDAddress.Text = "A"
        Me.txtLoopASVIDAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(38, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "SVID Address"
        '
        'tabLoopASvidSetting
        '
        Me.tabLoopASvidSetting.Controls.Add(Me.Label123)
        Me.tabLoopASvidSetting.Controls.Add(Me.grpVR13HC)
        Me.tabLoopASvidSetting.Controls.Add(Me.cboLoopAVR13Support)
        Me.tabLoopASvidSetting.Controls.Add(Me.chkLoopARejectVIDOverVoutMax)
        Me.tabLoopASvidSetting.Controls.Add(Me.cboLoopASVIDIoutReportScaling)
        Me.tabLoopASvidSetting.Controls.Add(Me.Label43)
        Me.tabLoopASvidSetting.Controls.Add(Me.cboLoopAAllCallSelection)
        Me.tabLoopASvidSetting.Controls.Add(Me.Label42)
        Me.tabLoopASvidSetting.Controls.Add(Me.cboLoopAVIDTable)
        Me.tabLoopASvidSetting.Controls.Add(Me.Label41)
        Me.tabLoopASvidSetting.Controls.Add(Me.GroupBox4)
        Me.tabLoopASvidSetting.Controls.Add(Me.GroupBox2)
        Me.tabLoopASvidSetting.Controls.Add(Me.GroupBox3)
        Me.tabLoopASvidSetting.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopASvidSetting.Name = "tabLoopASvidSetting"
        Me.tabLoopASvidSetting.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopASvidSetting.Size = New System.Drawing.Size(601, 408)
        Me.tabLoopASvidSetting.TabIndex = 1
        Me.tabLoopASvidSetting.Text = "Platform Performance & Identification Register       "
        Me.tabLoopASvidSetting.UseVisualStyleBackColor = True
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Location = New System.Drawing.Point(11, 343)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(132, 13)
        Me.Label123.TabIndex = 62
        Me.Label123.Text = "VR13HC Support (2Ah:b7)"
        Me.Label123.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpVR13HC
        '
        Me.grpVR13HC.Controls.Add(Me.nudLoopAIccMaxAdd)
        Me.grpVR13HC.Controls.Add(Me.Label57)
        Me.grpVR13HC.Controls.Add(Me.Label58)
        Me.grpVR13HC.Controls.Add(Me.nudLoopAPinMaxAdd)
        Me.grpVR13HC.Controls.Add(Me.Label53)
        Me.grpVR13HC.Controls.Add(Me.Label54)
        Me.grpVR13HC.Controls.Add(Me.Label51)
        Me.grpVR13HC.Controls.Add(Me.txtLoopAActualPinMax)
        Me.grpVR13HC.Controls.Add(Me.Label52)
        Me.grpVR13HC.Controls.Add(Me.Label50)
        Me.grpVR13HC.Controls.Add(Me.txtLoopAActualIccMax)
        Me.grpVR13HC.Controls.Add(Me.Label49)
        Me.grpVR13HC.Location = New System.Drawing.Point(165, 327)
        Me.grpVR13HC.Name = "grpVR13HC"
        Me.grpVR13HC.Size = New System.Drawing.Size(430, 75)
        Me.grpVR13HC.TabIndex = 62
        Me.grpVR13HC.TabStop = False
        Me.grpVR13HC.Text = "VR13 HC"
        '
        'nudLoopAIccMaxAdd
        '
        Me.nudLoopAIccMaxAdd.Location = New System.Drawing.Point(147, 20)
        Me.nudLoopAIccMaxAdd.Name = "nudLoopAIccMaxAdd"
        Me.nudLoopAIccMaxAdd.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAIccMaxAdd.TabIndex = 58
        Me.nudLoopAIccMaxAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAIccMaxAdd.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(216, 23)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(14, 13)
        Me.Label57.TabIndex = 60
        Me.Label57.Text = "A"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(50, 23)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(94, 13)
        Me.Label58.TabIndex = 59
        Me.Label58.Text = "Icc Max Add (50h)"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopAPinMaxAdd
        '
        Me.nudLoopAPinMaxAdd.Location = New System.Drawing.Point(147, 45)
        Me.nudLoopAPinMaxAdd.Name = "nudLoopAPinMaxAdd"
        Me.nudLoopAPinMaxAdd.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAPinMaxAdd.TabIndex = 55
        Me.nudLoopAPinMaxAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAPinMaxAdd.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(216, 48)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(18, 13)
        Me.Label53.TabIndex = 57
        Me.Label53.Text = "W"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(51, 48)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(94, 13)
        Me.Label54.TabIndex = 56
        Me.Label54.Text = "Pin Max Add (51h)"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(402, 51)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(18, 13)
        Me.Label51.TabIndex = 54
        Me.Label51.Text = "W"
        '
        'txtLoopAActualPinMax
        '
        Me.txtLoopAActualPinMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAActualPinMax.Enabled = False
        Me.txtLoopAActualPinMax.Location = New System.Drawing.Point(333, 47)
        Me.txtLoopAActualPinMax.Name = "txtLoopAActualPinMax"
        Me.txtLoopAActualPinMax.ReadOnly = True
        Me.txtLoopAActualPinMax.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopAActualPinMax.TabIndex = 52
        Me.txtLoopAActualPinMax.Text = "1.000"
        Me.txtLoopAActualPinMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(253, 50)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(78, 13)
        Me.Label52.TabIndex = 53
        Me.Label52.Text = "Actual Pin Max"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(402, 21)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(14, 13)
        Me.Label50.TabIndex = 51
        Me.Label50.Text = "A"
        '
        'txtLoopAActualIccMax
        '
        Me.txtLoopAActualIccMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAActualIccMax.Enabled = False
        Me.txtLoopAActualIccMax.Location = New System.Drawing.Point(333, 17)
        Me.txtLoopAActualIccMax.Name = "txtLoopAActualIccMax"
        Me.txtLoopAActualIccMax.ReadOnly = True
        Me.txtLoopAActualIccMax.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopAActualIccMax.TabIndex = 46
        Me.txtLoopAActualIccMax.Text = "1.000"
        Me.txtLoopAActualIccMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(253, 20)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(78, 13)
        Me.Label49.TabIndex = 47
        Me.Label49.Text = "Actual Icc Max"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAVR13Support
        '
        Me.cboLoopAVR13Support.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVR13Support.FormattingEnabled = True
        Me.cboLoopAVR13Support.Items.AddRange(New Object() {"No", "Yes"})
        Me.cboLoopAVR13Support.Location = New System.Drawing.Point(35, 361)
        Me.cboLoopAVR13Support.Name = "cboLoopAVR13Support"
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub
End Class
