Partial Class SequoiaCurrentSense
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
        Me.cboLoopAPowerStage = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboLoopACurrentSenseType = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlLoopAControls = New System.Windows.Forms.Panel()
        Me.picLoopACurrentSenseCircuit = New System.Windows.Forms.PictureBox()
        Me.grp_LoopA_CurrentReadingTuning = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkLoopAIsenGain = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.nudLoopAPositionAdjust = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAVoutIoffsetAdjust = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudLoopAVoutGainAdjust = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nudLoopAIsenGainTC = New System.Windows.Forms.NumericUpDown()
        Me.grp_LoopA_IsenseGainAdjustByIout = New System.Windows.Forms.GroupBox()
        Me.nudLoopAGainAdjust = New System.Windows.Forms.NumericUpDown()
        Me.lbl_LoopA_GainAdjust = New System.Windows.Forms.Label()
        Me.lbl_LoopA_ConditionUnit = New System.Windows.Forms.Label()
        Me.nudLoopACondition = New System.Windows.Forms.NumericUpDown()
        Me.lbl_LoopA_Condition = New System.Windows.Forms.Label()
        Me.nudLoopAIsenGain = New System.Windows.Forms.NumericUpDown()
        Me.lbl_LoopA_DCRTCUnit = New System.Windows.Forms.Label()
        Me.lbl_LoopA_DCRTC = New System.Windows.Forms.Label()
        Me.grp_LoopA_ExistingNetwork = New System.Windows.Forms.GroupBox()
        Me.lblLoopAtMismatch = New System.Windows.Forms.Label()
        Me.txtLoopAtNetwork = New System.Windows.Forms.TextBox()
        Me.txtLoopADCReff = New System.Windows.Forms.TextBox()
        Me.lbl_LoopA_CalculatedCharacteristics = New System.Windows.Forms.Label()
        Me.txtLoopAtLDCR = New System.Windows.Forms.TextBox()
        Me.lblLoopAtMismatchUnit = New System.Windows.Forms.Label()
        Me.lblLoopADCReff = New System.Windows.Forms.Label()
        Me.txtLoopALeff = New System.Windows.Forms.TextBox()
        Me.lblLoopADCReffUnit = New System.Windows.Forms.Label()
        Me.lblLoopARcUnit = New System.Windows.Forms.Label()
        Me.nudLoopARb = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopALeff = New System.Windows.Forms.Label()
        Me.nudLoopAMismatch = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopALeffUnit = New System.Windows.Forms.Label()
        Me.nudLoopARc = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopARbUnit = New System.Windows.Forms.Label()
        Me.lbl_LoopA_ExistingCharacteristics = New System.Windows.Forms.Label()
        Me.lblLoopAtLDCR = New System.Windows.Forms.Label()
        Me.lblLoopACb = New System.Windows.Forms.Label()
        Me.lblLoopARb = New System.Windows.Forms.Label()
        Me.lblLoopAtNetworkUnit = New System.Windows.Forms.Label()
        Me.lblLoopAtLDCRUnit = New System.Windows.Forms.Label()
        Me.cboLoopACb = New System.Windows.Forms.ComboBox()
        Me.lblLoopACbUnit = New System.Windows.Forms.Label()
        Me.lblLoopAtNetwork = New System.Windows.Forms.Label()
        Me.chkLoopAUseRc = New System.Windows.Forms.CheckBox()
        Me.txtLoopAImaxCapability = New System.Windows.Forms.TextBox()
        Me.txtLoopAImaxRequirement = New System.Windows.Forms.TextBox()
        Me.lbl_LoopA_ImaxRequirementUnit = New System.Windows.Forms.Label()
        Me.lbl_LoopA_ImaxRequirement = New System.Windows.Forms.Label()
        Me.lbl_LoopA_ImaxCapabilityUnit = New System.Windows.Forms.Label()
        Me.lbl_LoopA_ImaxCapability = New System.Windows.Forms.Label()
        Me.nudLoopAPS0IOffset = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAPS0Offset = New System.Windows.Forms.Label()
        Me.lblLoopAPS0Unit = New System.Windows.Forms.Label()
        Me.lblLoopAPS1Offset = New System.Windows.Forms.Label()
        Me.lblLoopAPS3Offset = New System.Windows.Forms.Label()
        Me.lblLoopAPS2Offset = New System.Windows.Forms.Label()
        Me.nudLoopAPS1IOffset = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAPS1Unit = New System.Windows.Forms.Label()
        Me.lbl_LoopA_IsenGain = New System.Windows.Forms.Label()
        Me.nudLoopAPS2IOffset = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAPS3Unit = New System.Windows.Forms.Label()
        Me.lblLoopAPS2Unit = New System.Windows.Forms.Label()
        Me.nudLoopAPS3IOffset = New System.Windows.Forms.NumericUpDown()
        Me.tabLoopB = New System.Windows.Forms.TabPage()
        Me.cboLoopBCurrentSenseType = New System.Windows.Forms.ComboBox()
        Me.cboLoopBPowerStage = New System.Windows.Forms.ComboBox()
        Me.pnlLoopBControls = New System.Windows.Forms.Panel()
        Me.grp_LoopB_CurrentReadingTuning = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chkLoopBIsenGain = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.nudLoopBPositionAdjust = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBVoutIoffsetAdjust = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBIsenGain = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nudLoopBVoutGainAdjust = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nudLoopBIsenGainTC = New System.Windows.Forms.NumericUpDown()
        Me.grp_LoopB_IsenseGainAdjustByIout = New System.Windows.Forms.GroupBox()
        Me.nudLoopBGainAdjust = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBCondition = New System.Windows.Forms.NumericUpDown()
        Me.lbl_LoopB_GainAdjust = New System.Windows.Forms.Label()
        Me.lbl_LoopB_ConditionUnit = New System.Windows.Forms.Label()
        Me.lbl_LoopB_Condition = New System.Windows.Forms.Label()
        Me.lbl_LoopB_DCRTCUnit = New System.Windows.Forms.Label()
        Me.lbl_LoopB_DCRTC = New System.Windows.Forms.Label()
        Me.picLoopBCurrentSenseCircuit = New System.Windows.Forms.PictureBox()
        Me.grp_LoopB_ExistingNetwork = New System.Windows.Forms.GroupBox()
        Me.lblLoopBtMismatch = New System.Windows.Forms.Label()
        Me.txtLoopBtNetwork = New System.Windows.Forms.TextBox()
        Me.txtLoopBDCReff = New System.Windows.Forms.TextBox()
        Me.lbl_LoopB_CalculatedCharacteristics = New System.Windows.Forms.Label()
        Me.txtLoopBtLDCR = New System.Windows.Forms.TextBox()
        Me.lblLoopBtMismatchUnit = New System.Windows.Forms.Label()
        Me.lblLoopBDCReff = New System.Windows.Forms.Label()
        Me.txtLoopBLeff = New System.Windows.Forms.TextBox()
        Me.chkLoopBUseRc = New System.Windows.Forms.CheckBox()
        Me.lblLoopBDCReffUnit = New System.Windows.Forms.Label()
        Me.lblLoopBRcUnit = New System.Windows.Forms.Label()
        Me.nudLoopBRb = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBLeff = New System.Windows.Forms.Label()
        Me.nudLoopBMismatch = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBLeffUnit = New System.Windows.Forms.Label()
        Me.nudLoopBRc = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBRbUnit = New System.Windows.Forms.Label()
        Me.lbl_LoopB_ExistingCharacteristics = New System.Windows.Forms.Label()
        Me.lblLoopBtLDCR = New System.Windows.Forms.Label()
        Me.lblLoopBCb = New System.Windows.Forms.Label()
        Me.lblLoopBRb = New System.Windows.Forms.Label()
        Me.lblLoopBtNetworkUnit = New System.Windows.Forms.Label()
        Me.lblLoopBtLDCRUnit = New System.Windows.Forms.Label()
        Me.cboLoopBCb = New System.Windows.Forms.ComboBox()
        Me.lblLoopBCbUnit = New System.Windows.Forms.Label()
        Me.lblLoopBtNetwork = New System.Windows.Forms.Label()
        Me.txtLoopBImaxCapability = New System.Windows.Forms.TextBox()
        Me.txtLoopBImaxRequirement = New System.Windows.Forms.TextBox()
        Me.lbl_LoopB_ImaxRequirementUnit = New System.Windows.Forms.Label()
        Me.lbl_LoopB_ImaxRequirement = New System.Windows.Forms.Label()
        Me.lbl_LoopB_ImaxCapabilityUnit = New System.Windows.Forms.Label()
        Me.lbl_LoopB_ImaxCapability = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.lbl_LoopB_IsenGain = New System.Windows.Forms.Label()
        Me.lblLoopBPS0IOffset = New System.Windows.Forms.Label()
        Me.lblLoopBPS1IOffset = New System.Windows.Forms.Label()
        Me.lblLoopBPS2IOffset = New System.Windows.Forms.Label()
        Me.lblLoopBPS3IOffset = New System.Windows.Forms.Label()
        Me.nudLoopBPS0IOffset = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBPS3Unit = New System.Windows.Forms.Label()
        Me.lblLoopBPS0Unit = New System.Windows.Forms.Label()
        Me.nudLoopBPS3IOffset = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBPS1IOffset = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBPS2Unit = New System.Windows.Forms.Label()
        Me.lblLoopBPS1Unit = New System.Windows.Forms.Label()
        Me.nudLoopBPS2IOffset = New System.Windows.Forms.NumericUpDown()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.grpLoopBCal = New System.Windows.Forms.GroupBox()
        Me.btnLoopBCopyCal = New System.Windows.Forms.Button()
        Me.btnLoopBCalibrate = New System.Windows.Forms.Button()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtLoopBTotalPS3 = New System.Windows.Forms.TextBox()
        Me.txtLoopBTotalPS2 = New System.Windows.Forms.TextBox()
        Me.txtLoopBTotalPS1 = New System.Windows.Forms.TextBox()
        Me.txtLoopBTotalPS0 = New System.Windows.Forms.TextBox()
        Me.txtLoopBCalGain4 = New System.Windows.Forms.TextBox()
        Me.txtLoopBCalGain3 = New System.Windows.Forms.TextBox()
        Me.txtLoopBCalGain2 = New System.Windows.Forms.TextBox()
        Me.txtLoopBCalGain1 = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.lblLoopBCalIoffsetUnit2 = New System.Windows.Forms.Label()
        Me.lblLoopBCalIoffsetUnit4 = New System.Windows.Forms.Label()
        Me.lblLoopBCalIoffsetUnit3 = New System.Windows.Forms.Label()
        Me.lblLoopBCalIoffsetUnit1 = New System.Windows.Forms.Label()
        Me.txtLoopBCalIoffset4 = New System.Windows.Forms.TextBox()
        Me.txtLoopBCalIoffset3 = New System.Windows.Forms.TextBox()
        Me.txtLoopBCalIoffset2 = New System.Windows.Forms.TextBox()
        Me.txtLoopBCalIoffset1 = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.chkLoopBUpdate0 = New System.Windows.Forms.CheckBox()
        Me.chkLoopBUpdate1 = New System.Windows.Forms.CheckBox()
        Me.nudLoopBIoffset1 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBTotalPS1 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBIoffset3 = New System.Windows.Forms.NumericUpDown()
        Me.chkLoopBUpdate3 = New System.Windows.Forms.CheckBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.chkLoopBUpdate2 = New System.Windows.Forms.CheckBox()
        Me.nudLoopBIoffset4 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBTotalPS0 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBTotalPS3 = New System.Windows.Forms.NumericUpDown()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.nudLoopBTotalPS2 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBIoffset2 = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBIoffsetUnit2 = New System.Windows.Forms.Label()
        Me.lblLoopBIoffsetUnit4 = New System.Windows.Forms.Label()
        Me.lblLoopBIoffsetUnit3 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.nudLoopBGain1 = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBIoffsetUnit1 = New System.Windows.Forms.Label()
        Me.nudLoopBGain3 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBGain4 = New System.Windows.Forms.NumericUpDown()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.nudLoopBGain2 = New System.Windows.Forms.NumericUpDown()
        Me.chkLoopBPh1 = New System.Windows.Forms.CheckBox()
        Me.chkLoopBPh2 = New System.Windows.Forms.CheckBox()
        Me.chkLoopBPh4 = New System.Windows.Forms.CheckBox()
        Me.chkLoopBPh3 = New System.Windows.Forms.CheckBox()
        Me.grpLoopACal = New System.Windows.Forms.GroupBox()
        Me.btnLoopACopyCal = New System.Windows.Forms.Button()
        Me.btnLoopACalibrate = New System.Windows.Forms.Button()
        Me.chkLoopAPh8 = New System.Windows.Forms.CheckBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.chkLoopAPh7 = New System.Windows.Forms.CheckBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.chkLoopAPh6 = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtLoopATotalPS3 = New System.Windows.Forms.TextBox()
        Me.txtLoopATotalPS2 = New System.Windows.Forms.TextBox()
        Me.txtLoopATotalPS1 = New System.Windows.Forms.TextBox()
        Me.txtLoopATotalPS0 = New System.Windows.Forms.TextBox()
        Me.txtLoopACalGain8 = New System.Windows.Forms.TextBox()
        Me.txtLoopACalGain7 = New System.Windows.Forms.TextBox()
        Me.txtLoopACalGain6 = New System.Windows.Forms.TextBox()
        Me.txtLoopACalGain5 = New System.Windows.Forms.TextBox()
        Me.txtLoopACalGain4 = New System.Windows.Forms.TextBox()
        Me.txtLoopACalGain3 = New System.Windows.Forms.TextBox()
        Me.txtLoopACalGain2 = New System.Windows.Forms.TextBox()
        Me.txtLoopACalGain1 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblLoopACalIoffsetUnit2 = New System.Windows.Forms.Label()
        Me.lblLoopACalIoffsetUnit4 = New System.Windows.Forms.Label()
        Me.lblLoopACalIoffsetUnit3 = New System.Windows.Forms.Label()
        Me.lblLoopACalIoffsetUnit6 = New System.Windows.Forms.Label()
        Me.lblLoopACalIoffsetUnit5 = New System.Windows.Forms.Label()
        Me.lblLoopACalIoffsetUnit1 = New System.Windows.Forms.Label()
        Me.lblLoopACalIoffsetUnit7 = New System.Windows.Forms.Label()
        Me.lblLoopACalIoffsetUnit8 = New System.Windows.Forms.Label()
        Me.txtLoopACalIoffset8 = New System.Windows.Forms.TextBox()
        Me.txtLoopACalIoffset7 = New System.Windows.Forms.TextBox()
        Me.txtLoopACalIoffset6 = New System.Windows.Forms.TextBox()
        Me.txtLoopACalIoffset5 = New System.Windows.Forms.TextBox()
        Me.txtLoopACalIoffset4 = New System.Windows.Forms.TextBox()
        Me.txtLoopACalIoffset3 = New System.Windows.Forms.TextBox()
        Me.txtLoopACalIoffset2 = New System.Windows.Forms.TextBox()
        Me.txtLoopACalIoffset1 = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkLoopAUpdate0 = New System.Windows.Forms.CheckBox()
        Me.chkLoopAUpdate1 = New System.Windows.Forms.CheckBox()
        Me.nudLoopATotalPS1 = New System.Windows.Forms.NumericUpDown()
        Me.chkLoopAUpdate3 = New System.Windows.Forms.CheckBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.chkLoopAUpdate2 = New System.Windows.Forms.CheckBox()
        Me.nudLoopATotalPS0 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopATotalPS3 = New System.Windows.Forms.NumericUpDown()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.nudLoopATotalPS2 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAIOffset3 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAIOffset2 = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAIoffsetUnit2 = New System.Windows.Forms.Label()
        Me.nudLoopAIOffset4 = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAIoffsetUnit4 = New System.Windows.Forms.Label()
        Me.nudLoopAIOffset6 = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAIoffsetUnit3 = New System.Windows.Forms.Label()
        Me.lblLoopAIoffsetUnit6 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.nudLoopAIOffset5 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAGain1 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAIOffset8 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAGain7 = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAIoffsetUnit5 = New System.Windows.Forms.Label()
        Me.nudLoopAGain8 = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAIoffsetUnit1 = New System.Windows.Forms.Label()
        Me.nudLoopAGain5 = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAIoffsetUnit7 = New System.Windows.Forms.Label()
        Me.nudLoopAGain3 = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAIoffsetUnit8 = New System.Windows.Forms.Label()
        Me.nudLoopAGain6 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAIOffset7 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAGain4 = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAPh1Offset = New System.Windows.Forms.Label()
        Me.nudLoopAGain2 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAIOffset1 = New System.Windows.Forms.NumericUpDown()
        Me.chkLoopAPh5 = New System.Windows.Forms.CheckBox()
        Me.chkLoopAPh1 = New System.Windows.Forms.CheckBox()
        Me.chkLoopAPh2 = New System.Windows.Forms.CheckBox()
        Me.chkLoopAPh4 = New System.Windows.Forms.CheckBox()
        Me.chkLoopAPh3 = New System.Windows.Forms.CheckBox()
        Me.btnCurrentSenseDesignTool = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.tbcTopLevel.SuspendLayout()
        Me.tabLoopA.SuspendLayout()
        Me.pnlLoopAControls.SuspendLayout()
        CType(Me.picLoopACurrentSenseCircuit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_LoopA_CurrentReadingTuning.SuspendLayout()
        CType(Me.nudLoopAPositionAdjust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAVoutIoffsetAdjust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAVoutGainAdjust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAIsenGainTC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_LoopA_IsenseGainAdjustByIout.SuspendLayout()
        CType(Me.nudLoopAGainAdjust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopACondition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAIsenGain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_LoopA_ExistingNetwork.SuspendLayout()
        CType(Me.nudLoopARb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAMismatch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopARc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAPS0IOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAPS1IOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAPS2IOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAPS3IOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopB.SuspendLayout()
        Me.pnlLoopBControls.SuspendLayout()
        Me.grp_LoopB_CurrentReadingTuning.SuspendLayout()
        CType(Me.nudLoopBPositionAdjust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBVoutIoffsetAdjust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBIsenGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBVoutGainAdjust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBIsenGainTC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_LoopB_IsenseGainAdjustByIout.SuspendLayout()
        CType(Me.nudLoopBGainAdjust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBCondition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoopBCurrentSenseCircuit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_LoopB_ExistingNetwork.SuspendLayout()
        CType(Me.nudLoopBRb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBMismatch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBRc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBPS0IOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBPS3IOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBPS1IOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBPS2IOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        Me.grpLoopBCal.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.nudLoopBIoffset1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBTotalPS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBIoffset3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBIoffset4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBTotalPS0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBTotalPS3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBTotalPS2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBIoffset2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBGain1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBGain3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBGain4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBGain2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoopACal.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nudLoopATotalPS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopATotalPS0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopATotalPS3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopATotalPS2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAIOffset3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAIOffset2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAIOffset4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAIOffset6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAIOffset5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAGain1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAIOffset8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAGain7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAGain8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAGain5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAGain3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAGain6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAIOffset7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAGain4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAGain2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAIOffset1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbcTopLevel
        '
        Me.tbcTopLevel.Controls.Add(Me.tabLoopA)
        Me.tbcTopLevel.Controls.Add(Me.tabLoopB)
        Me.tbcTopLevel.Controls.Add(Me.TabPage1)
        Me.tbcTopLevel.Location = New System.Drawing.Point(12, 46)
        Me.tbcTopLevel.Name = "tbcTopLevel"
        Me.tbcTopLevel.SelectedIndex = 0
        Me.tbcTopLevel.Size = New System.Drawing.Size(839, 514)
        Me.tbcTopLevel.TabIndex = 0
        '
        'tabLoopA
        '
        Me.tabLoopA.BackColor = System.Drawing.Color.Azure
        Me.tabLoopA.Controls.Add(Me.cboLoopAPowerStage)
        Me.tabLoopA.Controls.Add(Me.Label5)
        Me.tabLoopA.Controls.Add(Me.cboLoopACurrentSenseType)
        Me.tabLoopA.Controls.Add(Me.Label1)
        Me.tabLoopA.Controls.Add(Me.pnlLoopAControls)
        Me.tabLoopA.Controls.Add(Me.nudLoopAPS0IOffset)
        Me.tabLoopA.Controls.Add(Me.lblLoopAPS0Offset)
        Me.tabLoopA.Controls.Add(Me.lblLoopAPS0Unit)
        Me.tabLoopA.Controls.Add(Me.lblLoopAPS1Offset)
        Me.tabLoopA.Controls.Add(Me.lblLoopAPS3Offset)
        Me.tabLoopA.Controls.Add(Me.lblLoopAPS2Offset)
        Me.tabLoopA.Controls.Add(Me.nudLoopAPS1IOffset)
        Me.tabLoopA.Controls.Add(Me.lblLoopAPS1Unit)
        Me.tabLoopA.Controls.Add(Me.lbl_LoopA_IsenGain)
        Me.tabLoopA.Controls.Add(Me.nudLoopAPS2IOffset)
        Me.tabLoopA.Controls.Add(Me.lblLoopAPS3Unit)
        Me.tabLoopA.Controls.Add(Me.lblLoopAPS2Unit)
        Me.tabLoopA.Controls.Add(Me.nudLoopAPS3IOffset)
        Me.tabLoopA.Location = New System.Drawing.Point(4, 24)
        Me.tabLoopA.Name = "tabLoopA"
        Me.tabLoopA.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopA.Size = New System.Drawing.Size(831, 486)
        Me.tabLoopA.TabIndex = 0
        Me.tabLoopA.Text = "Loop A"
        '
        'cboLoopAPowerStage
        '
        Me.cboLoopAPowerStage.BackColor = System.Drawing.Color.White
        Me.cboLoopAPowerStage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAPowerStage.FormattingEnabled = True
        Me.cboLoopAPowerStage.Items.AddRange(New Object() {"N/A (DCR)", "Traveler/Voyager", "Big Rock", "N/A (Sense Resistor)"})
        Me.cboLoopAPowerStage.Location = New System.Drawing.Point(468, 11)
        Me.cboLoopAPowerStage.Name = "cboLoopAPowerStage"
        Me.cboLoopAPowerStage.Size = New System.Drawing.Size(138, 23)
        Me.cboLoopAPowerStage.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(385, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(81, 15)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Power Stage"
        '
        'cboLoopACurrentSenseType
        '
        Me.cboLoopACurrentSenseType.BackColor = System.Drawing.Color.White
        Me.cboLoopACurrentSenseType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopACurrentSenseType.FormattingEnabled = True
        Me.cboLoopACurrentSenseType.Items.AddRange(New Object() {"DCR", "Non-DCR"})
        Me.cboLoopACurrentSenseType.Location = New System.Drawing.Point(195, 11)
        Me.cboLoopACurrentSenseType.Name = "cboLoopACurrentSenseType"
        Me.cboLoopACurrentSenseType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopACurrentSenseType.Size = New System.Drawing.Size(128, 23)
        Me.cboLoopACurrentSenseType.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(74, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Current Sense Type"
        '
        'pnlLoopAControls
        '
        Me.pnlLoopAControls.Controls.Add(Me.picLoopACurrentSenseCircuit)
        Me.pnlLoopAControls.Controls.Add(Me.grp_LoopA_CurrentReadingTuning)
        Me.pnlLoopAControls.Controls.Add(Me.grp_LoopA_ExistingNetwork)
        Me.pnlLoopAControls.Location = New System.Drawing.Point(10, 33)
        Me.pnlLoopAControls.Name = "pnlLoopAControls"
        Me.pnlLoopAControls.Size = New System.Drawing.Size(660, 447)
        Me.pnlLoopAControls.TabIndex = 16
        '
        'picLoopACurrentSenseCircuit
        '
        Me.picLoopACurrentSenseCircuit.Location = New System.Drawing.Point(31, 10)
        Me.picLoopACurrentSenseCircuit.Name = "picLoopACurrentSenseCircuit"
        Me.picLoopACurrentSenseCircuit.Size = New System.Drawing.Size(282, 156)
        Me.picLoopACurrentSenseCircuit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLoopACurrentSenseCircuit.TabIndex = 0
        Me.picLoopACurrentSenseCircuit.TabStop = False
        '
        'grp_LoopA_CurrentReadingTuning
        '
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.Label14)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.chkLoopAIsenGain)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.Label11)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.Label10)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.nudLoopAPositionAdjust)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.nudLoopAVoutIoffsetAdjust)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.Label2)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.Label4)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.nudLoopAVoutGainAdjust)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.Label6)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.nudLoopAIsenGainTC)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.grp_LoopA_IsenseGainAdjustByIout)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.nudLoopAIsenGain)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.lbl_LoopA_DCRTCUnit)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.lbl_LoopA_DCRTC)
        Me.grp_LoopA_CurrentReadingTuning.ForeColor = System.Drawing.Color.Blue
        Me.grp_LoopA_CurrentReadingTuning.Location = New System.Drawing.Point(3, 172)
        Me.grp_LoopA_CurrentReadingTuning.Name = "grp_LoopA_CurrentReadingTuning"
        Me.grp_LoopA_CurrentReadingTuning.Size = New System.Drawing.Size(385, 272)
        Me.grp_LoopA_CurrentReadingTuning.TabIndex = 3
        Me.grp_LoopA_CurrentReadingTuning.TabStop = False
        Me.grp_LoopA_CurrentReadingTuning.Text = "Current Reading Tuning"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(297, 183)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(45, 15)
        Me.Label14.TabIndex = 66
        Me.Label14.Text = "APC/V"
        '
        'chkLoopAIsenGain
        '
        Me.chkLoopAIsenGain.AutoSize = True
        Me.chkLoopAIsenGain.Checked = True
        Me.chkLoopAIsenGain.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLoopAIsenGain.ForeColor = System.Drawing.Color.Black
        Me.chkLoopAIsenGain.Location = New System.Drawing.Point(109, 33)
        Me.chkLoopAIsenGain.Name = "chkLoopAIsenGain"
        Me.chkLoopAIsenGain.Size = New System.Drawing.Size(79, 19)
        Me.chkLoopAIsenGain.TabIndex = 65
        Me.chkLoopAIsenGain.Text = "Isen Gain"
        Me.chkLoopAIsenGain.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(35, 241)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(154, 15)
        Me.Label11.TabIndex = 62
        Me.Label11.Text = "Sampling Position Adjust"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(265, 241)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(20, 15)
        Me.Label10.TabIndex = 61
        Me.Label10.Text = "ns"
        '
        'nudLoopAPositionAdjust
        '
        Me.nudLoopAPositionAdjust.BackColor = System.Drawing.Color.White
        Me.nudLoopAPositionAdjust.Increment = New Decimal(New Integer() {40, 0, 0, 0})
        Me.nudLoopAPositionAdjust.Location = New System.Drawing.Point(191, 238)
        Me.nudLoopAPositionAdjust.Maximum = New Decimal(New Integer() {440, 0, 0, 0})
        Me.nudLoopAPositionAdjust.Minimum = New Decimal(New Integer() {160, 0, 0, -2147483648})
        Me.nudLoopAPositionAdjust.Name = "nudLoopAPositionAdjust"
        Me.nudLoopAPositionAdjust.Size = New System.Drawing.Size(71, 22)
        Me.nudLoopAPositionAdjust.TabIndex = 60
        Me.nudLoopAPositionAdjust.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAPositionAdjust.Value = New Decimal(New Integer() {160, 0, 0, 0})
        '
        'nudLoopAVoutIoffsetAdjust
        '
        Me.nudLoopAVoutIoffsetAdjust.BackColor = System.Drawing.Color.White
        Me.nudLoopAVoutIoffsetAdjust.DecimalPlaces = 7
        Me.nudLoopAVoutIoffsetAdjust.Increment = New Decimal(New Integer() {61035, 0, 0, 458752})
        Me.nudLoopAVoutIoffsetAdjust.Location = New System.Drawing.Point(190, 209)
        Me.nudLoopAVoutIoffsetAdjust.Maximum = New Decimal(New Integer() {7751465, 0, 0, 458752})
        Me.nudLoopAVoutIoffsetAdjust.Minimum = New Decimal(New Integer() {7812500, 0, 0, -2147024896})
        Me.nudLoopAVoutIoffsetAdjust.Name = "nudLoopAVoutIoffsetAdjust"
        Me.nudLoopAVoutIoffsetAdjust.Size = New System.Drawing.Size(101, 22)
        Me.nudLoopAVoutIoffsetAdjust.TabIndex = 19
        Me.nudLoopAVoutIoffsetAdjust.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(49, 213)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(139, 15)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Ioffset Adjust by Vout"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(296, 213)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 15)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "A/V"
        '
        'nudLoopAVoutGainAdjust
        '
        Me.nudLoopAVoutGainAdjust.BackColor = System.Drawing.Color.White
        Me.nudLoopAVoutGainAdjust.DecimalPlaces = 7
        Me.nudLoopAVoutGainAdjust.Increment = New Decimal(New Integer() {15259, 0, 0, 458752})
        Me.nudLoopAVoutGainAdjust.Location = New System.Drawing.Point(190, 179)
        Me.nudLoopAVoutGainAdjust.Maximum = New Decimal(New Integer() {1937893, 0, 0, 458752})
        Me.nudLoopAVoutGainAdjust.Minimum = New Decimal(New Integer() {1953125, 0, 0, -2147024896})
        Me.nudLoopAVoutGainAdjust.Name = "nudLoopAVoutGainAdjust"
        Me.nudLoopAVoutGainAdjust.Size = New System.Drawing.Size(101, 22)
        Me.nudLoopAVoutGainAdjust.TabIndex = 18
        Me.nudLoopAVoutGainAdjust.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(33, 183)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(155, 15)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Isen Gain Adjust by Vout"
        '
        'nudLoopAIsenGainTC
        '
        Me.nudLoopAIsenGainTC.BackColor = System.Drawing.Color.White
        Me.nudLoopAIsenGainTC.DecimalPlaces = 2
        Me.nudLoopAIsenGainTC.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAIsenGainTC.Increment = New Decimal(New Integer() {12207031, 0, 0, 327680})
        Me.nudLoopAIsenGainTC.Location = New System.Drawing.Point(190, 58)
        Me.nudLoopAIsenGainTC.Maximum = New Decimal(New Integer() {3112794, 0, 0, 131072})
        Me.nudLoopAIsenGainTC.Minimum = New Decimal(New Integer() {312501, 0, 0, -2147483648})
        Me.nudLoopAIsenGainTC.Name = "nudLoopAIsenGainTC"
        Me.nudLoopAIsenGainTC.Size = New System.Drawing.Size(79, 20)
        Me.nudLoopAIsenGainTC.TabIndex = 1
        Me.nudLoopAIsenGainTC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grp_LoopA_IsenseGainAdjustByIout
        '
        Me.grp_LoopA_IsenseGainAdjustByIout.Controls.Add(Me.nudLoopAGainAdjust)
        Me.grp_LoopA_IsenseGainAdjustByIout.Controls.Add(Me.lbl_LoopA_GainAdjust)
        Me.grp_LoopA_IsenseGainAdjustByIout.Controls.Add(Me.lbl_LoopA_ConditionUnit)
        Me.grp_LoopA_IsenseGainAdjustByIout.Controls.Add(Me.nudLoopACondition)
        Me.grp_LoopA_IsenseGainAdjustByIout.Controls.Add(Me.lbl_LoopA_Condition)
        Me.grp_LoopA_IsenseGainAdjustByIout.ForeColor = System.Drawing.Color.Blue
        Me.grp_LoopA_IsenseGainAdjustByIout.Location = New System.Drawing.Point(92, 85)
        Me.grp_LoopA_IsenseGainAdjustByIout.Name = "grp_LoopA_IsenseGainAdjustByIout"
        Me.grp_LoopA_IsenseGainAdjustByIout.Size = New System.Drawing.Size(243, 79)
        Me.grp_LoopA_IsenseGainAdjustByIout.TabIndex = 17
        Me.grp_LoopA_IsenseGainAdjustByIout.TabStop = False
        Me.grp_LoopA_IsenseGainAdjustByIout.Text = "Isense Gain Adjust by Iout"
        '
        'nudLoopAGainAdjust
        '
        Me.nudLoopAGainAdjust.BackColor = System.Drawing.Color.White
        Me.nudLoopAGainAdjust.DecimalPlaces = 3
        Me.nudLoopAGainAdjust.Increment = New Decimal(New Integer() {15625, 0, 0, 393216})
        Me.nudLoopAGainAdjust.Location = New System.Drawing.Point(98, 50)
        Me.nudLoopAGainAdjust.Maximum = New Decimal(New Integer() {984375, 0, 0, 393216})
        Me.nudLoopAGainAdjust.Name = "nudLoopAGainAdjust"
        Me.nudLoopAGainAdjust.Size = New System.Drawing.Size(83, 22)
        Me.nudLoopAGainAdjust.TabIndex = 1
        Me.nudLoopAGainAdjust.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_LoopA_GainAdjust
        '
        Me.lbl_LoopA_GainAdjust.AutoSize = True
        Me.lbl_LoopA_GainAdjust.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_GainAdjust.Location = New System.Drawing.Point(20, 54)
        Me.lbl_LoopA_GainAdjust.Name = "lbl_LoopA_GainAdjust"
        Me.lbl_LoopA_GainAdjust.Size = New System.Drawing.Size(76, 15)
        Me.lbl_LoopA_GainAdjust.TabIndex = 11
        Me.lbl_LoopA_GainAdjust.Text = "Gain Adjust"
        '
        'lbl_LoopA_ConditionUnit
        '
        Me.lbl_LoopA_ConditionUnit.AutoSize = True
        Me.lbl_LoopA_ConditionUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_ConditionUnit.Location = New System.Drawing.Point(185, 25)
        Me.lbl_LoopA_ConditionUnit.Name = "lbl_LoopA_ConditionUnit"
        Me.lbl_LoopA_ConditionUnit.Size = New System.Drawing.Size(35, 15)
        Me.lbl_LoopA_ConditionUnit.TabIndex = 10
        Me.lbl_LoopA_ConditionUnit.Text = "A/Ph"
        '
        'nudLoopACondition
        '
        Me.nudLoopACondition.BackColor = System.Drawing.Color.White
        Me.nudLoopACondition.DecimalPlaces = 3
        Me.nudLoopACondition.Increment = New Decimal(New Integer() {97656, 0, 0, 524288})
        Me.nudLoopACondition.Location = New System.Drawing.Point(98, 20)
        Me.nudLoopACondition.Maximum = New Decimal(New Integer() {12402344, 0, 0, 524288})
        Me.nudLoopACondition.Minimum = New Decimal(New Integer() {125, 0, 0, -2147287040})
        Me.nudLoopACondition.Name = "nudLoopACondition"
        Me.nudLoopACondition.Size = New System.Drawing.Size(83, 22)
        Me.nudLoopACondition.TabIndex = 0
        Me.nudLoopACondition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_LoopA_Condition
        '
        Me.lbl_LoopA_Condition.AutoSize = True
        Me.lbl_LoopA_Condition.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_Condition.Location = New System.Drawing.Point(31, 24)
        Me.lbl_LoopA_Condition.Name = "lbl_LoopA_Condition"
        Me.lbl_LoopA_Condition.Size = New System.Drawing.Size(64, 15)
        Me.lbl_LoopA_Condition.TabIndex = 8
        Me.lbl_LoopA_Condition.Text = "Condition"
        '
        'nudLoopAIsenGain
        '
        Me.nudLoopAIsenGain.BackColor = System.Drawing.Color.White
        Me.nudLoopAIsenGain.DecimalPlaces = 4
        Me.nudLoopAIsenGain.Enabled = False
        Me.nudLoopAIsenGain.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAIsenGain.Increment = New Decimal(New Integer() {1953125, 0, 0, 589824})
        Me.nudLoopAIsenGain.Location = New System.Drawing.Point(191, 32)
        Me.nudLoopAIsenGain.Maximum = New Decimal(New Integer() {1998047, 0, 0, 393216})
        Me.nudLoopAIsenGain.Name = "nudLoopAIsenGain"
        Me.nudLoopAIsenGain.Size = New System.Drawing.Size(78, 20)
        Me.nudLoopAIsenGain.TabIndex = 0
        Me.nudLoopAIsenGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAIsenGain.Value = New Decimal(New Integer() {1953125, 0, 0, 589824})
        '
        'lbl_LoopA_DCRTCUnit
        '
        Me.lbl_LoopA_DCRTCUnit.AutoSize = True
        Me.lbl_LoopA_DCRTCUnit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LoopA_DCRTCUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_DCRTCUnit.Location = New System.Drawing.Point(268, 61)
        Me.lbl_LoopA_DCRTCUnit.Name = "lbl_LoopA_DCRTCUnit"
        Me.lbl_LoopA_DCRTCUnit.Size = New System.Drawing.Size(48, 14)
        Me.lbl_LoopA_DCRTCUnit.TabIndex = 16
        Me.lbl_LoopA_DCRTCUnit.Text = "ppm/°C"
        '
        'lbl_LoopA_DCRTC
        '
        Me.lbl_LoopA_DCRTC.AutoSize = True
        Me.lbl_LoopA_DCRTC.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LoopA_DCRTC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_DCRTC.Location = New System.Drawing.Point(112, 61)
        Me.lbl_LoopA_DCRTC.Name = "lbl_LoopA_DCRTC"
        Me.lbl_LoopA_DCRTC.Size = New System.Drawing.Size(75, 14)
        Me.lbl_LoopA_DCRTC.TabIndex = 14
        Me.lbl_LoopA_DCRTC.Text = "Isen Gain TC"
        '
        'grp_LoopA_ExistingNetwork
        '
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopAtMismatch)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.txtLoopAtNetwork)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.txtLoopADCReff)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lbl_LoopA_CalculatedCharacteristics)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.txtLoopAtLDCR)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopAtMismatchUnit)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopADCReff)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.txtLoopALeff)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopADCReffUnit)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopARcUnit)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.nudLoopARb)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopALeff)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.nudLoopAMismatch)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopALeffUnit)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.nudLoopARc)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopARbUnit)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lbl_LoopA_ExistingCharacteristics)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopAtLDCR)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopACb)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopARb)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopAtNetworkUnit)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopAtLDCRUnit)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.cboLoopACb)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopACbUnit)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopAtNetwork)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.chkLoopAUseRc)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.txtLoopAImaxCapability)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.txtLoopAImaxRequirement)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lbl_LoopA_ImaxRequirementUnit)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lbl_LoopA_ImaxRequirement)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lbl_LoopA_ImaxCapabilityUnit)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lbl_LoopA_ImaxCapability)
        Me.grp_LoopA_ExistingNetwork.ForeColor = System.Drawing.Color.Blue
        Me.grp_LoopA_ExistingNetwork.Location = New System.Drawing.Point(394, 16)
        Me.grp_LoopA_ExistingNetwork.Name = "grp_LoopA_ExistingNetwork"
        Me.grp_LoopA_ExistingNetwork.Size = New System.Drawing.Size(263, 404)
        Me.grp_LoopA_ExistingNetwork.TabIndex = 4
        Me.grp_LoopA_ExistingNetwork.TabStop = False
        Me.grp_LoopA_ExistingNetwork.Text = "Existing Network"
        '
        'lblLoopAtMismatch
        '
        Me.lblLoopAtMismatch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAtMismatch.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAtMismatch.Location = New System.Drawing.Point(48, 129)
        Me.lblLoopAtMismatch.Name = "lblLoopAtMismatch"
        Me.lblLoopAtMismatch.Size = New System.Drawing.Size(76, 40)
        Me.lblLoopAtMismatch.TabIndex = 69
        Me.lblLoopAtMismatch.Text = "τ (network) mismatch measured"
        Me.lblLoopAtMismatch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopAtNetwork
        '
        Me.txtLoopAtNetwork.BackColor = System.Drawing.Color.White
        Me.txtLoopAtNetwork.Enabled = False
        Me.txtLoopAtNetwork.Location = New System.Drawing.Point(130, 279)
        Me.txtLoopAtNetwork.Name = "txtLoopAtNetwork"
        Me.txtLoopAtNetwork.Size = New System.Drawing.Size(71, 22)
        Me.txtLoopAtNetwork.TabIndex = 54
        Me.txtLoopAtNetwork.Text = "1"
        Me.txtLoopAtNetwork.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopADCReff
        '
        Me.txtLoopADCReff.BackColor = System.Drawing.Color.White
        Me.txtLoopADCReff.Enabled = False
        Me.txtLoopADCReff.Location = New System.Drawing.Point(130, 196)
        Me.txtLoopADCReff.Name = "txtLoopADCReff"
        Me.txtLoopADCReff.Size = New System.Drawing.Size(71, 22)
        Me.txtLoopADCReff.TabIndex = 49
        Me.txtLoopADCReff.Text = "1"
        Me.txtLoopADCReff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_LoopA_CalculatedCharacteristics
        '
        Me.lbl_LoopA_CalculatedCharacteristics.AutoSize = True
        Me.lbl_LoopA_CalculatedCharacteristics.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LoopA_CalculatedCharacteristics.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_CalculatedCharacteristics.Location = New System.Drawing.Point(58, 176)
        Me.lbl_LoopA_CalculatedCharacteristics.Name = "lbl_LoopA_CalculatedCharacteristics"
        Me.lbl_LoopA_CalculatedCharacteristics.Size = New System.Drawing.Size(170, 12)
        Me.lbl_LoopA_CalculatedCharacteristics.TabIndex = 60
        Me.lbl_LoopA_CalculatedCharacteristics.Text = "Calculated Characteristics:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtLoopAtLDCR
        '
        Me.txtLoopAtLDCR.BackColor = System.Drawing.Color.White
        Me.txtLoopAtLDCR.Enabled = False
        Me.txtLoopAtLDCR.Location = New System.Drawing.Point(130, 254)
        Me.txtLoopAtLDCR.Name = "txtLoopAtLDCR"
        Me.txtLoopAtLDCR.Size = New System.Drawing.Size(71, 22)
        Me.txtLoopAtLDCR.TabIndex = 52
        Me.txtLoopAtLDCR.Text = "1"
        Me.txtLoopAtLDCR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAtMismatchUnit
        '
        Me.lblLoopAtMismatchUnit.AutoSize = True
        Me.lblLoopAtMismatchUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAtMismatchUnit.Location = New System.Drawing.Point(201, 139)
        Me.lblLoopAtMismatchUnit.Name = "lblLoopAtMismatchUnit"
        Me.lblLoopAtMismatchUnit.Size = New System.Drawing.Size(15, 15)
        Me.lblLoopAtMismatchUnit.TabIndex = 59
        Me.lblLoopAtMismatchUnit.Text = "%"
        '
        'lblLoopADCReff
        '
        Me.lblLoopADCReff.AutoSize = True
        Me.lblLoopADCReff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopADCReff.Location = New System.Drawing.Point(39, 201)
        Me.lblLoopADCReff.Name = "lblLoopADCReff"
        Me.lblLoopADCReff.Size = New System.Drawing.Size(85, 15)
        Me.lblLoopADCReff.TabIndex = 61
        Me.lblLoopADCReff.Text = "DCReff@25°C"
        '
        'txtLoopALeff
        '
        Me.txtLoopALeff.BackColor = System.Drawing.Color.White
        Me.txtLoopALeff.Enabled = False
        Me.txtLoopALeff.Location = New System.Drawing.Point(130, 226)
        Me.txtLoopALeff.Name = "txtLoopALeff"
        Me.txtLoopALeff.Size = New System.Drawing.Size(71, 22)
        Me.txtLoopALeff.TabIndex = 50
        Me.txtLoopALeff.Text = "1"
        Me.txtLoopALeff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopADCReffUnit
        '
        Me.lblLoopADCReffUnit.AutoSize = True
        Me.lblLoopADCReffUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopADCReffUnit.Location = New System.Drawing.Point(203, 201)
        Me.lblLoopADCReffUnit.Name = "lblLoopADCReffUnit"
        Me.lblLoopADCReffUnit.Size = New System.Drawing.Size(27, 15)
        Me.lblLoopADCReffUnit.TabIndex = 62
        Me.lblLoopADCReffUnit.Text = "mΩ"
        '
        'lblLoopARcUnit
        '
        Me.lblLoopARcUnit.AutoSize = True
        Me.lblLoopARcUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopARcUnit.Location = New System.Drawing.Point(200, 110)
        Me.lblLoopARcUnit.Name = "lblLoopARcUnit"
        Me.lblLoopARcUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblLoopARcUnit.TabIndex = 56
        Me.lblLoopARcUnit.Text = "Ω"
        '
        'nudLoopARb
        '
        Me.nudLoopARb.BackColor = System.Drawing.Color.White
        Me.nudLoopARb.Location = New System.Drawing.Point(127, 78)
        Me.nudLoopARb.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nudLoopARb.Name = "nudLoopARb"
        Me.nudLoopARb.Size = New System.Drawing.Size(71, 22)
        Me.nudLoopARb.TabIndex = 44
        Me.nudLoopARb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopARb.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblLoopALeff
        '
        Me.lblLoopALeff.AutoSize = True
        Me.lblLoopALeff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopALeff.Location = New System.Drawing.Point(58, 229)
        Me.lblLoopALeff.Name = "lblLoopALeff"
        Me.lblLoopALeff.Size = New System.Drawing.Size(66, 15)
        Me.lblLoopALeff.TabIndex = 63
        Me.lblLoopALeff.Text = "Leff@25°C"
        '
        'nudLoopAMismatch
        '
        Me.nudLoopAMismatch.BackColor = System.Drawing.Color.White
        Me.nudLoopAMismatch.Location = New System.Drawing.Point(127, 136)
        Me.nudLoopAMismatch.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.nudLoopAMismatch.Minimum = New Decimal(New Integer() {300, 0, 0, -2147483648})
        Me.nudLoopAMismatch.Name = "nudLoopAMismatch"
        Me.nudLoopAMismatch.Size = New System.Drawing.Size(71, 22)
        Me.nudLoopAMismatch.TabIndex = 47
        Me.nudLoopAMismatch.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopALeffUnit
        '
        Me.lblLoopALeffUnit.AutoSize = True
        Me.lblLoopALeffUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopALeffUnit.Location = New System.Drawing.Point(203, 229)
        Me.lblLoopALeffUnit.Name = "lblLoopALeffUnit"
        Me.lblLoopALeffUnit.Size = New System.Drawing.Size(23, 15)
        Me.lblLoopALeffUnit.TabIndex = 64
        Me.lblLoopALeffUnit.Text = "nH"
        '
        'nudLoopARc
        '
        Me.nudLoopARc.BackColor = System.Drawing.Color.White
        Me.nudLoopARc.Location = New System.Drawing.Point(127, 107)
        Me.nudLoopARc.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nudLoopARc.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopARc.Name = "nudLoopARc"
        Me.nudLoopARc.Size = New System.Drawing.Size(71, 22)
        Me.nudLoopARc.TabIndex = 45
        Me.nudLoopARc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopARc.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblLoopARbUnit
        '
        Me.lblLoopARbUnit.AutoSize = True
        Me.lblLoopARbUnit.ForeColor = System.Drawing.SystemColors.ControlText
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
