Partial Class SierraBVR14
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
        Me.components = New System.ComponentModel.Container()
        Me.tbcTopLevel = New System.Windows.Forms.TabControl()
        Me.tabLoopA = New System.Windows.Forms.TabPage()
        Me.tbcLoopA = New System.Windows.Forms.TabControl()
        Me.tabLoopASvidSetting = New System.Windows.Forms.TabPage()
        Me.cboLoopAVidSettingBehavior = New System.Windows.Forms.ComboBox()
        Me.Label177 = New System.Windows.Forms.Label()
        Me.cboLoopASetVidFastBehavior = New System.Windows.Forms.ComboBox()
        Me.cboLoopASetVid0vBehavior = New System.Windows.Forms.ComboBox()
        Me.Label178 = New System.Windows.Forms.Label()
        Me.Label179 = New System.Windows.Forms.Label()
        Me.nudLoopAMaxVidOffset = New System.Windows.Forms.NumericUpDown()
        Me.Label156 = New System.Windows.Forms.Label()
        Me.grpVR13HC = New System.Windows.Forms.GroupBox()
        Me.cboLoopAPoutSource = New System.Windows.Forms.ComboBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.cboLoopAIoutSource = New System.Windows.Forms.ComboBox()
        Me.cboLoopAVoutSource = New System.Windows.Forms.ComboBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label206 = New System.Windows.Forms.Label()
        Me.chkLoopAEnableVidReject = New System.Windows.Forms.CheckBox()
        Me.cboLoopAIoutScaling = New System.Windows.Forms.ComboBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.cboLoopAAllCallSelection = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.cboLoopAVIDTable = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cboLoopADefaultLockVid = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.cboLoopADefaultSetVid0v = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtLoopANegVrenAct = New System.Windows.Forms.TextBox()
        Me.Label204 = New System.Windows.Forms.Label()
        Me.txtLoopANegVrenSup = New System.Windows.Forms.TextBox()
        Me.Label205 = New System.Windows.Forms.Label()
        Me.txtLoopAPhshedAct = New System.Windows.Forms.TextBox()
        Me.Label203 = New System.Windows.Forms.Label()
        Me.txtLoopAPhshedSup = New System.Windows.Forms.TextBox()
        Me.lblLoopAPushedSup = New System.Windows.Forms.Label()
        Me.txtLoopAPwrStateSup = New System.Windows.Forms.TextBox()
        Me.lblLoopAPwrStateSup = New System.Windows.Forms.Label()
        Me.txtLoopAExpAccuracy = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtLoopAHighPwr = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtLoopAExtendedCapacity = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtLoopACapacity = New System.Windows.Forms.TextBox()
        Me.Label153 = New System.Windows.Forms.Label()
        Me.cboLoopAProtocolID = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cboLoopAPoutResolution = New System.Windows.Forms.ComboBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.cboLoopAIccMaxResolution = New System.Windows.Forms.ComboBox()
        Me.nudLoopAVoutFullScale = New System.Windows.Forms.NumericUpDown()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.btnLoopALoadlineSlope = New System.Windows.Forms.Button()
        Me.Label37 = New System.Windows.Forms.Label()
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
        Me.nudLoopAIccMax = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cboLoopASRSlow = New System.Windows.Forms.ComboBox()
        Me.nudLoopASRFast = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.tabLoopASVIDEmulator = New System.Windows.Forms.TabPage()
        Me.Label180 = New System.Windows.Forms.Label()
        Me.cboLoopAI2CPowerState = New System.Windows.Forms.ComboBox()
        Me.cboLoopAI2CSlewRateSlow = New System.Windows.Forms.ComboBox()
        Me.cboLoopAAllCallAct = New System.Windows.Forms.ComboBox()
        Me.cboLoopAI2CVoutMax = New System.Windows.Forms.ComboBox()
        Me.cboLoopAPhshedAct = New System.Windows.Forms.ComboBox()
        Me.nudLoopAI2CVidOffset = New System.Windows.Forms.NumericUpDown()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txtLoopAI2cVid = New System.Windows.Forms.TextBox()
        Me.lblLoopAHcActive = New System.Windows.Forms.Label()
        Me.cboLoopANegvrenAct = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.grpLoopAI2CMultiVRConfig = New System.Windows.Forms.GroupBox()
        Me.cboLoopALockVid = New System.Windows.Forms.ComboBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.cboLoopASetVid0v = New System.Windows.Forms.ComboBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.chkLoopAI2CEnabledWrite = New System.Windows.Forms.CheckBox()
        Me.lblLoopAI2CVIDOffsetUnit = New System.Windows.Forms.Label()
        Me.lblLoopAI2CVoutMaxUnit = New System.Windows.Forms.Label()
        Me.lblLoopAI2CVIDOffset = New System.Windows.Forms.Label()
        Me.lblLoopAI2CPowerState = New System.Windows.Forms.Label()
        Me.lblLoopAI2CVoutMax = New System.Windows.Forms.Label()
        Me.lblLoopAI2CSRSlow = New System.Windows.Forms.Label()
        Me.pnlLoopAi2c = New System.Windows.Forms.Panel()
        Me.tabLoopAWorkPoint = New System.Windows.Forms.TabPage()
        Me.pnlLoopAWp0 = New System.Windows.Forms.Panel()
        Me.cboLoopAAlertWp0 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboLoopASlewRateWp0 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkLoopAWpEnableWrite = New System.Windows.Forms.CheckBox()
        Me.grpLoopAWp = New System.Windows.Forms.GroupBox()
        Me.cboLoopAWpTable = New System.Windows.Forms.ComboBox()
        Me.Label174 = New System.Windows.Forms.Label()
        Me.cboLoopAWpDecay = New System.Windows.Forms.ComboBox()
        Me.Label186 = New System.Windows.Forms.Label()
        Me.cboLoopAWpSlow = New System.Windows.Forms.ComboBox()
        Me.Label173 = New System.Windows.Forms.Label()
        Me.cboLoopAWpFast = New System.Windows.Forms.ComboBox()
        Me.Label172 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cboLoopAAlertWp7 = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cboLoopASlewRateWp7 = New System.Windows.Forms.ComboBox()
        Me.txtLoopAWp7 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label157 = New System.Windows.Forms.Label()
        Me.Label159 = New System.Windows.Forms.Label()
        Me.cboLoopAAlertWp6 = New System.Windows.Forms.ComboBox()
        Me.Label161 = New System.Windows.Forms.Label()
        Me.cboLoopASlewRateWp6 = New System.Windows.Forms.ComboBox()
        Me.txtLoopAWp6 = New System.Windows.Forms.TextBox()
        Me.Label162 = New System.Windows.Forms.Label()
        Me.Label163 = New System.Windows.Forms.Label()
        Me.Label164 = New System.Windows.Forms.Label()
        Me.cboLoopAAlertWp5 = New System.Windows.Forms.ComboBox()
        Me.Label165 = New System.Windows.Forms.Label()
        Me.cboLoopASlewRateWp5 = New System.Windows.Forms.ComboBox()
        Me.txtLoopAWp5 = New System.Windows.Forms.TextBox()
        Me.Label166 = New System.Windows.Forms.Label()
        Me.Label167 = New System.Windows.Forms.Label()
        Me.Label168 = New System.Windows.Forms.Label()
        Me.cboLoopAAlertWp4 = New System.Windows.Forms.ComboBox()
        Me.Label169 = New System.Windows.Forms.Label()
        Me.cboLoopASlewRateWp4 = New System.Windows.Forms.ComboBox()
        Me.txtLoopAWp4 = New System.Windows.Forms.TextBox()
        Me.Label170 = New System.Windows.Forms.Label()
        Me.Label171 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtLoopAWp3 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtLoopAWp2 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtLoopAWp1 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtLoopAWp0 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlLoopAWp1 = New System.Windows.Forms.Panel()
        Me.cboLoopAAlertWp1 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboLoopASlewRateWp1 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnlLoopAWp2 = New System.Windows.Forms.Panel()
        Me.cboLoopAAlertWp2 = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cboLoopASlewRateWp2 = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.pnlLoopAWp3 = New System.Windows.Forms.Panel()
        Me.cboLoopAAlertWp3 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cboLoopASlewRateWp3 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.pnlLoopAWp7 = New System.Windows.Forms.Panel()
        Me.pnlLoopAWp6 = New System.Windows.Forms.Panel()
        Me.pnlLoopAWp5 = New System.Windows.Forms.Panel()
        Me.pnlLoopAWp4 = New System.Windows.Forms.Panel()
        Me.tabLoopB = New System.Windows.Forms.TabPage()
        Me.tbcLoopB = New System.Windows.Forms.TabControl()
        Me.tabLoopBSvidSetting = New System.Windows.Forms.TabPage()
        Me.nudLoopBMaxVidOffset = New System.Windows.Forms.NumericUpDown()
        Me.Label175 = New System.Windows.Forms.Label()
        Me.Label176 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.cboLoopBPoutSource = New System.Windows.Forms.ComboBox()
        Me.Label221 = New System.Windows.Forms.Label()
        Me.cboLoopBIoutSource = New System.Windows.Forms.ComboBox()
        Me.cboLoopBVoutSource = New System.Windows.Forms.ComboBox()
        Me.Label222 = New System.Windows.Forms.Label()
        Me.Label223 = New System.Windows.Forms.Label()
        Me.cboLoopBVidSettingBehavior = New System.Windows.Forms.ComboBox()
        Me.Label217 = New System.Windows.Forms.Label()
        Me.cboLoopBSetVidFastBehavior = New System.Windows.Forms.ComboBox()
        Me.cboLoopBSetVid0vBehavior = New System.Windows.Forms.ComboBox()
        Me.Label219 = New System.Windows.Forms.Label()
        Me.Label220 = New System.Windows.Forms.Label()
        Me.chkLoopBEnableVidReject = New System.Windows.Forms.CheckBox()
        Me.cboLoopBIoutScaling = New System.Windows.Forms.ComboBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.cboLoopBAllCallSelection = New System.Windows.Forms.ComboBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.cboLoopBVIDTable = New System.Windows.Forms.ComboBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.cboLoopBDefaultLockVid = New System.Windows.Forms.ComboBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.cboLoopBDefaultSetVid0v = New System.Windows.Forms.ComboBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.txtLoopBNegVrenAct = New System.Windows.Forms.TextBox()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.txtLoopBNegVrenSup = New System.Windows.Forms.TextBox()
        Me.Label154 = New System.Windows.Forms.Label()
        Me.txtLoopBPhshedAct = New System.Windows.Forms.TextBox()
        Me.Label210 = New System.Windows.Forms.Label()
        Me.txtLoopBPhshedSup = New System.Windows.Forms.TextBox()
        Me.Label211 = New System.Windows.Forms.Label()
        Me.txtLoopBPwrStateSup = New System.Windows.Forms.TextBox()
        Me.Label212 = New System.Windows.Forms.Label()
        Me.txtLoopBExpAccuracy = New System.Windows.Forms.TextBox()
        Me.Label213 = New System.Windows.Forms.Label()
        Me.txtLoopBHighPwr = New System.Windows.Forms.TextBox()
        Me.Label214 = New System.Windows.Forms.Label()
        Me.txtLoopBExtendedCapacity = New System.Windows.Forms.TextBox()
        Me.Label215 = New System.Windows.Forms.Label()
        Me.txtLoopBCapacity = New System.Windows.Forms.TextBox()
        Me.Label216 = New System.Windows.Forms.Label()
        Me.cboLoopBProtocolID = New System.Windows.Forms.ComboBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.cboLoopBIccMaxResolution = New System.Windows.Forms.ComboBox()
        Me.cboLoopBPoutResolution = New System.Windows.Forms.ComboBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.nudLoopBVoutFullScale = New System.Windows.Forms.NumericUpDown()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.Label127 = New System.Windows.Forms.Label()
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
        Me.tabLoopBSVIDEmulator = New System.Windows.Forms.TabPage()
        Me.txtLoopBI2CVID = New System.Windows.Forms.TextBox()
        Me.cboLoopBAllCallAct = New System.Windows.Forms.ComboBox()
        Me.cboLoopBI2CSlewRateSlow = New System.Windows.Forms.ComboBox()
        Me.cboLoopBPhshedAct = New System.Windows.Forms.ComboBox()
        Me.cboLoopBI2CVoutMax = New System.Windows.Forms.ComboBox()
        Me.cboLoopBI2CPowerState = New System.Windows.Forms.ComboBox()
        Me.cboLoopBNegvrenAct = New System.Windows.Forms.ComboBox()
        Me.nudLoopBI2CVIDOffset = New System.Windows.Forms.NumericUpDown()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.grpLoopBI2CMultiVRConfig = New System.Windows.Forms.GroupBox()
        Me.cboLoopBLockVid = New System.Windows.Forms.ComboBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.cboLoopBSetVid0v = New System.Windows.Forms.ComboBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.chkLoopBI2CEnabledWrite = New System.Windows.Forms.CheckBox()
        Me.lblLoopBI2CVIDOffsetUnit = New System.Windows.Forms.Label()
        Me.lblLoopBI2CVoutMaxUnit = New System.Windows.Forms.Label()
        Me.lblLoopBI2CVIDOffset = New System.Windows.Forms.Label()
        Me.lblLoopBI2CPowerState = New System.Windows.Forms.Label()
        Me.lblLoopBI2CVoutMax = New System.Windows.Forms.Label()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.pnlLoopBi2c = New System.Windows.Forms.Panel()
        Me.tabLoopBAlertWp0 = New System.Windows.Forms.TabPage()
        Me.chkLoopBWpEnableWrite = New System.Windows.Forms.CheckBox()
        Me.grpLoopBWp = New System.Windows.Forms.GroupBox()
        Me.cboLoopBWpTable = New System.Windows.Forms.ComboBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.cboLoopBWpDecay = New System.Windows.Forms.ComboBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.cboLoopBWpSlow = New System.Windows.Forms.ComboBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.cboLoopBWpFast = New System.Windows.Forms.ComboBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.txtLoopBWp7 = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.txtLoopBWp6 = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.cboLoopBAlertWp5 = New System.Windows.Forms.ComboBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.cboLoopBSlewRateWp5 = New System.Windows.Forms.ComboBox()
        Me.txtLoopBWp5 = New System.Windows.Forms.TextBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.cboLoopBAlertWp4 = New System.Windows.Forms.ComboBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.cboLoopBSlewRateWp4 = New System.Windows.Forms.ComboBox()
        Me.txtLoopBWp4 = New System.Windows.Forms.TextBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label187 = New System.Windows.Forms.Label()
        Me.cboLoopBAlertWp3 = New System.Windows.Forms.ComboBox()
        Me.Label188 = New System.Windows.Forms.Label()
        Me.cboLoopBSlewRateWp3 = New System.Windows.Forms.ComboBox()
        Me.txtLoopBWp3 = New System.Windows.Forms.TextBox()
        Me.Label189 = New System.Windows.Forms.Label()
        Me.Label190 = New System.Windows.Forms.Label()
        Me.Label191 = New System.Windows.Forms.Label()
        Me.cboLoopBAlertWp2 = New System.Windows.Forms.ComboBox()
        Me.Label192 = New System.Windows.Forms.Label()
        Me.cboLoopBSlewRateWp2 = New System.Windows.Forms.ComboBox()
        Me.txtLoopBWp2 = New System.Windows.Forms.TextBox()
        Me.Label193 = New System.Windows.Forms.Label()
        Me.Label194 = New System.Windows.Forms.Label()
        Me.Label195 = New System.Windows.Forms.Label()
        Me.cboLoopBAlertWp1 = New System.Windows.Forms.ComboBox()
        Me.Label196 = New System.Windows.Forms.Label()
        Me.cboLoopBSlewRateWp1 = New System.Windows.Forms.ComboBox()
        Me.txtLoopBWp1 = New System.Windows.Forms.TextBox()
        Me.Label197 = New System.Windows.Forms.Label()
        Me.Label198 = New System.Windows.Forms.Label()
        Me.Label199 = New System.Windows.Forms.Label()
        Me.cboLoopBAlertWp0 = New System.Windows.Forms.ComboBox()
        Me.Label200 = New System.Windows.Forms.Label()
        Me.cboLoopBSlewRateWp0 = New System.Windows.Forms.ComboBox()
        Me.txtLoopBWp0 = New System.Windows.Forms.TextBox()
        Me.Label201 = New System.Windows.Forms.Label()
        Me.Label202 = New System.Windows.Forms.Label()
        Me.pnlLoopBWp0 = New System.Windows.Forms.Panel()
        Me.pnlLoopBWp1 = New System.Windows.Forms.Panel()
        Me.pnlLoopBWp2 = New System.Windows.Forms.Panel()
        Me.pnlLoopBWp3 = New System.Windows.Forms.Panel()
        Me.pnlLoopBWp7 = New System.Windows.Forms.Panel()
        Me.cboLoopBAlertWp7 = New System.Windows.Forms.ComboBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.cboLoopBSlewRateWp7 = New System.Windows.Forms.ComboBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.pnlLoopBWp6 = New System.Windows.Forms.Panel()
        Me.cboLoopBAlertWp6 = New System.Windows.Forms.ComboBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.cboLoopBSlewRateWp6 = New System.Windows.Forms.ComboBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.pnlLoopBWp5 = New System.Windows.Forms.Panel()
        Me.pnlLoopBWp4 = New System.Windows.Forms.Panel()
        Me.tabMISC = New System.Windows.Forms.TabPage()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.nudMiscConfigID = New System.Windows.Forms.NumericUpDown()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.nudMiscLotCode = New System.Windows.Forms.NumericUpDown()
        Me.nudMiscDateCode = New System.Windows.Forms.NumericUpDown()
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
        Me.tabSvidAddress = New System.Windows.Forms.TabPage()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.cboInputPowerSensorSVIDAddress = New System.Windows.Forms.ComboBox()
        Me.dgvSvidAddress = New System.Windows.Forms.DataGridView()
        Me.Label146 = New System.Windows.Forms.Label()
        Me.cboLoopAAddressBase = New System.Windows.Forms.ComboBox()
        Me.cboSVIDAddressSetting = New System.Windows.Forms.ComboBox()
        Me.Label144 = New System.Windows.Forms.Label()
        Me.lblLoopBAddressBase = New System.Windows.Forms.Label()
        Me.cboLoopBAddressBase = New System.Windows.Forms.ComboBox()
        Me.tabPsys = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.txtPsysCounter1Hex = New System.Windows.Forms.TextBox()
        Me.txtPsysCounter2Hex = New System.Windows.Forms.TextBox()
        Me.txtPsysCounter1 = New System.Windows.Forms.TextBox()
        Me.Label160 = New System.Windows.Forms.Label()
        Me.Label150 = New System.Windows.Forms.Label()
        Me.Label151 = New System.Windows.Forms.Label()
        Me.pnlPsys = New System.Windows.Forms.Panel()
        Me.txtPsysCritical = New System.Windows.Forms.TextBox()
        Me.nudPsysAssertion = New System.Windows.Forms.NumericUpDown()
        Me.txtPsysAssertion = New System.Windows.Forms.TextBox()
        Me.Label152 = New System.Windows.Forms.Label()
        Me.nudPsysWarning2 = New System.Windows.Forms.NumericUpDown()
        Me.txtPsysDeassertion = New System.Windows.Forms.TextBox()
        Me.lblWarning2Unit = New System.Windows.Forms.Label()
        Me.lblCriticalUnit = New System.Windows.Forms.Label()
        Me.txtPsysWarning2 = New System.Windows.Forms.TextBox()
        Me.nudPsysWarning1Threshold = New System.Windows.Forms.Label()
        Me.nudPsysDeassertion = New System.Windows.Forms.NumericUpDown()
        Me.nudPsysWarning1 = New System.Windows.Forms.NumericUpDown()
        Me.lblWarning1Unit = New System.Windows.Forms.Label()
        Me.Label149 = New System.Windows.Forms.Label()
        Me.Label147 = New System.Windows.Forms.Label()
        Me.Label155 = New System.Windows.Forms.Label()
        Me.txtPsysWarning1 = New System.Windows.Forms.TextBox()
        Me.nudPsysCritical = New System.Windows.Forms.NumericUpDown()
        Me.lblPsysWarning2 = New System.Windows.Forms.Label()
        Me.Label135 = New System.Windows.Forms.Label()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.txtPsysCounter2 = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.cboPsysResetCondition = New System.Windows.Forms.ComboBox()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.chkPsysEnableWrite = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cboPsysPin = New System.Windows.Forms.ComboBox()
        Me.Label143 = New System.Windows.Forms.Label()
        Me.cboPsysIin = New System.Windows.Forms.ComboBox()
        Me.Label136 = New System.Windows.Forms.Label()
        Me.cboPsysVin = New System.Windows.Forms.ComboBox()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.cboPsysSource = New System.Windows.Forms.ComboBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.nudPsysVinFullScale = New System.Windows.Forms.NumericUpDown()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.txtPsysHighPwr = New System.Windows.Forms.TextBox()
        Me.txtPsysExpAccuracy = New System.Windows.Forms.TextBox()
        Me.txtPsysPwrStateSup = New System.Windows.Forms.TextBox()
        Me.txtPsysExtCapacity = New System.Windows.Forms.TextBox()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.cboPsysAllCallSelection = New System.Windows.Forms.ComboBox()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.cboPsysProtocolID = New System.Windows.Forms.ComboBox()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.cboPsysIccInResolution = New System.Windows.Forms.ComboBox()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.nudPsysIccInMax = New System.Windows.Forms.NumericUpDown()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.cboPsysPinMaxResolution = New System.Windows.Forms.ComboBox()
        Me.nudPsysCapacity = New System.Windows.Forms.NumericUpDown()
        Me.Label145 = New System.Windows.Forms.Label()
        Me.Label148 = New System.Windows.Forms.Label()
        Me.nudPsysMaxPin = New System.Windows.Forms.NumericUpDown()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.chkLoopAEnableVR14 = New System.Windows.Forms.CheckBox()
        Me.chkLoopBEnableVR14 = New System.Windows.Forms.CheckBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Xaddr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LoopA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LoopB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.tbcTopLevel.SuspendLayout()
        Me.tabLoopA.SuspendLayout()
        Me.tbcLoopA.SuspendLayout()
        Me.tabLoopASvidSetting.SuspendLayout()
        CType(Me.nudLoopAMaxVidOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpVR13HC.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudLoopAVoutFullScale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopATolerance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopATempMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAIccMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopASRFast, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopASVIDEmulator.SuspendLayout()
        CType(Me.nudLoopAI2CVidOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoopAI2CMultiVRConfig.SuspendLayout()
        Me.pnlLoopAi2c.SuspendLayout()
        Me.tabLoopAWorkPoint.SuspendLayout()
        Me.pnlLoopAWp0.SuspendLayout()
        Me.grpLoopAWp.SuspendLayout()
        Me.pnlLoopAWp1.SuspendLayout()
        Me.pnlLoopAWp2.SuspendLayout()
        Me.pnlLoopAWp3.SuspendLayout()
        Me.pnlLoopAWp7.SuspendLayout()
        Me.pnlLoopAWp6.SuspendLayout()
        Me.pnlLoopAWp5.SuspendLayout()
        Me.pnlLoopAWp4.SuspendLayout()
        Me.tabLoopB.SuspendLayout()
        Me.tbcLoopB.SuspendLayout()
        Me.tabLoopBSvidSetting.SuspendLayout()
        CType(Me.nudLoopBMaxVidOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        CType(Me.nudLoopBVoutFullScale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBTolerance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBTempMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBICCMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBSRFast, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopBSVIDEmulator.SuspendLayout()
        CType(Me.nudLoopBI2CVIDOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoopBI2CMultiVRConfig.SuspendLayout()
        Me.pnlLoopBi2c.SuspendLayout()
        Me.tabLoopBAlertWp0.SuspendLayout()
        Me.grpLoopBWp.SuspendLayout()
        Me.pnlLoopBWp0.SuspendLayout()
        Me.pnlLoopBWp1.SuspendLayout()
        Me.pnlLoopBWp2.SuspendLayout()
        Me.pnlLoopBWp3.SuspendLayout()
        Me.pnlLoopBWp7.SuspendLayout()
        Me.pnlLoopBWp6.SuspendLayout()
        Me.pnlLoopBWp5.SuspendLayout()
        Me.pnlLoopBWp4.SuspendLayout()
        Me.tabMISC.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        CType(Me.nudMiscConfigID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMiscLotCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMiscDateCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSvidAddress.SuspendLayout()
        CType(Me.dgvSvidAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPsys.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.pnlPsys.SuspendLayout()
        CType(Me.nudPsysAssertion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPsysWarning2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPsysDeassertion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPsysWarning1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPsysCritical, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        CType(Me.nudPsysVinFullScale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPsysIccInMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPsysCapacity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPsysMaxPin, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.tbcTopLevel.Location = New System.Drawing.Point(3, 28)
        Me.tbcTopLevel.Name = "tbcTopLevel"
        Me.tbcTopLevel.SelectedIndex = 0
        Me.tbcTopLevel.Size = New System.Drawing.Size(782, 489)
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
        Me.tabLoopA.Size = New System.Drawing.Size(774, 463)
        Me.tabLoopA.TabIndex = 0
        Me.tabLoopA.Text = "Loop A"
        '
        'tbcLoopA
        '
        Me.tbcLoopA.Controls.Add(Me.tabLoopASvidSetting)
        Me.tbcLoopA.Controls.Add(Me.tabLoopASVIDEmulator)
        Me.tbcLoopA.Controls.Add(Me.tabLoopAWorkPoint)
        Me.tbcLoopA.Location = New System.Drawing.Point(6, 15)
        Me.tbcLoopA.Name = "tbcLoopA"
        Me.tbcLoopA.SelectedIndex = 0
        Me.tbcLoopA.Size = New System.Drawing.Size(765, 434)
        Me.tbcLoopA.TabIndex = 0
        '
        'tabLoopASvidSetting
        '
        Me.tabLoopASvidSetting.Controls.Add(Me.cboLoopAVidSettingBehavior)
        Me.tabLoopASvidSetting.Controls.Add(Me.Label177)
        Me.tabLoopASvidSetting.Controls.Add(Me.cboLoopASetVidFastBehavior)
        Me.tabLoopASvidSetting.Controls.Add(Me.cboLoopASetVid0vBehavior)
        Me.tabLoopASvidSetting.Controls.Add(Me.Label178)
        Me.tabLoopASvidSetting.Controls.Add(Me.Label179)
        Me.tabLoopASvidSetting.Controls.Add(Me.nudLoopAMaxVidOffset)
        Me.tabLoopASvidSetting.Controls.Add(Me.Label156)
        Me.tabLoopASvidSetting.Controls.Add(Me.grpVR13HC)
        Me.tabLoopASvidSetting.Controls.Add(Me.Label206)
        Me.tabLoopASvidSetting.Controls.Add(Me.chkLoopAEnableVidReject)
        Me.tabLoopASvidSetting.Controls.Add(Me.cboLoopAIoutScaling)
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
        Me.tabLoopASvidSetting.Size = New System.Drawing.Size(757, 408)
        Me.tabLoopASvidSetting.TabIndex = 1
        Me.tabLoopASvidSetting.Text = "Platform Performance & Identification Register       "
        Me.tabLoopASvidSetting.UseVisualStyleBackColor = True
        '
        'cboLoopAVidSettingBehavior
        '
        Me.cboLoopAVidSettingBehavior.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVidSettingBehavior.FormattingEnabled = True
        Me.cboLoopAVidSettingBehavior.Items.AddRange(New Object() {"VID code only", "VID code + Offset"})
        Me.cboLoopAVidSettingBehavior.Location = New System.Drawing.Point(542, 234)
        Me.cboLoopAVidSettingBehavior.Name = "cboLoopAVidSettingBehavior"
        Me.cboLoopAVidSettingBehavior.Size = New System.Drawing.Size(177, 21)
        Me.cboLoopAVidSettingBehavior.TabIndex = 87
        '
        'Label177
        '
        Me.Label177.AutoSize = True
        Me.Label177.Location = New System.Drawing.Point(543, 219)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(133, 13)
        Me.Label177.TabIndex = 86
        Me.Label177.Text = "VID Setting (31h) Behavior"
        Me.Label177.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopASetVidFastBehavior
        '
        Me.cboLoopASetVidFastBehavior.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASetVidFastBehavior.FormattingEnabled = True
        Me.cboLoopASetVidFastBehavior.Items.AddRange(New Object() {"Fast slew rate", "Slow slew rate"})
        Me.cboLoopASetVidFastBehavior.Location = New System.Drawing.Point(542, 188)
        Me.cboLoopASetVidFastBehavior.Name = "cboLoopASetVidFastBehavior"
        Me.cboLoopASetVidFastBehavior.Size = New System.Drawing.Size(177, 21)
        Me.cboLoopASetVidFastBehavior.TabIndex = 85
        '
        'cboLoopASetVid0vBehavior
        '
        Me.cboLoopASetVid0vBehavior.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASetVid0vBehavior.FormattingEnabled = True
        Me.cboLoopASetVid0vBehavior.Items.AddRange(New Object() {"Always used Decay", "Follow Command"})
        Me.cboLoopASetVid0vBehavior.Location = New System.Drawing.Point(542, 141)
        Me.cboLoopASetVid0vBehavior.Name = "cboLoopASetVid0vBehavior"
        Me.cboLoopASetVid0vBehavior.Size = New System.Drawing.Size(177, 21)
        Me.cboLoopASetVid0vBehavior.TabIndex = 84
        '
        'Label178
        '
        Me.Label178.AutoSize = True
        Me.Label178.Location = New System.Drawing.Point(539, 123)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(113, 13)
        Me.Label178.TabIndex = 83
        Me.Label178.Text = "SetVID to 0V behavior"
        Me.Label178.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label179
        '
        Me.Label179.AutoSize = True
        Me.Label179.Location = New System.Drawing.Point(543, 172)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(109, 13)
        Me.Label179.TabIndex = 82
        Me.Label179.Text = "SetVID Fast Behavior"
        Me.Label179.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopAMaxVidOffset
        '
        Me.nudLoopAMaxVidOffset.DecimalPlaces = 3
        Me.nudLoopAMaxVidOffset.Location = New System.Drawing.Point(652, 97)
        Me.nudLoopAMaxVidOffset.Name = "nudLoopAMaxVidOffset"
        Me.nudLoopAMaxVidOffset.Size = New System.Drawing.Size(65, 20)
        Me.nudLoopAMaxVidOffset.TabIndex = 74
        Me.nudLoopAMaxVidOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAMaxVidOffset.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label156
        '
        Me.Label156.AutoSize = True
        Me.Label156.Location = New System.Drawing.Point(721, 100)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(14, 13)
        Me.Label156.TabIndex = 75
        Me.Label156.Text = "V"
        '
        'grpVR13HC
        '
        Me.grpVR13HC.Controls.Add(Me.cboLoopAPoutSource)
        Me.grpVR13HC.Controls.Add(Me.Label58)
        Me.grpVR13HC.Controls.Add(Me.cboLoopAIoutSource)
        Me.grpVR13HC.Controls.Add(Me.cboLoopAVoutSource)
        Me.grpVR13HC.Controls.Add(Me.Label54)
        Me.grpVR13HC.Controls.Add(Me.Label52)
        Me.grpVR13HC.Location = New System.Drawing.Point(594, 282)
        Me.grpVR13HC.Name = "grpVR13HC"
        Me.grpVR13HC.Size = New System.Drawing.Size(147, 110)
        Me.grpVR13HC.TabIndex = 62
        Me.grpVR13HC.TabStop = False
        Me.grpVR13HC.Text = "SVID Telemetry Source"
        '
        'cboLoopAPoutSource
        '
        Me.cboLoopAPoutSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAPoutSource.FormattingEnabled = True
        Me.cboLoopAPoutSource.Items.AddRange(New Object() {"Block Size", "Slow Filter"})
        Me.cboLoopAPoutSource.Location = New System.Drawing.Point(47, 77)
        Me.cboLoopAPoutSource.Name = "cboLoopAPoutSource"
        Me.cboLoopAPoutSource.Size = New System.Drawing.Size(76, 21)
        Me.cboLoopAPoutSource.TabIndex = 65
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(16, 24)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(29, 13)
        Me.Label58.TabIndex = 59
        Me.Label58.Text = "Vout"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAIoutSource
        '
        Me.cboLoopAIoutSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAIoutSource.FormattingEnabled = True
        Me.cboLoopAIoutSource.Items.AddRange(New Object() {"Block Size", "Slow Filter"})
        Me.cboLoopAIoutSource.Location = New System.Drawing.Point(47, 50)
        Me.cboLoopAIoutSource.Name = "cboLoopAIoutSource"
        Me.cboLoopAIoutSource.Size = New System.Drawing.Size(76, 21)
        Me.cboLoopAIoutSource.TabIndex = 64
        '
        'cboLoopAVoutSource
        '
        Me.cboLoopAVoutSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVoutSource.FormattingEnabled = True
        Me.cboLoopAVoutSource.Items.AddRange(New Object() {"Block Size", "Slow Filter"})
        Me.cboLoopAVoutSource.Location = New System.Drawing.Point(47, 23)
        Me.cboLoopAVoutSource.Name = "cboLoopAVoutSource"
        Me.cboLoopAVoutSource.Size = New System.Drawing.Size(76, 21)
        Me.cboLoopAVoutSource.TabIndex = 63
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(20, 52)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(25, 13)
        Me.Label54.TabIndex = 56
        Me.Label54.Text = "Iout"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(16, 79)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(29, 13)
        Me.Label52.TabIndex = 53
        Me.Label52.Text = "Pout"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label206
        '
        Me.Label206.AutoSize = True
        Me.Label206.Location = New System.Drawing.Point(562, 100)
        Me.Label206.Name = "Label206"
        Me.Label206.Size = New System.Drawing.Size(88, 13)
        Me.Label206.TabIndex = 68
        Me.Label206.Text = "Max VID + Offset"
        Me.Label206.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkLoopAEnableVidReject
        '
        Me.chkLoopAEnableVidReject.Location = New System.Drawing.Point(40, 359)
        Me.chkLoopAEnableVidReject.Name = "chkLoopAEnableVidReject"
        Me.chkLoopAEnableVidReject.Size = New System.Drawing.Size(209, 36)
        Me.chkLoopAEnableVidReject.TabIndex = 6
        Me.chkLoopAEnableVidReject.Text = "Enabled VID Reject if SVID+Offset is higher than Vout Max"
        Me.chkLoopAEnableVidReject.UseVisualStyleBackColor = True
        '
        'cboLoopAIoutScaling
        '
        Me.cboLoopAIoutScaling.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAIoutScaling.FormattingEnabled = True
        Me.cboLoopAIoutScaling.Items.AddRange(New Object() {"100%", "98.83%", "97.66%", "96.49%", "95.32%", "94.15%", "92.98%", "91.81%", "90.64%", "89.47%", "88.30%", "87.13%", "85.96%", "84.79%", "83.62%", "82.45%"})
        Me.cboLoopAIoutScaling.Location = New System.Drawing.Point(648, 70)
        Me.cboLoopAIoutScaling.Name = "cboLoopAIoutScaling"
        Me.cboLoopAIoutScaling.Size = New System.Drawing.Size(83, 21)
        Me.cboLoopAIoutScaling.TabIndex = 5
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(510, 74)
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
        Me.cboLoopAAllCallSelection.Items.AddRange(New Object() {"No AllCall", "Addr 0xF", "Addr 0xE", "Both Addr 0xE & 0xF"})
        Me.cboLoopAAllCallSelection.Location = New System.Drawing.Point(601, 44)
        Me.cboLoopAAllCallSelection.Name = "cboLoopAAllCallSelection"
        Me.cboLoopAAllCallSelection.Size = New System.Drawing.Size(130, 21)
        Me.cboLoopAAllCallSelection.TabIndex = 4
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(511, 47)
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
        Me.cboLoopAVIDTable.Location = New System.Drawing.Point(601, 17)
        Me.cboLoopAVIDTable.Name = "cboLoopAVIDTable"
        Me.cboLoopAVIDTable.Size = New System.Drawing.Size(130, 21)
        Me.cboLoopAVIDTable.TabIndex = 3
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(538, 21)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(55, 13)
        Me.Label41.TabIndex = 57
        Me.Label41.Text = "VID Table"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cboLoopADefaultLockVid)
        Me.GroupBox4.Controls.Add(Me.Label40)
        Me.GroupBox4.Controls.Add(Me.cboLoopADefaultSetVid0v)
        Me.GroupBox4.Controls.Add(Me.Label38)
        Me.GroupBox4.Location = New System.Drawing.Point(287, 317)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(283, 77)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Default Multi-VR Config (34h)"
        '
        'cboLoopADefaultLockVid
        '
        Me.cboLoopADefaultLockVid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopADefaultLockVid.FormattingEnabled = True
        Me.cboLoopADefaultLockVid.Items.AddRange(New Object() {"Unlocked", "Locked"})
        Me.cboLoopADefaultLockVid.Location = New System.Drawing.Point(133, 46)
        Me.cboLoopADefaultLockVid.Name = "cboLoopADefaultLockVid"
        Me.cboLoopADefaultLockVid.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopADefaultLockVid.TabIndex = 1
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
        'cboLoopADefaultSetVid0v
        '
        Me.cboLoopADefaultSetVid0v.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopADefaultSetVid0v.FormattingEnabled = True
        Me.cboLoopADefaultSetVid0v.Items.AddRange(New Object() {"VR_Ready De-assert", "VR_Ready Assert"})
        Me.cboLoopADefaultSetVid0v.Location = New System.Drawing.Point(133, 19)
        Me.cboLoopADefaultSetVid0v.Name = "cboLoopADefaultSetVid0v"
        Me.cboLoopADefaultSetVid0v.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopADefaultSetVid0v.TabIndex = 0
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
        Me.GroupBox2.Controls.Add(Me.txtLoopANegVrenAct)
        Me.GroupBox2.Controls.Add(Me.Label204)
        Me.GroupBox2.Controls.Add(Me.txtLoopANegVrenSup)
        Me.GroupBox2.Controls.Add(Me.Label205)
        Me.GroupBox2.Controls.Add(Me.txtLoopAPhshedAct)
        Me.GroupBox2.Controls.Add(Me.Label203)
        Me.GroupBox2.Controls.Add(Me.txtLoopAPhshedSup)
        Me.GroupBox2.Controls.Add(Me.lblLoopAPushedSup)
        Me.GroupBox2.Controls.Add(Me.txtLoopAPwrStateSup)
        Me.GroupBox2.Controls.Add(Me.lblLoopAPwrStateSup)
        Me.GroupBox2.Controls.Add(Me.txtLoopAExpAccuracy)
        Me.GroupBox2.Controls.Add(Me.Label53)
        Me.GroupBox2.Controls.Add(Me.txtLoopAHighPwr)
        Me.GroupBox2.Controls.Add(Me.Label49)
        Me.GroupBox2.Controls.Add(Me.txtLoopAExtendedCapacity)
        Me.GroupBox2.Controls.Add(Me.Label36)
        Me.GroupBox2.Controls.Add(Me.txtLoopACapacity)
        Me.GroupBox2.Controls.Add(Me.Label153)
        Me.GroupBox2.Controls.Add(Me.cboLoopAProtocolID)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Location = New System.Drawing.Point(287, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(217, 295)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Identification Register (HEX)"
        '
        'txtLoopANegVrenAct
        '
        Me.txtLoopANegVrenAct.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopANegVrenAct.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopANegVrenAct.Location = New System.Drawing.Point(150, 266)
        Me.txtLoopANegVrenAct.Name = "txtLoopANegVrenAct"
        Me.txtLoopANegVrenAct.ReadOnly = True
        Me.txtLoopANegVrenAct.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopANegVrenAct.TabIndex = 72
        Me.txtLoopANegVrenAct.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label204
        '
        Me.Label204.AutoSize = True
        Me.Label204.Location = New System.Drawing.Point(30, 270)
        Me.Label204.Name = "Label204"
        Me.Label204.Size = New System.Drawing.Size(114, 13)
        Me.Label204.TabIndex = 71
        Me.Label204.Text = "NEGVREN_ACT (55h)"
        Me.Label204.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopANegVrenSup
        '
        Me.txtLoopANegVrenSup.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopANegVrenSup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopANegVrenSup.Location = New System.Drawing.Point(150, 242)
        Me.txtLoopANegVrenSup.Name = "txtLoopANegVrenSup"
        Me.txtLoopANegVrenSup.ReadOnly = True
        Me.txtLoopANegVrenSup.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopANegVrenSup.TabIndex = 70
        Me.txtLoopANegVrenSup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label205
        '
        Me.Label205.AutoSize = True
        Me.Label205.Location = New System.Drawing.Point(29, 246)
        Me.Label205.Name = "Label205"
        Me.Label205.Size = New System.Drawing.Size(115, 13)
        Me.Label205.TabIndex = 69
        Me.Label205.Text = "NEGVREN_SUP (54h)"
        Me.Label205.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopAPhshedAct
        '
        Me.txtLoopAPhshedAct.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopAPhshedAct.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAPhshedAct.Location = New System.Drawing.Point(150, 218)
        Me.txtLoopAPhshedAct.Name = "txtLoopAPhshedAct"
        Me.txtLoopAPhshedAct.ReadOnly = True
        Me.txtLoopAPhshedAct.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopAPhshedAct.TabIndex = 68
        Me.txtLoopAPhshedAct.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label203
        '
        Me.Label203.AutoSize = True
        Me.Label203.Location = New System.Drawing.Point(38, 222)
        Me.Label203.Name = "Label203"
        Me.Label203.Size = New System.Drawing.Size(106, 13)
        Me.Label203.TabIndex = 67
        Me.Label203.Text = "PHSHED_ACT (53h)"
        Me.Label203.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopAPhshedSup
        '
        Me.txtLoopAPhshedSup.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopAPhshedSup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAPhshedSup.Location = New System.Drawing.Point(150, 194)
        Me.txtLoopAPhshedSup.Name = "txtLoopAPhshedSup"
        Me.txtLoopAPhshedSup.ReadOnly = True
        Me.txtLoopAPhshedSup.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopAPhshedSup.TabIndex = 66
        Me.txtLoopAPhshedSup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAPushedSup
        '
        Me.lblLoopAPushedSup.AutoSize = True
        Me.lblLoopAPushedSup.Location = New System.Drawing.Point(37, 198)
        Me.lblLoopAPushedSup.Name = "lblLoopAPushedSup"
        Me.lblLoopAPushedSup.Size = New System.Drawing.Size(107, 13)
        Me.lblLoopAPushedSup.TabIndex = 65
        Me.lblLoopAPushedSup.Text = "PHSHED_SUP (52h)"
        Me.lblLoopAPushedSup.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopAPwrStateSup
        '
        Me.txtLoopAPwrStateSup.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopAPwrStateSup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAPwrStateSup.Location = New System.Drawing.Point(150, 169)
        Me.txtLoopAPwrStateSup.Name = "txtLoopAPwrStateSup"
        Me.txtLoopAPwrStateSup.ReadOnly = True
        Me.txtLoopAPwrStateSup.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopAPwrStateSup.TabIndex = 64
        Me.txtLoopAPwrStateSup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAPwrStateSup
        '
        Me.lblLoopAPwrStateSup.AutoSize = True
        Me.lblLoopAPwrStateSup.Location = New System.Drawing.Point(21, 173)
        Me.lblLoopAPwrStateSup.Name = "lblLoopAPwrStateSup"
        Me.lblLoopAPwrStateSup.Size = New System.Drawing.Size(123, 13)
        Me.lblLoopAPwrStateSup.TabIndex = 63
        Me.lblLoopAPwrStateSup.Text = "PWRSTATE_SUP (51h)"
        Me.lblLoopAPwrStateSup.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopAExpAccuracy
        '
        Me.txtLoopAExpAccuracy.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopAExpAccuracy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAExpAccuracy.Location = New System.Drawing.Point(150, 144)
        Me.txtLoopAExpAccuracy.Name = "txtLoopAExpAccuracy"
        Me.txtLoopAExpAccuracy.ReadOnly = True
        Me.txtLoopAExpAccuracy.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopAExpAccuracy.TabIndex = 62
        Me.txtLoopAExpAccuracy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(25, 148)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(119, 13)
        Me.Label53.TabIndex = 61
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub
End Class
