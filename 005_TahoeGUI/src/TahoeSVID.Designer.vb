Partial Class TahoeSVID
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents tbcTopLevel As System.Windows.Forms.TabControl
    Friend WithEvents tabLoopA As System.Windows.Forms.TabPage
    Friend WithEvents tabLoopB As System.Windows.Forms.TabPage
    Friend WithEvents tbcLoopA As System.Windows.Forms.TabControl
    Friend WithEvents tabLoopATelemetry As System.Windows.Forms.TabPage
    Friend WithEvents txtLoopASVIDAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tabLoopAPlatformPerformanceAndIdentificationRegister As System.Windows.Forms.TabPage
    Friend WithEvents tabLoopASVIDEmulatorThroughI2C As System.Windows.Forms.TabPage
    Friend WithEvents tabMISC As System.Windows.Forms.TabPage
    Friend WithEvents tabSvidAddress As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents picLoopADataFrameError As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents picLoopAVRSettled As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents picLoopAThermalAlert As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents picLoopAICCMaxError As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents picLoopAParityError As System.Windows.Forms.PictureBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtLoopAEnableToSVIDReadyDEC As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtLoopASRSlowDEC As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAPinHEX As System.Windows.Forms.Label
    Friend WithEvents txtLoopAPinHex As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtLoopAIoutHEX As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtLoopATemperatureHEX As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtLoopAPinDEC As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtLoopAIoutDEC As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtLoopATemperatureZoneHEX As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtLoopATemperatureDEC As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents nudLoopAMaxInputPower As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents btnLoopALoadlineSlope As System.Windows.Forms.Button
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtLoopALoadlineSlope As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents cboLoopAVoutMax As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents cboLoopAVboot As System.Windows.Forms.ComboBox
    Friend WithEvents nudLoopATolerance As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents nudLoopATempMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label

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
        Me.components = New System.ComponentModel.Container()
        Me.grpLoopAI2CIVID = New System.Windows.Forms.GroupBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.btnLoopAI2CRefresh = New System.Windows.Forms.Button()
        Me.txtLoopBPinHEX = New System.Windows.Forms.TextBox()
        Me.txtLoopBIoutHEX = New System.Windows.Forms.TextBox()
        Me.txtLoopBPinDEC = New System.Windows.Forms.TextBox()
        Me.txtLoopBIoutDEC = New System.Windows.Forms.TextBox()
        Me.nudLoopBMaxInputPower = New System.Windows.Forms.NumericUpDown()
        Me.btnLoopBI2CRefresh = New System.Windows.Forms.Button()
        Me.grpLoopBI2CIVID = New System.Windows.Forms.GroupBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.lblLoopBI2CSRSlow = New System.Windows.Forms.Label()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.btnSvidRefresh = New System.Windows.Forms.Button()
        Me.txtLoopAPinHex = New System.Windows.Forms.TextBox()
        Me.txtLoopAIoutHEX = New System.Windows.Forms.TextBox()
        Me.txtLoopAPinDEC = New System.Windows.Forms.TextBox()
        Me.txtLoopAIoutDEC = New System.Windows.Forms.TextBox()
        Me.nudLoopAMaxInputPower = New System.Windows.Forms.NumericUpDown()
        Me.Label188 = New System.Windows.Forms.Label()
        Me.Label187 = New System.Windows.Forms.Label()
        Me.Label186 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.tbcTopLevel = New System.Windows.Forms.TabControl()
        Me.tabLoopA = New System.Windows.Forms.TabPage()
        Me.tbcLoopA = New System.Windows.Forms.TabControl()
        Me.tabLoopATelemetry = New System.Windows.Forms.TabPage()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtLoopAEnableToSVIDReadyDEC = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtLoopASRSlowDEC = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblLoopAPinHEX = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtLoopATemperatureHEX = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtLoopATemperatureZoneHEX = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtLoopATemperatureDEC = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.picLoopAVRSettled = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.picLoopAThermalAlert = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.picLoopAICCMaxError = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.picLoopAParityError = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.picLoopADataFrameError = New System.Windows.Forms.PictureBox()
        Me.txtLoopASVIDAddress = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tabLoopAPlatformPerformanceAndIdentificationRegister = New System.Windows.Forms.TabPage()
        Me.chkLoopARejectVIDOverVoutMax = New System.Windows.Forms.CheckBox()
        Me.cboLoopASVIDIoutReportScaling = New System.Windows.Forms.ComboBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.cboLoopAAllCallSelection = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.cboLoopAVIDTable = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cboLoopADefaultMultiVRConfigBit1 = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.cboLoopADefaultMultiVRConfigBit0 = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cboLoopAProtocolID = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.btnLoopALoadlineSlope = New System.Windows.Forms.Button()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtLoopALoadlineSlope = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.cboLoopAVoutMax = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cboLoopAVboot = New System.Windows.Forms.ComboBox()
        Me.nudLoopATolerance = New System.Windows.Forms.NumericUpDown()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.nudLoopATempMax = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.nudLoopAICCMax = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cboLoopASRSlow = New System.Windows.Forms.ComboBox()
        Me.nudLoopASRFast = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.tabLoopASVIDEmulatorThroughI2C = New System.Windows.Forms.TabPage()
        Me.cboLoopAI2CPowerState = New System.Windows.Forms.ComboBox()
        Me.cboLoopAI2CSRSlow = New System.Windows.Forms.ComboBox()
        Me.cboLoopAI2CVoutMax = New System.Windows.Forms.ComboBox()
        Me.nudLoopAI2CVIDOffset = New System.Windows.Forms.NumericUpDown()
        Me.txtLoopAI2CVID = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.nudLoopAI2CIVID3I = New System.Windows.Forms.NumericUpDown()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label185 = New System.Windows.Forms.Label()
        Me.cboLoopAI2CIVID1VID = New System.Windows.Forms.ComboBox()
        Me.grpLoopAI2CMultiVRConfig = New System.Windows.Forms.GroupBox()
        Me.cboLoopAI2CMultiVRConfigBit1 = New System.Windows.Forms.ComboBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.cboLoopAI2CMultiVRConfigBit0 = New System.Windows.Forms.ComboBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.chkLoopAI2CEnabledWriteFunction = New System.Windows.Forms.CheckBox()
        Me.nudLoopAI2CIVID2I = New System.Windows.Forms.NumericUpDown()
        Me.grpLoopAI2CWP = New System.Windows.Forms.GroupBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.cboLoopAI2CWP4 = New System.Windows.Forms.ComboBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.cboLoopAI2CWP3 = New System.Windows.Forms.ComboBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.cboLoopAI2CWP2 = New System.Windows.Forms.ComboBox()
        Me.lblLoopAI2CWP1 = New System.Windows.Forms.Label()
        Me.cboLoopAI2CWP1 = New System.Windows.Forms.ComboBox()
        Me.lblLoopAI2CWP0 = New System.Windows.Forms.Label()
        Me.cboLoopAI2CWP0 = New System.Windows.Forms.ComboBox()
        Me.cboLoopAI2CIVID3VID = New System.Windows.Forms.ComboBox()
        Me.Label184 = New System.Windows.Forms.Label()
        Me.nudLoopAI2CPinAlert = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAI2CIVID1I = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAI2CPinAlertUnit = New System.Windows.Forms.Label()
        Me.lblLoopAI2CPinAlert = New System.Windows.Forms.Label()
        Me.Label183 = New System.Windows.Forms.Label()
        Me.lblLoopAI2CVIDOffsetUnit = New System.Windows.Forms.Label()
        Me.cboLoopAI2CIVID2VID = New System.Windows.Forms.ComboBox()
        Me.lblLoopAI2CVoutMaxUnit = New System.Windows.Forms.Label()
        Me.lblLoopAI2CVIDOffset = New System.Windows.Forms.Label()
        Me.lblLoopAI2CPowerState = New System.Windows.Forms.Label()
        Me.lblLoopAI2CVoutMax = New System.Windows.Forms.Label()
        Me.lblLoopAI2CSRSlow = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.tabLoopB = New System.Windows.Forms.TabPage()
        Me.tbcLoopB = New System.Windows.Forms.TabControl()
        Me.tabLoopBTelemetry = New System.Windows.Forms.TabPage()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.txtLoopBEnableToSVIDReadyDEC = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.txtLoopBSRSlowDEC = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.txtLoopBTemperatureHEX = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.txtLoopBTemperatureZoneHEX = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.txtLoopBTemperatureDEC = New System.Windows.Forms.TextBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.picLoopBVRSettled = New System.Windows.Forms.PictureBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.picLoopBThermalAlert = New System.Windows.Forms.PictureBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.picLoopBICCMaxError = New System.Windows.Forms.PictureBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.picLoopBParityError = New System.Windows.Forms.PictureBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.picLoopBDataFrameError = New System.Windows.Forms.PictureBox()
        Me.txtLoopBSVIDAddress = New System.Windows.Forms.TextBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister = New System.Windows.Forms.TabPage()
        Me.chkLoopBRejectVIDOverVoutMax = New System.Windows.Forms.CheckBox()
        Me.cboLoopBSVIDIoutReportScaling = New System.Windows.Forms.ComboBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.cboLoopBAllCallSelection = New System.Windows.Forms.ComboBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.cboLoopBVIDTable = New System.Windows.Forms.ComboBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.cboLoopBDefaultMultiVRConfigBit1 = New System.Windows.Forms.ComboBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.cboLoopBDefaultMultiVRConfigBit0 = New System.Windows.Forms.ComboBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.cboLoopBProtocolID = New System.Windows.Forms.ComboBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.btnLoopBLoadlineSlope = New System.Windows.Forms.Button()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.txtLoopBLoadlineSlope = New System.Windows.Forms.TextBox()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.cboLoopBVoutMax = New System.Windows.Forms.ComboBox()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.cboLoopBVboot = New System.Windows.Forms.ComboBox()
        Me.nudLoopBTolerance = New System.Windows.Forms.NumericUpDown()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.nudLoopBTempMax = New System.Windows.Forms.NumericUpDown()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.nudLoopBICCMax = New System.Windows.Forms.NumericUpDown()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.cboLoopBSRSlow = New System.Windows.Forms.ComboBox()
        Me.nudLoopBSRFast = New System.Windows.Forms.NumericUpDown()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.tabLoopBSVIDEmulatorThroughI2C = New System.Windows.Forms.TabPage()
        Me.txtLoopBI2CVID = New System.Windows.Forms.TextBox()
        Me.cboLoopBI2CSRSlow = New System.Windows.Forms.ComboBox()
        Me.cboLoopBI2CVoutMax = New System.Windows.Forms.ComboBox()
        Me.cboLoopBI2CPowerState = New System.Windows.Forms.ComboBox()
        Me.nudLoopBI2CVIDOffset = New System.Windows.Forms.NumericUpDown()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.nudLoopBI2CIVID3I = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBI2CIVID2I = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBI2CIVID1I = New System.Windows.Forms.NumericUpDown()
        Me.cboLoopBI2CIVID3VID = New System.Windows.Forms.ComboBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.cboLoopBI2CIVID2VID = New System.Windows.Forms.ComboBox()
        Me.cboLoopBI2CIVID1VID = New System.Windows.Forms.ComboBox()
        Me.grpLoopBI2CMultiVRConfig = New System.Windows.Forms.GroupBox()
        Me.cboLoopBI2CMultiVRConfigBit1 = New System.Windows.Forms.ComboBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.cboLoopBI2CMultiVRConfigBit0 = New System.Windows.Forms.ComboBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.chkLoopBI2CEnabledWriteFunction = New System.Windows.Forms.CheckBox()
        Me.grpLoopBI2CWP = New System.Windows.Forms.GroupBox()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.cboLoopBI2CWP4 = New System.Windows.Forms.ComboBox()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.cboLoopBI2CWP3 = New System.Windows.Forms.ComboBox()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.cboLoopBI2CWP2 = New System.Windows.Forms.ComboBox()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.cboLoopBI2CWP1 = New System.Windows.Forms.ComboBox()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.cboLoopBI2CWP0 = New System.Windows.Forms.ComboBox()
        Me.nudLoopBI2CPinAlert = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBI2CPinAlertUnit = New System.Windows.Forms.Label()
        Me.lblLoopBI2CPinAlert = New System.Windows.Forms.Label()
        Me.lblLoopBI2CVIDOffsetUnit = New System.Windows.Forms.Label()
        Me.lblLoopBI2CVoutMaxUnit = New System.Windows.Forms.Label()
        Me.lblLoopBI2CVIDOffset = New System.Windows.Forms.Label()
        Me.lblLoopBI2CPowerState = New System.Windows.Forms.Label()
        Me.lblLoopBI2CVoutMax = New System.Windows.Forms.Label()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.tabMISC = New System.Windows.Forms.TabPage()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.nudMiscLotCode = New System.Windows.Forms.NumericUpDown()
        Me.nudMiscDateCode = New System.Windows.Forms.NumericUpDown()
        Me.txtMiscCapability = New System.Windows.Forms.TextBox()
        Me.Label143 = New System.Windows.Forms.Label()
        Me.Label142 = New System.Windows.Forms.Label()
        Me.Label141 = New System.Windows.Forms.Label()
        Me.txtMiscProductRevision = New System.Windows.Forms.TextBox()
        Me.Label140 = New System.Windows.Forms.Label()
        Me.txtMiscProductID = New System.Windows.Forms.TextBox()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.chkVbootWhenVADDRGND = New System.Windows.Forms.CheckBox()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.cboVRReadyInPS4 = New System.Windows.Forms.ComboBox()
        Me.Label137 = New System.Windows.Forms.Label()
        Me.cboAlertOnVboot = New System.Windows.Forms.ComboBox()
        Me.Label136 = New System.Windows.Forms.Label()
        Me.cboVIDDACHigh = New System.Windows.Forms.ComboBox()
        Me.tabSvidAddress = New System.Windows.Forms.TabPage()
        Me.grpInputPowerSensorRail = New System.Windows.Forms.GroupBox()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.nudPinAlert = New System.Windows.Forms.NumericUpDown()
        Me.Label181 = New System.Windows.Forms.Label()
        Me.Label182 = New System.Windows.Forms.Label()
        Me.Label180 = New System.Windows.Forms.Label()
        Me.cboPowerState = New System.Windows.Forms.ComboBox()
        Me.chkEnableSVIDEmulatorThroughI2C = New System.Windows.Forms.CheckBox()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.cboAllCallSelection = New System.Windows.Forms.ComboBox()
        Me.Label179 = New System.Windows.Forms.Label()
        Me.cboProtocolID = New System.Windows.Forms.ComboBox()
        Me.Label178 = New System.Windows.Forms.Label()
        Me.Label177 = New System.Windows.Forms.Label()
        Me.txtMaxInputPower = New System.Windows.Forms.TextBox()
        Me.Label176 = New System.Windows.Forms.Label()
        Me.Label175 = New System.Windows.Forms.Label()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.dgvSvidAddress = New System.Windows.Forms.DataGridView()
        Me.Xaddr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LoopA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LoopB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label146 = New System.Windows.Forms.Label()
        Me.cboSVIDAddressSetting = New System.Windows.Forms.ComboBox()
        Me.lblLoopBAddressBase = New System.Windows.Forms.Label()
        Me.cboLoopBAddressBase = New System.Windows.Forms.ComboBox()
        Me.Label144 = New System.Windows.Forms.Label()
        Me.cboLoopAAddressBase = New System.Windows.Forms.ComboBox()
        Me.cboInputPowerSensorSVIDAddress = New System.Windows.Forms.ComboBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.tabLoopAPlatformPerformanceAndIdentificationRegister.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudLoopATolerance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopATempMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAICCMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopASRFast, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopASVIDEmulatorThroughI2C.SuspendLayout()
        CType(Me.nudLoopAI2CVIDOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAI2CIVID3I, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoopAI2CMultiVRConfig.SuspendLayout()
        CType(Me.nudLoopAI2CIVID2I, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoopAI2CWP.SuspendLayout()
        CType(Me.nudLoopAI2CPinAlert, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        CType(Me.nudLoopBTolerance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBTempMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBICCMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBSRFast, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopBSVIDEmulatorThroughI2C.SuspendLayout()
        CType(Me.nudLoopBI2CVIDOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBI2CIVID3I, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBI2CIVID2I, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBI2CIVID1I, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoopBI2CMultiVRConfig.SuspendLayout()
        Me.grpLoopBI2CWP.SuspendLayout()
        CType(Me.nudLoopBI2CPinAlert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMISC.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        CType(Me.nudMiscLotCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMiscDateCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSvidAddress.SuspendLayout()
        Me.grpInputPowerSensorRail.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        CType(Me.nudPinAlert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox22.SuspendLayout()
        CType(Me.dgvSvidAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(426, 494)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 27)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(37, 494)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(120, 27)
        Me.btnWrite.TabIndex = 0
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'tbcTopLevel
        '
        Me.tbcTopLevel.Controls.Add(Me.tabLoopA)
        Me.tbcTopLevel.Controls.Add(Me.tabLoopB)
        Me.tbcTopLevel.Controls.Add(Me.tabMISC)
        Me.tbcTopLevel.Controls.Add(Me.tabSvidAddress)
        Me.tbcTopLevel.ItemSize = New System.Drawing.Size(55, 18)
        Me.tbcTopLevel.Location = New System.Drawing.Point(5, 7)
        Me.tbcTopLevel.Name = "tbcTopLevel"
        Me.tbcTopLevel.SelectedIndex = 0
        Me.tbcTopLevel.Size = New System.Drawing.Size(626, 472)
        Me.tbcTopLevel.TabIndex = 2
        '
        'tabLoopA
        '
        Me.tabLoopA.BackColor = System.Drawing.Color.Azure
        Me.tabLoopA.Controls.Add(Me.tbcLoopA)
        Me.tabLoopA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabLoopA.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopA.Name = "tabLoopA"
        Me.tabLoopA.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopA.Size = New System.Drawing.Size(618, 446)
        Me.tabLoopA.TabIndex = 0
        Me.tabLoopA.Text = "Loop A"
        '
        'tbcLoopA
        '
        Me.tbcLoopA.Controls.Add(Me.tabLoopATelemetry)
        Me.tbcLoopA.Controls.Add(Me.tabLoopAPlatformPerformanceAndIdentificationRegister)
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
        Me.tabLoopATelemetry.Controls.Add(Me.Label15)
        Me.tabLoopATelemetry.Controls.Add(Me.Label14)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopATemperatureHEX)
        Me.tabLoopATelemetry.Controls.Add(Me.Label12)
        Me.tabLoopATelemetry.Controls.Add(Me.Label13)
        Me.tabLoopATelemetry.Controls.Add(Me.Label9)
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
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(257, 241)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 13)
        Me.Label15.TabIndex = 17
        Me.Label15.Text = "HEX"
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
        'tabLoopAPlatformPerformanceAndIdentificationRegister
        '
        Me.tabLoopAPlatformPerformanceAndIdentificationRegister.Controls.Add(Me.chkLoopARejectVIDOverVoutMax)
        Me.tabLoopAPlatformPerformanceAndIdentificationRegister.Controls.Add(Me.cboLoopASVIDIoutReportScaling)
        Me.tabLoopAPlatformPerformanceAndIdentificationRegister.Controls.Add(Me.Label43)
        Me.tabLoopAPlatformPerformanceAndIdentificationRegister.Controls.Add(Me.cboLoopAAllCallSelection)
        Me.tabLoopAPlatformPerformanceAndIdentificationRegister.Controls.Add(Me.Label42)
        Me.tabLoopAPlatformPerformanceAndIdentificationRegister.Controls.Add(Me.cboLoopAVIDTable)
        Me.tabLoopAPlatformPerformanceAndIdentificationRegister.Controls.Add(Me.Label41)
        Me.tabLoopAPlatformPerformanceAndIdentificationRegister.Controls.Add(Me.GroupBox4)
        Me.tabLoopAPlatformPerformanceAndIdentificationRegister.Controls.Add(Me.GroupBox2)
        Me.tabLoopAPlatformPerformanceAndIdentificationRegister.Controls.Add(Me.GroupBox3)
        Me.tabLoopAPlatformPerformanceAndIdentificationRegister.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopAPlatformPerformanceAndIdentificationRegister.Name = "tabLoopAPlatformPerformanceAndIdentificationRegister"
        Me.tabLoopAPlatformPerformanceAndIdentificationRegister.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopAPlatformPerformanceAndIdentificationRegister.Size = New System.Drawing.Size(601, 408)
        Me.tabLoopAPlatformPerformanceAndIdentificationRegister.TabIndex = 1
        Me.tabLoopAPlatformPerformanceAndIdentificationRegister.Text = "Platform Performance & Identification Register       "
        Me.tabLoopAPlatformPerformanceAndIdentificationRegister.UseVisualStyleBackColor = True
        '
        'chkLoopARejectVIDOverVoutMax
        '
        Me.chkLoopARejectVIDOverVoutMax.Location = New System.Drawing.Point(370, 250)
        Me.chkLoopARejectVIDOverVoutMax.Name = "chkLoopARejectVIDOverVoutMax"
        Me.chkLoopARejectVIDOverVoutMax.Size = New System.Drawing.Size(193, 49)
        Me.chkLoopARejectVIDOverVoutMax.TabIndex = 6
        Me.chkLoopARejectVIDOverVoutMax.Text = "Enabled VID Reject if SVID+Offset is higher than Vout Max"
        Me.chkLoopARejectVIDOverVoutMax.UseVisualStyleBackColor = True
        '
        'cboLoopASVIDIoutReportScaling
        '
        Me.cboLoopASVIDIoutReportScaling.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASVIDIoutReportScaling.FormattingEnabled = True
        Me.cboLoopASVIDIoutReportScaling.Items.AddRange(New Object() {"100%", "98.83%", "97.66%", "96.49%", "95.32%", "94.15%", "92.98%", "91.81%", "90.64%", "89.47%", "88.30%", "87.13%", "85.96%", "84.79%", "83.62%", "82.45%"})
        Me.cboLoopASVIDIoutReportScaling.Location = New System.Drawing.Point(428, 217)
        Me.cboLoopASVIDIoutReportScaling.Name = "cboLoopASVIDIoutReportScaling"
        Me.cboLoopASVIDIoutReportScaling.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopASVIDIoutReportScaling.TabIndex = 5
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(296, 220)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(126, 13)
        Me.Label43.TabIndex = 61
        Me.Label43.Text = "SVID Iout Report Scaling"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAAllCallSelection
        '
        Me.cboLoopAAllCallSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAllCallSelection.FormattingEnabled = True
        Me.cboLoopAAllCallSelection.Items.AddRange(New Object() {"No AllCall", "Addr 0xE", "Addr 0xF", "Both Addr 0xE & 0xF"})
        Me.cboLoopAAllCallSelection.Location = New System.Drawing.Point(428, 190)
        Me.cboLoopAAllCallSelection.Name = "cboLoopAAllCallSelection"
        Me.cboLoopAAllCallSelection.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopAAllCallSelection.TabIndex = 4
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(340, 193)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(82, 13)
        Me.Label42.TabIndex = 59
        Me.Label42.Text = "AllCall Selection"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAVIDTable
        '
        Me.cboLoopAVIDTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVIDTable.FormattingEnabled = True
        Me.cboLoopAVIDTable.Items.AddRange(New Object() {"10mV (VR12.5, VR13)", "5mV", "10mV (IMVP9)"})
        Me.cboLoopAVIDTable.Location = New System.Drawing.Point(428, 163)
        Me.cboLoopAVIDTable.Name = "cboLoopAVIDTable"
        Me.cboLoopAVIDTable.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopAVIDTable.TabIndex = 3
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(367, 166)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(55, 13)
        Me.Label41.TabIndex = 57
        Me.Label41.Text = "VID Table"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cboLoopADefaultMultiVRConfigBit1)
        Me.GroupBox4.Controls.Add(Me.Label40)
        Me.GroupBox4.Controls.Add(Me.cboLoopADefaultMultiVRConfigBit0)
        Me.GroupBox4.Controls.Add(Me.Label38)
        Me.GroupBox4.Location = New System.Drawing.Point(295, 61)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(300, 77)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Default Multi-VR (34h)"
        '
        'cboLoopADefaultMultiVRConfigBit1
        '
        Me.cboLoopADefaultMultiVRConfigBit1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopADefaultMultiVRConfigBit1.FormattingEnabled = True
        Me.cboLoopADefaultMultiVRConfigBit1.Items.AddRange(New Object() {"Unlocked", "Locked"})
        Me.cboLoopADefaultMultiVRConfigBit1.Location = New System.Drawing.Point(133, 46)
        Me.cboLoopADefaultMultiVRConfigBit1.Name = "cboLoopADefaultMultiVRConfigBit1"
        Me.cboLoopADefaultMultiVRConfigBit1.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopADefaultMultiVRConfigBit1.TabIndex = 1
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(37, 50)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(89, 13)
        Me.Label40.TabIndex = 55
        Me.Label40.Text = "b1: Lock VID/PS"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopADefaultMultiVRConfigBit0
        '
        Me.cboLoopADefaultMultiVRConfigBit0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopADefaultMultiVRConfigBit0.FormattingEnabled = True
        Me.cboLoopADefaultMultiVRConfigBit0.Items.AddRange(New Object() {"VR_Ready De-assert", "VR_Ready Assert"})
        Me.cboLoopADefaultMultiVRConfigBit0.Location = New System.Drawing.Point(133, 19)
        Me.cboLoopADefaultMultiVRConfigBit0.Name = "cboLoopADefaultMultiVRConfigBit0"
        Me.cboLoopADefaultMultiVRConfigBit0.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopADefaultMultiVRConfigBit0.TabIndex = 0
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(11, 22)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(116, 13)
        Me.Label38.TabIndex = 53
        Me.Label38.Text = "b0: When SetVID 0.0V"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cboLoopAProtocolID)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Location = New System.Drawing.Point(295, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(300, 49)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Identification Register (Displayed in HEX)"
        '
        'cboLoopAProtocolID
        '
        Me.cboLoopAProtocolID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAProtocolID.FormattingEnabled = True
        Me.cboLoopAProtocolID.Items.AddRange(New Object() {"0x0 (N/A)", "0x1 (VR12/IMVP7)", "0x2 (VR12.5)", "0x3 (VR12.6)", "0x4 (VR13 with 10mV Table)", "0x5 (IMVP8)", "0x6 (VR12.1)", "0x7 (VR13 with 5mV Table)", "0x8 (IMVP9)", "0x9 (Others)", "0xA (Others)"})
        Me.cboLoopAProtocolID.Location = New System.Drawing.Point(104, 19)
        Me.cboLoopAProtocolID.Name = "cboLoopAProtocolID"
        Me.cboLoopAProtocolID.Size = New System.Drawing.Size(164, 21)
        Me.cboLoopAProtocolID.TabIndex = 0
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(11, 22)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(87, 13)
        Me.Label39.TabIndex = 53
        Me.Label39.Text = "Protocol ID (05h)"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label36)
        Me.GroupBox3.Controls.Add(Me.Label37)
        Me.GroupBox3.Controls.Add(Me.btnLoopALoadlineSlope)
        Me.GroupBox3.Controls.Add(Me.Label35)
        Me.GroupBox3.Controls.Add(Me.txtLoopALoadlineSlope)
        Me.GroupBox3.Controls.Add(Me.Label34)
        Me.GroupBox3.Controls.Add(Me.Label32)
        Me.GroupBox3.Controls.Add(Me.Label33)
        Me.GroupBox3.Controls.Add(Me.cboLoopAVoutMax)
        Me.GroupBox3.Controls.Add(Me.Label30)
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Controls.Add(Me.cboLoopAVboot)
        Me.GroupBox3.Controls.Add(Me.nudLoopATolerance)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.nudLoopATempMax)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Controls.Add(Me.nudLoopAICCMax)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.cboLoopASRSlow)
        Me.GroupBox3.Controls.Add(Me.nudLoopASRFast)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(283, 315)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Platform Performance Registers"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(205, 257)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(18, 13)
        Me.Label36.TabIndex = 50
        Me.Label36.Text = "W"
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(14, 257)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(120, 13)
        Me.Label37.TabIndex = 49
        Me.Label37.Text = "Max Input Power (2Eh)"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnLoopALoadlineSlope
        '
        Me.btnLoopALoadlineSlope.Location = New System.Drawing.Point(230, 224)
        Me.btnLoopALoadlineSlope.Name = "btnLoopALoadlineSlope"
        Me.btnLoopALoadlineSlope.Size = New System.Drawing.Size(38, 23)
        Me.btnLoopALoadlineSlope.TabIndex = 7
        Me.btnLoopALoadlineSlope.Text = "Edit"
        Me.btnLoopALoadlineSlope.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(205, 229)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(24, 13)
        Me.Label35.TabIndex = 7
        Me.Label35.Text = "mΩ"
        '
        'txtLoopALoadlineSlope
        '
        Me.txtLoopALoadlineSlope.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopALoadlineSlope.Enabled = False
        Me.txtLoopALoadlineSlope.Location = New System.Drawing.Point(136, 226)
        Me.txtLoopALoadlineSlope.Name = "txtLoopALoadlineSlope"
        Me.txtLoopALoadlineSlope.ReadOnly = True
        Me.txtLoopALoadlineSlope.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopALoadlineSlope.TabIndex = 7
        Me.txtLoopALoadlineSlope.Text = "1.000"
        Me.txtLoopALoadlineSlope.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(25, 229)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(109, 13)
        Me.Label34.TabIndex = 45
        Me.Label34.Text = "Loadline Slope (23h)"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(205, 200)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(14, 13)
        Me.Label32.TabIndex = 44
        Me.Label32.Text = "V"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(50, 201)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(84, 13)
        Me.Label33.TabIndex = 43
        Me.Label33.Text = "Vout Max (30h)"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAVoutMax
        '
        Me.cboLoopAVoutMax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVoutMax.FormattingEnabled = True
        Me.cboLoopAVoutMax.Location = New System.Drawing.Point(136, 197)
        Me.cboLoopAVoutMax.Name = "cboLoopAVoutMax"
        Me.cboLoopAVoutMax.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopAVoutMax.TabIndex = 6
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(205, 172)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(14, 13)
        Me.Label30.TabIndex = 41
        Me.Label30.Text = "V"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(67, 172)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(67, 13)
        Me.Label31.TabIndex = 40
        Me.Label31.Text = "Vboot (26h)"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAVboot
        '
        Me.cboLoopAVboot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVboot.FormattingEnabled = True
        Me.cboLoopAVboot.Location = New System.Drawing.Point(136, 168)
        Me.cboLoopAVboot.Name = "cboLoopAVboot"
        Me.cboLoopAVboot.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopAVboot.TabIndex = 5
        '
        'nudLoopATolerance
        '
        Me.nudLoopATolerance.Location = New System.Drawing.Point(136, 140)
        Me.nudLoopATolerance.Name = "nudLoopATolerance"
        Me.nudLoopATolerance.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopATolerance.TabIndex = 4
        Me.nudLoopATolerance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopATolerance.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(205, 143)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(22, 13)
        Me.Label28.TabIndex = 37
        Me.Label28.Text = "mV"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(47, 144)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(87, 13)
        Me.Label29.TabIndex = 36
        Me.Label29.Text = "Tolerance (27h)"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopATempMax
        '
        Me.nudLoopATempMax.Location = New System.Drawing.Point(136, 112)
        Me.nudLoopATempMax.Name = "nudLoopATempMax"
        Me.nudLoopATempMax.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopATempMax.TabIndex = 3
        Me.nudLoopATempMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopATempMax.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(205, 115)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(18, 13)
        Me.Label26.TabIndex = 34
        Me.Label26.Text = "°C"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(44, 105)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(91, 35)
        Me.Label27.TabIndex = 33
        Me.Label27.Text = "Temp Max (22h) VR_HOT"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudLoopAICCMax
        '
        Me.nudLoopAICCMax.Location = New System.Drawing.Point(136, 84)
        Me.nudLoopAICCMax.Name = "nudLoopAICCMax"
        Me.nudLoopAICCMax.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAICCMax.TabIndex = 2
        Me.nudLoopAICCMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAICCMax.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(205, 88)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(14, 13)
        Me.Label24.TabIndex = 31
        Me.Label24.Text = "A"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(55, 87)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(79, 13)
        Me.Label25.TabIndex = 30
        Me.Label25.Text = "ICC Max (21h)"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(205, 60)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(57, 13)
        Me.Label23.TabIndex = 29
        Me.Label23.Text = "of SR-Fast"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(18, 59)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(116, 13)
        Me.Label22.TabIndex = 28
        Me.Label22.Text = "SR-Slow Setting (25h)"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopASRSlow
        '
        Me.cboLoopASRSlow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASRSlow.FormattingEnabled = True
        Me.cboLoopASRSlow.Items.AddRange(New Object() {"1/2", "1/4", "1/8", "1/16"})
        Me.cboLoopASRSlow.Location = New System.Drawing.Point(136, 55)
        Me.cboLoopASRSlow.Name = "cboLoopASRSlow"
        Me.cboLoopASRSlow.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopASRSlow.TabIndex = 1
        '
        'nudLoopASRFast
        '
        Me.nudLoopASRFast.Location = New System.Drawing.Point(136, 27)
        Me.nudLoopASRFast.Maximum = New Decimal(New Integer() {55, 0, 0, 0})
        Me.nudLoopASRFast.Name = "nudLoopASRFast"
        Me.nudLoopASRFast.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopASRFast.TabIndex = 0
        Me.nudLoopASRFast.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopASRFast.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(205, 30)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(38, 13)
        Me.Label16.TabIndex = 25
        Me.Label16.Text = "mV/us"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(57, 30)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(77, 13)
        Me.Label21.TabIndex = 23
        Me.Label21.Text = "SR-Fast (24h)"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabLoopASVIDEmulatorThroughI2C
        '
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.nudLoopAI2CIVID3I)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.Label47)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.Label185)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.cboLoopAI2CIVID1VID)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.grpLoopAI2CMultiVRConfig)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.chkLoopAI2CEnabledWriteFunction)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.nudLoopAI2CIVID2I)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.grpLoopAI2CWP)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.cboLoopAI2CIVID3VID)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.Label184)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.nudLoopAI2CPinAlert)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.nudLoopAI2CIVID1I)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.lblLoopAI2CPinAlertUnit)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.lblLoopAI2CPinAlert)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.Label183)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.lblLoopAI2CVIDOffsetUnit)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.cboLoopAI2CIVID2VID)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.lblLoopAI2CVoutMaxUnit)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.lblLoopAI2CVIDOffset)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.lblLoopAI2CPowerState)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.lblLoopAI2CVoutMax)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.lblLoopAI2CSRSlow)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.Label45)
        Me.tabLoopASVIDEmulatorThroughI2C.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopASVIDEmulatorThroughI2C.Name = "tabLoopASVIDEmulatorThroughI2C"
        Me.tabLoopASVIDEmulatorThroughI2C.Size = New System.Drawing.Size(601, 408)
        Me.tabLoopASVIDEmulatorThroughI2C.TabIndex = 2
        Me.tabLoopASVIDEmulatorThroughI2C.Text = "SVID Emulator Through I2C                 "
        Me.tabLoopASVIDEmulatorThroughI2C.UseVisualStyleBackColor = True
        '
        'cboLoopAI2CPowerState
        '
        Me.cboLoopAI2CPowerState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAI2CPowerState.FormattingEnabled = True
        Me.cboLoopAI2CPowerState.Items.AddRange(New Object() {"PS0", "PS1", "PS2", "PS3", "PS4"})
        Me.cboLoopAI2CPowerState.Location = New System.Drawing.Point(3, 84)
        Me.cboLoopAI2CPowerState.Name = "cboLoopAI2CPowerState"
        Me.cboLoopAI2CPowerState.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopAI2CPowerState.TabIndex = 3
        '
        'cboLoopAI2CSRSlow
        '
        Me.cboLoopAI2CSRSlow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAI2CSRSlow.FormattingEnabled = True
        Me.cboLoopAI2CSRSlow.Items.AddRange(New Object() {"1/2 of SR-Fast", "1/4 of SR-Fast", "1/8 of SR-Fast", "1/16 of SR-Fast"})
        Me.cboLoopAI2CSRSlow.Location = New System.Drawing.Point(3, 31)
        Me.cboLoopAI2CSRSlow.Name = "cboLoopAI2CSRSlow"
        Me.cboLoopAI2CSRSlow.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopAI2CSRSlow.TabIndex = 1
        '
        'cboLoopAI2CVoutMax
        '
        Me.cboLoopAI2CVoutMax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAI2CVoutMax.FormattingEnabled = True
        Me.cboLoopAI2CVoutMax.Location = New System.Drawing.Point(3, 58)
        Me.cboLoopAI2CVoutMax.Name = "cboLoopAI2CVoutMax"
        Me.cboLoopAI2CVoutMax.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopAI2CVoutMax.TabIndex = 2
        '
        'nudLoopAI2CVIDOffset
        '
        Me.nudLoopAI2CVIDOffset.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAI2CVIDOffset.Location = New System.Drawing.Point(3, 111)
        Me.nudLoopAI2CVIDOffset.Maximum = New Decimal(New Integer() {635, 0, 0, 0})
        Me.nudLoopAI2CVIDOffset.Minimum = New Decimal(New Integer() {640, 0, 0, -2147483648})
        Me.nudLoopAI2CVIDOffset.Name = "nudLoopAI2CVIDOffset"
        Me.nudLoopAI2CVIDOffset.Size = New System.Drawing.Size(99, 20)
        Me.nudLoopAI2CVIDOffset.TabIndex = 4
        Me.nudLoopAI2CVIDOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopAI2CVID
        '
        Me.txtLoopAI2CVID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAI2CVID.Enabled = False
        Me.txtLoopAI2CVID.Location = New System.Drawing.Point(3, 4)
        Me.txtLoopAI2CVID.Name = "txtLoopAI2CVID"
        Me.txtLoopAI2CVID.Size = New System.Drawing.Size(99, 20)
        Me.txtLoopAI2CVID.TabIndex = 48
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(235, 41)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(18, 13)
        Me.Label64.TabIndex = 69
        Me.Label64.Text = "W"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.Blue
        Me.Label65.Location = New System.Drawing.Point(32, 41)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(95, 13)
        Me.Label65.TabIndex = 67
        Me.Label65.Text = "Actual Pin Alert"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(235, 13)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(18, 13)
        Me.Label62.TabIndex = 66
        Me.Label62.Text = "W"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.Blue
        Me.Label63.Location = New System.Drawing.Point(14, 15)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(114, 13)
        Me.Label63.TabIndex = 65
        Me.Label63.Text = "Pin Alert Add (52h)"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopAI2CIVID3I
        '
        Me.nudLoopAI2CIVID3I.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAI2CIVID3I.Location = New System.Drawing.Point(535, 166)
        Me.nudLoopAI2CIVID3I.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopAI2CIVID3I.Name = "nudLoopAI2CIVID3I"
        Me.nudLoopAI2CIVID3I.Size = New System.Drawing.Size(28, 20)
        Me.nudLoopAI2CIVID3I.TabIndex = 1
        Me.nudLoopAI2CIVID3I.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAI2CIVID3I.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopAI2CIVID3I.Visible = False
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(241, 31)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(14, 13)
        Me.Label47.TabIndex = 49
        Me.Label47.Text = "V"
        '
        'Label185
        '
        Me.Label185.AutoSize = True
        Me.Label185.Location = New System.Drawing.Point(569, 167)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(14, 13)
        Me.Label185.TabIndex = 63
        Me.Label185.Text = "A"
        Me.Label185.Visible = False
        '
        'cboLoopAI2CIVID1VID
        '
        Me.cboLoopAI2CIVID1VID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAI2CIVID1VID.FormattingEnabled = True
        Me.cboLoopAI2CIVID1VID.Location = New System.Drawing.Point(535, 30)
        Me.cboLoopAI2CIVID1VID.Name = "cboLoopAI2CIVID1VID"
        Me.cboLoopAI2CIVID1VID.Size = New System.Drawing.Size(28, 21)
        Me.cboLoopAI2CIVID1VID.TabIndex = 1
        Me.cboLoopAI2CIVID1VID.Visible = False
        '
        'grpLoopAI2CMultiVRConfig
        '
        Me.grpLoopAI2CMultiVRConfig.Controls.Add(Me.cboLoopAI2CMultiVRConfigBit1)
        Me.grpLoopAI2CMultiVRConfig.Controls.Add(Me.Label44)
        Me.grpLoopAI2CMultiVRConfig.Controls.Add(Me.cboLoopAI2CMultiVRConfigBit0)
        Me.grpLoopAI2CMultiVRConfig.Controls.Add(Me.Label46)
        Me.grpLoopAI2CMultiVRConfig.Location = New System.Drawing.Point(271, 298)
        Me.grpLoopAI2CMultiVRConfig.Name = "grpLoopAI2CMultiVRConfig"
        Me.grpLoopAI2CMultiVRConfig.Size = New System.Drawing.Size(314, 77)
        Me.grpLoopAI2CMultiVRConfig.TabIndex = 8
        Me.grpLoopAI2CMultiVRConfig.TabStop = False
        Me.grpLoopAI2CMultiVRConfig.Text = "Default Multi-VR Config (34h)"
        '
        'cboLoopAI2CMultiVRConfigBit1
        '
        Me.cboLoopAI2CMultiVRConfigBit1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAI2CMultiVRConfigBit1.FormattingEnabled = True
        Me.cboLoopAI2CMultiVRConfigBit1.Items.AddRange(New Object() {"Unlocked", "Locked"})
        Me.cboLoopAI2CMultiVRConfigBit1.Location = New System.Drawing.Point(157, 46)
        Me.cboLoopAI2CMultiVRConfigBit1.Name = "cboLoopAI2CMultiVRConfigBit1"
        Me.cboLoopAI2CMultiVRConfigBit1.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopAI2CMultiVRConfigBit1.TabIndex = 1
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Blue
        Me.Label44.Location = New System.Drawing.Point(49, 49)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(104, 13)
        Me.Label44.TabIndex = 55
        Me.Label44.Text = "b1: Lock VID/PS"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAI2CMultiVRConfigBit0
        '
        Me.cboLoopAI2CMultiVRConfigBit0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAI2CMultiVRConfigBit0.FormattingEnabled = True
        Me.cboLoopAI2CMultiVRConfigBit0.Items.AddRange(New Object() {"VR_Ready De-assert", "VR_Ready Assert"})
        Me.cboLoopAI2CMultiVRConfigBit0.Location = New System.Drawing.Point(157, 19)
        Me.cboLoopAI2CMultiVRConfigBit0.Name = "cboLoopAI2CMultiVRConfigBit0"
        Me.cboLoopAI2CMultiVRConfigBit0.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopAI2CMultiVRConfigBit0.TabIndex = 0
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Blue
        Me.Label46.Location = New System.Drawing.Point(17, 23)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(136, 13)
        Me.Label46.TabIndex = 53
        Me.Label46.Text = "b0: When SetVID = 0V"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkLoopAI2CEnabledWriteFunction
        '
        Me.chkLoopAI2CEnabledWriteFunction.AutoSize = True
        Me.chkLoopAI2CEnabledWriteFunction.Location = New System.Drawing.Point(128, 350)
        Me.chkLoopAI2CEnabledWriteFunction.Name = "chkLoopAI2CEnabledWriteFunction"
        Me.chkLoopAI2CEnabledWriteFunction.Size = New System.Drawing.Size(137, 17)
        Me.chkLoopAI2CEnabledWriteFunction.TabIndex = 10
        Me.chkLoopAI2CEnabledWriteFunction.Text = "Enabled Write Function"
        Me.chkLoopAI2CEnabledWriteFunction.UseVisualStyleBackColor = True
        '
        'nudLoopAI2CIVID2I
        '
        Me.nudLoopAI2CIVID2I.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAI2CIVID2I.Location = New System.Drawing.Point(535, 110)
        Me.nudLoopAI2CIVID2I.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopAI2CIVID2I.Name = "nudLoopAI2CIVID2I"
        Me.nudLoopAI2CIVID2I.Size = New System.Drawing.Size(28, 20)
        Me.nudLoopAI2CIVID2I.TabIndex = 1
        Me.nudLoopAI2CIVID2I.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAI2CIVID2I.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopAI2CIVID2I.Visible = False
        '
        'grpLoopAI2CWP
        '
        Me.grpLoopAI2CWP.Controls.Add(Me.Label61)
        Me.grpLoopAI2CWP.Controls.Add(Me.cboLoopAI2CWP4)
        Me.grpLoopAI2CWP.Controls.Add(Me.Label59)
        Me.grpLoopAI2CWP.Controls.Add(Me.cboLoopAI2CWP3)
        Me.grpLoopAI2CWP.Controls.Add(Me.Label60)
        Me.grpLoopAI2CWP.Controls.Add(Me.cboLoopAI2CWP2)
        Me.grpLoopAI2CWP.Controls.Add(Me.lblLoopAI2CWP1)
        Me.grpLoopAI2CWP.Controls.Add(Me.cboLoopAI2CWP1)
        Me.grpLoopAI2CWP.Controls.Add(Me.lblLoopAI2CWP0)
        Me.grpLoopAI2CWP.Controls.Add(Me.cboLoopAI2CWP0)
        Me.grpLoopAI2CWP.Enabled = False
        Me.grpLoopAI2CWP.Location = New System.Drawing.Point(309, 30)
        Me.grpLoopAI2CWP.Name = "grpLoopAI2CWP"
        Me.grpLoopAI2CWP.Size = New System.Drawing.Size(213, 175)
        Me.grpLoopAI2CWP.TabIndex = 6
        Me.grpLoopAI2CWP.TabStop = False
        Me.grpLoopAI2CWP.Text = "Work Point"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Blue
        Me.Label61.Location = New System.Drawing.Point(16, 136)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(68, 13)
        Me.Label61.TabIndex = 48
        Me.Label61.Text = "WP4 (3Eh)"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAI2CWP4
        '
        Me.cboLoopAI2CWP4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAI2CWP4.FormattingEnabled = True
        Me.cboLoopAI2CWP4.Location = New System.Drawing.Point(89, 131)
        Me.cboLoopAI2CWP4.Name = "cboLoopAI2CWP4"
        Me.cboLoopAI2CWP4.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopAI2CWP4.TabIndex = 4
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Blue
        Me.Label59.Location = New System.Drawing.Point(16, 109)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(69, 13)
        Me.Label59.TabIndex = 46
        Me.Label59.Text = "WP3 (3Dh)"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAI2CWP3
        '
        Me.cboLoopAI2CWP3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAI2CWP3.FormattingEnabled = True
        Me.cboLoopAI2CWP3.Location = New System.Drawing.Point(89, 104)
        Me.cboLoopAI2CWP3.Name = "cboLoopAI2CWP3"
        Me.cboLoopAI2CWP3.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopAI2CWP3.TabIndex = 3
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.Blue
        Me.Label60.Location = New System.Drawing.Point(16, 82)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(68, 13)
        Me.Label60.TabIndex = 44
        Me.Label60.Text = "WP2 (3Ch)"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAI2CWP2
        '
        Me.cboLoopAI2CWP2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAI2CWP2.FormattingEnabled = True
        Me.cboLoopAI2CWP2.Location = New System.Drawing.Point(89, 77)
        Me.cboLoopAI2CWP2.Name = "cboLoopAI2CWP2"
        Me.cboLoopAI2CWP2.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopAI2CWP2.TabIndex = 2
        '
        'lblLoopAI2CWP1
        '
        Me.lblLoopAI2CWP1.AutoSize = True
        Me.lblLoopAI2CWP1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAI2CWP1.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAI2CWP1.Location = New System.Drawing.Point(16, 55)
        Me.lblLoopAI2CWP1.Name = "lblLoopAI2CWP1"
        Me.lblLoopAI2CWP1.Size = New System.Drawing.Size(68, 13)
        Me.lblLoopAI2CWP1.TabIndex = 42
        Me.lblLoopAI2CWP1.Text = "WP1 (3Bh)"
        Me.lblLoopAI2CWP1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAI2CWP1
        '
        Me.cboLoopAI2CWP1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAI2CWP1.FormattingEnabled = True
        Me.cboLoopAI2CWP1.Location = New System.Drawing.Point(89, 50)
        Me.cboLoopAI2CWP1.Name = "cboLoopAI2CWP1"
        Me.cboLoopAI2CWP1.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopAI2CWP1.TabIndex = 1
        '
        'lblLoopAI2CWP0
        '
        Me.lblLoopAI2CWP0.AutoSize = True
        Me.lblLoopAI2CWP0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAI2CWP0.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAI2CWP0.Location = New System.Drawing.Point(16, 28)
        Me.lblLoopAI2CWP0.Name = "lblLoopAI2CWP0"
        Me.lblLoopAI2CWP0.Size = New System.Drawing.Size(68, 13)
        Me.lblLoopAI2CWP0.TabIndex = 40
        Me.lblLoopAI2CWP0.Text = "WP0 (3Ah)"
        Me.lblLoopAI2CWP0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAI2CWP0
        '
        Me.cboLoopAI2CWP0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAI2CWP0.FormattingEnabled = True
        Me.cboLoopAI2CWP0.Location = New System.Drawing.Point(89, 23)
        Me.cboLoopAI2CWP0.Name = "cboLoopAI2CWP0"
        Me.cboLoopAI2CWP0.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopAI2CWP0.TabIndex = 0
        '
        'cboLoopAI2CIVID3VID
        '
        Me.cboLoopAI2CIVID3VID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAI2CIVID3VID.FormattingEnabled = True
        Me.cboLoopAI2CIVID3VID.Location = New System.Drawing.Point(535, 138)
        Me.cboLoopAI2CIVID3VID.Name = "cboLoopAI2CIVID3VID"
        Me.cboLoopAI2CIVID3VID.Size = New System.Drawing.Size(28, 21)
        Me.cboLoopAI2CIVID3VID.TabIndex = 0
        Me.cboLoopAI2CIVID3VID.Visible = False
        '
        'Label184
        '
        Me.Label184.AutoSize = True
        Me.Label184.Location = New System.Drawing.Point(569, 111)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(14, 13)
        Me.Label184.TabIndex = 61
        Me.Label184.Text = "A"
        Me.Label184.Visible = False
        '
        'nudLoopAI2CPinAlert
        '
        Me.nudLoopAI2CPinAlert.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopAI2CPinAlert.Location = New System.Drawing.Point(136, 166)
        Me.nudLoopAI2CPinAlert.Maximum = New Decimal(New Integer() {510, 0, 0, 0})
        Me.nudLoopAI2CPinAlert.Name = "nudLoopAI2CPinAlert"
        Me.nudLoopAI2CPinAlert.Size = New System.Drawing.Size(99, 20)
        Me.nudLoopAI2CPinAlert.TabIndex = 5
        Me.nudLoopAI2CPinAlert.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopAI2CIVID1I
        '
        Me.nudLoopAI2CIVID1I.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAI2CIVID1I.Location = New System.Drawing.Point(535, 57)
        Me.nudLoopAI2CIVID1I.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopAI2CIVID1I.Name = "nudLoopAI2CIVID1I"
        Me.nudLoopAI2CIVID1I.Size = New System.Drawing.Size(28, 20)
        Me.nudLoopAI2CIVID1I.TabIndex = 2
        Me.nudLoopAI2CIVID1I.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAI2CIVID1I.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopAI2CIVID1I.Visible = False
        '
        'lblLoopAI2CPinAlertUnit
        '
        Me.lblLoopAI2CPinAlertUnit.AutoSize = True
        Me.lblLoopAI2CPinAlertUnit.Location = New System.Drawing.Point(241, 170)
        Me.lblLoopAI2CPinAlertUnit.Name = "lblLoopAI2CPinAlertUnit"
        Me.lblLoopAI2CPinAlertUnit.Size = New System.Drawing.Size(18, 13)
        Me.lblLoopAI2CPinAlertUnit.TabIndex = 47
        Me.lblLoopAI2CPinAlertUnit.Text = "W"
        '
        'lblLoopAI2CPinAlert
        '
        Me.lblLoopAI2CPinAlert.AutoSize = True
        Me.lblLoopAI2CPinAlert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAI2CPinAlert.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAI2CPinAlert.Location = New System.Drawing.Point(43, 167)
        Me.lblLoopAI2CPinAlert.Name = "lblLoopAI2CPinAlert"
        Me.lblLoopAI2CPinAlert.Size = New System.Drawing.Size(88, 13)
        Me.lblLoopAI2CPinAlert.TabIndex = 46
        Me.lblLoopAI2CPinAlert.Text = "Pin Alert (2Fh)"
        Me.lblLoopAI2CPinAlert.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.Location = New System.Drawing.Point(569, 64)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(14, 13)
        Me.Label183.TabIndex = 59
        Me.Label183.Text = "A"
        Me.Label183.Visible = False
        '
        'lblLoopAI2CVIDOffsetUnit
        '
        Me.lblLoopAI2CVIDOffsetUnit.AutoSize = True
        Me.lblLoopAI2CVIDOffsetUnit.Location = New System.Drawing.Point(241, 138)
        Me.lblLoopAI2CVIDOffsetUnit.Name = "lblLoopAI2CVIDOffsetUnit"
        Me.lblLoopAI2CVIDOffsetUnit.Size = New System.Drawing.Size(22, 13)
        Me.lblLoopAI2CVIDOffsetUnit.TabIndex = 44
        Me.lblLoopAI2CVIDOffsetUnit.Text = "mV"
        '
        'cboLoopAI2CIVID2VID
        '
        Me.cboLoopAI2CIVID2VID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAI2CIVID2VID.FormattingEnabled = True
        Me.cboLoopAI2CIVID2VID.Location = New System.Drawing.Point(535, 83)
        Me.cboLoopAI2CIVID2VID.Name = "cboLoopAI2CIVID2VID"
        Me.cboLoopAI2CIVID2VID.Size = New System.Drawing.Size(28, 21)
        Me.cboLoopAI2CIVID2VID.TabIndex = 0
        Me.cboLoopAI2CIVID2VID.Visible = False
        '
        'lblLoopAI2CVoutMaxUnit
        '
        Me.lblLoopAI2CVoutMaxUnit.AutoSize = True
        Me.lblLoopAI2CVoutMaxUnit.Location = New System.Drawing.Point(241, 86)
        Me.lblLoopAI2CVoutMaxUnit.Name = "lblLoopAI2CVoutMaxUnit"
        Me.lblLoopAI2CVoutMaxUnit.Size = New System.Drawing.Size(14, 13)
        Me.lblLoopAI2CVoutMaxUnit.TabIndex = 43
        Me.lblLoopAI2CVoutMaxUnit.Text = "V"
        '
        'lblLoopAI2CVIDOffset
        '
        Me.lblLoopAI2CVIDOffset.AutoSize = True
        Me.lblLoopAI2CVIDOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAI2CVIDOffset.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAI2CVIDOffset.Location = New System.Drawing.Point(33, 138)
        Me.lblLoopAI2CVIDOffset.Name = "lblLoopAI2CVIDOffset"
        Me.lblLoopAI2CVIDOffset.Size = New System.Drawing.Size(99, 13)
        Me.lblLoopAI2CVIDOffset.TabIndex = 42
        Me.lblLoopAI2CVIDOffset.Text = "VID Offset (33h)"
        Me.lblLoopAI2CVIDOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAI2CPowerState
        '
        Me.lblLoopAI2CPowerState.AutoSize = True
        Me.lblLoopAI2CPowerState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAI2CPowerState.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAI2CPowerState.Location = New System.Drawing.Point(24, 113)
        Me.lblLoopAI2CPowerState.Name = "lblLoopAI2CPowerState"
        Me.lblLoopAI2CPowerState.Size = New System.Drawing.Size(109, 13)
        Me.lblLoopAI2CPowerState.TabIndex = 40
        Me.lblLoopAI2CPowerState.Text = "Power State (32h)"
        Me.lblLoopAI2CPowerState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAI2CVoutMax
        '
        Me.lblLoopAI2CVoutMax.AutoSize = True
        Me.lblLoopAI2CVoutMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAI2CVoutMax.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAI2CVoutMax.Location = New System.Drawing.Point(38, 87)
        Me.lblLoopAI2CVoutMax.Name = "lblLoopAI2CVoutMax"
        Me.lblLoopAI2CVoutMax.Size = New System.Drawing.Size(93, 13)
        Me.lblLoopAI2CVoutMax.TabIndex = 38
        Me.lblLoopAI2CVoutMax.Text = "Vout Max (30h)"
        Me.lblLoopAI2CVoutMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAI2CSRSlow
        '
        Me.lblLoopAI2CSRSlow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAI2CSRSlow.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAI2CSRSlow.Location = New System.Drawing.Point(29, 49)
        Me.lblLoopAI2CSRSlow.Name = "lblLoopAI2CSRSlow"
        Me.lblLoopAI2CSRSlow.Size = New System.Drawing.Size(105, 36)
        Me.lblLoopAI2CSRSlow.TabIndex = 36
        Me.lblLoopAI2CSRSlow.Text = "Slow Slew Rate Selection (2Ah)"
        Me.lblLoopAI2CSRSlow.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Blue
        Me.Label45.Location = New System.Drawing.Point(82, 33)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(51, 13)
        Me.Label45.TabIndex = 32
        Me.Label45.Text = "I2C VID"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabLoopB
        '
        Me.tabLoopB.BackColor = System.Drawing.Color.Azure
        Me.tabLoopB.Controls.Add(Me.tbcLoopB)
        Me.tabLoopB.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopB.Name = "tabLoopB"
        Me.tabLoopB.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopB.Size = New System.Drawing.Size(618, 446)
        Me.tabLoopB.TabIndex = 1
        Me.tabLoopB.Text = "Loop B"
        '
        'tbcLoopB
        '
        Me.tbcLoopB.Controls.Add(Me.tabLoopBTelemetry)
        Me.tbcLoopB.Controls.Add(Me.tabLoopBPlatformPerformanceAndIdentificationRegister)
        Me.tbcLoopB.Controls.Add(Me.tabLoopBSVIDEmulatorThroughI2C)
        Me.tbcLoopB.Location = New System.Drawing.Point(6, 6)
        Me.tbcLoopB.Name = "tbcLoopB"
        Me.tbcLoopB.SelectedIndex = 0
        Me.tbcLoopB.Size = New System.Drawing.Size(609, 434)
        Me.tbcLoopB.TabIndex = 1
        '
        'tabLoopBTelemetry
        '
        Me.tabLoopBTelemetry.Controls.Add(Me.Label68)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBEnableToSVIDReadyDEC)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label69)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label70)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBSRSlowDEC)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label71)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label72)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label73)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label74)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBTemperatureHEX)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label75)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label76)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label77)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label78)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBTemperatureZoneHEX)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label79)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label80)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBTemperatureDEC)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label81)
        Me.tabLoopBTelemetry.Controls.Add(Me.GroupBox11)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBSVIDAddress)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label87)
        Me.tabLoopBTelemetry.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopBTelemetry.Name = "tabLoopBTelemetry"
        Me.tabLoopBTelemetry.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopBTelemetry.Size = New System.Drawing.Size(601, 408)
        Me.tabLoopBTelemetry.TabIndex = 0
        Me.tabLoopBTelemetry.Text = "Telemetry"
        Me.tabLoopBTelemetry.UseVisualStyleBackColor = True
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(504, 215)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(18, 13)
        Me.Label68.TabIndex = 25
        Me.Label68.Text = "us"
        '
        'txtLoopBEnableToSVIDReadyDEC
        '
        Me.txtLoopBEnableToSVIDReadyDEC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBEnableToSVIDReadyDEC.Location = New System.Drawing.Point(466, 212)
        Me.txtLoopBEnableToSVIDReadyDEC.Name = "txtLoopBEnableToSVIDReadyDEC"
        Me.txtLoopBEnableToSVIDReadyDEC.ReadOnly = True
        Me.txtLoopBEnableToSVIDReadyDEC.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBEnableToSVIDReadyDEC.TabIndex = 24
        Me.txtLoopBEnableToSVIDReadyDEC.Text = "100"
        Me.txtLoopBEnableToSVIDReadyDEC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(318, 215)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(143, 13)
        Me.Label69.TabIndex = 23
        Me.Label69.Text = "Enable to SVID Ready (2Dh)"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(504, 185)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(38, 13)
        Me.Label70.TabIndex = 22
        Me.Label70.Text = "mV/us"
        '
        'txtLoopBSRSlowDEC
        '
        Me.txtLoopBSRSlowDEC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBSRSlowDEC.Location = New System.Drawing.Point(466, 182)
        Me.txtLoopBSRSlowDEC.Name = "txtLoopBSRSlowDEC"
        Me.txtLoopBSRSlowDEC.ReadOnly = True
        Me.txtLoopBSRSlowDEC.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBSRSlowDEC.TabIndex = 21
        Me.txtLoopBSRSlowDEC.Text = "10"
        Me.txtLoopBSRSlowDEC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(385, 185)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(75, 13)
        Me.Label71.TabIndex = 20
        Me.Label71.Text = "SR-Slow (25h)"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(257, 267)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(29, 13)
        Me.Label72.TabIndex = 19
        Me.Label72.Text = "HEX"
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(257, 241)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(29, 13)
        Me.Label73.TabIndex = 17
        Me.Label73.Text = "HEX"
        'txtLoopBTeleIout
        'Label74
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(257, 188)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(29, 13)
        Me.Label74.TabIndex = 15
        Me.Label74.Text = "HEX"
        'txtLoopBTemperatureHEX
        Me.txtLoopBTemperatureHEX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBTemperatureHEX.Location = New System.Drawing.Point(219, 185)
        Me.txtLoopBTemperatureHEX.Name = "txtLoopBTemperatureHEX"
        Me.txtLoopBTemperatureHEX.ReadOnly = True
        Me.txtLoopBTemperatureHEX.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBTemperatureHEX.TabIndex = 14
        Me.txtLoopBTemperatureHEX.Text = "100"
        Me.txtLoopBTemperatureHEX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label75
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(182, 267)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(18, 13)
        Me.Label75.TabIndex = 13
        Me.Label75.Text = "W"
        'txtLoopBTeleActualPin
        'Label76
        Me.Label76.Location = New System.Drawing.Point(46, 267)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(94, 13)
        Me.Label76.TabIndex = 11
        Me.Label76.Text = "Pin (1Bh)"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label77
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(182, 241)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(14, 13)
        Me.Label77.TabIndex = 10
        Me.Label77.Text = "A"
        'txtLoopBTeleActualIout
        'Label78
        Me.Label78.Location = New System.Drawing.Point(46, 241)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(94, 13)
        Me.Label78.TabIndex = 8
        Me.Label78.Text = "Iout (15h)"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtLoopBTemperatureZoneHEX
        Me.txtLoopBTemperatureZoneHEX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBTemperatureZoneHEX.Location = New System.Drawing.Point(144, 212)
        Me.txtLoopBTemperatureZoneHEX.Name = "txtLoopBTemperatureZoneHEX"
        Me.txtLoopBTemperatureZoneHEX.ReadOnly = True
        Me.txtLoopBTemperatureZoneHEX.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBTemperatureZoneHEX.TabIndex = 7
        Me.txtLoopBTemperatureZoneHEX.Text = "123"
        Me.txtLoopBTemperatureZoneHEX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label79
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(18, 215)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(122, 13)
        Me.Label79.TabIndex = 6
        Me.Label79.Text = "Temperature Zone (12h)"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label80
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(182, 188)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(18, 13)
        Me.Label80.TabIndex = 5
        Me.Label80.Text = "°C"
        'txtLoopBTemperatureDEC
        Me.txtLoopBTemperatureDEC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBTemperatureDEC.Location = New System.Drawing.Point(144, 185)
        Me.txtLoopBTemperatureDEC.Name = "txtLoopBTemperatureDEC"
        Me.txtLoopBTemperatureDEC.ReadOnly = True
        Me.txtLoopBTemperatureDEC.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBTemperatureDEC.TabIndex = 4
        Me.txtLoopBTemperatureDEC.Text = "123"
        Me.txtLoopBTemperatureDEC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label81
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(46, 188)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(94, 13)
        Me.Label81.TabIndex = 3
        Me.Label81.Text = "Temperature (17h)"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'GroupBox11
        Me.GroupBox11.Controls.Add(Me.Label82)
        Me.GroupBox11.Controls.Add(Me.picLoopBVRSettled)
        Me.GroupBox11.Controls.Add(Me.Label83)
        Me.GroupBox11.Controls.Add(Me.picLoopBThermalAlert)
        Me.GroupBox11.Controls.Add(Me.Label84)
        Me.GroupBox11.Controls.Add(Me.picLoopBICCMaxError)
        Me.GroupBox11.Controls.Add(Me.Label85)
        Me.GroupBox11.Controls.Add(Me.picLoopBParityError)
        Me.GroupBox11.Controls.Add(Me.Label86)
        Me.GroupBox11.Controls.Add(Me.picLoopBDataFrameError)
        Me.GroupBox11.Location = New System.Drawing.Point(26, 66)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(350, 91)
        Me.GroupBox11.TabIndex = 2
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Status (11h, 10h)"
        'Label82
        Me.Label82.Location = New System.Drawing.Point(288, 58)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(50, 27)
        Me.Label82.TabIndex = 9
        Me.Label82.Text = "VR Settled"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'picLoopBVRSettled
        Me.picLoopBVRSettled.BackgroundImage = My.Resources.Resources.WhiteGreen
        Me.picLoopBVRSettled.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopBVRSettled.Location = New System.Drawing.Point(294, 19)
        Me.picLoopBVRSettled.Name = "picLoopBVRSettled"
        Me.picLoopBVRSettled.Size = New System.Drawing.Size(38, 38)
        Me.picLoopBVRSettled.TabIndex = 8
        Me.picLoopBVRSettled.TabStop = False
        'Label83
        Me.Label83.Location = New System.Drawing.Point(213, 58)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(63, 27)
        Me.Label83.TabIndex = 7
        Me.Label83.Text = "Thermal Alert"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'picLoopBThermalAlert
        Me.picLoopBThermalAlert.BackgroundImage = My.Resources.Resources.WhiteGreen
        Me.picLoopBThermalAlert.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopBThermalAlert.Location = New System.Drawing.Point(225, 19)
        Me.picLoopBThermalAlert.Name = "picLoopBThermalAlert"
        Me.picLoopBThermalAlert.Size = New System.Drawing.Size(38, 38)
        Me.picLoopBThermalAlert.TabIndex = 6
        Me.picLoopBThermalAlert.TabStop = False
        'Label84
        Me.Label84.Location = New System.Drawing.Point(144, 58)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(63, 27)
        Me.Label84.TabIndex = 5
        Me.Label84.Text = "ICC Max Error"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'picLoopBICCMaxError
        Me.picLoopBICCMaxError.BackgroundImage = My.Resources.Resources.WhiteGreen
        Me.picLoopBICCMaxError.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopBICCMaxError.Location = New System.Drawing.Point(156, 19)
        Me.picLoopBICCMaxError.Name = "picLoopBICCMaxError"
        Me.picLoopBICCMaxError.Size = New System.Drawing.Size(38, 38)
        Me.picLoopBICCMaxError.TabIndex = 4
        Me.picLoopBICCMaxError.TabStop = False
        'Label85
        Me.Label85.Location = New System.Drawing.Point(82, 58)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(50, 27)
        Me.Label85.TabIndex = 3
        Me.Label85.Text = "Parity Error"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'picLoopBParityError
        Me.picLoopBParityError.BackgroundImage = My.Resources.Resources.WhiteGreen
        Me.picLoopBParityError.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopBParityError.Location = New System.Drawing.Point(87, 19)
        Me.picLoopBParityError.Name = "picLoopBParityError"
        Me.picLoopBParityError.Size = New System.Drawing.Size(38, 38)
        Me.picLoopBParityError.TabIndex = 2
        Me.picLoopBParityError.TabStop = False
        'Label86
        Me.Label86.Location = New System.Drawing.Point(1, 58)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(70, 27)
        Me.Label86.TabIndex = 1
        Me.Label86.Text = "Data Frame Error"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'picLoopBDataFrameError
        Me.picLoopBDataFrameError.BackgroundImage = My.Resources.Resources.WhiteGreen
        Me.picLoopBDataFrameError.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopBDataFrameError.Location = New System.Drawing.Point(18, 19)
        Me.picLoopBDataFrameError.Name = "picLoopBDataFrameError"
        Me.picLoopBDataFrameError.Size = New System.Drawing.Size(38, 38)
        Me.picLoopBDataFrameError.TabIndex = 0
        Me.picLoopBDataFrameError.TabStop = False
        'txtLoopBSVIDAddress
        Me.txtLoopBSVIDAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBSVIDAddress.Location = New System.Drawing.Point(117, 24)
        Me.txtLoopBSVIDAddress.Name = "txtLoopBSVIDAddress"
        Me.txtLoopBSVIDAddress.ReadOnly = True
        Me.txtLoopBSVIDAddress.Size = New System.Drawing.Size(28, 20)
        Me.txtLoopBSVIDAddress.TabIndex = 1
        Me.txtLoopBSVIDAddress.Text = "A"
        Me.txtLoopBSVIDAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label87
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(38, 27)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(73, 13)
        Me.Label87.TabIndex = 0
        Me.Label87.Text = "SVID Address"
        'tabLoopBPlatformPerformanceAndIdentificationRegister
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.Controls.Add(Me.chkLoopBRejectVIDOverVoutMax)
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.Controls.Add(Me.cboLoopBSVIDIoutReportScaling)
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.Controls.Add(Me.Label88)
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.Controls.Add(Me.cboLoopBAllCallSelection)
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.Controls.Add(Me.Label89)
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.Controls.Add(Me.cboLoopBVIDTable)
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.Controls.Add(Me.Label90)
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.Controls.Add(Me.GroupBox12)
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.Controls.Add(Me.GroupBox13)
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.Controls.Add(Me.GroupBox14)
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.Name = "tabLoopBPlatformPerformanceAndIdentificationRegister"
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.Size = New System.Drawing.Size(601, 408)
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.TabIndex = 1
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.Text = "Platform Performance & Identification Register       "
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.UseVisualStyleBackColor = True
        'chkLoopBRejectVIDOverVoutMax
        Me.chkLoopBRejectVIDOverVoutMax.Location = New System.Drawing.Point(370, 250)
        Me.chkLoopBRejectVIDOverVoutMax.Name = "chkLoopBRejectVIDOverVoutMax"
        Me.chkLoopBRejectVIDOverVoutMax.Size = New System.Drawing.Size(193, 49)
        Me.chkLoopBRejectVIDOverVoutMax.TabIndex = 6
        Me.chkLoopBRejectVIDOverVoutMax.Text = "Enabled VID Reject if SVID+Offset is higher than Vout Max"
        Me.chkLoopBRejectVIDOverVoutMax.UseVisualStyleBackColor = True
        'cboLoopBSVIDIoutReportScaling
        Me.cboLoopBSVIDIoutReportScaling.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSVIDIoutReportScaling.FormattingEnabled = True
        Me.cboLoopBSVIDIoutReportScaling.Items.AddRange(New Object() {"100%", "98.83%", "97.66%", "96.49%", "95.32%", "94.15%", "92.98%", "91.81%", "90.64%", "89.47%", "88.30%", "87.13%", "85.96%", "84.79%", "83.62%", "82.45%"})
        Me.cboLoopBSVIDIoutReportScaling.Location = New System.Drawing.Point(428, 217)
        Me.cboLoopBSVIDIoutReportScaling.Name = "cboLoopBSVIDIoutReportScaling"
        Me.cboLoopBSVIDIoutReportScaling.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopBSVIDIoutReportScaling.TabIndex = 5
        'Label88
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(296, 220)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(126, 13)
        Me.Label88.TabIndex = 61
        Me.Label88.Text = "SVID Iout Report Scaling"
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboLoopBAllCallSelection
        Me.cboLoopBAllCallSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAllCallSelection.FormattingEnabled = True
        Me.cboLoopBAllCallSelection.Items.AddRange(New Object() {"No AllCall", "Addr 0xE", "Addr 0xF", "Both Addr 0xE & 0xF"})
        Me.cboLoopBAllCallSelection.Location = New System.Drawing.Point(428, 190)
        Me.cboLoopBAllCallSelection.Name = "cboLoopBAllCallSelection"
        Me.cboLoopBAllCallSelection.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopBAllCallSelection.TabIndex = 4
        'Label89
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(340, 193)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(82, 13)
        Me.Label89.TabIndex = 59
        Me.Label89.Text = "AllCall Selection"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboLoopBVIDTable
        Me.cboLoopBVIDTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVIDTable.FormattingEnabled = True
        Me.cboLoopBVIDTable.Items.AddRange(New Object() {"10mV (VR12.5, VR13)", "5mV", "10mV (IMVP9)"})
        Me.cboLoopBVIDTable.Location = New System.Drawing.Point(428, 163)
        Me.cboLoopBVIDTable.Name = "cboLoopBVIDTable"
        Me.cboLoopBVIDTable.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopBVIDTable.TabIndex = 3
        'Label90
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(367, 166)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(55, 13)
        Me.Label90.TabIndex = 57
        Me.Label90.Text = "VID Table"
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'GroupBox12
        Me.GroupBox12.Controls.Add(Me.cboLoopBDefaultMultiVRConfigBit1)
        Me.GroupBox12.Controls.Add(Me.Label91)
        Me.GroupBox12.Controls.Add(Me.cboLoopBDefaultMultiVRConfigBit0)
        Me.GroupBox12.Controls.Add(Me.Label92)
        Me.GroupBox12.Location = New System.Drawing.Point(295, 61)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(300, 77)
        Me.GroupBox12.TabIndex = 2
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Default Multi-VR (34h)"
        'cboLoopBDefaultMultiVRConfigBit1
        Me.cboLoopBDefaultMultiVRConfigBit1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBDefaultMultiVRConfigBit1.FormattingEnabled = True
        Me.cboLoopBDefaultMultiVRConfigBit1.Items.AddRange(New Object() {"Unlocked", "Locked"})
        Me.cboLoopBDefaultMultiVRConfigBit1.Location = New System.Drawing.Point(133, 46)
        Me.cboLoopBDefaultMultiVRConfigBit1.Name = "cboLoopBDefaultMultiVRConfigBit1"
        Me.cboLoopBDefaultMultiVRConfigBit1.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopBDefaultMultiVRConfigBit1.TabIndex = 1
        'Label91
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(37, 50)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(89, 13)
        Me.Label91.TabIndex = 55
        Me.Label91.Text = "b1: Lock VID/PS"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboLoopBDefaultMultiVRConfigBit0
        Me.cboLoopBDefaultMultiVRConfigBit0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBDefaultMultiVRConfigBit0.FormattingEnabled = True
        Me.cboLoopBDefaultMultiVRConfigBit0.Items.AddRange(New Object() {"VR_Ready De-assert", "VR_Ready Assert"})
        Me.cboLoopBDefaultMultiVRConfigBit0.Location = New System.Drawing.Point(133, 19)
        Me.cboLoopBDefaultMultiVRConfigBit0.Name = "cboLoopBDefaultMultiVRConfigBit0"
        Me.cboLoopBDefaultMultiVRConfigBit0.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopBDefaultMultiVRConfigBit0.TabIndex = 0
        'Label92
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(11, 22)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(116, 13)
        Me.Label92.TabIndex = 53
        Me.Label92.Text = "b0: When SetVID 0.0V"
        Me.Label92.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'GroupBox13
        Me.GroupBox13.Controls.Add(Me.cboLoopBProtocolID)
        Me.GroupBox13.Controls.Add(Me.Label93)
        Me.GroupBox13.Location = New System.Drawing.Point(295, 6)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(300, 49)
        Me.GroupBox13.TabIndex = 1
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Identification Register (Displayed in HEX)"
        'cboLoopBProtocolID
        Me.cboLoopBProtocolID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBProtocolID.FormattingEnabled = True
        Me.cboLoopBProtocolID.Items.AddRange(New Object() {"0x0 (N/A)", "0x1 (VR12/IMVP7)", "0x2 (VR12.5)", "0x3 (VR12.6)", "0x4 (VR13 with 10mV Table)", "0x5 (IMVP8)", "0x6 (VR12.1)", "0x7 (VR13 with 5mV Table)", "0x8 (IMVP9)", "0x9 (Others)", "0xA (Others)"})
        Me.cboLoopBProtocolID.Location = New System.Drawing.Point(104, 19)
        Me.cboLoopBProtocolID.Name = "cboLoopBProtocolID"
        Me.cboLoopBProtocolID.Size = New System.Drawing.Size(164, 21)
        Me.cboLoopBProtocolID.TabIndex = 0
        'Label93
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(11, 22)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(87, 13)
        Me.Label93.TabIndex = 53
        Me.Label93.Text = "Protocol ID (05h)"
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'GroupBox14
        Me.GroupBox14.Controls.Add(Me.Label94)
        Me.GroupBox14.Controls.Add(Me.Label95)
        Me.GroupBox14.Controls.Add(Me.btnLoopBLoadlineSlope)
        Me.GroupBox14.Controls.Add(Me.Label96)
        Me.GroupBox14.Controls.Add(Me.txtLoopBLoadlineSlope)
        Me.GroupBox14.Controls.Add(Me.Label97)
        Me.GroupBox14.Controls.Add(Me.Label98)
        Me.GroupBox14.Controls.Add(Me.Label99)
        Me.GroupBox14.Controls.Add(Me.cboLoopBVoutMax)
        Me.GroupBox14.Controls.Add(Me.Label100)
        Me.GroupBox14.Controls.Add(Me.Label101)
        Me.GroupBox14.Controls.Add(Me.cboLoopBVboot)
        Me.GroupBox14.Controls.Add(Me.nudLoopBTolerance)
        Me.GroupBox14.Controls.Add(Me.Label102)
        Me.GroupBox14.Controls.Add(Me.Label103)
        Me.GroupBox14.Controls.Add(Me.nudLoopBTempMax)
        Me.GroupBox14.Controls.Add(Me.Label104)
        Me.GroupBox14.Controls.Add(Me.Label105)
        Me.GroupBox14.Controls.Add(Me.nudLoopBICCMax)
        Me.GroupBox14.Controls.Add(Me.Label106)
        Me.GroupBox14.Controls.Add(Me.Label107)
        Me.GroupBox14.Controls.Add(Me.Label108)
        Me.GroupBox14.Controls.Add(Me.Label109)
        Me.GroupBox14.Controls.Add(Me.cboLoopBSRSlow)
        Me.GroupBox14.Controls.Add(Me.nudLoopBSRFast)
        Me.GroupBox14.Controls.Add(Me.Label110)
        Me.GroupBox14.Controls.Add(Me.Label111)
        Me.GroupBox14.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(283, 311)
        Me.GroupBox14.TabIndex = 0
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Platform Performance Registers"
        'nudLoopBVinFullScale
        'Label126
        'Label127
        'nudLoopBPinMax
        'Label94
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(205, 257)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(18, 13)
        Me.Label94.TabIndex = 50
        Me.Label94.Text = "W"
        'Label95
        Me.Label95.Location = New System.Drawing.Point(11, 257)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(123, 13)
        Me.Label95.TabIndex = 49
        Me.Label95.Text = "Max Input Power (2Eh)"
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'btnLoopBLoadlineSlope
        Me.btnLoopBLoadlineSlope.Location = New System.Drawing.Point(230, 224)
        Me.btnLoopBLoadlineSlope.Name = "btnLoopBLoadlineSlope"
        Me.btnLoopBLoadlineSlope.Size = New System.Drawing.Size(38, 23)
        Me.btnLoopBLoadlineSlope.TabIndex = 7
        Me.btnLoopBLoadlineSlope.Text = "Edit"
        Me.btnLoopBLoadlineSlope.UseVisualStyleBackColor = True
        'Label96
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(205, 229)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(24, 13)
        Me.Label96.TabIndex = 47
        Me.Label96.Text = "mΩ"
        'txtLoopBLoadlineSlope
        Me.txtLoopBLoadlineSlope.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBLoadlineSlope.Enabled = False
        Me.txtLoopBLoadlineSlope.Location = New System.Drawing.Point(136, 226)
        Me.txtLoopBLoadlineSlope.Name = "txtLoopBLoadlineSlope"
        Me.txtLoopBLoadlineSlope.ReadOnly = True
        Me.txtLoopBLoadlineSlope.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopBLoadlineSlope.TabIndex = 46
        Me.txtLoopBLoadlineSlope.Text = "1.000"
        Me.txtLoopBLoadlineSlope.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label97
        Me.Label97.Location = New System.Drawing.Point(22, 230)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(112, 13)
        Me.Label97.TabIndex = 45
        Me.Label97.Text = "Loadline Slope (23h)"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label98
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(205, 201)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(14, 13)
        Me.Label98.TabIndex = 44
        Me.Label98.Text = "V"
        'Label99
        Me.Label99.Location = New System.Drawing.Point(47, 201)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(87, 13)
        Me.Label99.TabIndex = 43
        Me.Label99.Text = "Vout Max (30h)"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboLoopBVoutMax
        Me.cboLoopBVoutMax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVoutMax.FormattingEnabled = True
        Me.cboLoopBVoutMax.Location = New System.Drawing.Point(136, 197)
        Me.cboLoopBVoutMax.Name = "cboLoopBVoutMax"
        Me.cboLoopBVoutMax.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopBVoutMax.TabIndex = 6
        'Label100
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(205, 172)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(14, 13)
        Me.Label100.TabIndex = 41
        Me.Label100.Text = "V"
        'Label101
        Me.Label101.Location = New System.Drawing.Point(64, 172)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(70, 13)
        Me.Label101.TabIndex = 40
        Me.Label101.Text = "Vboot (26h)"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboLoopBVboot
        Me.cboLoopBVboot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVboot.FormattingEnabled = True
        Me.cboLoopBVboot.Location = New System.Drawing.Point(136, 168)
        Me.cboLoopBVboot.Name = "cboLoopBVboot"
        Me.cboLoopBVboot.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopBVboot.TabIndex = 5
        'nudLoopBTolerance
        Me.nudLoopBTolerance.Location = New System.Drawing.Point(136, 140)
        Me.nudLoopBTolerance.Name = "nudLoopBTolerance"
        Me.nudLoopBTolerance.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBTolerance.TabIndex = 4
        Me.nudLoopBTolerance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBTolerance.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'Label102
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(205, 143)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(22, 13)
        Me.Label102.TabIndex = 37
        Me.Label102.Text = "mV"
        'Label103
        Me.Label103.Location = New System.Drawing.Point(44, 143)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(90, 13)
        Me.Label103.TabIndex = 36
        Me.Label103.Text = "Tolerance (27h)"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'nudLoopBTempMax
        Me.nudLoopBTempMax.Location = New System.Drawing.Point(136, 112)
        Me.nudLoopBTempMax.Name = "nudLoopBTempMax"
        Me.nudLoopBTempMax.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBTempMax.TabIndex = 3
        Me.nudLoopBTempMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBTempMax.Value = New Decimal(New Integer() {60, 0, 0, 0})
        'Label104
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(205, 115)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(18, 13)
        Me.Label104.TabIndex = 34
        Me.Label104.Text = "°C"
        'Label105
        Me.Label105.Location = New System.Drawing.Point(41, 105)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(94, 35)
        Me.Label105.TabIndex = 33
        Me.Label105.Text = "Temp Max (22h) VR_HOT"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'nudLoopBICCMax
        Me.nudLoopBICCMax.Location = New System.Drawing.Point(136, 84)
        Me.nudLoopBICCMax.Name = "nudLoopBICCMax"
        Me.nudLoopBICCMax.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBICCMax.TabIndex = 2
        Me.nudLoopBICCMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBICCMax.Value = New Decimal(New Integer() {60, 0, 0, 0})
        'Label106
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(205, 87)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(14, 13)
        Me.Label106.TabIndex = 31
        Me.Label106.Text = "A"
        'Label107
        Me.Label107.Location = New System.Drawing.Point(52, 87)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(82, 13)
        Me.Label107.TabIndex = 30
        Me.Label107.Text = "ICC Max (21h)"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label108
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(205, 60)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(57, 13)
        Me.Label108.TabIndex = 29
        Me.Label108.Text = "of SR-Fast"
        'Label109
        Me.Label109.Location = New System.Drawing.Point(15, 59)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(119, 13)
        Me.Label109.TabIndex = 28
        Me.Label109.Text = "SR-Slow Setting (25h)"
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboLoopBSRSlow
        Me.cboLoopBSRSlow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSRSlow.FormattingEnabled = True
        Me.cboLoopBSRSlow.Items.AddRange(New Object() {"1/2", "1/4", "1/8", "1/16"})
        Me.cboLoopBSRSlow.Location = New System.Drawing.Point(136, 55)
        Me.cboLoopBSRSlow.Name = "cboLoopBSRSlow"
        Me.cboLoopBSRSlow.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopBSRSlow.TabIndex = 1
        'nudLoopBSRFast
        Me.nudLoopBSRFast.Location = New System.Drawing.Point(136, 27)
        Me.nudLoopBSRFast.Maximum = New Decimal(New Integer() {55, 0, 0, 0})
        Me.nudLoopBSRFast.Name = "nudLoopBSRFast"
        Me.nudLoopBSRFast.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBSRFast.TabIndex = 0
        Me.nudLoopBSRFast.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBSRFast.Value = New Decimal(New Integer() {10, 0, 0, 0})
        'Label110
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(205, 30)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(38, 13)
        Me.Label110.TabIndex = 25
        Me.Label110.Text = "mV/us"
        'Label111
        Me.Label111.Location = New System.Drawing.Point(54, 30)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(80, 13)
        Me.Label111.TabIndex = 23
        Me.Label111.Text = "SR-Fast (24h)"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'tabLoopBSVIDEmulatorThroughI2C
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.Label66)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.nudLoopBI2CIVID3I)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.nudLoopBI2CIVID2I)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.nudLoopBI2CIVID1I)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.cboLoopBI2CIVID3VID)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.Label48)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.cboLoopBI2CIVID2VID)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.cboLoopBI2CIVID1VID)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.grpLoopBI2CMultiVRConfig)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.chkLoopBI2CEnabledWriteFunction)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.grpLoopBI2CWP)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.nudLoopBI2CPinAlert)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.lblLoopBI2CPinAlertUnit)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.lblLoopBI2CPinAlert)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.lblLoopBI2CVIDOffsetUnit)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.lblLoopBI2CVoutMaxUnit)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.lblLoopBI2CVIDOffset)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.lblLoopBI2CPowerState)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.lblLoopBI2CVoutMax)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.Label134)
        Me.tabLoopBSVIDEmulatorThroughI2C.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopBSVIDEmulatorThroughI2C.Name = "tabLoopBSVIDEmulatorThroughI2C"
        Me.tabLoopBSVIDEmulatorThroughI2C.Size = New System.Drawing.Size(601, 408)
        Me.tabLoopBSVIDEmulatorThroughI2C.TabIndex = 2
        Me.tabLoopBSVIDEmulatorThroughI2C.Text = "SVID Emulator Through I2C                 "
        Me.tabLoopBSVIDEmulatorThroughI2C.UseVisualStyleBackColor = True
        'pnlLoopBTest
        'txtLoopBI2CVID
        Me.txtLoopBI2CVID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBI2CVID.Enabled = False
        Me.txtLoopBI2CVID.Location = New System.Drawing.Point(3, 4)
        Me.txtLoopBI2CVID.Name = "txtLoopBI2CVID"
        Me.txtLoopBI2CVID.Size = New System.Drawing.Size(99, 20)
        Me.txtLoopBI2CVID.TabIndex = 50
        'cboLoopBI2CSRSlow
        Me.cboLoopBI2CSRSlow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CSRSlow.FormattingEnabled = True
        Me.cboLoopBI2CSRSlow.Items.AddRange(New Object() {"1/2 of SR-Fast", "1/4 of SR-Fast", "1/8 of SR-Fast", "1/16 of SR-Fast"})
        Me.cboLoopBI2CSRSlow.Location = New System.Drawing.Point(3, 31)
        Me.cboLoopBI2CSRSlow.Name = "cboLoopBI2CSRSlow"
        Me.cboLoopBI2CSRSlow.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopBI2CSRSlow.TabIndex = 1
        'cboLoopBI2CVoutMax
        Me.cboLoopBI2CVoutMax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CVoutMax.FormattingEnabled = True
        Me.cboLoopBI2CVoutMax.Location = New System.Drawing.Point(3, 58)
        Me.cboLoopBI2CVoutMax.Name = "cboLoopBI2CVoutMax"
        Me.cboLoopBI2CVoutMax.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopBI2CVoutMax.TabIndex = 2
        'cboLoopBI2CPowerState
        Me.cboLoopBI2CPowerState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CPowerState.FormattingEnabled = True
        Me.cboLoopBI2CPowerState.Items.AddRange(New Object() {"PS0", "PS1", "PS2", "PS3", "PS4"})
        Me.cboLoopBI2CPowerState.Location = New System.Drawing.Point(3, 85)
        Me.cboLoopBI2CPowerState.Name = "cboLoopBI2CPowerState"
        Me.cboLoopBI2CPowerState.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopBI2CPowerState.TabIndex = 3
        'nudLoopBI2CVIDOffset
        Me.nudLoopBI2CVIDOffset.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBI2CVIDOffset.Location = New System.Drawing.Point(3, 114)
        Me.nudLoopBI2CVIDOffset.Maximum = New Decimal(New Integer() {635, 0, 0, 0})
        Me.nudLoopBI2CVIDOffset.Minimum = New Decimal(New Integer() {640, 0, 0, -2147483648})
        Me.nudLoopBI2CVIDOffset.Name = "nudLoopBI2CVIDOffset"
        Me.nudLoopBI2CVIDOffset.Size = New System.Drawing.Size(99, 20)
        Me.nudLoopBI2CVIDOffset.TabIndex = 4
        Me.nudLoopBI2CVIDOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label66
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.Blue
        Me.Label66.Location = New System.Drawing.Point(29, 47)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(105, 36)
        Me.Label66.TabIndex = 52
        Me.Label66.Text = "Slow Slew Rate Selection (2Ah)"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'nudLoopBI2CIVID3I
        Me.nudLoopBI2CIVID3I.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBI2CIVID3I.Location = New System.Drawing.Point(555, 169)
        Me.nudLoopBI2CIVID3I.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBI2CIVID3I.Name = "nudLoopBI2CIVID3I"
        Me.nudLoopBI2CIVID3I.Size = New System.Drawing.Size(30, 20)
        Me.nudLoopBI2CIVID3I.TabIndex = 1
        Me.nudLoopBI2CIVID3I.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBI2CIVID3I.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBI2CIVID3I.Visible = False
        'nudLoopBI2CIVID2I
        Me.nudLoopBI2CIVID2I.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBI2CIVID2I.Location = New System.Drawing.Point(555, 115)
        Me.nudLoopBI2CIVID2I.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBI2CIVID2I.Name = "nudLoopBI2CIVID2I"
        Me.nudLoopBI2CIVID2I.Size = New System.Drawing.Size(30, 20)
        Me.nudLoopBI2CIVID2I.TabIndex = 1
        Me.nudLoopBI2CIVID2I.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBI2CIVID2I.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBI2CIVID2I.Visible = False
        'nudLoopBI2CIVID1I
        Me.nudLoopBI2CIVID1I.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBI2CIVID1I.Location = New System.Drawing.Point(555, 61)
        Me.nudLoopBI2CIVID1I.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBI2CIVID1I.Name = "nudLoopBI2CIVID1I"
        Me.nudLoopBI2CIVID1I.Size = New System.Drawing.Size(30, 20)
        Me.nudLoopBI2CIVID1I.TabIndex = 1
        Me.nudLoopBI2CIVID1I.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBI2CIVID1I.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBI2CIVID1I.Visible = False
        'cboLoopBI2CIVID3VID
        Me.cboLoopBI2CIVID3VID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CIVID3VID.FormattingEnabled = True
        Me.cboLoopBI2CIVID3VID.Location = New System.Drawing.Point(555, 141)
        Me.cboLoopBI2CIVID3VID.Name = "cboLoopBI2CIVID3VID"
        Me.cboLoopBI2CIVID3VID.Size = New System.Drawing.Size(30, 21)
        Me.cboLoopBI2CIVID3VID.TabIndex = 0
        Me.cboLoopBI2CIVID3VID.Visible = False
        'Label48
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(241, 29)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(14, 13)
        Me.Label48.TabIndex = 51
        Me.Label48.Text = "V"
        'cboLoopBI2CIVID2VID
        Me.cboLoopBI2CIVID2VID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CIVID2VID.FormattingEnabled = True
        Me.cboLoopBI2CIVID2VID.Location = New System.Drawing.Point(555, 87)
        Me.cboLoopBI2CIVID2VID.Name = "cboLoopBI2CIVID2VID"
        Me.cboLoopBI2CIVID2VID.Size = New System.Drawing.Size(30, 21)
        Me.cboLoopBI2CIVID2VID.TabIndex = 0
        Me.cboLoopBI2CIVID2VID.Visible = False
        'cboLoopBI2CIVID1VID
        Me.cboLoopBI2CIVID1VID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CIVID1VID.FormattingEnabled = True
        Me.cboLoopBI2CIVID1VID.Location = New System.Drawing.Point(555, 33)
        Me.cboLoopBI2CIVID1VID.Name = "cboLoopBI2CIVID1VID"
        Me.cboLoopBI2CIVID1VID.Size = New System.Drawing.Size(30, 21)
        Me.cboLoopBI2CIVID1VID.TabIndex = 0
        Me.cboLoopBI2CIVID1VID.Visible = False
        'grpLoopBI2CMultiVRConfig
        Me.grpLoopBI2CMultiVRConfig.Controls.Add(Me.cboLoopBI2CMultiVRConfigBit1)
        Me.grpLoopBI2CMultiVRConfig.Controls.Add(Me.Label55)
        Me.grpLoopBI2CMultiVRConfig.Controls.Add(Me.cboLoopBI2CMultiVRConfigBit0)
        Me.grpLoopBI2CMultiVRConfig.Controls.Add(Me.Label56)
        Me.grpLoopBI2CMultiVRConfig.Location = New System.Drawing.Point(271, 298)
        Me.grpLoopBI2CMultiVRConfig.Name = "grpLoopBI2CMultiVRConfig"
        Me.grpLoopBI2CMultiVRConfig.Size = New System.Drawing.Size(314, 77)
        Me.grpLoopBI2CMultiVRConfig.TabIndex = 8
        Me.grpLoopBI2CMultiVRConfig.TabStop = False
        Me.grpLoopBI2CMultiVRConfig.Text = "Default Multi-VR Config (34h)"
        'cboLoopBI2CMultiVRConfigBit1
        Me.cboLoopBI2CMultiVRConfigBit1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CMultiVRConfigBit1.FormattingEnabled = True
        Me.cboLoopBI2CMultiVRConfigBit1.Items.AddRange(New Object() {"Unlocked", "Locked"})
        Me.cboLoopBI2CMultiVRConfigBit1.Location = New System.Drawing.Point(157, 46)
        Me.cboLoopBI2CMultiVRConfigBit1.Name = "cboLoopBI2CMultiVRConfigBit1"
        Me.cboLoopBI2CMultiVRConfigBit1.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopBI2CMultiVRConfigBit1.TabIndex = 1
        'Label55
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Blue
        Me.Label55.Location = New System.Drawing.Point(34, 49)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(119, 13)
        Me.Label55.TabIndex = 55
        Me.Label55.Text = "b1: Lock VID/PS"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboLoopBI2CMultiVRConfigBit0
        Me.cboLoopBI2CMultiVRConfigBit0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CMultiVRConfigBit0.FormattingEnabled = True
        Me.cboLoopBI2CMultiVRConfigBit0.Items.AddRange(New Object() {"VR_Ready De-assert", "VR_Ready Assert"})
        Me.cboLoopBI2CMultiVRConfigBit0.Location = New System.Drawing.Point(157, 19)
        Me.cboLoopBI2CMultiVRConfigBit0.Name = "cboLoopBI2CMultiVRConfigBit0"
        Me.cboLoopBI2CMultiVRConfigBit0.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopBI2CMultiVRConfigBit0.TabIndex = 0
        'Label56
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Blue
        Me.Label56.Location = New System.Drawing.Point(7, 23)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(146, 13)
        Me.Label56.TabIndex = 53
        Me.Label56.Text = "b0: When SetVID = 0V"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'chkLoopBI2CEnabledWriteFunction
        Me.chkLoopBI2CEnabledWriteFunction.AutoSize = True
        Me.chkLoopBI2CEnabledWriteFunction.Location = New System.Drawing.Point(85, 348)
        Me.chkLoopBI2CEnabledWriteFunction.Name = "chkLoopBI2CEnabledWriteFunction"
        Me.chkLoopBI2CEnabledWriteFunction.Size = New System.Drawing.Size(137, 17)
        Me.chkLoopBI2CEnabledWriteFunction.TabIndex = 10
        Me.chkLoopBI2CEnabledWriteFunction.Text = "Enabled Write Function"
        Me.chkLoopBI2CEnabledWriteFunction.UseVisualStyleBackColor = True
        'grpLoopBI2CWP
        Me.grpLoopBI2CWP.Controls.Add(Me.Label118)
        Me.grpLoopBI2CWP.Controls.Add(Me.cboLoopBI2CWP4)
        Me.grpLoopBI2CWP.Controls.Add(Me.Label119)
        Me.grpLoopBI2CWP.Controls.Add(Me.cboLoopBI2CWP3)
        Me.grpLoopBI2CWP.Controls.Add(Me.Label120)
        Me.grpLoopBI2CWP.Controls.Add(Me.cboLoopBI2CWP2)
        Me.grpLoopBI2CWP.Controls.Add(Me.Label121)
        Me.grpLoopBI2CWP.Controls.Add(Me.cboLoopBI2CWP1)
        Me.grpLoopBI2CWP.Controls.Add(Me.Label122)
        Me.grpLoopBI2CWP.Controls.Add(Me.cboLoopBI2CWP0)
        Me.grpLoopBI2CWP.Enabled = False
        Me.grpLoopBI2CWP.Location = New System.Drawing.Point(309, 30)
        Me.grpLoopBI2CWP.Name = "grpLoopBI2CWP"
        Me.grpLoopBI2CWP.Size = New System.Drawing.Size(213, 175)
        Me.grpLoopBI2CWP.TabIndex = 6
        Me.grpLoopBI2CWP.TabStop = False
        Me.grpLoopBI2CWP.Text = "Work Point"
        'Label118
        Me.Label118.AutoSize = True
        Me.Label118.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.ForeColor = System.Drawing.Color.Blue
        Me.Label118.Location = New System.Drawing.Point(16, 136)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(68, 13)
        Me.Label118.TabIndex = 48
        Me.Label118.Text = "WP4 (3Eh)"
        Me.Label118.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboLoopBI2CWP4
        Me.cboLoopBI2CWP4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CWP4.FormattingEnabled = True
        Me.cboLoopBI2CWP4.Location = New System.Drawing.Point(89, 131)
        Me.cboLoopBI2CWP4.Name = "cboLoopBI2CWP4"
        Me.cboLoopBI2CWP4.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopBI2CWP4.TabIndex = 4
        'Label119
        Me.Label119.AutoSize = True
        Me.Label119.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.ForeColor = System.Drawing.Color.Blue
        Me.Label119.Location = New System.Drawing.Point(16, 109)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(69, 13)
        Me.Label119.TabIndex = 46
        Me.Label119.Text = "WP3 (3Dh)"
        Me.Label119.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboLoopBI2CWP3
        Me.cboLoopBI2CWP3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CWP3.FormattingEnabled = True
        Me.cboLoopBI2CWP3.Location = New System.Drawing.Point(89, 104)
        Me.cboLoopBI2CWP3.Name = "cboLoopBI2CWP3"
        Me.cboLoopBI2CWP3.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopBI2CWP3.TabIndex = 3
        'Label120
        Me.Label120.AutoSize = True
        Me.Label120.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.ForeColor = System.Drawing.Color.Blue
        Me.Label120.Location = New System.Drawing.Point(16, 82)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(68, 13)
        Me.Label120.TabIndex = 44
        Me.Label120.Text = "WP2 (3Ch)"
        Me.Label120.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboLoopBI2CWP2
        Me.cboLoopBI2CWP2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CWP2.FormattingEnabled = True
        Me.cboLoopBI2CWP2.Location = New System.Drawing.Point(89, 77)
        Me.cboLoopBI2CWP2.Name = "cboLoopBI2CWP2"
        Me.cboLoopBI2CWP2.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopBI2CWP2.TabIndex = 2
        'Label121
        Me.Label121.AutoSize = True
        Me.Label121.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.ForeColor = System.Drawing.Color.Blue
        Me.Label121.Location = New System.Drawing.Point(16, 55)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(68, 13)
        Me.Label121.TabIndex = 42
        Me.Label121.Text = "WP1 (3Bh)"
        Me.Label121.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboLoopBI2CWP1
        Me.cboLoopBI2CWP1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CWP1.FormattingEnabled = True
        Me.cboLoopBI2CWP1.Location = New System.Drawing.Point(89, 50)
        Me.cboLoopBI2CWP1.Name = "cboLoopBI2CWP1"
        Me.cboLoopBI2CWP1.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopBI2CWP1.TabIndex = 1
        'Label122
        Me.Label122.AutoSize = True
        Me.Label122.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.ForeColor = System.Drawing.Color.Blue
        Me.Label122.Location = New System.Drawing.Point(16, 28)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(68, 13)
        Me.Label122.TabIndex = 40
        Me.Label122.Text = "WP0 (3Ah)"
        Me.Label122.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboLoopBI2CWP0
        Me.cboLoopBI2CWP0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CWP0.FormattingEnabled = True
        Me.cboLoopBI2CWP0.Location = New System.Drawing.Point(89, 23)
        Me.cboLoopBI2CWP0.Name = "cboLoopBI2CWP0"
        Me.cboLoopBI2CWP0.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopBI2CWP0.TabIndex = 0
        'nudLoopBI2CPinAlert
        Me.nudLoopBI2CPinAlert.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopBI2CPinAlert.Location = New System.Drawing.Point(136, 166)
        Me.nudLoopBI2CPinAlert.Maximum = New Decimal(New Integer() {510, 0, 0, 0})
        Me.nudLoopBI2CPinAlert.Name = "nudLoopBI2CPinAlert"
        Me.nudLoopBI2CPinAlert.Size = New System.Drawing.Size(99, 20)
        Me.nudLoopBI2CPinAlert.TabIndex = 5
        Me.nudLoopBI2CPinAlert.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'lblLoopBI2CPinAlertUnit
        Me.lblLoopBI2CPinAlertUnit.AutoSize = True
        Me.lblLoopBI2CPinAlertUnit.Location = New System.Drawing.Point(241, 167)
        Me.lblLoopBI2CPinAlertUnit.Name = "lblLoopBI2CPinAlertUnit"
        Me.lblLoopBI2CPinAlertUnit.Size = New System.Drawing.Size(18, 13)
        Me.lblLoopBI2CPinAlertUnit.TabIndex = 47
        Me.lblLoopBI2CPinAlertUnit.Text = "W"
        'lblLoopBI2CPinAlert
        Me.lblLoopBI2CPinAlert.AutoSize = True
        Me.lblLoopBI2CPinAlert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBI2CPinAlert.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBI2CPinAlert.Location = New System.Drawing.Point(43, 167)
        Me.lblLoopBI2CPinAlert.Name = "lblLoopBI2CPinAlert"
        Me.lblLoopBI2CPinAlert.Size = New System.Drawing.Size(88, 13)
        Me.lblLoopBI2CPinAlert.TabIndex = 46
        Me.lblLoopBI2CPinAlert.Text = "Pin Alert (2Fh)"
        Me.lblLoopBI2CPinAlert.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblLoopBI2CVIDOffsetUnit
        Me.lblLoopBI2CVIDOffsetUnit.AutoSize = True
        Me.lblLoopBI2CVIDOffsetUnit.Location = New System.Drawing.Point(241, 140)
        Me.lblLoopBI2CVIDOffsetUnit.Name = "lblLoopBI2CVIDOffsetUnit"
        Me.lblLoopBI2CVIDOffsetUnit.Size = New System.Drawing.Size(22, 13)
        Me.lblLoopBI2CVIDOffsetUnit.TabIndex = 44
        Me.lblLoopBI2CVIDOffsetUnit.Text = "mV"
        'lblLoopBI2CVoutMaxUnit
        Me.lblLoopBI2CVoutMaxUnit.AutoSize = True
        Me.lblLoopBI2CVoutMaxUnit.Location = New System.Drawing.Point(241, 84)
        Me.lblLoopBI2CVoutMaxUnit.Name = "lblLoopBI2CVoutMaxUnit"
        Me.lblLoopBI2CVoutMaxUnit.Size = New System.Drawing.Size(14, 13)
        Me.lblLoopBI2CVoutMaxUnit.TabIndex = 43
        Me.lblLoopBI2CVoutMaxUnit.Text = "V"
        'lblLoopBI2CVIDOffset
        Me.lblLoopBI2CVIDOffset.AutoSize = True
        Me.lblLoopBI2CVIDOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBI2CVIDOffset.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBI2CVIDOffset.Location = New System.Drawing.Point(33, 139)
        Me.lblLoopBI2CVIDOffset.Name = "lblLoopBI2CVIDOffset"
        Me.lblLoopBI2CVIDOffset.Size = New System.Drawing.Size(99, 13)
        Me.lblLoopBI2CVIDOffset.TabIndex = 42
        Me.lblLoopBI2CVIDOffset.Text = "VID Offset (33h)"
        Me.lblLoopBI2CVIDOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblLoopBI2CPowerState
        Me.lblLoopBI2CPowerState.AutoSize = True
        Me.lblLoopBI2CPowerState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBI2CPowerState.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBI2CPowerState.Location = New System.Drawing.Point(24, 112)
        Me.lblLoopBI2CPowerState.Name = "lblLoopBI2CPowerState"
        Me.lblLoopBI2CPowerState.Size = New System.Drawing.Size(109, 13)
        Me.lblLoopBI2CPowerState.TabIndex = 40
        Me.lblLoopBI2CPowerState.Text = "Power State (32h)"
        Me.lblLoopBI2CPowerState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblLoopBI2CVoutMax
        Me.lblLoopBI2CVoutMax.AutoSize = True
        Me.lblLoopBI2CVoutMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBI2CVoutMax.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBI2CVoutMax.Location = New System.Drawing.Point(38, 85)
        Me.lblLoopBI2CVoutMax.Name = "lblLoopBI2CVoutMax"
        Me.lblLoopBI2CVoutMax.Size = New System.Drawing.Size(93, 13)
        Me.lblLoopBI2CVoutMax.TabIndex = 38
        Me.lblLoopBI2CVoutMax.Text = "Vout Max (30h)"
        Me.lblLoopBI2CVoutMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label134
        Me.Label134.AutoSize = True
        Me.Label134.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label134.ForeColor = System.Drawing.Color.Blue
        Me.Label134.Location = New System.Drawing.Point(82, 31)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(51, 13)
        '
        'Label134
        '
        Me.Label134.TabIndex = 32
        Me.Label134.Text = "I2C VID"
        Me.Label134.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabMISC
        '
        Me.tabMISC.BackColor = System.Drawing.Color.Azure
        Me.tabMISC.Controls.Add(Me.GroupBox21)
        Me.tabMISC.Controls.Add(Me.chkVbootWhenVADDRGND)
        Me.tabMISC.Controls.Add(Me.Label138)
        Me.tabMISC.Controls.Add(Me.cboVRReadyInPS4)
        Me.tabMISC.Controls.Add(Me.Label137)
        Me.tabMISC.Controls.Add(Me.cboAlertOnVboot)
        Me.tabMISC.Controls.Add(Me.Label136)
        Me.tabMISC.Controls.Add(Me.cboVIDDACHigh)
        Me.tabMISC.Location = New System.Drawing.Point(4, 22)
        Me.tabMISC.Name = "tabMISC"
        Me.tabMISC.Size = New System.Drawing.Size(618, 446)
        Me.tabMISC.TabIndex = 2
        Me.tabMISC.Text = "MISC"
        '
        'GroupBox21
        '
        Me.GroupBox21.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox21.Controls.Add(Me.nudMiscLotCode)
        Me.GroupBox21.Controls.Add(Me.nudMiscDateCode)
        Me.GroupBox21.Controls.Add(Me.txtMiscCapability)
        Me.GroupBox21.Controls.Add(Me.Label143)
        Me.GroupBox21.Controls.Add(Me.Label142)
        Me.GroupBox21.Controls.Add(Me.Label141)
        Me.GroupBox21.Controls.Add(Me.txtMiscProductRevision)
        Me.GroupBox21.Controls.Add(Me.Label140)
        Me.GroupBox21.Controls.Add(Me.txtMiscProductID)
        Me.GroupBox21.Controls.Add(Me.Label139)
        Me.GroupBox21.Location = New System.Drawing.Point(168, 173)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(274, 199)
        Me.GroupBox21.TabIndex = 61
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Identification Register (Displayed in HEX)"
        '
        'nudMiscLotCode
        '
        Me.nudMiscLotCode.Hexadecimal = True
        Me.nudMiscLotCode.Location = New System.Drawing.Point(167, 124)
        Me.nudMiscLotCode.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudMiscLotCode.Name = "nudMiscLotCode"
        Me.nudMiscLotCode.Size = New System.Drawing.Size(45, 20)
        Me.nudMiscLotCode.TabIndex = 73
        Me.nudMiscLotCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudMiscLotCode.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudMiscDateCode
        '
        Me.nudMiscDateCode.Hexadecimal = True
        Me.nudMiscDateCode.Location = New System.Drawing.Point(167, 98)
        Me.nudMiscDateCode.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudMiscDateCode.Name = "nudMiscDateCode"
        Me.nudMiscDateCode.Size = New System.Drawing.Size(45, 20)
        Me.nudMiscDateCode.TabIndex = 72
        Me.nudMiscDateCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudMiscDateCode.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtMiscCapability
        '
        Me.txtMiscCapability.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMiscCapability.Enabled = False
        Me.txtMiscCapability.Location = New System.Drawing.Point(167, 149)
        Me.txtMiscCapability.Name = "txtMiscCapability"
        Me.txtMiscCapability.ReadOnly = True
        Me.txtMiscCapability.Size = New System.Drawing.Size(35, 20)
        Me.txtMiscCapability.TabIndex = 71
        Me.txtMiscCapability.Text = "00"
        Me.txtMiscCapability.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label143
        '
        Me.Label143.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label143.Location = New System.Drawing.Point(73, 151)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(88, 13)
        Me.Label143.TabIndex = 70
        Me.Label143.Text = "Capability (06h)"
        Me.Label143.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label142
        '
        Me.Label142.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label142.Location = New System.Drawing.Point(75, 126)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(86, 13)
        Me.Label142.TabIndex = 68
        Me.Label142.Text = "Lot Code (04h)"
        Me.Label142.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label141
        '
        Me.Label141.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label141.Location = New System.Drawing.Point(67, 100)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(94, 13)
        Me.Label141.TabIndex = 66
        Me.Label141.Text = "Date Code (03h)"
        Me.Label141.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMiscProductRevision
        '
        Me.txtMiscProductRevision.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMiscProductRevision.Enabled = False
        Me.txtMiscProductRevision.Location = New System.Drawing.Point(167, 71)
        Me.txtMiscProductRevision.Name = "txtMiscProductRevision"
        Me.txtMiscProductRevision.ReadOnly = True
        Me.txtMiscProductRevision.Size = New System.Drawing.Size(35, 20)
        Me.txtMiscProductRevision.TabIndex = 65
        Me.txtMiscProductRevision.Text = "00"
        Me.txtMiscProductRevision.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label140
        '
        Me.Label140.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label140.Location = New System.Drawing.Point(37, 73)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(124, 13)
        Me.Label140.TabIndex = 64
        Me.Label140.Text = "Product Revision (02h)"
        Me.Label140.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMiscProductID
        '
        Me.txtMiscProductID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMiscProductID.Enabled = False
        Me.txtMiscProductID.Location = New System.Drawing.Point(167, 45)
        Me.txtMiscProductID.Name = "txtMiscProductID"
        Me.txtMiscProductID.ReadOnly = True
        Me.txtMiscProductID.Size = New System.Drawing.Size(35, 20)
        Me.txtMiscProductID.TabIndex = 63
        Me.txtMiscProductID.Text = "00"
        Me.txtMiscProductID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label139
        '
        Me.Label139.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label139.Location = New System.Drawing.Point(67, 47)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(94, 13)
        Me.Label139.TabIndex = 62
        Me.Label139.Text = "Product ID (01h)"
        Me.Label139.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkVbootWhenVADDRGND
        '
        Me.chkVbootWhenVADDRGND.AutoSize = True
        Me.chkVbootWhenVADDRGND.Location = New System.Drawing.Point(137, 116)
        Me.chkVbootWhenVADDRGND.Name = "chkVbootWhenVADDRGND"
        Me.chkVbootWhenVADDRGND.Size = New System.Drawing.Size(277, 17)
        Me.chkVbootWhenVADDRGND.TabIndex = 60
        Me.chkVbootWhenVADDRGND.Text = "Enabled Vboot is 0.8V When VADDR is Tied to GND"
        Me.chkVbootWhenVADDRGND.UseVisualStyleBackColor = True
        '
        'Label138
        '
        Me.Label138.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label138.Location = New System.Drawing.Point(154, 82)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(147, 13)
        Me.Label138.TabIndex = 36
        Me.Label138.Text = "VR_Ready Behavior in PS4"
        Me.Label138.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboVRReadyInPS4
        '
        Me.cboVRReadyInPS4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVRReadyInPS4.FormattingEnabled = True
        Me.cboVRReadyInPS4.Items.AddRange(New Object() {"Assert", "De-assert"})
        Me.cboVRReadyInPS4.Location = New System.Drawing.Point(307, 79)
        Me.cboVRReadyInPS4.Name = "cboVRReadyInPS4"
        Me.cboVRReadyInPS4.Size = New System.Drawing.Size(123, 21)
        Me.cboVRReadyInPS4.TabIndex = 35
        '
        'Label137
        '
        Me.Label137.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label137.Location = New System.Drawing.Point(148, 55)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(153, 13)
        Me.Label137.TabIndex = 34
        Me.Label137.Text = "SVID Alert Behavior at Vboot"
        Me.Label137.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboAlertOnVboot
        '
        Me.cboAlertOnVboot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlertOnVboot.FormattingEnabled = True
        Me.cboAlertOnVboot.Items.AddRange(New Object() {"Alert asserts", "No alert assertion"})
        Me.cboAlertOnVboot.Location = New System.Drawing.Point(307, 52)
        Me.cboAlertOnVboot.Name = "cboAlertOnVboot"
        Me.cboAlertOnVboot.Size = New System.Drawing.Size(123, 21)
        Me.cboAlertOnVboot.TabIndex = 33
        '
        'Label136
        '
        Me.Label136.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label136.Location = New System.Drawing.Point(116, 28)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(185, 13)
        Me.Label136.TabIndex = 32
        Me.Label136.Text = """VID DAC HIGH"" Function Enabled"
        Me.Label136.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboVIDDACHigh
        '
        Me.cboVIDDACHigh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVIDDACHigh.FormattingEnabled = True
        Me.cboVIDDACHigh.Items.AddRange(New Object() {"Disabled", "Enabled"})
        Me.cboVIDDACHigh.Location = New System.Drawing.Point(307, 25)
        Me.cboVIDDACHigh.Name = "cboVIDDACHigh"
        Me.cboVIDDACHigh.Size = New System.Drawing.Size(123, 21)
        Me.cboVIDDACHigh.TabIndex = 31
        '
        'tabSvidAddress
        '
        Me.tabSvidAddress.BackColor = System.Drawing.Color.Azure
        Me.tabSvidAddress.Controls.Add(Me.grpInputPowerSensorRail)
        Me.tabSvidAddress.Controls.Add(Me.Label175)
        Me.tabSvidAddress.Controls.Add(Me.GroupBox22)
        Me.tabSvidAddress.Controls.Add(Me.cboInputPowerSensorSVIDAddress)
        Me.tabSvidAddress.Location = New System.Drawing.Point(4, 22)
        Me.tabSvidAddress.Name = "tabSvidAddress"
        Me.tabSvidAddress.Size = New System.Drawing.Size(618, 446)
        Me.tabSvidAddress.TabIndex = 3
        Me.tabSvidAddress.Text = "SVID Address and Input Power Sensor      "
        '
        'grpInputPowerSensorRail
        '
        Me.grpInputPowerSensorRail.BackColor = System.Drawing.Color.Transparent
        Me.grpInputPowerSensorRail.Controls.Add(Me.GroupBox25)
        Me.grpInputPowerSensorRail.Location = New System.Drawing.Point(298, 71)
        Me.grpInputPowerSensorRail.Name = "grpInputPowerSensorRail"
        Me.grpInputPowerSensorRail.Size = New System.Drawing.Size(317, 372)
        Me.grpInputPowerSensorRail.TabIndex = 69
        Me.grpInputPowerSensorRail.TabStop = False
        Me.grpInputPowerSensorRail.Text = "Input Power Sensor Rail"
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.Label67)
        Me.GroupBox25.Controls.Add(Me.Label112)
        Me.GroupBox25.Controls.Add(Me.Label113)
        Me.GroupBox25.Controls.Add(Me.Label114)
        Me.GroupBox25.Controls.Add(Me.nudPinAlert)
        Me.GroupBox25.Controls.Add(Me.Label181)
        Me.GroupBox25.Controls.Add(Me.Label182)
        Me.GroupBox25.Controls.Add(Me.Label180)
        Me.GroupBox25.Controls.Add(Me.cboPowerState)
        Me.GroupBox25.Controls.Add(Me.chkEnableSVIDEmulatorThroughI2C)
        Me.GroupBox25.Location = New System.Drawing.Point(6, 197)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(302, 168)
        Me.GroupBox25.TabIndex = 1
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "SVID Emulator Through I2C"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(251, 112)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(18, 13)
        Me.Label67.TabIndex = 75
        Me.Label67.Text = "W"
        '
        'Label112
        '
        Me.Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.Location = New System.Drawing.Point(54, 110)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(92, 13)
        Me.Label112.TabIndex = 73
        Me.Label112.Text = "Actual Pin Alert"
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Location = New System.Drawing.Point(251, 84)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(18, 13)
        Me.Label113.TabIndex = 72
        Me.Label113.Text = "W"
        '
        'Label114
        '
        Me.Label114.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.Location = New System.Drawing.Point(39, 84)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(108, 13)
        Me.Label114.TabIndex = 71
        Me.Label114.Text = "Pin Alert Add (52h)"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudPinAlert
        '
        Me.nudPinAlert.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudPinAlert.Location = New System.Drawing.Point(151, 54)
        Me.nudPinAlert.Maximum = New Decimal(New Integer() {510, 0, 0, 0})
        Me.nudPinAlert.Name = "nudPinAlert"
        Me.nudPinAlert.ReadOnly = True
        Me.nudPinAlert.Size = New System.Drawing.Size(94, 20)
        Me.nudPinAlert.TabIndex = 51
        Me.nudPinAlert.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.Location = New System.Drawing.Point(251, 55)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(18, 13)
        Me.Label181.TabIndex = 50
        Me.Label181.Text = "W"
        '
        'Label182
        '
        Me.Label182.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label182.Location = New System.Drawing.Point(59, 55)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(86, 13)
        Me.Label182.TabIndex = 49
        Me.Label182.Text = "Pin Alert (2Fh)"
        Me.Label182.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label180
        '
        Me.Label180.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label180.Location = New System.Drawing.Point(40, 29)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(105, 13)
        Me.Label180.TabIndex = 42
        Me.Label180.Text = "Power State (32h)"
        Me.Label180.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboPowerState
        '
        Me.cboPowerState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPowerState.FormattingEnabled = True
        Me.cboPowerState.Items.AddRange(New Object() {"PS0", "PS1", "PS2", "PS3", "PS4"})
        Me.cboPowerState.Location = New System.Drawing.Point(151, 26)
        Me.cboPowerState.Name = "cboPowerState"
        Me.cboPowerState.Size = New System.Drawing.Size(94, 21)
        Me.cboPowerState.TabIndex = 41
        '
        'chkEnableSVIDEmulatorThroughI2C
        '
        Me.chkEnableSVIDEmulatorThroughI2C.AutoSize = True
        Me.chkEnableSVIDEmulatorThroughI2C.Checked = True
        Me.chkEnableSVIDEmulatorThroughI2C.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnableSVIDEmulatorThroughI2C.Location = New System.Drawing.Point(77, 140)
        Me.chkEnableSVIDEmulatorThroughI2C.Name = "chkEnableSVIDEmulatorThroughI2C"
        Me.chkEnableSVIDEmulatorThroughI2C.Size = New System.Drawing.Size(59, 17)
        Me.chkEnableSVIDEmulatorThroughI2C.TabIndex = 0
        Me.chkEnableSVIDEmulatorThroughI2C.Text = "Enable"
        Me.chkEnableSVIDEmulatorThroughI2C.UseVisualStyleBackColor = True
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Location = New System.Drawing.Point(264, 85)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(18, 13)
        Me.Label115.TabIndex = 78
        Me.Label115.Text = "W"
        '
        'Label116
        '
        Me.Label116.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.Location = New System.Drawing.Point(47, 85)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(110, 13)
        Me.Label116.TabIndex = 76
        Me.Label116.Text = "Actual Input Power"
        Me.Label116.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Location = New System.Drawing.Point(264, 57)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(18, 13)
        Me.Label117.TabIndex = 75
        Me.Label117.Text = "W"
        '
        'cboAllCallSelection
        '
        Me.cboAllCallSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAllCallSelection.FormattingEnabled = True
        Me.cboAllCallSelection.Items.AddRange(New Object() {"No AllCall", "Addr 0xE", "Addr 0xF", "Both Addr 0xE & 0xF"})
        Me.cboAllCallSelection.Location = New System.Drawing.Point(99, 135)
        Me.cboAllCallSelection.Name = "cboAllCallSelection"
        Me.cboAllCallSelection.Size = New System.Drawing.Size(159, 21)
        Me.cboAllCallSelection.TabIndex = 71
        '
        'Label179
        '
        Me.Label179.Location = New System.Drawing.Point(-2, 138)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(95, 13)
        Me.Label179.TabIndex = 72
        Me.Label179.Text = "AllCall Selection"
        Me.Label179.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboProtocolID
        '
        Me.cboProtocolID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProtocolID.FormattingEnabled = True
        Me.cboProtocolID.Items.AddRange(New Object() {"0x0 (N/A)", "0x1 (VR12/IMVP7)", "0x2 (VR12.5)", "0x3 (VR12.6)", "0x4 (VR13 with 10mV Table)", "0x5 (IMVP8)", "0x6 (VR12.1)", "0x7 (VR13 with 5mV Table)", "0x8 (Others)", "0x9 (Others)"})
        Me.cboProtocolID.Location = New System.Drawing.Point(99, 108)
        Me.cboProtocolID.Name = "cboProtocolID"
        Me.cboProtocolID.Size = New System.Drawing.Size(159, 21)
        Me.cboProtocolID.TabIndex = 70
        '
        'Label178
        '
        Me.Label178.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label178.Location = New System.Drawing.Point(-7, 111)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(100, 13)
        Me.Label178.TabIndex = 68
        Me.Label178.Text = "Protocol ID (05h)"
        Me.Label178.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label177
        '
        Me.Label177.AutoSize = True
        Me.Label177.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label177.Location = New System.Drawing.Point(264, 31)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(18, 13)
        Me.Label177.TabIndex = 69
        Me.Label177.Text = "W"
        Me.Label177.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMaxInputPower
        '
        Me.txtMaxInputPower.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMaxInputPower.Location = New System.Drawing.Point(159, 27)
        Me.txtMaxInputPower.Name = "txtMaxInputPower"
        Me.txtMaxInputPower.ReadOnly = True
        Me.txtMaxInputPower.Size = New System.Drawing.Size(99, 20)
        Me.txtMaxInputPower.TabIndex = 68
        Me.txtMaxInputPower.Text = "100"
        Me.txtMaxInputPower.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label176
        '
        Me.Label176.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label176.Location = New System.Drawing.Point(28, 30)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(128, 13)
        Me.Label176.TabIndex = 67
        Me.Label176.Text = "Max Input Power (2Eh)"
        Me.Label176.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label175
        '
        Me.Label175.AutoSize = True
        Me.Label175.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label175.Location = New System.Drawing.Point(347, 23)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(169, 13)
        Me.Label175.TabIndex = 68
        Me.Label175.Text = "Input Power Sensor SVID Address"
        Me.Label175.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.dgvSvidAddress)
        Me.GroupBox22.Controls.Add(Me.Label146)
        Me.GroupBox22.Controls.Add(Me.cboSVIDAddressSetting)
        Me.GroupBox22.Controls.Add(Me.lblLoopBAddressBase)
        Me.GroupBox22.Controls.Add(Me.cboLoopBAddressBase)
        Me.GroupBox22.Controls.Add(Me.Label144)
        Me.GroupBox22.Controls.Add(Me.cboLoopAAddressBase)
        Me.GroupBox22.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(289, 415)
        Me.GroupBox22.TabIndex = 0
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "SVID Address"
        '
        'dgvSvidAddress
        '
        Me.dgvSvidAddress.AllowUserToAddRows = False
        Me.dgvSvidAddress.AllowUserToDeleteRows = False
        Me.dgvSvidAddress.AllowUserToResizeColumns = False
        Me.dgvSvidAddress.AllowUserToResizeRows = False
        Me.dgvSvidAddress.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSvidAddress.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSvidAddress.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Xaddr, Me.LoopA, Me.LoopB})
        Me.dgvSvidAddress.Location = New System.Drawing.Point(8, 101)
        Me.dgvSvidAddress.Name = "dgvSvidAddress"
        Me.dgvSvidAddress.RowHeadersVisible = False
        Me.dgvSvidAddress.RowHeadersWidth = 50
        Me.dgvSvidAddress.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvSvidAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvSvidAddress.Size = New System.Drawing.Size(263, 308)
        Me.dgvSvidAddress.TabIndex = 1007
        '
        'Xaddr
        '
        Me.Xaddr.HeaderText = "XADDR"
        Me.Xaddr.MaxInputLength = 50
        Me.Xaddr.Name = "Xaddr"
        Me.Xaddr.ReadOnly = True
        Me.Xaddr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Xaddr.Width = 60
        '
        'LoopA
        '
        Me.LoopA.HeaderText = "LoopA SVID Address"
        Me.LoopA.Name = "LoopA"
        Me.LoopA.ReadOnly = True
        Me.LoopA.Width = 90
        '
        'LoopB
        '
        Me.LoopB.HeaderText = "LoopB SVID Address"
        Me.LoopB.Name = "LoopB"
        Me.LoopB.ReadOnly = True
        Me.LoopB.Width = 90
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label146.Location = New System.Drawing.Point(5, 77)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(109, 13)
        Me.Label146.TabIndex = 38
        Me.Label146.Text = "SVID Address Setting"
        Me.Label146.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboSVIDAddressSetting
        '
        Me.cboSVIDAddressSetting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSVIDAddressSetting.FormattingEnabled = True
        Me.cboSVIDAddressSetting.Items.AddRange(New Object() {"based address", "XADDR pin option1", "XADDR pin option2", "XADDR pin option3", "XADDR pin option4", "XADDR pin option5", "XADDR pin option6", "XADDR pin option7", "XADDR pin option8", "XADDR pin option9", "XADDR pin option10", "XADDR pin option11", "XADDR pin option12"})
        Me.cboSVIDAddressSetting.Location = New System.Drawing.Point(120, 74)
        Me.cboSVIDAddressSetting.Name = "cboSVIDAddressSetting"
        Me.cboSVIDAddressSetting.Size = New System.Drawing.Size(141, 21)
        Me.cboSVIDAddressSetting.TabIndex = 37
        '
        'lblLoopBAddressBase
        '
        Me.lblLoopBAddressBase.AutoSize = True
        Me.lblLoopBAddressBase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBAddressBase.Location = New System.Drawing.Point(5, 49)
        Me.lblLoopBAddressBase.Name = "lblLoopBAddressBase"
        Me.lblLoopBAddressBase.Size = New System.Drawing.Size(109, 13)
        Me.lblLoopBAddressBase.TabIndex = 36
        Me.lblLoopBAddressBase.Text = "Loop B Address Base"
        Me.lblLoopBAddressBase.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopBAddressBase
        '
        Me.cboLoopBAddressBase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAddressBase.FormattingEnabled = True
        Me.cboLoopBAddressBase.Items.AddRange(New Object() {"0x0", "0x1", "0x2", "0x3", "0x4", "0x5", "0x6", "0x7", "0x8", "0x9", "0xA", "0xB", "0xC", "0xD", "Disabled SVID"})
        Me.cboLoopBAddressBase.Location = New System.Drawing.Point(120, 46)
        Me.cboLoopBAddressBase.Name = "cboLoopBAddressBase"
        Me.cboLoopBAddressBase.Size = New System.Drawing.Size(122, 21)
        Me.cboLoopBAddressBase.TabIndex = 35
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label144.Location = New System.Drawing.Point(5, 22)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(109, 13)
        Me.Label144.TabIndex = 34
        Me.Label144.Text = "Loop A Address Base"
        Me.Label144.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAAddressBase
        '
        Me.cboLoopAAddressBase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAddressBase.FormattingEnabled = True
        Me.cboLoopAAddressBase.Items.AddRange(New Object() {"0x0", "0x1", "0x2", "0x3", "0x4", "0x5", "0x6", "0x7", "0x8", "0x9", "0xA", "0xB", "0xC", "0xD", "Disabled SVID"})
        Me.cboLoopAAddressBase.Location = New System.Drawing.Point(120, 19)
        Me.cboLoopAAddressBase.Name = "cboLoopAAddressBase"
        Me.cboLoopAAddressBase.Size = New System.Drawing.Size(122, 21)
        Me.cboLoopAAddressBase.TabIndex = 33
        '
        'cboInputPowerSensorSVIDAddress
        '
        Me.cboInputPowerSensorSVIDAddress.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInputPowerSensorSVIDAddress.FormattingEnabled = True
        Me.cboInputPowerSensorSVIDAddress.Items.AddRange(New Object() {"Normal Rail with SVID Addr 0x0", "Normal Rail with SVID Addr 0x0 and 0x2", "Normal Rail with SVID Addr 0x2", "Normal Rail with SVID Addr 0x0 and 0x4", "Normal Rail with SVID Addr 0x0 and 0x4 and 0x8", "Normal Rail with SVID Addr 0x2 and 0x4", "Normal Rail with SVID Addr 0x4", "Normal Rail with SVID Addr 0x0 and 0x6", "Normal Rail with SVID Addr 0x2 and 0x6", "Normal Rail with SVID Addr 0x6", "Normal Rail with SVID Addr 0x0 and 0x8", "Normal Rail with SVID Addr 0x2 and 0x8", "Normal Rail with SVID Addr 0x8", "Use Input Power Rail with SVID Addr 0xD", "Disabled"})
        Me.cboInputPowerSensorSVIDAddress.Location = New System.Drawing.Point(298, 44)
        Me.cboInputPowerSensorSVIDAddress.Name = "cboInputPowerSensorSVIDAddress"
        Me.cboInputPowerSensorSVIDAddress.Size = New System.Drawing.Size(264, 21)
        Me.cboInputPowerSensorSVIDAddress.TabIndex = 67
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TahoeSVID))
        Me.ErrorProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ErrorProvider1.ContainerControl = Me
        Me.ErrorProvider1.Icon = CType(resources.GetObject("ErrorProvider1.Icon"), System.Drawing.Icon)
        Me.WarningProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.WarningProvider.ContainerControl = Me
        Me.WarningProvider.Icon = CType(resources.GetObject("WarningProvider.Icon"), System.Drawing.Icon)
        Me.tmrErrorProvider.Interval = 500
        Me.errWriteButton.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errWriteButton.ContainerControl = Me
        Me.errWriteButton.Icon = CType(resources.GetObject("errWriteButton.Icon"), System.Drawing.Icon)
        Me.btnRefresh.Location = New System.Drawing.Point(234, 494)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(120, 27)
        Me.btnRefresh.TabIndex = 61
        Me.btnRefresh.Text = "Read from device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        Me.btnHelp.Location = New System.Drawing.Point(522, 494)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 27)
        Me.btnHelp.TabIndex = 66
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        Me.DataGridViewTextBoxColumn1.HeaderText = "XADDR"
        Me.DataGridViewTextBoxColumn1.MaxInputLength = 50
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 60
        Me.DataGridViewTextBoxColumn2.HeaderText = "LoopA SVID Address"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 90
        Me.DataGridViewTextBoxColumn3.HeaderText = "LoopB SVID Address"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 90
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(631, 533)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.tbcTopLevel)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "TahoeSVID"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tahoe_SVID"
        Me.tbcTopLevel.ResumeLayout(False)
        Me.tabLoopA.ResumeLayout(False)
        Me.tbcLoopA.ResumeLayout(False)
        Me.tabLoopATelemetry.ResumeLayout(False)
        Me.tabLoopATelemetry.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.picLoopAVRSettled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoopAThermalAlert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoopAICCMaxError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoopAParityError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoopADataFrameError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopAPlatformPerformanceAndIdentificationRegister.ResumeLayout(False)
        Me.tabLoopAPlatformPerformanceAndIdentificationRegister.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudLoopATolerance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopATempMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAICCMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopASRFast, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopASVIDEmulatorThroughI2C.ResumeLayout(False)
        Me.tabLoopASVIDEmulatorThroughI2C.PerformLayout()
        CType(Me.nudLoopAI2CVIDOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAI2CIVID3I, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoopAI2CMultiVRConfig.ResumeLayout(False)
        Me.grpLoopAI2CMultiVRConfig.PerformLayout()
        CType(Me.nudLoopAI2CIVID2I, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoopAI2CWP.ResumeLayout(False)
        Me.grpLoopAI2CWP.PerformLayout()
        CType(Me.nudLoopAI2CPinAlert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAI2CIVID1I, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopB.ResumeLayout(False)
        Me.tbcLoopB.ResumeLayout(False)
        Me.tabLoopBTelemetry.ResumeLayout(False)
        Me.tabLoopBTelemetry.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        CType(Me.picLoopBVRSettled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoopBThermalAlert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoopBICCMaxError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoopBParityError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoopBDataFrameError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.ResumeLayout(False)
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        CType(Me.nudLoopBTolerance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBTempMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBICCMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBSRFast, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopBSVIDEmulatorThroughI2C.ResumeLayout(False)
        Me.tabLoopBSVIDEmulatorThroughI2C.PerformLayout()
        CType(Me.nudLoopBI2CVIDOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBI2CIVID3I, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBI2CIVID2I, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBI2CIVID1I, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoopBI2CMultiVRConfig.ResumeLayout(False)
        Me.grpLoopBI2CWP.ResumeLayout(False)
        Me.grpLoopBI2CWP.PerformLayout()
        CType(Me.nudLoopBI2CPinAlert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMISC.ResumeLayout(False)
        Me.tabMISC.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        CType(Me.nudMiscLotCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMiscDateCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSvidAddress.ResumeLayout(False)
        Me.tabSvidAddress.PerformLayout()
        Me.grpInputPowerSensorRail.ResumeLayout(False)
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        CType(Me.nudPinAlert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        CType(Me.dgvSvidAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        '
        'grpLoopAI2CIVID
        '
        Me.grpLoopAI2CIVID.Location = New System.Drawing.Point(43, 191)
        Me.grpLoopAI2CIVID.Name = "grpLoopAI2CIVID"
        Me.grpLoopAI2CIVID.Size = New System.Drawing.Size(200, 100)
        Me.grpLoopAI2CIVID.Text = "grpLoopAI2CIVID"
        '
        'GroupBox8
        '
        Me.GroupBox8.Location = New System.Drawing.Point(43, 191)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(200, 100)
        Me.GroupBox8.Text = "GroupBox8"
        '
        'GroupBox10
        '
        Me.GroupBox10.Location = New System.Drawing.Point(89, 47)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(200, 100)
        Me.GroupBox10.Text = "GroupBox10"
        '
        'GroupBox9
        '
        Me.GroupBox9.Location = New System.Drawing.Point(535, 162)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(200, 100)
        Me.GroupBox9.Text = "GroupBox9"
        '
        'btnLoopAI2CRefresh
        '
        Me.btnLoopAI2CRefresh.Location = New System.Drawing.Point(128, 374)
        Me.btnLoopAI2CRefresh.Name = "btnLoopAI2CRefresh"
        Me.btnLoopAI2CRefresh.Size = New System.Drawing.Size(75, 23)
        Me.btnLoopAI2CRefresh.Text = "btnLoopAI2CRefresh"
        '
        'txtLoopBPinHEX
        '
        Me.txtLoopBPinHEX.Location = New System.Drawing.Point(257, 291)
        Me.txtLoopBPinHEX.Name = "txtLoopBPinHEX"
        Me.txtLoopBPinHEX.Size = New System.Drawing.Size(67, 20)
        '
        'txtLoopBIoutHEX
        '
        Me.txtLoopBIoutHEX.Location = New System.Drawing.Point(257, 265)
        Me.txtLoopBIoutHEX.Name = "txtLoopBIoutHEX"
        Me.txtLoopBIoutHEX.Size = New System.Drawing.Size(67, 20)
        '
        'txtLoopBPinDEC
        '
        Me.txtLoopBPinDEC.Location = New System.Drawing.Point(182, 291)
        Me.txtLoopBPinDEC.Name = "txtLoopBPinDEC"
        Me.txtLoopBPinDEC.Size = New System.Drawing.Size(67, 20)
        '
        'txtLoopBIoutDEC
        '
        Me.txtLoopBIoutDEC.Location = New System.Drawing.Point(182, 265)
        Me.txtLoopBIoutDEC.Name = "txtLoopBIoutDEC"
        Me.txtLoopBIoutDEC.Size = New System.Drawing.Size(67, 20)
        '
        'nudLoopBMaxInputPower
        '
        Me.nudLoopBMaxInputPower.Location = New System.Drawing.Point(6, 30)
        Me.nudLoopBMaxInputPower.Name = "nudLoopBMaxInputPower"
        Me.nudLoopBMaxInputPower.Size = New System.Drawing.Size(67, 20)
        '
        'btnLoopBI2CRefresh
        '
        Me.btnLoopBI2CRefresh.Location = New System.Drawing.Point(85, 372)
        Me.btnLoopBI2CRefresh.Name = "btnLoopBI2CRefresh"
        Me.btnLoopBI2CRefresh.Size = New System.Drawing.Size(75, 23)
        Me.btnLoopBI2CRefresh.Text = "btnLoopBI2CRefresh"
        '
        'grpLoopBI2CIVID
        '
        Me.grpLoopBI2CIVID.Location = New System.Drawing.Point(85, 372)
        Me.grpLoopBI2CIVID.Name = "grpLoopBI2CIVID"
        Me.grpLoopBI2CIVID.Size = New System.Drawing.Size(200, 100)
        Me.grpLoopBI2CIVID.Text = "grpLoopBI2CIVID"
        '
        'GroupBox16
        '
        Me.GroupBox16.Location = New System.Drawing.Point(54, 134)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(200, 100)
        Me.GroupBox16.Text = "GroupBox16"
        '
        'GroupBox17
        '
        Me.GroupBox17.Location = New System.Drawing.Point(555, 165)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(200, 100)
        Me.GroupBox17.Text = "GroupBox17"
        '
        'GroupBox18
        '
        Me.GroupBox18.Location = New System.Drawing.Point(555, 111)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(200, 100)
        Me.GroupBox18.Text = "GroupBox18"
        '
        'lblLoopBI2CSRSlow
        '
        Me.lblLoopBI2CSRSlow.AutoSize = True
        Me.lblLoopBI2CSRSlow.Location = New System.Drawing.Point(38, 109)
        Me.lblLoopBI2CSRSlow.Name = "lblLoopBI2CSRSlow"
        Me.lblLoopBI2CSRSlow.Text = "lblLoopBI2CSRSlow"
        '
        'GroupBox24
        '
        Me.GroupBox24.Location = New System.Drawing.Point(298, 95)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(200, 100)
        Me.GroupBox24.Text = "GroupBox24"
        '
        'btnSvidRefresh
        '
        Me.btnSvidRefresh.Location = New System.Drawing.Point(77, 164)
        Me.btnSvidRefresh.Name = "btnSvidRefresh"
        Me.btnSvidRefresh.Size = New System.Drawing.Size(75, 23)
        Me.btnSvidRefresh.Text = "btnSvidRefresh"
        '
        'txtLoopAPinHex
        '
        Me.txtLoopAPinHex.Location = New System.Drawing.Point(257, 291)
        Me.txtLoopAPinHex.Name = "txtLoopAPinHex"
        Me.txtLoopAPinHex.Size = New System.Drawing.Size(67, 20)
        '
        'txtLoopAIoutHEX
        '
        Me.txtLoopAIoutHEX.Location = New System.Drawing.Point(257, 265)
        Me.txtLoopAIoutHEX.Name = "txtLoopAIoutHEX"
        Me.txtLoopAIoutHEX.Size = New System.Drawing.Size(67, 20)
        '
        'txtLoopAPinDEC
        '
        Me.txtLoopAPinDEC.Location = New System.Drawing.Point(182, 291)
        Me.txtLoopAPinDEC.Name = "txtLoopAPinDEC"
        Me.txtLoopAPinDEC.Size = New System.Drawing.Size(67, 20)
        '
        'txtLoopAIoutDEC
        '
        Me.txtLoopAIoutDEC.Location = New System.Drawing.Point(182, 265)
        Me.txtLoopAIoutDEC.Name = "txtLoopAIoutDEC"
        Me.txtLoopAIoutDEC.Size = New System.Drawing.Size(67, 20)
        '
        'nudLoopAMaxInputPower
        '
        Me.nudLoopAMaxInputPower.Location = New System.Drawing.Point(6, 30)
        Me.nudLoopAMaxInputPower.Name = "nudLoopAMaxInputPower"
        Me.nudLoopAMaxInputPower.Size = New System.Drawing.Size(67, 20)
        '
        'Label188
        '
        Me.Label188.AutoSize = True
        Me.Label188.Location = New System.Drawing.Point(555, 193)
        Me.Label188.Name = "Label188"
        Me.Label188.Text = "Label188"
        '
        'Label187
        '
        Me.Label187.AutoSize = True
        Me.Label187.Location = New System.Drawing.Point(555, 139)
        Me.Label187.Name = "Label187"
        Me.Label187.Text = "Label187"
        '
        'Label186
        '
        Me.Label186.AutoSize = True
        Me.Label186.Location = New System.Drawing.Point(555, 85)
        Me.Label186.Name = "Label186"
        Me.Label186.Text = "Label186"
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.grpLoopAI2CIVID)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.GroupBox8)
        Me.grpLoopAI2CWP.Controls.Add(Me.GroupBox10)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.GroupBox9)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.btnLoopAI2CRefresh)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBPinHEX)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBIoutHEX)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBPinDEC)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBIoutDEC)
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.Controls.Add(Me.nudLoopBMaxInputPower)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.btnLoopBI2CRefresh)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.grpLoopBI2CIVID)
        Me.GroupBox25.Controls.Add(Me.GroupBox16)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.GroupBox17)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.GroupBox18)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.lblLoopBI2CSRSlow)
        Me.tabSvidAddress.Controls.Add(Me.GroupBox24)
        Me.GroupBox25.Controls.Add(Me.btnSvidRefresh)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopAPinHex)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopAIoutHEX)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopAPinDEC)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopAIoutDEC)
        Me.tabLoopAPlatformPerformanceAndIdentificationRegister.Controls.Add(Me.nudLoopAMaxInputPower)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.Label188)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.Label187)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.Label186)
        Me.ResumeLayout(False)

    End Sub

End Class
