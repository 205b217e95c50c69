Partial Class SequoiaPowerStateTransition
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SequoiaPowerStateTransition))
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.tbcTopLevel = New System.Windows.Forms.TabControl()
        Me.tabLoopA = New System.Windows.Forms.TabPage()
        Me.chkLoopAIgnoreSetPS = New System.Windows.Forms.CheckBox()
        Me.tbcLoopA = New System.Windows.Forms.TabControl()
        Me.tabLoopAPS0PS4 = New System.Windows.Forms.TabPage()
        Me.txtLoopARebalancingTime = New System.Windows.Forms.TextBox()
        Me.nudLoopARebalancingTime = New System.Windows.Forms.NumericUpDown()
        Me.grpLoopAPOL = New System.Windows.Forms.GroupBox()
        Me.btnLoopAATRThreshold = New System.Windows.Forms.Button()
        Me.cboLoopAAtrPs2 = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cboLoopAAtrPs1 = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkLoopAPS3PFM = New System.Windows.Forms.CheckBox()
        Me.chkLoopAPS2PFM = New System.Windows.Forms.CheckBox()
        Me.chkLoopAPS1PFM = New System.Windows.Forms.CheckBox()
        Me.chkLoopAPS0PFM = New System.Windows.Forms.CheckBox()
        Me.cboLoopAAutoPhasing = New System.Windows.Forms.ComboBox()
        Me.lblLoopAAutoPhasing = New System.Windows.Forms.Label()
        Me.pnlLoopAPOL = New System.Windows.Forms.Panel()
        Me.cboLoopAPS3PFM = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cboLoopAPS2AutoPhasing = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cboLoopAPS1AutoPhasing = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cboLoopAPS0AutoPhasing = New System.Windows.Forms.ComboBox()
        Me.lblLoopAPS0AutoPhasing = New System.Windows.Forms.Label()
        Me.tabLoopAAutoPhasing = New System.Windows.Forms.TabPage()
        Me.cboLoopAHysteresis = New System.Windows.Forms.ComboBox()
        Me.txtLoopADropDelay = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtLoopAPhaseAddTo8Phase = New System.Windows.Forms.TextBox()
        Me.txtLoopAPhaseAddTo7Phase = New System.Windows.Forms.TextBox()
        Me.txtLoopAPhaseAddTo6Phase = New System.Windows.Forms.TextBox()
        Me.txtLoopAPhaseAddTo5Phase = New System.Windows.Forms.TextBox()
        Me.txtLoopAPhaseAddTo4Phase = New System.Windows.Forms.TextBox()
        Me.txtLoopAPhaseAddTo2Phase = New System.Windows.Forms.TextBox()
        Me.txtLoopAPhaseAddTo3Phase = New System.Windows.Forms.TextBox()
        Me.lblLoopAPhaseAddTo8Phase = New System.Windows.Forms.Label()
        Me.lblLoopAPhaseAddTo8PhaseUnit = New System.Windows.Forms.Label()
        Me.lblLoopAPhaseAddTo7Phase = New System.Windows.Forms.Label()
        Me.lblLoopAPhaseAddTo7PhaseUnit = New System.Windows.Forms.Label()
        Me.lblLoopAPhaseAddTo6Phase = New System.Windows.Forms.Label()
        Me.lblLoopAPhaseAddTo6PhaseUnit = New System.Windows.Forms.Label()
        Me.lblLoopAPhaseAddTo5Phase = New System.Windows.Forms.Label()
        Me.lblLoopAPhaseAddTo5PhaseUnit = New System.Windows.Forms.Label()
        Me.lblLoopAPhaseAddTo4Phase = New System.Windows.Forms.Label()
        Me.lblLoopAPhaseAddTo4PhaseUnit = New System.Windows.Forms.Label()
        Me.lblLoopAPhaseAddTo3Phase = New System.Windows.Forms.Label()
        Me.lblLoopAPhaseAddTo3PhaseUnit = New System.Windows.Forms.Label()
        Me.lblLoopAPhaseAddTo2Phase = New System.Windows.Forms.Label()
        Me.lblLoopAPhaseAddTo2PhaseUnit = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.nudLoopAVinScaleFactor = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.nudLoopAPhaseAddVerrorThreshold = New System.Windows.Forms.NumericUpDown()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.nudLoopADropDelay = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblLoopAPhaseDropTo7PhaseUnit = New System.Windows.Forms.Label()
        Me.lblLoopAPhaseDropTo7Phase = New System.Windows.Forms.Label()
        Me.nudLoopAPhaseDropTo7Phase = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAPhaseDropTo6PhaseUnit = New System.Windows.Forms.Label()
        Me.lblLoopAPhaseDropTo6Phase = New System.Windows.Forms.Label()
        Me.nudLoopAPhaseDropTo6Phase = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAPhaseDropTo5PhaseUnit = New System.Windows.Forms.Label()
        Me.lblLoopAPhaseDropTo5Phase = New System.Windows.Forms.Label()
        Me.nudLoopAPhaseDropTo5Phase = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAPhaseDropTo4PhaseUnit = New System.Windows.Forms.Label()
        Me.lblLoopAPhaseDropTo4Phase = New System.Windows.Forms.Label()
        Me.nudLoopAPhaseDropTo4Phase = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAPhaseDropTo3PhaseUnit = New System.Windows.Forms.Label()
        Me.lblLoopAPhaseDropTo3Phase = New System.Windows.Forms.Label()
        Me.nudLoopAPhaseDropTo3Phase = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAPhaseDropTo2PhaseUnit = New System.Windows.Forms.Label()
        Me.lblLoopAPhaseDropTo2Phase = New System.Windows.Forms.Label()
        Me.nudLoopAPhaseDropTo2Phase = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAPhaseDropTo1PhaseUnit = New System.Windows.Forms.Label()
        Me.lblLoopAPhaseDropTo1Phase = New System.Windows.Forms.Label()
        Me.nudLoopAPhaseDropTo1Phase = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tabLoopAPFM = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.nudLoopAMinHizDurationExitPFM = New System.Windows.Forms.NumericUpDown()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.nudLoopAVdropThresholdExitPFM = New System.Windows.Forms.NumericUpDown()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.nudLoopACurrentThresholdExitPFM = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.nudLoopACurrentThresholdEnterPFM = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtLoopATonPulseWidth = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudLoopATonPulseWidth = New System.Windows.Forms.NumericUpDown()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.nudLoopAKpAVP = New System.Windows.Forms.NumericUpDown()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.nudLoopAOffsetVout = New System.Windows.Forms.NumericUpDown()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.nudLoopALoadlineInPFM = New System.Windows.Forms.NumericUpDown()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.nudLoopAHiZDelayCompensation = New System.Windows.Forms.NumericUpDown()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.nudLoopACurrentReadingGainAdjust = New System.Windows.Forms.NumericUpDown()
        Me.btnLoopAEditInductor = New System.Windows.Forms.Button()
        Me.txtLoopAInductor = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.tabLoopB = New System.Windows.Forms.TabPage()
        Me.chkLoopBIgnoreSetPS = New System.Windows.Forms.CheckBox()
        Me.tbcLoopB = New System.Windows.Forms.TabControl()
        Me.tabLoopBPS0PS4 = New System.Windows.Forms.TabPage()
        Me.txtLoopBRebalancingTime = New System.Windows.Forms.TextBox()
        Me.nudLoopBRebalancingTime = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grpLoopBPOL = New System.Windows.Forms.GroupBox()
        Me.btnLoopBATRThreshold = New System.Windows.Forms.Button()
        Me.cboLoopBAtrPs2 = New System.Windows.Forms.ComboBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.cboLoopBAtrPs1 = New System.Windows.Forms.ComboBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.chkLoopBPS3PFM = New System.Windows.Forms.CheckBox()
        Me.chkLoopBPS2PFM = New System.Windows.Forms.CheckBox()
        Me.chkLoopBPS1PFM = New System.Windows.Forms.CheckBox()
        Me.chkLoopBPS0PFM = New System.Windows.Forms.CheckBox()
        Me.cboLoopBAutoPhasing = New System.Windows.Forms.ComboBox()
        Me.lblLoopBAutoPhasing = New System.Windows.Forms.Label()
        Me.pnlLoopBPOL = New System.Windows.Forms.Panel()
        Me.cboLoopBPS3PFM = New System.Windows.Forms.ComboBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.cboLoopBPS2AutoPhasing = New System.Windows.Forms.ComboBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.cboLoopBPS1AutoPhasing = New System.Windows.Forms.ComboBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.cboLoopBPS0AutoPhasing = New System.Windows.Forms.ComboBox()
        Me.lblLoopBPS0AutoPhasing = New System.Windows.Forms.Label()
        Me.tabLoopBAutoPhasing = New System.Windows.Forms.TabPage()
        Me.cboLoopBHysteresis = New System.Windows.Forms.ComboBox()
        Me.txtLoopBDropDelay = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.txtLoopBPhaseAddTo4Phase = New System.Windows.Forms.TextBox()
        Me.txtLoopBPhaseAddTo3Phase = New System.Windows.Forms.TextBox()
        Me.txtLoopBPhaseAddTo2Phase = New System.Windows.Forms.TextBox()
        Me.lblLoopBPhaseAddTo4Phase = New System.Windows.Forms.Label()
        Me.lblLoopBPhaseAddTo4PhaseUnit = New System.Windows.Forms.Label()
        Me.lblLoopBPhaseAddTo3Phase = New System.Windows.Forms.Label()
        Me.lblLoopBPhaseAddTo3PhaseUnit = New System.Windows.Forms.Label()
        Me.lblLoopBPhaseAddTo2Phase = New System.Windows.Forms.Label()
        Me.lblLoopBPhaseAddTo2PhaseUnit = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.nudLoopBVinScaleFactor = New System.Windows.Forms.NumericUpDown()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.nudLoopBPhaseAddVerrorThreshold = New System.Windows.Forms.NumericUpDown()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.nudLoopBDropDelay = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.lblLoopBPhaseDropTo3PhaseUnit = New System.Windows.Forms.Label()
        Me.lblLoopBPhaseDropTo3Phase = New System.Windows.Forms.Label()
        Me.nudLoopBPhaseDropTo3Phase = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBPhaseDropTo2PhaseUnit = New System.Windows.Forms.Label()
        Me.lblLoopBPhaseDropTo2Phase = New System.Windows.Forms.Label()
        Me.nudLoopBPhaseDropTo2Phase = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBPhaseDropTo1PhaseUnit = New System.Windows.Forms.Label()
        Me.lblLoopBPhaseDropTo1Phase = New System.Windows.Forms.Label()
        Me.nudLoopBPhaseDropTo1Phase = New System.Windows.Forms.NumericUpDown()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.tabLoopBPFM = New System.Windows.Forms.TabPage()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.nudLoopBMinHizDurationExitPFM = New System.Windows.Forms.NumericUpDown()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.nudLoopBVdropThresholdExitPFM = New System.Windows.Forms.NumericUpDown()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.nudLoopBCurrentThresholdExitPFM = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.nudLoopBCurrentThresholdEnterPFM = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.txtLoopBTonPulseWidth = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nudLoopBTonPulseWidth = New System.Windows.Forms.NumericUpDown()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.nudLoopBKpAVP = New System.Windows.Forms.NumericUpDown()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.nudLoopBOffsetVout = New System.Windows.Forms.NumericUpDown()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.nudLoopBLoadlineInPFM = New System.Windows.Forms.NumericUpDown()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.nudLoopBHiZDelayCompensation = New System.Windows.Forms.NumericUpDown()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.nudLoopBCurrentReadingGainAdjust = New System.Windows.Forms.NumericUpDown()
        Me.btnLoopBEditInductor = New System.Windows.Forms.Button()
        Me.txtLoopBInductor = New System.Windows.Forms.TextBox()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.tbcTopLevel.SuspendLayout()
        Me.tabLoopA.SuspendLayout()
        Me.tbcLoopA.SuspendLayout()
        Me.tabLoopAPS0PS4.SuspendLayout()
        CType(Me.nudLoopARebalancingTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoopAPOL.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.pnlLoopAPOL.SuspendLayout()
        Me.tabLoopAAutoPhasing.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudLoopAVinScaleFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAPhaseAddVerrorThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopADropDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudLoopAPhaseDropTo7Phase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAPhaseDropTo6Phase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAPhaseDropTo5Phase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAPhaseDropTo4Phase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAPhaseDropTo3Phase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAPhaseDropTo2Phase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAPhaseDropTo1Phase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopAPFM.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.nudLoopAMinHizDurationExitPFM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAVdropThresholdExitPFM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopACurrentThresholdExitPFM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.nudLoopACurrentThresholdEnterPFM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.nudLoopATonPulseWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAKpAVP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAOffsetVout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopALoadlineInPFM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAHiZDelayCompensation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopACurrentReadingGainAdjust, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopB.SuspendLayout()
        Me.tbcLoopB.SuspendLayout()
        Me.tabLoopBPS0PS4.SuspendLayout()
        CType(Me.nudLoopBRebalancingTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoopBPOL.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.pnlLoopBPOL.SuspendLayout()
        Me.tabLoopBAutoPhasing.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.nudLoopBVinScaleFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBPhaseAddVerrorThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBDropDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        CType(Me.nudLoopBPhaseDropTo3Phase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBPhaseDropTo2Phase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBPhaseDropTo1Phase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopBPFM.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        CType(Me.nudLoopBMinHizDurationExitPFM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBVdropThresholdExitPFM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBCurrentThresholdExitPFM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox13.SuspendLayout()
        CType(Me.nudLoopBCurrentThresholdEnterPFM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        CType(Me.nudLoopBTonPulseWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBKpAVP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBOffsetVout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBLoadlineInPFM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBHiZDelayCompensation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBCurrentReadingGainAdjust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("Lucida Sans", 9.0!)
        Me.btnClose.Location = New System.Drawing.Point(414, 464)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 27)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Font = New System.Drawing.Font("Lucida Sans", 9.0!)
        Me.btnWrite.Location = New System.Drawing.Point(35, 464)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(120, 27)
        Me.btnWrite.TabIndex = 1
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'tbcTopLevel
        '
        Me.tbcTopLevel.Controls.Add(Me.tabLoopA)
        Me.tbcTopLevel.Controls.Add(Me.tabLoopB)
        Me.tbcTopLevel.Font = New System.Drawing.Font("Lucida Sans", 9.0!)
        Me.tbcTopLevel.Location = New System.Drawing.Point(12, 11)
        Me.tbcTopLevel.Name = "tbcTopLevel"
        Me.tbcTopLevel.SelectedIndex = 0
        Me.tbcTopLevel.Size = New System.Drawing.Size(606, 441)
        Me.tbcTopLevel.TabIndex = 0
        '
        'tabLoopA
        '
        Me.tabLoopA.BackColor = System.Drawing.Color.Azure
        Me.tabLoopA.Controls.Add(Me.chkLoopAIgnoreSetPS)
        Me.tabLoopA.Controls.Add(Me.tbcLoopA)
        Me.tabLoopA.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabLoopA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabLoopA.Location = New System.Drawing.Point(4, 24)
        Me.tabLoopA.Name = "tabLoopA"
        Me.tabLoopA.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopA.Size = New System.Drawing.Size(598, 413)
        Me.tabLoopA.TabIndex = 0
        Me.tabLoopA.Text = "Loop A"
        '
        'chkLoopAIgnoreSetPS
        '
        Me.chkLoopAIgnoreSetPS.AutoSize = True
        Me.chkLoopAIgnoreSetPS.Location = New System.Drawing.Point(246, 6)
        Me.chkLoopAIgnoreSetPS.Name = "chkLoopAIgnoreSetPS"
        Me.chkLoopAIgnoreSetPS.Size = New System.Drawing.Size(343, 19)
        Me.chkLoopAIgnoreSetPS.TabIndex = 0
        Me.chkLoopAIgnoreSetPS.Text = "No phase count change by Set Powerstate Command"
        Me.chkLoopAIgnoreSetPS.UseVisualStyleBackColor = True
        '
        'tbcLoopA
        '
        Me.tbcLoopA.Controls.Add(Me.tabLoopAPS0PS4)
        Me.tbcLoopA.Controls.Add(Me.tabLoopAAutoPhasing)
        Me.tbcLoopA.Controls.Add(Me.tabLoopAPFM)
        Me.tbcLoopA.Location = New System.Drawing.Point(6, 21)
        Me.tbcLoopA.Name = "tbcLoopA"
        Me.tbcLoopA.SelectedIndex = 0
        Me.tbcLoopA.Size = New System.Drawing.Size(586, 388)
        Me.tbcLoopA.TabIndex = 1
        '
        'tabLoopAPS0PS4
        '
        Me.tabLoopAPS0PS4.BackColor = System.Drawing.Color.Azure
        Me.tabLoopAPS0PS4.Controls.Add(Me.txtLoopARebalancingTime)
        Me.tabLoopAPS0PS4.Controls.Add(Me.nudLoopARebalancingTime)
        Me.tabLoopAPS0PS4.Controls.Add(Me.grpLoopAPOL)
        Me.tabLoopAPS0PS4.Controls.Add(Me.Label22)
        Me.tabLoopAPS0PS4.Controls.Add(Me.Label21)
        Me.tabLoopAPS0PS4.Controls.Add(Me.GroupBox3)
        Me.tabLoopAPS0PS4.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabLoopAPS0PS4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabLoopAPS0PS4.Location = New System.Drawing.Point(4, 24)
        Me.tabLoopAPS0PS4.Name = "tabLoopAPS0PS4"
        Me.tabLoopAPS0PS4.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopAPS0PS4.Size = New System.Drawing.Size(578, 360)
        Me.tabLoopAPS0PS4.TabIndex = 0
        Me.tabLoopAPS0PS4.Text = "PS0 - PS4"
        '
        'txtLoopARebalancingTime
        '
        Me.txtLoopARebalancingTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopARebalancingTime.Enabled = False
        Me.txtLoopARebalancingTime.Location = New System.Drawing.Point(414, 204)
        Me.txtLoopARebalancingTime.Name = "txtLoopARebalancingTime"
        Me.txtLoopARebalancingTime.ReadOnly = True
        Me.txtLoopARebalancingTime.Size = New System.Drawing.Size(49, 22)
        Me.txtLoopARebalancingTime.TabIndex = 52
        Me.txtLoopARebalancingTime.Text = "0"
        Me.txtLoopARebalancingTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopARebalancingTime
        '
        Me.nudLoopARebalancingTime.Location = New System.Drawing.Point(353, 204)
        Me.nudLoopARebalancingTime.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.nudLoopARebalancingTime.Name = "nudLoopARebalancingTime"
        Me.nudLoopARebalancingTime.Size = New System.Drawing.Size(55, 22)
        Me.nudLoopARebalancingTime.TabIndex = 51
        Me.nudLoopARebalancingTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopARebalancingTime.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'grpLoopAPOL
        '
        Me.grpLoopAPOL.Controls.Add(Me.btnLoopAATRThreshold)
        Me.grpLoopAPOL.Controls.Add(Me.cboLoopAAtrPs2)
        Me.grpLoopAPOL.Controls.Add(Me.Label25)
        Me.grpLoopAPOL.Controls.Add(Me.cboLoopAAtrPs1)
        Me.grpLoopAPOL.Controls.Add(Me.Label26)
        Me.grpLoopAPOL.Location = New System.Drawing.Point(9, 232)
        Me.grpLoopAPOL.Name = "grpLoopAPOL"
        Me.grpLoopAPOL.Size = New System.Drawing.Size(557, 125)
        Me.grpLoopAPOL.TabIndex = 2
        Me.grpLoopAPOL.TabStop = False
        Me.grpLoopAPOL.Text = "ATR Behavior in non-PS0 Mode"
        '
        'btnLoopAATRThreshold
        '
        Me.btnLoopAATRThreshold.Location = New System.Drawing.Point(227, 90)
        Me.btnLoopAATRThreshold.Name = "btnLoopAATRThreshold"
        Me.btnLoopAATRThreshold.Size = New System.Drawing.Size(150, 23)
        Me.btnLoopAATRThreshold.TabIndex = 2
        Me.btnLoopAATRThreshold.Text = "ATR Threshold Setting"
        Me.btnLoopAATRThreshold.UseVisualStyleBackColor = True
        '
        'cboLoopAAtrPs2
        '
        Me.cboLoopAAtrPs2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAtrPs2.FormattingEnabled = True
        Me.cboLoopAAtrPs2.Items.AddRange(New Object() {"Disabled", "Programmable Threshold"})
        Me.cboLoopAAtrPs2.Location = New System.Drawing.Point(192, 57)
        Me.cboLoopAAtrPs2.Name = "cboLoopAAtrPs2"
        Me.cboLoopAAtrPs2.Size = New System.Drawing.Size(224, 23)
        Me.cboLoopAAtrPs2.TabIndex = 1
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(108, 60)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(80, 15)
        Me.Label25.TabIndex = 2
        Me.Label25.Text = "In PS2 Mode"
        '
        'cboLoopAAtrPs1
        '
        Me.cboLoopAAtrPs1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAtrPs1.FormattingEnabled = True
        Me.cboLoopAAtrPs1.Items.AddRange(New Object() {"Disabled", "Programmable Threshold"})
        Me.cboLoopAAtrPs1.Location = New System.Drawing.Point(192, 29)
        Me.cboLoopAAtrPs1.Name = "cboLoopAAtrPs1"
        Me.cboLoopAAtrPs1.Size = New System.Drawing.Size(224, 23)
        Me.cboLoopAAtrPs1.TabIndex = 0
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(108, 32)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(80, 15)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "In PS1 Mode"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(465, 208)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(20, 15)
        Me.Label22.TabIndex = 17
        Me.Label22.Text = "us"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(56, 207)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(295, 15)
        Me.Label21.TabIndex = 8
        Me.Label21.Text = "Current Rebalancing Time before Phase Dropping"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkLoopAPS3PFM)
        Me.GroupBox3.Controls.Add(Me.chkLoopAPS2PFM)
        Me.GroupBox3.Controls.Add(Me.chkLoopAPS1PFM)
        Me.GroupBox3.Controls.Add(Me.chkLoopAPS0PFM)
        Me.GroupBox3.Controls.Add(Me.cboLoopAAutoPhasing)
        Me.GroupBox3.Controls.Add(Me.lblLoopAAutoPhasing)
        Me.GroupBox3.Controls.Add(Me.pnlLoopAPOL)
        Me.GroupBox3.Controls.Add(Me.cboLoopAPS0AutoPhasing)
        Me.GroupBox3.Controls.Add(Me.lblLoopAPS0AutoPhasing)
        Me.GroupBox3.Location = New System.Drawing.Point(9, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(557, 190)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Auto Phasing && PPM"
        '
        'chkLoopAPS3PFM
        '
        Me.chkLoopAPS3PFM.AutoSize = True
        Me.chkLoopAPS3PFM.Location = New System.Drawing.Point(405, 98)
        Me.chkLoopAPS3PFM.Name = "chkLoopAPS3PFM"
        Me.chkLoopAPS3PFM.Size = New System.Drawing.Size(125, 19)
        Me.chkLoopAPS3PFM.TabIndex = 13
        Me.chkLoopAPS3PFM.Text = "PS3 PFM Enabled"
        Me.chkLoopAPS3PFM.UseVisualStyleBackColor = True
        '
        'chkLoopAPS2PFM
        '
        Me.chkLoopAPS2PFM.AutoSize = True
        Me.chkLoopAPS2PFM.Location = New System.Drawing.Point(405, 73)
        Me.chkLoopAPS2PFM.Name = "chkLoopAPS2PFM"
        Me.chkLoopAPS2PFM.Size = New System.Drawing.Size(125, 19)
        Me.chkLoopAPS2PFM.TabIndex = 12
        Me.chkLoopAPS2PFM.Text = "PS2 PFM Enabled"
        Me.chkLoopAPS2PFM.UseVisualStyleBackColor = True
        '
        'chkLoopAPS1PFM
        '
        Me.chkLoopAPS1PFM.AutoSize = True
        Me.chkLoopAPS1PFM.Location = New System.Drawing.Point(405, 48)
        Me.chkLoopAPS1PFM.Name = "chkLoopAPS1PFM"
        Me.chkLoopAPS1PFM.Size = New System.Drawing.Size(125, 19)
        Me.chkLoopAPS1PFM.TabIndex = 11
        Me.chkLoopAPS1PFM.Text = "PS1 PFM Enabled"
        Me.chkLoopAPS1PFM.UseVisualStyleBackColor = True
        '
        'chkLoopAPS0PFM
        '
        Me.chkLoopAPS0PFM.AutoSize = True
        Me.chkLoopAPS0PFM.Location = New System.Drawing.Point(405, 24)
        Me.chkLoopAPS0PFM.Name = "chkLoopAPS0PFM"
        Me.chkLoopAPS0PFM.Size = New System.Drawing.Size(125, 19)
        Me.chkLoopAPS0PFM.TabIndex = 10
        Me.chkLoopAPS0PFM.Text = "PS0 PFM Enabled"
        Me.chkLoopAPS0PFM.UseVisualStyleBackColor = True
        '
        'cboLoopAAutoPhasing
        '
        Me.cboLoopAAutoPhasing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAutoPhasing.FormattingEnabled = True
        Me.cboLoopAAutoPhasing.Items.AddRange(New Object() {"Automatic", "Manual", "Disabled"})
        Me.cboLoopAAutoPhasing.Location = New System.Drawing.Point(144, 25)
        Me.cboLoopAAutoPhasing.Name = "cboLoopAAutoPhasing"
        Me.cboLoopAAutoPhasing.Size = New System.Drawing.Size(224, 23)
        Me.cboLoopAAutoPhasing.TabIndex = 8
        '
        'lblLoopAAutoPhasing
        '
        Me.lblLoopAAutoPhasing.AutoSize = True
        Me.lblLoopAAutoPhasing.Location = New System.Drawing.Point(3, 28)
        Me.lblLoopAAutoPhasing.Name = "lblLoopAAutoPhasing"
        Me.lblLoopAAutoPhasing.Size = New System.Drawing.Size(134, 15)
        Me.lblLoopAAutoPhasing.TabIndex = 9
        Me.lblLoopAAutoPhasing.Text = "Auto Phasing Method"
        '
        'pnlLoopAPOL
        '
        Me.pnlLoopAPOL.Controls.Add(Me.cboLoopAPS3PFM)
        Me.pnlLoopAPOL.Controls.Add(Me.Label20)
        Me.pnlLoopAPOL.Controls.Add(Me.cboLoopAPS2AutoPhasing)
        Me.pnlLoopAPOL.Controls.Add(Me.Label19)
        Me.pnlLoopAPOL.Controls.Add(Me.cboLoopAPS1AutoPhasing)
        Me.pnlLoopAPOL.Controls.Add(Me.Label18)
        Me.pnlLoopAPOL.Location = New System.Drawing.Point(17, 79)
        Me.pnlLoopAPOL.Name = "pnlLoopAPOL"
        Me.pnlLoopAPOL.Size = New System.Drawing.Size(376, 98)
        Me.pnlLoopAPOL.TabIndex = 7
        '
        'cboLoopAPS3PFM
        '
        Me.cboLoopAPS3PFM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAPS3PFM.FormattingEnabled = True
        Me.cboLoopAPS3PFM.Items.AddRange(New Object() {"Disabled", "Auto Phasing Enabled only", "Both Auto Phase and PFM Enabled"})
        Me.cboLoopAPS3PFM.Location = New System.Drawing.Point(127, 66)
        Me.cboLoopAPS3PFM.Name = "cboLoopAPS3PFM"
        Me.cboLoopAPS3PFM.Size = New System.Drawing.Size(224, 23)
        Me.cboLoopAPS3PFM.TabIndex = 3
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(66, 69)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(56, 15)
        Me.Label20.TabIndex = 6
        Me.Label20.Text = "PS3 PFM"
        '
        'cboLoopAPS2AutoPhasing
        '
        Me.cboLoopAPS2AutoPhasing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAPS2AutoPhasing.FormattingEnabled = True
        Me.cboLoopAPS2AutoPhasing.Items.AddRange(New Object() {"Disabled", "Auto Phasing Enabled only", "Both Auto Phase and PFM Enabled"})
        Me.cboLoopAPS2AutoPhasing.Location = New System.Drawing.Point(127, 38)
        Me.cboLoopAPS2AutoPhasing.Name = "cboLoopAPS2AutoPhasing"
        Me.cboLoopAPS2AutoPhasing.Size = New System.Drawing.Size(224, 23)
        Me.cboLoopAPS2AutoPhasing.TabIndex = 2
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(15, 41)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(109, 15)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "PS2 Auto Phasing"
        '
        'cboLoopAPS1AutoPhasing
        '
        Me.cboLoopAPS1AutoPhasing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAPS1AutoPhasing.FormattingEnabled = True
        Me.cboLoopAPS1AutoPhasing.Items.AddRange(New Object() {"Disabled", "Auto Phasing Enabled only", "Both Auto Phase and PFM Enabled"})
        Me.cboLoopAPS1AutoPhasing.Location = New System.Drawing.Point(127, 10)
        Me.cboLoopAPS1AutoPhasing.Name = "cboLoopAPS1AutoPhasing"
        Me.cboLoopAPS1AutoPhasing.Size = New System.Drawing.Size(224, 23)
        Me.cboLoopAPS1AutoPhasing.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(15, 13)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(109, 15)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "PS1 Auto Phasing"
        '
        'cboLoopAPS0AutoPhasing
        '
        Me.cboLoopAPS0AutoPhasing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAPS0AutoPhasing.FormattingEnabled = True
        Me.cboLoopAPS0AutoPhasing.Items.AddRange(New Object() {"Disabled", "Auto Phasing Enabled only", "Both Auto Phase and PFM Enabled"})
        Me.cboLoopAPS0AutoPhasing.Location = New System.Drawing.Point(144, 54)
        Me.cboLoopAPS0AutoPhasing.Name = "cboLoopAPS0AutoPhasing"
        Me.cboLoopAPS0AutoPhasing.Size = New System.Drawing.Size(224, 23)
        Me.cboLoopAPS0AutoPhasing.TabIndex = 0
        '
        'lblLoopAPS0AutoPhasing
        '
        Me.lblLoopAPS0AutoPhasing.AutoSize = True
        Me.lblLoopAPS0AutoPhasing.Location = New System.Drawing.Point(32, 57)
        Me.lblLoopAPS0AutoPhasing.Name = "lblLoopAPS0AutoPhasing"
        Me.lblLoopAPS0AutoPhasing.Size = New System.Drawing.Size(109, 15)
        Me.lblLoopAPS0AutoPhasing.TabIndex = 0
        Me.lblLoopAPS0AutoPhasing.Text = "PS0 Auto Phasing"
        '
        'tabLoopAAutoPhasing
        '
        Me.tabLoopAAutoPhasing.BackColor = System.Drawing.Color.Azure
        Me.tabLoopAAutoPhasing.Controls.Add(Me.cboLoopAHysteresis)
        Me.tabLoopAAutoPhasing.Controls.Add(Me.txtLoopADropDelay)
        Me.tabLoopAAutoPhasing.Controls.Add(Me.Label1)
        Me.tabLoopAAutoPhasing.Controls.Add(Me.GroupBox1)
        Me.tabLoopAAutoPhasing.Controls.Add(Me.Label30)
        Me.tabLoopAAutoPhasing.Controls.Add(Me.Label29)
        Me.tabLoopAAutoPhasing.Controls.Add(Me.nudLoopAVinScaleFactor)
        Me.tabLoopAAutoPhasing.Controls.Add(Me.Label24)
        Me.tabLoopAAutoPhasing.Controls.Add(Me.Label27)
        Me.tabLoopAAutoPhasing.Controls.Add(Me.nudLoopAPhaseAddVerrorThreshold)
        Me.tabLoopAAutoPhasing.Controls.Add(Me.Label23)
        Me.tabLoopAAutoPhasing.Controls.Add(Me.nudLoopADropDelay)
        Me.tabLoopAAutoPhasing.Controls.Add(Me.GroupBox2)
        Me.tabLoopAAutoPhasing.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabLoopAAutoPhasing.Location = New System.Drawing.Point(4, 24)
        Me.tabLoopAAutoPhasing.Name = "tabLoopAAutoPhasing"
        Me.tabLoopAAutoPhasing.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopAAutoPhasing.Size = New System.Drawing.Size(578, 360)
        Me.tabLoopAAutoPhasing.TabIndex = 1
        Me.tabLoopAAutoPhasing.Text = "Auto Phasing    "
        '
        'cboLoopAHysteresis
        '
        Me.cboLoopAHysteresis.BackColor = System.Drawing.Color.White
        Me.cboLoopAHysteresis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAHysteresis.FormattingEnabled = True
        Me.cboLoopAHysteresis.Items.AddRange(New Object() {"1A", "2A", "3A", "4A", "6A", "8A", "10A", "12A"})
        Me.cboLoopAHysteresis.Location = New System.Drawing.Point(482, 4)
        Me.cboLoopAHysteresis.Name = "cboLoopAHysteresis"
        Me.cboLoopAHysteresis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAHysteresis.Size = New System.Drawing.Size(68, 23)
        Me.cboLoopAHysteresis.TabIndex = 50
        '
        'txtLoopADropDelay
        '
        Me.txtLoopADropDelay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopADropDelay.Enabled = False
        Me.txtLoopADropDelay.Location = New System.Drawing.Point(348, 273)
        Me.txtLoopADropDelay.Name = "txtLoopADropDelay"
        Me.txtLoopADropDelay.ReadOnly = True
        Me.txtLoopADropDelay.Size = New System.Drawing.Size(49, 22)
        Me.txtLoopADropDelay.TabIndex = 49
        Me.txtLoopADropDelay.Text = "0"
        Me.txtLoopADropDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(399, 276)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 15)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "µs"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtLoopAPhaseAddTo8Phase)
        Me.GroupBox1.Controls.Add(Me.txtLoopAPhaseAddTo7Phase)
        Me.GroupBox1.Controls.Add(Me.txtLoopAPhaseAddTo6Phase)
        Me.GroupBox1.Controls.Add(Me.txtLoopAPhaseAddTo5Phase)
        Me.GroupBox1.Controls.Add(Me.txtLoopAPhaseAddTo4Phase)
        Me.GroupBox1.Controls.Add(Me.txtLoopAPhaseAddTo2Phase)
        Me.GroupBox1.Controls.Add(Me.txtLoopAPhaseAddTo3Phase)
        Me.GroupBox1.Controls.Add(Me.lblLoopAPhaseAddTo8Phase)
        Me.GroupBox1.Controls.Add(Me.lblLoopAPhaseAddTo8PhaseUnit)
        Me.GroupBox1.Controls.Add(Me.lblLoopAPhaseAddTo7Phase)
        Me.GroupBox1.Controls.Add(Me.lblLoopAPhaseAddTo7PhaseUnit)
        Me.GroupBox1.Controls.Add(Me.lblLoopAPhaseAddTo6Phase)
        Me.GroupBox1.Controls.Add(Me.lblLoopAPhaseAddTo6PhaseUnit)
        Me.GroupBox1.Controls.Add(Me.lblLoopAPhaseAddTo5Phase)
        Me.GroupBox1.Controls.Add(Me.lblLoopAPhaseAddTo5PhaseUnit)
        Me.GroupBox1.Controls.Add(Me.lblLoopAPhaseAddTo4Phase)
        Me.GroupBox1.Controls.Add(Me.lblLoopAPhaseAddTo4PhaseUnit)
        Me.GroupBox1.Controls.Add(Me.lblLoopAPhaseAddTo3Phase)
        Me.GroupBox1.Controls.Add(Me.lblLoopAPhaseAddTo3PhaseUnit)
        Me.GroupBox1.Controls.Add(Me.lblLoopAPhaseAddTo2Phase)
        Me.GroupBox1.Controls.Add(Me.lblLoopAPhaseAddTo2PhaseUnit)
        Me.GroupBox1.Controls.Add(Me.Label45)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(299, 30)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(267, 236)
        Me.GroupBox1.TabIndex = 38
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Thresholds for Adding Phases"
        '
        'txtLoopAPhaseAddTo8Phase
        '
        Me.txtLoopAPhaseAddTo8Phase.Enabled = False
        Me.txtLoopAPhaseAddTo8Phase.Location = New System.Drawing.Point(105, 204)
        Me.txtLoopAPhaseAddTo8Phase.Name = "txtLoopAPhaseAddTo8Phase"
        Me.txtLoopAPhaseAddTo8Phase.Size = New System.Drawing.Size(69, 22)
        Me.txtLoopAPhaseAddTo8Phase.TabIndex = 45
        '
        'txtLoopAPhaseAddTo7Phase
        '
        Me.txtLoopAPhaseAddTo7Phase.Enabled = False
        Me.txtLoopAPhaseAddTo7Phase.Location = New System.Drawing.Point(105, 177)
        Me.txtLoopAPhaseAddTo7Phase.Name = "txtLoopAPhaseAddTo7Phase"
        Me.txtLoopAPhaseAddTo7Phase.Size = New System.Drawing.Size(69, 22)
        Me.txtLoopAPhaseAddTo7Phase.TabIndex = 44
        '
        'txtLoopAPhaseAddTo6Phase
        '
        Me.txtLoopAPhaseAddTo6Phase.Enabled = False
        Me.txtLoopAPhaseAddTo6Phase.Location = New System.Drawing.Point(105, 150)
        Me.txtLoopAPhaseAddTo6Phase.Name = "txtLoopAPhaseAddTo6Phase"
        Me.txtLoopAPhaseAddTo6Phase.Size = New System.Drawing.Size(69, 22)
        Me.txtLoopAPhaseAddTo6Phase.TabIndex = 43
        '
        'txtLoopAPhaseAddTo5Phase
        '
        Me.txtLoopAPhaseAddTo5Phase.Enabled = False
        Me.txtLoopAPhaseAddTo5Phase.Location = New System.Drawing.Point(105, 123)
        Me.txtLoopAPhaseAddTo5Phase.Name = "txtLoopAPhaseAddTo5Phase"
        Me.txtLoopAPhaseAddTo5Phase.Size = New System.Drawing.Size(69, 22)
        Me.txtLoopAPhaseAddTo5Phase.TabIndex = 42
        '
        'txtLoopAPhaseAddTo4Phase
        '
        Me.txtLoopAPhaseAddTo4Phase.Enabled = False
        Me.txtLoopAPhaseAddTo4Phase.Location = New System.Drawing.Point(105, 96)
        Me.txtLoopAPhaseAddTo4Phase.Name = "txtLoopAPhaseAddTo4Phase"
        Me.txtLoopAPhaseAddTo4Phase.Size = New System.Drawing.Size(69, 22)
        Me.txtLoopAPhaseAddTo4Phase.TabIndex = 41
        '
        'txtLoopAPhaseAddTo2Phase
        '
        Me.txtLoopAPhaseAddTo2Phase.Enabled = False
        Me.txtLoopAPhaseAddTo2Phase.Location = New System.Drawing.Point(105, 42)
        Me.txtLoopAPhaseAddTo2Phase.Name = "txtLoopAPhaseAddTo2Phase"
        Me.txtLoopAPhaseAddTo2Phase.Size = New System.Drawing.Size(69, 22)
        Me.txtLoopAPhaseAddTo2Phase.TabIndex = 40
        '
        'txtLoopAPhaseAddTo3Phase
        '
        Me.txtLoopAPhaseAddTo3Phase.Enabled = False
        Me.txtLoopAPhaseAddTo3Phase.Location = New System.Drawing.Point(105, 69)
        Me.txtLoopAPhaseAddTo3Phase.Name = "txtLoopAPhaseAddTo3Phase"
        Me.txtLoopAPhaseAddTo3Phase.Size = New System.Drawing.Size(69, 22)
        Me.txtLoopAPhaseAddTo3Phase.TabIndex = 39
        '
        'lblLoopAPhaseAddTo8Phase
        '
        Me.lblLoopAPhaseAddTo8Phase.AutoSize = True
        Me.lblLoopAPhaseAddTo8Phase.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPhaseAddTo8Phase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPhaseAddTo8Phase.Location = New System.Drawing.Point(24, 207)
        Me.lblLoopAPhaseAddTo8Phase.Name = "lblLoopAPhaseAddTo8Phase"
        Me.lblLoopAPhaseAddTo8Phase.Size = New System.Drawing.Size(71, 15)
        Me.lblLoopAPhaseAddTo8Phase.TabIndex = 38
        Me.lblLoopAPhaseAddTo8Phase.Text = "To 8-Phase"
        '
        'lblLoopAPhaseAddTo8PhaseUnit
        '
        Me.lblLoopAPhaseAddTo8PhaseUnit.AutoSize = True
        Me.lblLoopAPhaseAddTo8PhaseUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPhaseAddTo8PhaseUnit.Location = New System.Drawing.Point(176, 207)
        Me.lblLoopAPhaseAddTo8PhaseUnit.Name = "lblLoopAPhaseAddTo8PhaseUnit"
        Me.lblLoopAPhaseAddTo8PhaseUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblLoopAPhaseAddTo8PhaseUnit.TabIndex = 37
        Me.lblLoopAPhaseAddTo8PhaseUnit.Text = "A"
        '
        'lblLoopAPhaseAddTo7Phase
        '
        Me.lblLoopAPhaseAddTo7Phase.AutoSize = True
        Me.lblLoopAPhaseAddTo7Phase.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPhaseAddTo7Phase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPhaseAddTo7Phase.Location = New System.Drawing.Point(24, 180)
        Me.lblLoopAPhaseAddTo7Phase.Name = "lblLoopAPhaseAddTo7Phase"
        Me.lblLoopAPhaseAddTo7Phase.Size = New System.Drawing.Size(71, 15)
        Me.lblLoopAPhaseAddTo7Phase.TabIndex = 36
        Me.lblLoopAPhaseAddTo7Phase.Text = "To 7-Phase"
        '
        'lblLoopAPhaseAddTo7PhaseUnit
        '
        Me.lblLoopAPhaseAddTo7PhaseUnit.AutoSize = True
        Me.lblLoopAPhaseAddTo7PhaseUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPhaseAddTo7PhaseUnit.Location = New System.Drawing.Point(176, 180)
        Me.lblLoopAPhaseAddTo7PhaseUnit.Name = "lblLoopAPhaseAddTo7PhaseUnit"
        Me.lblLoopAPhaseAddTo7PhaseUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblLoopAPhaseAddTo7PhaseUnit.TabIndex = 34
        Me.lblLoopAPhaseAddTo7PhaseUnit.Text = "A"
        '
        'lblLoopAPhaseAddTo6Phase
        '
        Me.lblLoopAPhaseAddTo6Phase.AutoSize = True
        Me.lblLoopAPhaseAddTo6Phase.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPhaseAddTo6Phase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPhaseAddTo6Phase.Location = New System.Drawing.Point(24, 153)
        Me.lblLoopAPhaseAddTo6Phase.Name = "lblLoopAPhaseAddTo6Phase"
        Me.lblLoopAPhaseAddTo6Phase.Size = New System.Drawing.Size(71, 15)
        Me.lblLoopAPhaseAddTo6Phase.TabIndex = 33
        Me.lblLoopAPhaseAddTo6Phase.Text = "To 6-Phase"
        '
        'lblLoopAPhaseAddTo6PhaseUnit
        '
        Me.lblLoopAPhaseAddTo6PhaseUnit.AutoSize = True
        Me.lblLoopAPhaseAddTo6PhaseUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPhaseAddTo6PhaseUnit.Location = New System.Drawing.Point(176, 153)
        Me.lblLoopAPhaseAddTo6PhaseUnit.Name = "lblLoopAPhaseAddTo6PhaseUnit"
        Me.lblLoopAPhaseAddTo6PhaseUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblLoopAPhaseAddTo6PhaseUnit.TabIndex = 31
        Me.lblLoopAPhaseAddTo6PhaseUnit.Text = "A"
        '
        'lblLoopAPhaseAddTo5Phase
        '
        Me.lblLoopAPhaseAddTo5Phase.AutoSize = True
        Me.lblLoopAPhaseAddTo5Phase.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPhaseAddTo5Phase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPhaseAddTo5Phase.Location = New System.Drawing.Point(24, 126)
        Me.lblLoopAPhaseAddTo5Phase.Name = "lblLoopAPhaseAddTo5Phase"
        Me.lblLoopAPhaseAddTo5Phase.Size = New System.Drawing.Size(71, 15)
        Me.lblLoopAPhaseAddTo5Phase.TabIndex = 30
        Me.lblLoopAPhaseAddTo5Phase.Text = "To 5-Phase"
        '
        'lblLoopAPhaseAddTo5PhaseUnit
        '
        Me.lblLoopAPhaseAddTo5PhaseUnit.AutoSize = True
        Me.lblLoopAPhaseAddTo5PhaseUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPhaseAddTo5PhaseUnit.Location = New System.Drawing.Point(176, 126)
        Me.lblLoopAPhaseAddTo5PhaseUnit.Name = "lblLoopAPhaseAddTo5PhaseUnit"
        Me.lblLoopAPhaseAddTo5PhaseUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblLoopAPhaseAddTo5PhaseUnit.TabIndex = 28
        Me.lblLoopAPhaseAddTo5PhaseUnit.Text = "A"
        '
        'lblLoopAPhaseAddTo4Phase
        '
        Me.lblLoopAPhaseAddTo4Phase.AutoSize = True
        Me.lblLoopAPhaseAddTo4Phase.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPhaseAddTo4Phase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPhaseAddTo4Phase.Location = New System.Drawing.Point(24, 99)
        Me.lblLoopAPhaseAddTo4Phase.Name = "lblLoopAPhaseAddTo4Phase"
        Me.lblLoopAPhaseAddTo4Phase.Size = New System.Drawing.Size(71, 15)
        Me.lblLoopAPhaseAddTo4Phase.TabIndex = 27
        Me.lblLoopAPhaseAddTo4Phase.Text = "To 4-Phase"
        '
        'lblLoopAPhaseAddTo4PhaseUnit
        '
        Me.lblLoopAPhaseAddTo4PhaseUnit.AutoSize = True
        Me.lblLoopAPhaseAddTo4PhaseUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPhaseAddTo4PhaseUnit.Location = New System.Drawing.Point(176, 99)
        Me.lblLoopAPhaseAddTo4PhaseUnit.Name = "lblLoopAPhaseAddTo4PhaseUnit"
        Me.lblLoopAPhaseAddTo4PhaseUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblLoopAPhaseAddTo4PhaseUnit.TabIndex = 25
        Me.lblLoopAPhaseAddTo4PhaseUnit.Text = "A"
        '
        'lblLoopAPhaseAddTo3Phase
        '
        Me.lblLoopAPhaseAddTo3Phase.AutoSize = True
        Me.lblLoopAPhaseAddTo3Phase.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPhaseAddTo3Phase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPhaseAddTo3Phase.Location = New System.Drawing.Point(24, 72)
        Me.lblLoopAPhaseAddTo3Phase.Name = "lblLoopAPhaseAddTo3Phase"
        Me.lblLoopAPhaseAddTo3Phase.Size = New System.Drawing.Size(71, 15)
        Me.lblLoopAPhaseAddTo3Phase.TabIndex = 24
        Me.lblLoopAPhaseAddTo3Phase.Text = "To 3-Phase"
        '
        'lblLoopAPhaseAddTo3PhaseUnit
        '
        Me.lblLoopAPhaseAddTo3PhaseUnit.AutoSize = True
        Me.lblLoopAPhaseAddTo3PhaseUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPhaseAddTo3PhaseUnit.Location = New System.Drawing.Point(176, 72)
        Me.lblLoopAPhaseAddTo3PhaseUnit.Name = "lblLoopAPhaseAddTo3PhaseUnit"
        Me.lblLoopAPhaseAddTo3PhaseUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblLoopAPhaseAddTo3PhaseUnit.TabIndex = 22
        Me.lblLoopAPhaseAddTo3PhaseUnit.Text = "A"
        '
        'lblLoopAPhaseAddTo2Phase
        '
        Me.lblLoopAPhaseAddTo2Phase.AutoSize = True
        Me.lblLoopAPhaseAddTo2Phase.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPhaseAddTo2Phase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPhaseAddTo2Phase.Location = New System.Drawing.Point(24, 45)
        Me.lblLoopAPhaseAddTo2Phase.Name = "lblLoopAPhaseAddTo2Phase"
        Me.lblLoopAPhaseAddTo2Phase.Size = New System.Drawing.Size(71, 15)
        Me.lblLoopAPhaseAddTo2Phase.TabIndex = 21
        Me.lblLoopAPhaseAddTo2Phase.Text = "To 2-Phase"
        '
        'lblLoopAPhaseAddTo2PhaseUnit
        '
        Me.lblLoopAPhaseAddTo2PhaseUnit.AutoSize = True
        Me.lblLoopAPhaseAddTo2PhaseUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPhaseAddTo2PhaseUnit.Location = New System.Drawing.Point(176, 45)
        Me.lblLoopAPhaseAddTo2PhaseUnit.Name = "lblLoopAPhaseAddTo2PhaseUnit"
        Me.lblLoopAPhaseAddTo2PhaseUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblLoopAPhaseAddTo2PhaseUnit.TabIndex = 19
        Me.lblLoopAPhaseAddTo2PhaseUnit.Text = "A"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(12, 17)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(140, 15)
        Me.Label45.TabIndex = 2
        Me.Label45.Text = "Phase Add Thresholds:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(308, 8)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(171, 15)
        Me.Label30.TabIndex = 47
        Me.Label30.Text = "Hysteresis for Phase Adding"
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(131, 325)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(189, 31)
        Me.Label29.TabIndex = 45
        Me.Label29.Text = "Auto Phase Current Threshold Scale Factor for Vin"
        Me.Label29.Visible = False
        '
        'nudLoopAVinScaleFactor
        '
        Me.nudLoopAVinScaleFactor.DecimalPlaces = 3
        Me.nudLoopAVinScaleFactor.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopAVinScaleFactor.Location = New System.Drawing.Point(326, 330)
        Me.nudLoopAVinScaleFactor.Maximum = New Decimal(New Integer() {62, 0, 0, 0})
        Me.nudLoopAVinScaleFactor.Name = "nudLoopAVinScaleFactor"
        Me.nudLoopAVinScaleFactor.Size = New System.Drawing.Size(72, 22)
        Me.nudLoopAVinScaleFactor.TabIndex = 3
        Me.nudLoopAVinScaleFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAVinScaleFactor.Value = New Decimal(New Integer() {3125, 0, 0, 327680})
        Me.nudLoopAVinScaleFactor.Visible = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(401, 306)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(27, 15)
        Me.Label24.TabIndex = 43
        Me.Label24.Text = "mV"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(131, 304)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(188, 15)
        Me.Label27.TabIndex = 42
        Me.Label27.Text = "Phase Adding Verror Threshold"
        '
        'nudLoopAPhaseAddVerrorThreshold
        '
        Me.nudLoopAPhaseAddVerrorThreshold.DecimalPlaces = 1
        Me.nudLoopAPhaseAddVerrorThreshold.Increment = New Decimal(New Integer() {25, 0, 0, 262144})
        Me.nudLoopAPhaseAddVerrorThreshold.Location = New System.Drawing.Point(326, 302)
        Me.nudLoopAPhaseAddVerrorThreshold.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudLoopAPhaseAddVerrorThreshold.Minimum = New Decimal(New Integer() {375, 0, 0, -2147221504})
        Me.nudLoopAPhaseAddVerrorThreshold.Name = "nudLoopAPhaseAddVerrorThreshold"
        Me.nudLoopAPhaseAddVerrorThreshold.Size = New System.Drawing.Size(72, 22)
        Me.nudLoopAPhaseAddVerrorThreshold.TabIndex = 2
        Me.nudLoopAPhaseAddVerrorThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAPhaseAddVerrorThreshold.Value = New Decimal(New Integer() {375, 0, 0, -2147221504})
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(141, 277)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(143, 15)
        Me.Label23.TabIndex = 39
        Me.Label23.Text = "Auto Phase Drop Delay"
        '
        'nudLoopADropDelay
        '
        Me.nudLoopADropDelay.Location = New System.Drawing.Point(287, 273)
        Me.nudLoopADropDelay.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.nudLoopADropDelay.Name = "nudLoopADropDelay"
        Me.nudLoopADropDelay.Size = New System.Drawing.Size(55, 22)
        Me.nudLoopADropDelay.TabIndex = 1
        Me.nudLoopADropDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopADropDelay.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblLoopAPhaseDropTo7PhaseUnit)
        Me.GroupBox2.Controls.Add(Me.lblLoopAPhaseDropTo7Phase)
        Me.GroupBox2.Controls.Add(Me.nudLoopAPhaseDropTo7Phase)
        Me.GroupBox2.Controls.Add(Me.lblLoopAPhaseDropTo6PhaseUnit)
        Me.GroupBox2.Controls.Add(Me.lblLoopAPhaseDropTo6Phase)
        Me.GroupBox2.Controls.Add(Me.nudLoopAPhaseDropTo6Phase)
        Me.GroupBox2.Controls.Add(Me.lblLoopAPhaseDropTo5PhaseUnit)
        Me.GroupBox2.Controls.Add(Me.lblLoopAPhaseDropTo5Phase)
        Me.GroupBox2.Controls.Add(Me.nudLoopAPhaseDropTo5Phase)
        Me.GroupBox2.Controls.Add(Me.lblLoopAPhaseDropTo4PhaseUnit)
        Me.GroupBox2.Controls.Add(Me.lblLoopAPhaseDropTo4Phase)
        Me.GroupBox2.Controls.Add(Me.nudLoopAPhaseDropTo4Phase)
        Me.GroupBox2.Controls.Add(Me.lblLoopAPhaseDropTo3PhaseUnit)
        Me.GroupBox2.Controls.Add(Me.lblLoopAPhaseDropTo3Phase)
        Me.GroupBox2.Controls.Add(Me.nudLoopAPhaseDropTo3Phase)
        Me.GroupBox2.Controls.Add(Me.lblLoopAPhaseDropTo2PhaseUnit)
        Me.GroupBox2.Controls.Add(Me.lblLoopAPhaseDropTo2Phase)
        Me.GroupBox2.Controls.Add(Me.nudLoopAPhaseDropTo2Phase)
        Me.GroupBox2.Controls.Add(Me.lblLoopAPhaseDropTo1PhaseUnit)
        Me.GroupBox2.Controls.Add(Me.lblLoopAPhaseDropTo1Phase)
        Me.GroupBox2.Controls.Add(Me.nudLoopAPhaseDropTo1Phase)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Location = New System.Drawing.Point(6, 30)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(267, 236)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Thresholds for Dropping Phases"
        '
        'lblLoopAPhaseDropTo7PhaseUnit
        '
        Me.lblLoopAPhaseDropTo7PhaseUnit.AutoSize = True
        Me.lblLoopAPhaseDropTo7PhaseUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPhaseDropTo7PhaseUnit.Location = New System.Drawing.Point(176, 207)
        Me.lblLoopAPhaseDropTo7PhaseUnit.Name = "lblLoopAPhaseDropTo7PhaseUnit"
        Me.lblLoopAPhaseDropTo7PhaseUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblLoopAPhaseDropTo7PhaseUnit.TabIndex = 37
        Me.lblLoopAPhaseDropTo7PhaseUnit.Text = "A"
        '
        'lblLoopAPhaseDropTo7Phase
        '
        Me.lblLoopAPhaseDropTo7Phase.AutoSize = True
        Me.lblLoopAPhaseDropTo7Phase.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPhaseDropTo7Phase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPhaseDropTo7Phase.Location = New System.Drawing.Point(24, 207)
        Me.lblLoopAPhaseDropTo7Phase.Name = "lblLoopAPhaseDropTo7Phase"
        Me.lblLoopAPhaseDropTo7Phase.Size = New System.Drawing.Size(71, 15)
        Me.lblLoopAPhaseDropTo7Phase.TabIndex = 36
        Me.lblLoopAPhaseDropTo7Phase.Text = "To 7-Phase"
        '
        'nudLoopAPhaseDropTo7Phase
        '
        Me.nudLoopAPhaseDropTo7Phase.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopAPhaseDropTo7Phase.Location = New System.Drawing.Point(105, 205)
        Me.nudLoopAPhaseDropTo7Phase.Maximum = New Decimal(New Integer() {62, 0, 0, 0})
        Me.nudLoopAPhaseDropTo7Phase.Name = "nudLoopAPhaseDropTo7Phase"
        Me.nudLoopAPhaseDropTo7Phase.Size = New System.Drawing.Size(69, 22)
        Me.nudLoopAPhaseDropTo7Phase.TabIndex = 6
        Me.nudLoopAPhaseDropTo7Phase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAPhaseDropTo7Phase.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'lblLoopAPhaseDropTo6PhaseUnit
        '
        Me.lblLoopAPhaseDropTo6PhaseUnit.AutoSize = True
        Me.lblLoopAPhaseDropTo6PhaseUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPhaseDropTo6PhaseUnit.Location = New System.Drawing.Point(176, 180)
        Me.lblLoopAPhaseDropTo6PhaseUnit.Name = "lblLoopAPhaseDropTo6PhaseUnit"
        Me.lblLoopAPhaseDropTo6PhaseUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblLoopAPhaseDropTo6PhaseUnit.TabIndex = 34
        Me.lblLoopAPhaseDropTo6PhaseUnit.Text = "A"
        '
        'lblLoopAPhaseDropTo6Phase
        '
        Me.lblLoopAPhaseDropTo6Phase.AutoSize = True
        Me.lblLoopAPhaseDropTo6Phase.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPhaseDropTo6Phase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPhaseDropTo6Phase.Location = New System.Drawing.Point(24, 180)
        Me.lblLoopAPhaseDropTo6Phase.Name = "lblLoopAPhaseDropTo6Phase"
        Me.lblLoopAPhaseDropTo6Phase.Size = New System.Drawing.Size(71, 15)
        Me.lblLoopAPhaseDropTo6Phase.TabIndex = 33
        Me.lblLoopAPhaseDropTo6Phase.Text = "To 6-Phase"
        '
        'nudLoopAPhaseDropTo6Phase
        '
        Me.nudLoopAPhaseDropTo6Phase.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopAPhaseDropTo6Phase.Location = New System.Drawing.Point(105, 178)
        Me.nudLoopAPhaseDropTo6Phase.Maximum = New Decimal(New Integer() {62, 0, 0, 0})
        Me.nudLoopAPhaseDropTo6Phase.Name = "nudLoopAPhaseDropTo6Phase"
        Me.nudLoopAPhaseDropTo6Phase.Size = New System.Drawing.Size(69, 22)
        Me.nudLoopAPhaseDropTo6Phase.TabIndex = 5
        Me.nudLoopAPhaseDropTo6Phase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAPhaseDropTo6Phase.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'lblLoopAPhaseDropTo5PhaseUnit
        '
        Me.lblLoopAPhaseDropTo5PhaseUnit.AutoSize = True
        Me.lblLoopAPhaseDropTo5PhaseUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPhaseDropTo5PhaseUnit.Location = New System.Drawing.Point(176, 153)
        Me.lblLoopAPhaseDropTo5PhaseUnit.Name = "lblLoopAPhaseDropTo5PhaseUnit"
        Me.lblLoopAPhaseDropTo5PhaseUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblLoopAPhaseDropTo5PhaseUnit.TabIndex = 31
        Me.lblLoopAPhaseDropTo5PhaseUnit.Text = "A"
        '
        'lblLoopAPhaseDropTo5Phase
        '
        Me.lblLoopAPhaseDropTo5Phase.AutoSize = True
        Me.lblLoopAPhaseDropTo5Phase.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPhaseDropTo5Phase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPhaseDropTo5Phase.Location = New System.Drawing.Point(24, 153)
        Me.lblLoopAPhaseDropTo5Phase.Name = "lblLoopAPhaseDropTo5Phase"
        Me.lblLoopAPhaseDropTo5Phase.Size = New System.Drawing.Size(71, 15)
        Me.lblLoopAPhaseDropTo5Phase.TabIndex = 30
        Me.lblLoopAPhaseDropTo5Phase.Text = "To 5-Phase"
        '
        'nudLoopAPhaseDropTo5Phase
        '
        Me.nudLoopAPhaseDropTo5Phase.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopAPhaseDropTo5Phase.Location = New System.Drawing.Point(105, 151)
        Me.nudLoopAPhaseDropTo5Phase.Maximum = New Decimal(New Integer() {62, 0, 0, 0})
        Me.nudLoopAPhaseDropTo5Phase.Name = "nudLoopAPhaseDropTo5Phase"
        Me.nudLoopAPhaseDropTo5Phase.Size = New System.Drawing.Size(69, 22)
        Me.nudLoopAPhaseDropTo5Phase.TabIndex = 4
        Me.nudLoopAPhaseDropTo5Phase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAPhaseDropTo5Phase.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'lblLoopAPhaseDropTo4PhaseUnit
        '
        Me.lblLoopAPhaseDropTo4PhaseUnit.AutoSize = True
        Me.lblLoopAPhaseDropTo4PhaseUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPhaseDropTo4PhaseUnit.Location = New System.Drawing.Point(176, 126)
        Me.lblLoopAPhaseDropTo4PhaseUnit.Name = "lblLoopAPhaseDropTo4PhaseUnit"
        Me.lblLoopAPhaseDropTo4PhaseUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblLoopAPhaseDropTo4PhaseUnit.TabIndex = 28
        Me.lblLoopAPhaseDropTo4PhaseUnit.Text = "A"
        '
        'lblLoopAPhaseDropTo4Phase
        '
        Me.lblLoopAPhaseDropTo4Phase.AutoSize = True
        Me.lblLoopAPhaseDropTo4Phase.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPhaseDropTo4Phase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPhaseDropTo4Phase.Location = New System.Drawing.Point(24, 126)
        Me.lblLoopAPhaseDropTo4Phase.Name = "lblLoopAPhaseDropTo4Phase"
        Me.lblLoopAPhaseDropTo4Phase.Size = New System.Drawing.Size(71, 15)
        Me.lblLoopAPhaseDropTo4Phase.TabIndex = 27
        Me.lblLoopAPhaseDropTo4Phase.Text = "To 4-Phase"
        '
        'nudLoopAPhaseDropTo4Phase
        '
        Me.nudLoopAPhaseDropTo4Phase.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopAPhaseDropTo4Phase.Location = New System.Drawing.Point(105, 124)
        Me.nudLoopAPhaseDropTo4Phase.Maximum = New Decimal(New Integer() {62, 0, 0, 0})
        Me.nudLoopAPhaseDropTo4Phase.Name = "nudLoopAPhaseDropTo4Phase"
        Me.nudLoopAPhaseDropTo4Phase.Size = New System.Drawing.Size(69, 22)
        Me.nudLoopAPhaseDropTo4Phase.TabIndex = 3
        Me.nudLoopAPhaseDropTo4Phase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAPhaseDropTo4Phase.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'lblLoopAPhaseDropTo3PhaseUnit
        '
        Me.lblLoopAPhaseDropTo3PhaseUnit.AutoSize = True
        Me.lblLoopAPhaseDropTo3PhaseUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPhaseDropTo3PhaseUnit.Location = New System.Drawing.Point(176, 99)
        Me.lblLoopAPhaseDropTo3PhaseUnit.Name = "lblLoopAPhaseDropTo3PhaseUnit"
        Me.lblLoopAPhaseDropTo3PhaseUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblLoopAPhaseDropTo3PhaseUnit.TabIndex = 25
        Me.lblLoopAPhaseDropTo3PhaseUnit.Text = "A"
        '
        'lblLoopAPhaseDropTo3Phase
        '
        Me.lblLoopAPhaseDropTo3Phase.AutoSize = True
        Me.lblLoopAPhaseDropTo3Phase.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPhaseDropTo3Phase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPhaseDropTo3Phase.Location = New System.Drawing.Point(24, 99)
        Me.lblLoopAPhaseDropTo3Phase.Name = "lblLoopAPhaseDropTo3Phase"
        Me.lblLoopAPhaseDropTo3Phase.Size = New System.Drawing.Size(71, 15)
        Me.lblLoopAPhaseDropTo3Phase.TabIndex = 24
        Me.lblLoopAPhaseDropTo3Phase.Text = "To 3-Phase"
        '
        'nudLoopAPhaseDropTo3Phase
        '
        Me.nudLoopAPhaseDropTo3Phase.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopAPhaseDropTo3Phase.Location = New System.Drawing.Point(105, 97)
        Me.nudLoopAPhaseDropTo3Phase.Maximum = New Decimal(New Integer() {62, 0, 0, 0})
        Me.nudLoopAPhaseDropTo3Phase.Name = "nudLoopAPhaseDropTo3Phase"
        Me.nudLoopAPhaseDropTo3Phase.Size = New System.Drawing.Size(69, 22)
        Me.nudLoopAPhaseDropTo3Phase.TabIndex = 2
        Me.nudLoopAPhaseDropTo3Phase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAPhaseDropTo3Phase.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'lblLoopAPhaseDropTo2PhaseUnit
        '
        Me.lblLoopAPhaseDropTo2PhaseUnit.AutoSize = True
        Me.lblLoopAPhaseDropTo2PhaseUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPhaseDropTo2PhaseUnit.Location = New System.Drawing.Point(176, 72)
        Me.lblLoopAPhaseDropTo2PhaseUnit.Name = "lblLoopAPhaseDropTo2PhaseUnit"
        Me.lblLoopAPhaseDropTo2PhaseUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblLoopAPhaseDropTo2PhaseUnit.TabIndex = 22
        Me.lblLoopAPhaseDropTo2PhaseUnit.Text = "A"
        '
        'lblLoopAPhaseDropTo2Phase
        '
        Me.lblLoopAPhaseDropTo2Phase.AutoSize = True
        Me.lblLoopAPhaseDropTo2Phase.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPhaseDropTo2Phase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPhaseDropTo2Phase.Location = New System.Drawing.Point(24, 72)
        Me.lblLoopAPhaseDropTo2Phase.Name = "lblLoopAPhaseDropTo2Phase"
        Me.lblLoopAPhaseDropTo2Phase.Size = New System.Drawing.Size(71, 15)
        Me.lblLoopAPhaseDropTo2Phase.TabIndex = 21
        Me.lblLoopAPhaseDropTo2Phase.Text = "To 2-Phase"
        '
        'nudLoopAPhaseDropTo2Phase
        '
        Me.nudLoopAPhaseDropTo2Phase.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopAPhaseDropTo2Phase.Location = New System.Drawing.Point(105, 70)
        Me.nudLoopAPhaseDropTo2Phase.Maximum = New Decimal(New Integer() {62, 0, 0, 0})
        Me.nudLoopAPhaseDropTo2Phase.Name = "nudLoopAPhaseDropTo2Phase"
        Me.nudLoopAPhaseDropTo2Phase.Size = New System.Drawing.Size(69, 22)
        Me.nudLoopAPhaseDropTo2Phase.TabIndex = 1
        Me.nudLoopAPhaseDropTo2Phase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAPhaseDropTo2Phase.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'lblLoopAPhaseDropTo1PhaseUnit
        '
        Me.lblLoopAPhaseDropTo1PhaseUnit.AutoSize = True
        Me.lblLoopAPhaseDropTo1PhaseUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPhaseDropTo1PhaseUnit.Location = New System.Drawing.Point(176, 45)
        Me.lblLoopAPhaseDropTo1PhaseUnit.Name = "lblLoopAPhaseDropTo1PhaseUnit"
        Me.lblLoopAPhaseDropTo1PhaseUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblLoopAPhaseDropTo1PhaseUnit.TabIndex = 19
        Me.lblLoopAPhaseDropTo1PhaseUnit.Text = "A"
        '
        'lblLoopAPhaseDropTo1Phase
        '
        Me.lblLoopAPhaseDropTo1Phase.AutoSize = True
        Me.lblLoopAPhaseDropTo1Phase.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPhaseDropTo1Phase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPhaseDropTo1Phase.Location = New System.Drawing.Point(24, 45)
        Me.lblLoopAPhaseDropTo1Phase.Name = "lblLoopAPhaseDropTo1Phase"
        Me.lblLoopAPhaseDropTo1Phase.Size = New System.Drawing.Size(71, 15)
        Me.lblLoopAPhaseDropTo1Phase.TabIndex = 18
        Me.lblLoopAPhaseDropTo1Phase.Text = "To 1-Phase"
        '
        'nudLoopAPhaseDropTo1Phase
        '
        Me.nudLoopAPhaseDropTo1Phase.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopAPhaseDropTo1Phase.Location = New System.Drawing.Point(105, 43)
        Me.nudLoopAPhaseDropTo1Phase.Maximum = New Decimal(New Integer() {62, 0, 0, 0})
        Me.nudLoopAPhaseDropTo1Phase.Name = "nudLoopAPhaseDropTo1Phase"
        Me.nudLoopAPhaseDropTo1Phase.Size = New System.Drawing.Size(69, 22)
        Me.nudLoopAPhaseDropTo1Phase.TabIndex = 0
        Me.nudLoopAPhaseDropTo1Phase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAPhaseDropTo1Phase.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(12, 17)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(144, 15)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Phase Drop Thresholds:"
        '
        'tabLoopAPFM
        '
        Me.tabLoopAPFM.BackColor = System.Drawing.Color.Azure
        Me.tabLoopAPFM.Controls.Add(Me.GroupBox7)
        Me.tabLoopAPFM.Controls.Add(Me.GroupBox6)
        Me.tabLoopAPFM.Controls.Add(Me.GroupBox5)
        Me.tabLoopAPFM.Controls.Add(Me.btnLoopAEditInductor)
        Me.tabLoopAPFM.Controls.Add(Me.txtLoopAInductor)
        Me.tabLoopAPFM.Controls.Add(Me.Label46)
        Me.tabLoopAPFM.Controls.Add(Me.Label47)
        Me.tabLoopAPFM.Location = New System.Drawing.Point(4, 24)
        Me.tabLoopAPFM.Name = "tabLoopAPFM"
        Me.tabLoopAPFM.Size = New System.Drawing.Size(578, 360)
        Me.tabLoopAPFM.TabIndex = 2
        Me.tabLoopAPFM.Text = "PFM"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label52)
        Me.GroupBox7.Controls.Add(Me.Label62)
        Me.GroupBox7.Controls.Add(Me.nudLoopAMinHizDurationExitPFM)
        Me.GroupBox7.Controls.Add(Me.Label50)
        Me.GroupBox7.Controls.Add(Me.Label51)
        Me.GroupBox7.Controls.Add(Me.nudLoopAVdropThresholdExitPFM)
        Me.GroupBox7.Controls.Add(Me.Label48)
        Me.GroupBox7.Controls.Add(Me.Label49)
        Me.GroupBox7.Controls.Add(Me.nudLoopACurrentThresholdExitPFM)
        Me.GroupBox7.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox7.Location = New System.Drawing.Point(298, 125)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(268, 164)
        Me.GroupBox7.TabIndex = 3
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "PFM Exit"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label52.Location = New System.Drawing.Point(219, 114)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(20, 15)
        Me.Label52.TabIndex = 25
        Me.Label52.Text = "ns"
        '
        'Label62
        '
        Me.Label62.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label62.Location = New System.Drawing.Point(20, 105)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(122, 33)
        Me.Label62.TabIndex = 24
        Me.Label62.Text = "Min Hi-Z Duration for Exit PFM"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopAMinHizDurationExitPFM
        '
        Me.nudLoopAMinHizDurationExitPFM.Increment = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudLoopAMinHizDurationExitPFM.Location = New System.Drawing.Point(148, 112)
        Me.nudLoopAMinHizDurationExitPFM.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.nudLoopAMinHizDurationExitPFM.Name = "nudLoopAMinHizDurationExitPFM"
        Me.nudLoopAMinHizDurationExitPFM.Size = New System.Drawing.Size(69, 22)
        Me.nudLoopAMinHizDurationExitPFM.TabIndex = 2
        Me.nudLoopAMinHizDurationExitPFM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(219, 75)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(27, 15)
        Me.Label50.TabIndex = 22
        Me.Label50.Text = "mV"
        '
        'Label51
        '
        Me.Label51.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label51.Location = New System.Drawing.Point(20, 65)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(122, 33)
        Me.Label51.TabIndex = 21
        Me.Label51.Text = "Vdrop Threshold Exit PFM"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopAVdropThresholdExitPFM
        '
        Me.nudLoopAVdropThresholdExitPFM.DecimalPlaces = 1
        Me.nudLoopAVdropThresholdExitPFM.Increment = New Decimal(New Integer() {25, 0, 0, 65536})
        Me.nudLoopAVdropThresholdExitPFM.Location = New System.Drawing.Point(148, 72)
        Me.nudLoopAVdropThresholdExitPFM.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudLoopAVdropThresholdExitPFM.Minimum = New Decimal(New Integer() {375, 0, 0, -2147418112})
        Me.nudLoopAVdropThresholdExitPFM.Name = "nudLoopAVdropThresholdExitPFM"
        Me.nudLoopAVdropThresholdExitPFM.Size = New System.Drawing.Size(69, 22)
        Me.nudLoopAVdropThresholdExitPFM.TabIndex = 1
        Me.nudLoopAVdropThresholdExitPFM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label48.Location = New System.Drawing.Point(218, 35)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(16, 15)
        Me.Label48.TabIndex = 19
        Me.Label48.Text = "A"
        '
        'Label49
        '
        Me.Label49.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(19, 26)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(122, 33)
        Me.Label49.TabIndex = 18
        Me.Label49.Text = "Current Threshold Exit PFM"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopACurrentThresholdExitPFM
        '
        Me.nudLoopACurrentThresholdExitPFM.DecimalPlaces = 1
        Me.nudLoopACurrentThresholdExitPFM.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudLoopACurrentThresholdExitPFM.Location = New System.Drawing.Point(147, 33)
        Me.nudLoopACurrentThresholdExitPFM.Maximum = New Decimal(New Integer() {315, 0, 0, 65536})
        Me.nudLoopACurrentThresholdExitPFM.Name = "nudLoopACurrentThresholdExitPFM"
        Me.nudLoopACurrentThresholdExitPFM.Size = New System.Drawing.Size(69, 22)
        Me.nudLoopACurrentThresholdExitPFM.TabIndex = 0
        Me.nudLoopACurrentThresholdExitPFM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label64)
        Me.GroupBox6.Controls.Add(Me.Label65)
        Me.GroupBox6.Controls.Add(Me.nudLoopACurrentThresholdEnterPFM)
        Me.GroupBox6.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox6.Location = New System.Drawing.Point(298, 44)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(268, 75)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "PFM Entry"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label64.Location = New System.Drawing.Point(218, 35)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(16, 15)
        Me.Label64.TabIndex = 19
        Me.Label64.Text = "A"
        '
        'Label65
        '
        Me.Label65.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label65.Location = New System.Drawing.Point(19, 26)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(122, 33)
        Me.Label65.TabIndex = 18
        Me.Label65.Text = "Current Threshold Entry PFM"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopACurrentThresholdEnterPFM
        '
        Me.nudLoopACurrentThresholdEnterPFM.DecimalPlaces = 1
        Me.nudLoopACurrentThresholdEnterPFM.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudLoopACurrentThresholdEnterPFM.Location = New System.Drawing.Point(147, 33)
        Me.nudLoopACurrentThresholdEnterPFM.Maximum = New Decimal(New Integer() {315, 0, 0, 65536})
        Me.nudLoopACurrentThresholdEnterPFM.Name = "nudLoopACurrentThresholdEnterPFM"
        Me.nudLoopACurrentThresholdEnterPFM.Size = New System.Drawing.Size(69, 22)
        Me.nudLoopACurrentThresholdEnterPFM.TabIndex = 0
        Me.nudLoopACurrentThresholdEnterPFM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtLoopATonPulseWidth)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.nudLoopATonPulseWidth)
        Me.GroupBox5.Controls.Add(Me.Label53)
        Me.GroupBox5.Controls.Add(Me.nudLoopAKpAVP)
        Me.GroupBox5.Controls.Add(Me.Label54)
        Me.GroupBox5.Controls.Add(Me.Label55)
        Me.GroupBox5.Controls.Add(Me.nudLoopAOffsetVout)
        Me.GroupBox5.Controls.Add(Me.Label56)
        Me.GroupBox5.Controls.Add(Me.Label57)
        Me.GroupBox5.Controls.Add(Me.nudLoopALoadlineInPFM)
        Me.GroupBox5.Controls.Add(Me.Label58)
        Me.GroupBox5.Controls.Add(Me.Label59)
        Me.GroupBox5.Controls.Add(Me.nudLoopAHiZDelayCompensation)
        Me.GroupBox5.Controls.Add(Me.Label60)
        Me.GroupBox5.Controls.Add(Me.Label61)
        Me.GroupBox5.Controls.Add(Me.nudLoopACurrentReadingGainAdjust)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox5.Location = New System.Drawing.Point(8, 44)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(284, 215)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "PFM Control"
        '
        'txtLoopATonPulseWidth
        '
        Me.txtLoopATonPulseWidth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopATonPulseWidth.Enabled = False
        Me.txtLoopATonPulseWidth.Location = New System.Drawing.Point(197, 170)
        Me.txtLoopATonPulseWidth.Name = "txtLoopATonPulseWidth"
        Me.txtLoopATonPulseWidth.ReadOnly = True
        Me.txtLoopATonPulseWidth.Size = New System.Drawing.Size(49, 22)
        Me.txtLoopATonPulseWidth.TabIndex = 54
        Me.txtLoopATonPulseWidth.Text = "0"
        Me.txtLoopATonPulseWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(248, 174)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(20, 15)
        Me.Label5.TabIndex = 53
        Me.Label5.Text = "ns"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(21, 173)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 15)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Ton Pulse Width"
        '
        'nudLoopATonPulseWidth
        '
        Me.nudLoopATonPulseWidth.Location = New System.Drawing.Point(123, 170)
        Me.nudLoopATonPulseWidth.Maximum = New Decimal(New Integer() {27, 0, 0, 0})
        Me.nudLoopATonPulseWidth.Name = "nudLoopATonPulseWidth"
        Me.nudLoopATonPulseWidth.Size = New System.Drawing.Size(69, 22)
        Me.nudLoopATonPulseWidth.TabIndex = 31
        Me.nudLoopATonPulseWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label53.Location = New System.Drawing.Point(59, 144)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(57, 15)
        Me.Label53.TabIndex = 30
        Me.Label53.Text = "Kp (AVP)"
        '
        'nudLoopAKpAVP
        '
        Me.nudLoopAKpAVP.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopAKpAVP.Location = New System.Drawing.Point(123, 142)
        Me.nudLoopAKpAVP.Maximum = New Decimal(New Integer() {62, 0, 0, 0})
        Me.nudLoopAKpAVP.Name = "nudLoopAKpAVP"
        Me.nudLoopAKpAVP.Size = New System.Drawing.Size(69, 22)
        Me.nudLoopAKpAVP.TabIndex = 4
        Me.nudLoopAKpAVP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAKpAVP.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label54.Location = New System.Drawing.Point(194, 117)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(27, 15)
        Me.Label54.TabIndex = 28
        Me.Label54.Text = "mV"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label55.Location = New System.Drawing.Point(46, 117)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(75, 15)
        Me.Label55.TabIndex = 27
        Me.Label55.Text = "Offset Vout"
        '
        'nudLoopAOffsetVout
        '
        Me.nudLoopAOffsetVout.DecimalPlaces = 2
        Me.nudLoopAOffsetVout.Increment = New Decimal(New Integer() {125, 0, 0, 131072})
        Me.nudLoopAOffsetVout.Location = New System.Drawing.Point(123, 115)
        Me.nudLoopAOffsetVout.Maximum = New Decimal(New Integer() {1875, 0, 0, 131072})
        Me.nudLoopAOffsetVout.Minimum = New Decimal(New Integer() {20, 0, 0, -2147483648})
        Me.nudLoopAOffsetVout.Name = "nudLoopAOffsetVout"
        Me.nudLoopAOffsetVout.Size = New System.Drawing.Size(69, 22)
        Me.nudLoopAOffsetVout.TabIndex = 3
        Me.nudLoopAOffsetVout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label56.Location = New System.Drawing.Point(194, 90)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(27, 15)
        Me.Label56.TabIndex = 25
        Me.Label56.Text = "mΩ"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label57.Location = New System.Drawing.Point(21, 90)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(98, 15)
        Me.Label57.TabIndex = 24
        Me.Label57.Text = "Loadline in PFM"
        '
        'nudLoopALoadlineInPFM
        '
        Me.nudLoopALoadlineInPFM.DecimalPlaces = 3
        Me.nudLoopALoadlineInPFM.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopALoadlineInPFM.Location = New System.Drawing.Point(123, 88)
        Me.nudLoopALoadlineInPFM.Maximum = New Decimal(New Integer() {62, 0, 0, 0})
        Me.nudLoopALoadlineInPFM.Name = "nudLoopALoadlineInPFM"
        Me.nudLoopALoadlineInPFM.Size = New System.Drawing.Size(69, 22)
        Me.nudLoopALoadlineInPFM.TabIndex = 2
        Me.nudLoopALoadlineInPFM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopALoadlineInPFM.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label58.Location = New System.Drawing.Point(194, 55)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(20, 15)
        Me.Label58.TabIndex = 22
        Me.Label58.Text = "ns"
        '
        'Label59
        '
        Me.Label59.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label59.Location = New System.Drawing.Point(21, 48)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(93, 36)
        Me.Label59.TabIndex = 21
        Me.Label59.Text = "Hi-Z Delay Compensation"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopAHiZDelayCompensation
        '
        Me.nudLoopAHiZDelayCompensation.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudLoopAHiZDelayCompensation.Location = New System.Drawing.Point(123, 53)
        Me.nudLoopAHiZDelayCompensation.Maximum = New Decimal(New Integer() {630, 0, 0, 0})
        Me.nudLoopAHiZDelayCompensation.Name = "nudLoopAHiZDelayCompensation"
        Me.nudLoopAHiZDelayCompensation.Size = New System.Drawing.Size(69, 22)
        Me.nudLoopAHiZDelayCompensation.TabIndex = 1
        Me.nudLoopAHiZDelayCompensation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label60.Location = New System.Drawing.Point(194, 22)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(15, 15)
        Me.Label60.TabIndex = 19
        Me.Label60.Text = "%"
        '
        'Label61
        '
        Me.Label61.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label61.Location = New System.Drawing.Point(5, 18)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(112, 28)
        Me.Label61.TabIndex = 18
        Me.Label61.Text = "Current Reading Gain Adjust"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopACurrentReadingGainAdjust
        '
        Me.nudLoopACurrentReadingGainAdjust.DecimalPlaces = 2
        Me.nudLoopACurrentReadingGainAdjust.Increment = New Decimal(New Integer() {3125, 0, 0, 196608})
        Me.nudLoopACurrentReadingGainAdjust.Location = New System.Drawing.Point(123, 20)
        Me.nudLoopACurrentReadingGainAdjust.Maximum = New Decimal(New Integer() {46875, 0, 0, 196608})
        Me.nudLoopACurrentReadingGainAdjust.Minimum = New Decimal(New Integer() {50, 0, 0, -2147483648})
        Me.nudLoopACurrentReadingGainAdjust.Name = "nudLoopACurrentReadingGainAdjust"
        Me.nudLoopACurrentReadingGainAdjust.Size = New System.Drawing.Size(69, 22)
        Me.nudLoopACurrentReadingGainAdjust.TabIndex = 0
        Me.nudLoopACurrentReadingGainAdjust.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopACurrentReadingGainAdjust.Value = New Decimal(New Integer() {46875, 0, 0, 196608})
        '
        'btnLoopAEditInductor
        '
        Me.btnLoopAEditInductor.Location = New System.Drawing.Point(491, 14)
        Me.btnLoopAEditInductor.Name = "btnLoopAEditInductor"
        Me.btnLoopAEditInductor.Size = New System.Drawing.Size(75, 23)
        Me.btnLoopAEditInductor.TabIndex = 1
        Me.btnLoopAEditInductor.Text = "Edit"
        Me.btnLoopAEditInductor.UseVisualStyleBackColor = True
        '
        'txtLoopAInductor
        '
        Me.txtLoopAInductor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAInductor.Enabled = False
        Me.txtLoopAInductor.Location = New System.Drawing.Point(380, 16)
        Me.txtLoopAInductor.Name = "txtLoopAInductor"
        Me.txtLoopAInductor.Size = New System.Drawing.Size(76, 22)
        Me.txtLoopAInductor.TabIndex = 20
        Me.txtLoopAInductor.Text = "12"
        Me.txtLoopAInductor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(322, 20)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(56, 15)
        Me.Label46.TabIndex = 24
        Me.Label46.Text = "Inductor"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(462, 19)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(23, 15)
        Me.Label47.TabIndex = 23
        Me.Label47.Text = "nH"
        '
        'tabLoopB
        '
        Me.tabLoopB.BackColor = System.Drawing.Color.Azure
        Me.tabLoopB.Controls.Add(Me.chkLoopBIgnoreSetPS)
        Me.tabLoopB.Controls.Add(Me.tbcLoopB)
        Me.tabLoopB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabLoopB.Location = New System.Drawing.Point(4, 24)
        Me.tabLoopB.Name = "tabLoopB"
        Me.tabLoopB.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopB.Size = New System.Drawing.Size(598, 413)
        Me.tabLoopB.TabIndex = 1
        Me.tabLoopB.Text = "Loop B"
        '
        'chkLoopBIgnoreSetPS
        '
        Me.chkLoopBIgnoreSetPS.AutoSize = True
        Me.chkLoopBIgnoreSetPS.Enabled = False
        Me.chkLoopBIgnoreSetPS.Location = New System.Drawing.Point(246, 6)
        Me.chkLoopBIgnoreSetPS.Name = "chkLoopBIgnoreSetPS"
        Me.chkLoopBIgnoreSetPS.Size = New System.Drawing.Size(343, 19)
        Me.chkLoopBIgnoreSetPS.TabIndex = 0
        Me.chkLoopBIgnoreSetPS.Text = "No phase count change by Set Powerstate Command"
        Me.chkLoopBIgnoreSetPS.UseVisualStyleBackColor = True
        '
        'tbcLoopB
        '
        Me.tbcLoopB.Controls.Add(Me.tabLoopBPS0PS4)
        Me.tbcLoopB.Controls.Add(Me.tabLoopBAutoPhasing)
        Me.tbcLoopB.Controls.Add(Me.tabLoopBPFM)
        Me.tbcLoopB.Location = New System.Drawing.Point(6, 21)
        Me.tbcLoopB.Name = "tbcLoopB"
        Me.tbcLoopB.SelectedIndex = 0
        Me.tbcLoopB.Size = New System.Drawing.Size(586, 388)
        Me.tbcLoopB.TabIndex = 1
        '
        'tabLoopBPS0PS4
        '
        Me.tabLoopBPS0PS4.BackColor = System.Drawing.Color.Azure
        Me.tabLoopBPS0PS4.Controls.Add(Me.txtLoopBRebalancingTime)
        Me.tabLoopBPS0PS4.Controls.Add(Me.nudLoopBRebalancingTime)
        Me.tabLoopBPS0PS4.Controls.Add(Me.Label3)
        Me.tabLoopBPS0PS4.Controls.Add(Me.grpLoopBPOL)
        Me.tabLoopBPS0PS4.Controls.Add(Me.Label68)
        Me.tabLoopBPS0PS4.Controls.Add(Me.GroupBox9)
        Me.tabLoopBPS0PS4.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabLoopBPS0PS4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabLoopBPS0PS4.Location = New System.Drawing.Point(4, 24)
        Me.tabLoopBPS0PS4.Name = "tabLoopBPS0PS4"
        Me.tabLoopBPS0PS4.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopBPS0PS4.Size = New System.Drawing.Size(578, 360)
        Me.tabLoopBPS0PS4.TabIndex = 0
        Me.tabLoopBPS0PS4.Text = "PS0 - PS4"
        '
        'txtLoopBRebalancingTime
        '
        Me.txtLoopBRebalancingTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBRebalancingTime.Enabled = False
        Me.txtLoopBRebalancingTime.Location = New System.Drawing.Point(414, 197)
        Me.txtLoopBRebalancingTime.Name = "txtLoopBRebalancingTime"
        Me.txtLoopBRebalancingTime.ReadOnly = True
        Me.txtLoopBRebalancingTime.Size = New System.Drawing.Size(49, 22)
        Me.txtLoopBRebalancingTime.TabIndex = 55
        Me.txtLoopBRebalancingTime.Text = "0"
        Me.txtLoopBRebalancingTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopBRebalancingTime
        '
        Me.nudLoopBRebalancingTime.Location = New System.Drawing.Point(353, 197)
        Me.nudLoopBRebalancingTime.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.nudLoopBRebalancingTime.Name = "nudLoopBRebalancingTime"
        Me.nudLoopBRebalancingTime.Size = New System.Drawing.Size(55, 22)
        Me.nudLoopBRebalancingTime.TabIndex = 54
        Me.nudLoopBRebalancingTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBRebalancingTime.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(465, 201)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 15)
        Me.Label3.TabIndex = 53
        Me.Label3.Text = "us"
        '
        'grpLoopBPOL
        '
        Me.grpLoopBPOL.Controls.Add(Me.btnLoopBATRThreshold)
        Me.grpLoopBPOL.Controls.Add(Me.cboLoopBAtrPs2)
        Me.grpLoopBPOL.Controls.Add(Me.Label63)
        Me.grpLoopBPOL.Controls.Add(Me.cboLoopBAtrPs1)
        Me.grpLoopBPOL.Controls.Add(Me.Label66)
        Me.grpLoopBPOL.Location = New System.Drawing.Point(9, 232)
        Me.grpLoopBPOL.Name = "grpLoopBPOL"
        Me.grpLoopBPOL.Size = New System.Drawing.Size(557, 122)
        Me.grpLoopBPOL.TabIndex = 2
        Me.grpLoopBPOL.TabStop = False
        Me.grpLoopBPOL.Text = "ATR Behavior in non-PS0 Mode"
        '
        'btnLoopBATRThreshold
        '
        Me.btnLoopBATRThreshold.Location = New System.Drawing.Point(227, 86)
        Me.btnLoopBATRThreshold.Name = "btnLoopBATRThreshold"
        Me.btnLoopBATRThreshold.Size = New System.Drawing.Size(150, 23)
        Me.btnLoopBATRThreshold.TabIndex = 2
        Me.btnLoopBATRThreshold.Text = "ATR Threshold Setting"
        Me.btnLoopBATRThreshold.UseVisualStyleBackColor = True
        '
        'cboLoopBAtrPs2
        '
        Me.cboLoopBAtrPs2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAtrPs2.FormattingEnabled = True
        Me.cboLoopBAtrPs2.Items.AddRange(New Object() {"Disabled", "Programmable Threshold"})
        Me.cboLoopBAtrPs2.Location = New System.Drawing.Point(192, 57)
        Me.cboLoopBAtrPs2.Name = "cboLoopBAtrPs2"
        Me.cboLoopBAtrPs2.Size = New System.Drawing.Size(224, 23)
        Me.cboLoopBAtrPs2.TabIndex = 1
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(108, 60)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(80, 15)
        Me.Label63.TabIndex = 2
        Me.Label63.Text = "In PS2 Mode"
        '
        'cboLoopBAtrPs1
        '
        Me.cboLoopBAtrPs1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAtrPs1.FormattingEnabled = True
        Me.cboLoopBAtrPs1.Items.AddRange(New Object() {"Disabled", "Programmable Threshold"})
        Me.cboLoopBAtrPs1.Location = New System.Drawing.Point(192, 29)
        Me.cboLoopBAtrPs1.Name = "cboLoopBAtrPs1"
        Me.cboLoopBAtrPs1.Size = New System.Drawing.Size(224, 23)
        Me.cboLoopBAtrPs1.TabIndex = 0
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(108, 32)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(80, 15)
        Me.Label66.TabIndex = 0
        Me.Label66.Text = "In PS1 Mode"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(56, 200)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(295, 15)
        Me.Label68.TabIndex = 8
        Me.Label68.Text = "Current Rebalancing Time before Phase Dropping"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.chkLoopBPS3PFM)
        Me.GroupBox9.Controls.Add(Me.chkLoopBPS2PFM)
        Me.GroupBox9.Controls.Add(Me.chkLoopBPS1PFM)
        Me.GroupBox9.Controls.Add(Me.chkLoopBPS0PFM)
        Me.GroupBox9.Controls.Add(Me.cboLoopBAutoPhasing)
        Me.GroupBox9.Controls.Add(Me.lblLoopBAutoPhasing)
        Me.GroupBox9.Controls.Add(Me.pnlLoopBPOL)
        Me.GroupBox9.Controls.Add(Me.cboLoopBPS0AutoPhasing)
        Me.GroupBox9.Controls.Add(Me.lblLoopBPS0AutoPhasing)
        Me.GroupBox9.Location = New System.Drawing.Point(9, 6)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(557, 185)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Auto Phasing && PPM"
        '
        'chkLoopBPS3PFM
        '
        Me.chkLoopBPS3PFM.AutoSize = True
        Me.chkLoopBPS3PFM.Location = New System.Drawing.Point(405, 98)
        Me.chkLoopBPS3PFM.Name = "chkLoopBPS3PFM"
        Me.chkLoopBPS3PFM.Size = New System.Drawing.Size(125, 19)
        Me.chkLoopBPS3PFM.TabIndex = 17
        Me.chkLoopBPS3PFM.Text = "PS3 PFM Enabled"
        Me.chkLoopBPS3PFM.UseVisualStyleBackColor = True
        '
        'chkLoopBPS2PFM
        '
        Me.chkLoopBPS2PFM.AutoSize = True
        Me.chkLoopBPS2PFM.Location = New System.Drawing.Point(405, 73)
        Me.chkLoopBPS2PFM.Name = "chkLoopBPS2PFM"
        Me.chkLoopBPS2PFM.Size = New System.Drawing.Size(125, 19)
        Me.chkLoopBPS2PFM.TabIndex = 16
        Me.chkLoopBPS2PFM.Text = "PS2 PFM Enabled"
        Me.chkLoopBPS2PFM.UseVisualStyleBackColor = True
        '
        'chkLoopBPS1PFM
        '
        Me.chkLoopBPS1PFM.AutoSize = True
        Me.chkLoopBPS1PFM.Location = New System.Drawing.Point(405, 48)
        Me.chkLoopBPS1PFM.Name = "chkLoopBPS1PFM"
        Me.chkLoopBPS1PFM.Size = New System.Drawing.Size(125, 19)
        Me.chkLoopBPS1PFM.TabIndex = 15
        Me.chkLoopBPS1PFM.Text = "PS1 PFM Enabled"
        Me.chkLoopBPS1PFM.UseVisualStyleBackColor = True
        '
        'chkLoopBPS0PFM
        '
        Me.chkLoopBPS0PFM.AutoSize = True
        Me.chkLoopBPS0PFM.Location = New System.Drawing.Point(405, 24)
        Me.chkLoopBPS0PFM.Name = "chkLoopBPS0PFM"
        Me.chkLoopBPS0PFM.Size = New System.Drawing.Size(125, 19)
        Me.chkLoopBPS0PFM.TabIndex = 14
        Me.chkLoopBPS0PFM.Text = "PS0 PFM Enabled"
        Me.chkLoopBPS0PFM.UseVisualStyleBackColor = True
        '
        'cboLoopBAutoPhasing
        '
        Me.cboLoopBAutoPhasing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAutoPhasing.FormattingEnabled = True
        Me.cboLoopBAutoPhasing.Items.AddRange(New Object() {"Automatic", "Manual", "Disabled"})
        Me.cboLoopBAutoPhasing.Location = New System.Drawing.Point(143, 25)
        Me.cboLoopBAutoPhasing.Name = "cboLoopBAutoPhasing"
        Me.cboLoopBAutoPhasing.Size = New System.Drawing.Size(224, 23)
        Me.cboLoopBAutoPhasing.TabIndex = 10
        '
        'lblLoopBAutoPhasing
        '
        Me.lblLoopBAutoPhasing.AutoSize = True
        Me.lblLoopBAutoPhasing.Location = New System.Drawing.Point(6, 28)
        Me.lblLoopBAutoPhasing.Name = "lblLoopBAutoPhasing"
        Me.lblLoopBAutoPhasing.Size = New System.Drawing.Size(134, 15)
        Me.lblLoopBAutoPhasing.TabIndex = 11
        Me.lblLoopBAutoPhasing.Text = "Auto Phasing Method"
        '
        'pnlLoopBPOL
        '
        Me.pnlLoopBPOL.Controls.Add(Me.cboLoopBPS3PFM)
        Me.pnlLoopBPOL.Controls.Add(Me.Label69)
        Me.pnlLoopBPOL.Controls.Add(Me.cboLoopBPS2AutoPhasing)
        Me.pnlLoopBPOL.Controls.Add(Me.Label70)
        Me.pnlLoopBPOL.Controls.Add(Me.cboLoopBPS1AutoPhasing)
        Me.pnlLoopBPOL.Controls.Add(Me.Label71)
        Me.pnlLoopBPOL.Location = New System.Drawing.Point(16, 83)
        Me.pnlLoopBPOL.Name = "pnlLoopBPOL"
        Me.pnlLoopBPOL.Size = New System.Drawing.Size(378, 91)
        Me.pnlLoopBPOL.TabIndex = 7
        '
        'cboLoopBPS3PFM
        '
        Me.cboLoopBPS3PFM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBPS3PFM.FormattingEnabled = True
        Me.cboLoopBPS3PFM.Items.AddRange(New Object() {"Disabled", "Auto Phasing Enabled only", "Both Auto Phase and PFM Enabled"})
        Me.cboLoopBPS3PFM.Location = New System.Drawing.Point(127, 60)
        Me.cboLoopBPS3PFM.Name = "cboLoopBPS3PFM"
        Me.cboLoopBPS3PFM.Size = New System.Drawing.Size(224, 23)
        Me.cboLoopBPS3PFM.TabIndex = 3
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(66, 63)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(56, 15)
        Me.Label69.TabIndex = 6
        Me.Label69.Text = "PS3 PFM"
        '
        'cboLoopBPS2AutoPhasing
        '
        Me.cboLoopBPS2AutoPhasing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBPS2AutoPhasing.FormattingEnabled = True
        Me.cboLoopBPS2AutoPhasing.Items.AddRange(New Object() {"Disabled", "Auto Phasing Enabled only", "Both Auto Phase and PFM Enabled"})
        Me.cboLoopBPS2AutoPhasing.Location = New System.Drawing.Point(127, 32)
        Me.cboLoopBPS2AutoPhasing.Name = "cboLoopBPS2AutoPhasing"
        Me.cboLoopBPS2AutoPhasing.Size = New System.Drawing.Size(224, 23)
        Me.cboLoopBPS2AutoPhasing.TabIndex = 2
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(15, 35)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(109, 15)
        Me.Label70.TabIndex = 4
        Me.Label70.Text = "PS2 Auto Phasing"
        '
        'cboLoopBPS1AutoPhasing
        '
        Me.cboLoopBPS1AutoPhasing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBPS1AutoPhasing.FormattingEnabled = True
        Me.cboLoopBPS1AutoPhasing.Items.AddRange(New Object() {"Disabled", "Auto Phasing Enabled only", "Both Auto Phase and PFM Enabled"})
        Me.cboLoopBPS1AutoPhasing.Location = New System.Drawing.Point(127, 4)
        Me.cboLoopBPS1AutoPhasing.Name = "cboLoopBPS1AutoPhasing"
        Me.cboLoopBPS1AutoPhasing.Size = New System.Drawing.Size(224, 23)
        Me.cboLoopBPS1AutoPhasing.TabIndex = 1
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(15, 7)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(109, 15)
        Me.Label71.TabIndex = 2
        Me.Label71.Text = "PS1 Auto Phasing"
        '
        'cboLoopBPS0AutoPhasing
        '
        Me.cboLoopBPS0AutoPhasing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBPS0AutoPhasing.FormattingEnabled = True
        Me.cboLoopBPS0AutoPhasing.Items.AddRange(New Object() {"Disabled", "Auto Phasing Enabled only", "Both Auto Phase and PFM Enabled"})
        Me.cboLoopBPS0AutoPhasing.Location = New System.Drawing.Point(143, 54)
        Me.cboLoopBPS0AutoPhasing.Name = "cboLoopBPS0AutoPhasing"
        Me.cboLoopBPS0AutoPhasing.Size = New System.Drawing.Size(224, 23)
        Me.cboLoopBPS0AutoPhasing.TabIndex = 0
        '
        'lblLoopBPS0AutoPhasing
        '
        Me.lblLoopBPS0AutoPhasing.AutoSize = True
        Me.lblLoopBPS0AutoPhasing.Location = New System.Drawing.Point(31, 57)
        Me.lblLoopBPS0AutoPhasing.Name = "lblLoopBPS0AutoPhasing"
        Me.lblLoopBPS0AutoPhasing.Size = New System.Drawing.Size(109, 15)
        Me.lblLoopBPS0AutoPhasing.TabIndex = 0
        Me.lblLoopBPS0AutoPhasing.Text = "PS0 Auto Phasing"
        '
        'tabLoopBAutoPhasing
        '
        Me.tabLoopBAutoPhasing.BackColor = System.Drawing.Color.Azure
        Me.tabLoopBAutoPhasing.Controls.Add(Me.cboLoopBHysteresis)
        Me.tabLoopBAutoPhasing.Controls.Add(Me.txtLoopBDropDelay)
        Me.tabLoopBAutoPhasing.Controls.Add(Me.Label2)
        Me.tabLoopBAutoPhasing.Controls.Add(Me.GroupBox10)
        Me.tabLoopBAutoPhasing.Controls.Add(Me.Label89)
        Me.tabLoopBAutoPhasing.Controls.Add(Me.Label90)
        Me.tabLoopBAutoPhasing.Controls.Add(Me.nudLoopBVinScaleFactor)
        Me.tabLoopBAutoPhasing.Controls.Add(Me.Label91)
        Me.tabLoopBAutoPhasing.Controls.Add(Me.Label92)
        Me.tabLoopBAutoPhasing.Controls.Add(Me.nudLoopBPhaseAddVerrorThreshold)
        Me.tabLoopBAutoPhasing.Controls.Add(Me.Label94)
        Me.tabLoopBAutoPhasing.Controls.Add(Me.nudLoopBDropDelay)
        Me.tabLoopBAutoPhasing.Controls.Add(Me.GroupBox11)
        Me.tabLoopBAutoPhasing.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabLoopBAutoPhasing.Location = New System.Drawing.Point(4, 24)
        Me.tabLoopBAutoPhasing.Name = "tabLoopBAutoPhasing"
        Me.tabLoopBAutoPhasing.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopBAutoPhasing.Size = New System.Drawing.Size(578, 360)
        Me.tabLoopBAutoPhasing.TabIndex = 1
        Me.tabLoopBAutoPhasing.Text = "Auto Phasing"
        '
        'cboLoopBHysteresis
        '
        Me.cboLoopBHysteresis.BackColor = System.Drawing.Color.White
        Me.cboLoopBHysteresis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBHysteresis.FormattingEnabled = True
        Me.cboLoopBHysteresis.Items.AddRange(New Object() {"1A", "2A", "3A", "4A", "6A", "8A", "10A", "12A"})
        Me.cboLoopBHysteresis.Location = New System.Drawing.Point(480, 5)
        Me.cboLoopBHysteresis.Name = "cboLoopBHysteresis"
        Me.cboLoopBHysteresis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBHysteresis.Size = New System.Drawing.Size(68, 23)
        Me.cboLoopBHysteresis.TabIndex = 51
        '
        'txtLoopBDropDelay
        '
        Me.txtLoopBDropDelay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBDropDelay.Enabled = False
        Me.txtLoopBDropDelay.Location = New System.Drawing.Point(348, 273)
        Me.txtLoopBDropDelay.Name = "txtLoopBDropDelay"
        Me.txtLoopBDropDelay.ReadOnly = True
        Me.txtLoopBDropDelay.Size = New System.Drawing.Size(49, 22)
        Me.txtLoopBDropDelay.TabIndex = 50
        Me.txtLoopBDropDelay.Text = "0"
        Me.txtLoopBDropDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(399, 276)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 15)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "µs"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.txtLoopBPhaseAddTo4Phase)
        Me.GroupBox10.Controls.Add(Me.txtLoopBPhaseAddTo3Phase)
        Me.GroupBox10.Controls.Add(Me.txtLoopBPhaseAddTo2Phase)
        Me.GroupBox10.Controls.Add(Me.lblLoopBPhaseAddTo4Phase)
        Me.GroupBox10.Controls.Add(Me.lblLoopBPhaseAddTo4PhaseUnit)
        Me.GroupBox10.Controls.Add(Me.lblLoopBPhaseAddTo3Phase)
        Me.GroupBox10.Controls.Add(Me.lblLoopBPhaseAddTo3PhaseUnit)
        Me.GroupBox10.Controls.Add(Me.lblLoopBPhaseAddTo2Phase)
        Me.GroupBox10.Controls.Add(Me.lblLoopBPhaseAddTo2PhaseUnit)
        Me.GroupBox10.Controls.Add(Me.Label87)
        Me.GroupBox10.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox10.Location = New System.Drawing.Point(299, 30)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(267, 127)
        Me.GroupBox10.TabIndex = 38
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Thresholds for Adding Phases"
        '
        'txtLoopBPhaseAddTo4Phase
        '
        Me.txtLoopBPhaseAddTo4Phase.Enabled = False
        Me.txtLoopBPhaseAddTo4Phase.Location = New System.Drawing.Point(105, 96)
        Me.txtLoopBPhaseAddTo4Phase.Name = "txtLoopBPhaseAddTo4Phase"
        Me.txtLoopBPhaseAddTo4Phase.Size = New System.Drawing.Size(69, 22)
        Me.txtLoopBPhaseAddTo4Phase.TabIndex = 43
        '
        'txtLoopBPhaseAddTo3Phase
        '
        Me.txtLoopBPhaseAddTo3Phase.Enabled = False
        Me.txtLoopBPhaseAddTo3Phase.Location = New System.Drawing.Point(105, 69)
        Me.txtLoopBPhaseAddTo3Phase.Name = "txtLoopBPhaseAddTo3Phase"
        Me.txtLoopBPhaseAddTo3Phase.Size = New System.Drawing.Size(69, 22)
        Me.txtLoopBPhaseAddTo3Phase.TabIndex = 42
        '
        'txtLoopBPhaseAddTo2Phase
        '
        Me.txtLoopBPhaseAddTo2Phase.Enabled = False
        Me.txtLoopBPhaseAddTo2Phase.Location = New System.Drawing.Point(105, 42)
        Me.txtLoopBPhaseAddTo2Phase.Name = "txtLoopBPhaseAddTo2Phase"
        Me.txtLoopBPhaseAddTo2Phase.Size = New System.Drawing.Size(69, 22)
        Me.txtLoopBPhaseAddTo2Phase.TabIndex = 41
        '
        'lblLoopBPhaseAddTo4Phase
        '
        Me.lblLoopBPhaseAddTo4Phase.AutoSize = True
        Me.lblLoopBPhaseAddTo4Phase.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBPhaseAddTo4Phase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBPhaseAddTo4Phase.Location = New System.Drawing.Point(24, 99)
        Me.lblLoopBPhaseAddTo4Phase.Name = "lblLoopBPhaseAddTo4Phase"
        Me.lblLoopBPhaseAddTo4Phase.Size = New System.Drawing.Size(71, 15)
        Me.lblLoopBPhaseAddTo4Phase.TabIndex = 27
        Me.lblLoopBPhaseAddTo4Phase.Text = "To 4-Phase"
        '
        'lblLoopBPhaseAddTo4PhaseUnit
        '
        Me.lblLoopBPhaseAddTo4PhaseUnit.AutoSize = True
        Me.lblLoopBPhaseAddTo4PhaseUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBPhaseAddTo4PhaseUnit.Location = New System.Drawing.Point(176, 99)
        Me.lblLoopBPhaseAddTo4PhaseUnit.Name = "lblLoopBPhaseAddTo4PhaseUnit"
        Me.lblLoopBPhaseAddTo4PhaseUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblLoopBPhaseAddTo4PhaseUnit.TabIndex = 25
        Me.lblLoopBPhaseAddTo4PhaseUnit.Text = "A"
        '
        'lblLoopBPhaseAddTo3Phase
        '
        Me.lblLoopBPhaseAddTo3Phase.AutoSize = True
        Me.lblLoopBPhaseAddTo3Phase.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBPhaseAddTo3Phase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBPhaseAddTo3Phase.Location = New System.Drawing.Point(24, 72)
        Me.lblLoopBPhaseAddTo3Phase.Name = "lblLoopBPhaseAddTo3Phase"
        Me.lblLoopBPhaseAddTo3Phase.Size = New System.Drawing.Size(71, 15)
        Me.lblLoopBPhaseAddTo3Phase.TabIndex = 24
        Me.lblLoopBPhaseAddTo3Phase.Text = "To 3-Phase"
        '
        'lblLoopBPhaseAddTo3PhaseUnit
        '
        Me.lblLoopBPhaseAddTo3PhaseUnit.AutoSize = True
        Me.lblLoopBPhaseAddTo3PhaseUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBPhaseAddTo3PhaseUnit.Location = New System.Drawing.Point(176, 72)
        Me.lblLoopBPhaseAddTo3PhaseUnit.Name = "lblLoopBPhaseAddTo3PhaseUnit"
        Me.lblLoopBPhaseAddTo3PhaseUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblLoopBPhaseAddTo3PhaseUnit.TabIndex = 22
        Me.lblLoopBPhaseAddTo3PhaseUnit.Text = "A"
        '
        'lblLoopBPhaseAddTo2Phase
        '
        Me.lblLoopBPhaseAddTo2Phase.AutoSize = True
        Me.lblLoopBPhaseAddTo2Phase.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBPhaseAddTo2Phase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBPhaseAddTo2Phase.Location = New System.Drawing.Point(24, 45)
        Me.lblLoopBPhaseAddTo2Phase.Name = "lblLoopBPhaseAddTo2Phase"
        Me.lblLoopBPhaseAddTo2Phase.Size = New System.Drawing.Size(71, 15)
        Me.lblLoopBPhaseAddTo2Phase.TabIndex = 21
        Me.lblLoopBPhaseAddTo2Phase.Text = "To 2-Phase"
        '
        'lblLoopBPhaseAddTo2PhaseUnit
        '
        Me.lblLoopBPhaseAddTo2PhaseUnit.AutoSize = True
        Me.lblLoopBPhaseAddTo2PhaseUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBPhaseAddTo2PhaseUnit.Location = New System.Drawing.Point(176, 45)
        Me.lblLoopBPhaseAddTo2PhaseUnit.Name = "lblLoopBPhaseAddTo2PhaseUnit"
        Me.lblLoopBPhaseAddTo2PhaseUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblLoopBPhaseAddTo2PhaseUnit.TabIndex = 19
        Me.lblLoopBPhaseAddTo2PhaseUnit.Text = "A"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label87.Location = New System.Drawing.Point(12, 17)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(140, 15)
        Me.Label87.TabIndex = 2
        Me.Label87.Text = "Phase Add Thresholds:"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label89.Location = New System.Drawing.Point(308, 8)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(171, 15)
        Me.Label89.TabIndex = 47
        Me.Label89.Text = "Hysteresis for Phase Adding"
        '
        'Label90
        '
        Me.Label90.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label90.Location = New System.Drawing.Point(131, 325)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(189, 31)
        Me.Label90.TabIndex = 45
        Me.Label90.Text = "Auto Phase Current Threshold Scale Factor for Vin"
        Me.Label90.Visible = False
        '
        'nudLoopBVinScaleFactor
        '
        Me.nudLoopBVinScaleFactor.DecimalPlaces = 3
        Me.nudLoopBVinScaleFactor.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopBVinScaleFactor.Location = New System.Drawing.Point(326, 330)
        Me.nudLoopBVinScaleFactor.Maximum = New Decimal(New Integer() {62, 0, 0, 0})
        Me.nudLoopBVinScaleFactor.Name = "nudLoopBVinScaleFactor"
        Me.nudLoopBVinScaleFactor.Size = New System.Drawing.Size(72, 22)
        Me.nudLoopBVinScaleFactor.TabIndex = 3
        Me.nudLoopBVinScaleFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBVinScaleFactor.Value = New Decimal(New Integer() {3125, 0, 0, 327680})
        Me.nudLoopBVinScaleFactor.Visible = False
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label91.Location = New System.Drawing.Point(401, 305)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(27, 15)
        Me.Label91.TabIndex = 43
        Me.Label91.Text = "mV"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label92.Location = New System.Drawing.Point(131, 304)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(188, 15)
        Me.Label92.TabIndex = 42
        Me.Label92.Text = "Phase Adding Verror Threshold"
        '
        'nudLoopBPhaseAddVerrorThreshold
        '
        Me.nudLoopBPhaseAddVerrorThreshold.DecimalPlaces = 1
        Me.nudLoopBPhaseAddVerrorThreshold.Increment = New Decimal(New Integer() {25, 0, 0, 262144})
        Me.nudLoopBPhaseAddVerrorThreshold.Location = New System.Drawing.Point(326, 302)
        Me.nudLoopBPhaseAddVerrorThreshold.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudLoopBPhaseAddVerrorThreshold.Minimum = New Decimal(New Integer() {375, 0, 0, -2147221504})
        Me.nudLoopBPhaseAddVerrorThreshold.Name = "nudLoopBPhaseAddVerrorThreshold"
        Me.nudLoopBPhaseAddVerrorThreshold.Size = New System.Drawing.Size(72, 22)
        Me.nudLoopBPhaseAddVerrorThreshold.TabIndex = 2
        Me.nudLoopBPhaseAddVerrorThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBPhaseAddVerrorThreshold.Value = New Decimal(New Integer() {375, 0, 0, -2147221504})
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label94.Location = New System.Drawing.Point(141, 277)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(143, 15)
        Me.Label94.TabIndex = 39
        Me.Label94.Text = "Auto Phase Drop Delay"
        '
        'nudLoopBDropDelay
        '
        Me.nudLoopBDropDelay.Location = New System.Drawing.Point(287, 273)
        Me.nudLoopBDropDelay.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.nudLoopBDropDelay.Name = "nudLoopBDropDelay"
        Me.nudLoopBDropDelay.Size = New System.Drawing.Size(55, 22)
        Me.nudLoopBDropDelay.TabIndex = 1
        Me.nudLoopBDropDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBDropDelay.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.lblLoopBPhaseDropTo3PhaseUnit)
        Me.GroupBox11.Controls.Add(Me.lblLoopBPhaseDropTo3Phase)
        Me.GroupBox11.Controls.Add(Me.nudLoopBPhaseDropTo3Phase)
        Me.GroupBox11.Controls.Add(Me.lblLoopBPhaseDropTo2PhaseUnit)
        Me.GroupBox11.Controls.Add(Me.lblLoopBPhaseDropTo2Phase)
        Me.GroupBox11.Controls.Add(Me.nudLoopBPhaseDropTo2Phase)
        Me.GroupBox11.Controls.Add(Me.lblLoopBPhaseDropTo1PhaseUnit)
        Me.GroupBox11.Controls.Add(Me.lblLoopBPhaseDropTo1Phase)
        Me.GroupBox11.Controls.Add(Me.nudLoopBPhaseDropTo1Phase)
        Me.GroupBox11.Controls.Add(Me.Label109)
        Me.GroupBox11.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox11.Location = New System.Drawing.Point(6, 30)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(267, 127)
        Me.GroupBox11.TabIndex = 0
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Thresholds for Dropping Phases"
        '
        'lblLoopBPhaseDropTo3PhaseUnit
        '
        Me.lblLoopBPhaseDropTo3PhaseUnit.AutoSize = True
        Me.lblLoopBPhaseDropTo3PhaseUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBPhaseDropTo3PhaseUnit.Location = New System.Drawing.Point(176, 99)
        Me.lblLoopBPhaseDropTo3PhaseUnit.Name = "lblLoopBPhaseDropTo3PhaseUnit"
        Me.lblLoopBPhaseDropTo3PhaseUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblLoopBPhaseDropTo3PhaseUnit.TabIndex = 25
        Me.lblLoopBPhaseDropTo3PhaseUnit.Text = "A"
        '
        'lblLoopBPhaseDropTo3Phase
        '
        Me.lblLoopBPhaseDropTo3Phase.AutoSize = True
        Me.lblLoopBPhaseDropTo3Phase.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBPhaseDropTo3Phase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBPhaseDropTo3Phase.Location = New System.Drawing.Point(24, 99)
        Me.lblLoopBPhaseDropTo3Phase.Name = "lblLoopBPhaseDropTo3Phase"
        Me.lblLoopBPhaseDropTo3Phase.Size = New System.Drawing.Size(71, 15)
        Me.lblLoopBPhaseDropTo3Phase.TabIndex = 24
        Me.lblLoopBPhaseDropTo3Phase.Text = "To 3-Phase"
        '
        'nudLoopBPhaseDropTo3Phase
        '
        Me.nudLoopBPhaseDropTo3Phase.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopBPhaseDropTo3Phase.Location = New System.Drawing.Point(105, 97)
        Me.nudLoopBPhaseDropTo3Phase.Maximum = New Decimal(New Integer() {62, 0, 0, 0})
        Me.nudLoopBPhaseDropTo3Phase.Name = "nudLoopBPhaseDropTo3Phase"
        Me.nudLoopBPhaseDropTo3Phase.Size = New System.Drawing.Size(69, 22)
        Me.nudLoopBPhaseDropTo3Phase.TabIndex = 2
        Me.nudLoopBPhaseDropTo3Phase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBPhaseDropTo3Phase.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'lblLoopBPhaseDropTo2PhaseUnit
        '
        Me.lblLoopBPhaseDropTo2PhaseUnit.AutoSize = True
        Me.lblLoopBPhaseDropTo2PhaseUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBPhaseDropTo2PhaseUnit.Location = New System.Drawing.Point(176, 72)
        Me.lblLoopBPhaseDropTo2PhaseUnit.Name = "lblLoopBPhaseDropTo2PhaseUnit"
        Me.lblLoopBPhaseDropTo2PhaseUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblLoopBPhaseDropTo2PhaseUnit.TabIndex = 22
        Me.lblLoopBPhaseDropTo2PhaseUnit.Text = "A"
        '
        'lblLoopBPhaseDropTo2Phase
        '
        Me.lblLoopBPhaseDropTo2Phase.AutoSize = True
        Me.lblLoopBPhaseDropTo2Phase.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBPhaseDropTo2Phase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBPhaseDropTo2Phase.Location = New System.Drawing.Point(24, 72)
        Me.lblLoopBPhaseDropTo2Phase.Name = "lblLoopBPhaseDropTo2Phase"
        Me.lblLoopBPhaseDropTo2Phase.Size = New System.Drawing.Size(71, 15)
        Me.lblLoopBPhaseDropTo2Phase.TabIndex = 21
        Me.lblLoopBPhaseDropTo2Phase.Text = "To 2-Phase"
        '
        'nudLoopBPhaseDropTo2Phase
        '
        Me.nudLoopBPhaseDropTo2Phase.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopBPhaseDropTo2Phase.Location = New System.Drawing.Point(105, 70)
        Me.nudLoopBPhaseDropTo2Phase.Maximum = New Decimal(New Integer() {62, 0, 0, 0})
        Me.nudLoopBPhaseDropTo2Phase.Name = "nudLoopBPhaseDropTo2Phase"
        Me.nudLoopBPhaseDropTo2Phase.Size = New System.Drawing.Size(69, 22)
        Me.nudLoopBPhaseDropTo2Phase.TabIndex = 1
        Me.nudLoopBPhaseDropTo2Phase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBPhaseDropTo2Phase.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'lblLoopBPhaseDropTo1PhaseUnit
        '
        Me.lblLoopBPhaseDropTo1PhaseUnit.AutoSize = True
        Me.lblLoopBPhaseDropTo1PhaseUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBPhaseDropTo1PhaseUnit.Location = New System.Drawing.Point(176, 45)
        Me.lblLoopBPhaseDropTo1PhaseUnit.Name = "lblLoopBPhaseDropTo1PhaseUnit"
        Me.lblLoopBPhaseDropTo1PhaseUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblLoopBPhaseDropTo1PhaseUnit.TabIndex = 19
        Me.lblLoopBPhaseDropTo1PhaseUnit.Text = "A"
        '
        'lblLoopBPhaseDropTo1Phase
        '
        Me.lblLoopBPhaseDropTo1Phase.AutoSize = True
        Me.lblLoopBPhaseDropTo1Phase.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBPhaseDropTo1Phase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBPhaseDropTo1Phase.Location = New System.Drawing.Point(24, 45)
        Me.lblLoopBPhaseDropTo1Phase.Name = "lblLoopBPhaseDropTo1Phase"
        Me.lblLoopBPhaseDropTo1Phase.Size = New System.Drawing.Size(71, 15)
        Me.lblLoopBPhaseDropTo1Phase.TabIndex = 18
        Me.lblLoopBPhaseDropTo1Phase.Text = "To 1-Phase"
        '
        'nudLoopBPhaseDropTo1Phase
        '
        Me.nudLoopBPhaseDropTo1Phase.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopBPhaseDropTo1Phase.Location = New System.Drawing.Point(105, 43)
        Me.nudLoopBPhaseDropTo1Phase.Maximum = New Decimal(New Integer() {62, 0, 0, 0})
        Me.nudLoopBPhaseDropTo1Phase.Name = "nudLoopBPhaseDropTo1Phase"
        Me.nudLoopBPhaseDropTo1Phase.Size = New System.Drawing.Size(69, 22)
        Me.nudLoopBPhaseDropTo1Phase.TabIndex = 0
        Me.nudLoopBPhaseDropTo1Phase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBPhaseDropTo1Phase.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label109.Location = New System.Drawing.Point(12, 17)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(144, 15)
        Me.Label109.TabIndex = 2
        Me.Label109.Text = "Phase Drop Thresholds:"
        '
        'tabLoopBPFM
        '
        Me.tabLoopBPFM.BackColor = System.Drawing.Color.Azure
        Me.tabLoopBPFM.Controls.Add(Me.GroupBox12)
        Me.tabLoopBPFM.Controls.Add(Me.GroupBox13)
        Me.tabLoopBPFM.Controls.Add(Me.GroupBox14)
        Me.tabLoopBPFM.Controls.Add(Me.btnLoopBEditInductor)
        Me.tabLoopBPFM.Controls.Add(Me.txtLoopBInductor)
        Me.tabLoopBPFM.Controls.Add(Me.Label127)
        Me.tabLoopBPFM.Controls.Add(Me.Label128)
        Me.tabLoopBPFM.Location = New System.Drawing.Point(4, 24)
        Me.tabLoopBPFM.Name = "tabLoopBPFM"
        Me.tabLoopBPFM.Size = New System.Drawing.Size(578, 360)
        Me.tabLoopBPFM.TabIndex = 2
        Me.tabLoopBPFM.Text = "PFM"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label110)
        Me.GroupBox12.Controls.Add(Me.Label111)
        Me.GroupBox12.Controls.Add(Me.nudLoopBMinHizDurationExitPFM)
        Me.GroupBox12.Controls.Add(Me.Label112)
        Me.GroupBox12.Controls.Add(Me.Label113)
        Me.GroupBox12.Controls.Add(Me.nudLoopBVdropThresholdExitPFM)
        Me.GroupBox12.Controls.Add(Me.Label114)
        Me.GroupBox12.Controls.Add(Me.Label115)
        Me.GroupBox12.Controls.Add(Me.nudLoopBCurrentThresholdExitPFM)
        Me.GroupBox12.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox12.Location = New System.Drawing.Point(298, 125)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(268, 164)
        Me.GroupBox12.TabIndex = 3
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "PFM Exit"
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label110.Location = New System.Drawing.Point(219, 114)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(20, 15)
        Me.Label110.TabIndex = 25
        Me.Label110.Text = "ns"
        '
        'Label111
        '
        Me.Label111.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label111.Location = New System.Drawing.Point(20, 105)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(122, 33)
        Me.Label111.TabIndex = 24
        Me.Label111.Text = "Min Hi-Z Duration for Exit PFM"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopBMinHizDurationExitPFM
        '
        Me.nudLoopBMinHizDurationExitPFM.Increment = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudLoopBMinHizDurationExitPFM.Location = New System.Drawing.Point(148, 112)
        Me.nudLoopBMinHizDurationExitPFM.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.nudLoopBMinHizDurationExitPFM.Name = "nudLoopBMinHizDurationExitPFM"
        Me.nudLoopBMinHizDurationExitPFM.Size = New System.Drawing.Size(69, 22)
        Me.nudLoopBMinHizDurationExitPFM.TabIndex = 2
        Me.nudLoopBMinHizDurationExitPFM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label112.Location = New System.Drawing.Point(219, 75)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(27, 15)
        Me.Label112.TabIndex = 22
        Me.Label112.Text = "mV"
        '
        'Label113
        '
        Me.Label113.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label113.Location = New System.Drawing.Point(20, 65)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(122, 33)
        Me.Label113.TabIndex = 21
        Me.Label113.Text = "Vdrop Threshold Exit PFM"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopBVdropThresholdExitPFM
        '
        Me.nudLoopBVdropThresholdExitPFM.DecimalPlaces = 1
        Me.nudLoopBVdropThresholdExitPFM.Increment = New Decimal(New Integer() {25, 0, 0, 65536})
        Me.nudLoopBVdropThresholdExitPFM.Location = New System.Drawing.Point(148, 72)
        Me.nudLoopBVdropThresholdExitPFM.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudLoopBVdropThresholdExitPFM.Minimum = New Decimal(New Integer() {375, 0, 0, -2147418112})
        Me.nudLoopBVdropThresholdExitPFM.Name = "nudLoopBVdropThresholdExitPFM"
        Me.nudLoopBVdropThresholdExitPFM.Size = New System.Drawing.Size(69, 22)
        Me.nudLoopBVdropThresholdExitPFM.TabIndex = 1
        Me.nudLoopBVdropThresholdExitPFM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label114.Location = New System.Drawing.Point(218, 35)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(16, 15)
        Me.Label114.TabIndex = 19
        Me.Label114.Text = "A"
        '
        'Label115
        '
        Me.Label115.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label115.Location = New System.Drawing.Point(19, 26)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(122, 33)
        Me.Label115.TabIndex = 18
        Me.Label115.Text = "Current Threshold Exit PFM"
        Me.Label115.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopBCurrentThresholdExitPFM
        '
        Me.nudLoopBCurrentThresholdExitPFM.DecimalPlaces = 1
        Me.nudLoopBCurrentThresholdExitPFM.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudLoopBCurrentThresholdExitPFM.Location = New System.Drawing.Point(147, 33)
        Me.nudLoopBCurrentThresholdExitPFM.Maximum = New Decimal(New Integer() {315, 0, 0, 65536})
        Me.nudLoopBCurrentThresholdExitPFM.Name = "nudLoopBCurrentThresholdExitPFM"
        Me.nudLoopBCurrentThresholdExitPFM.Size = New System.Drawing.Size(69, 22)
        Me.nudLoopBCurrentThresholdExitPFM.TabIndex = 0
        Me.nudLoopBCurrentThresholdExitPFM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label116)
        Me.GroupBox13.Controls.Add(Me.Label117)
        Me.GroupBox13.Controls.Add(Me.nudLoopBCurrentThresholdEnterPFM)
        Me.GroupBox13.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox13.Location = New System.Drawing.Point(298, 44)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(268, 75)
        Me.GroupBox13.TabIndex = 2
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "PFM Entry"
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label116.Location = New System.Drawing.Point(218, 35)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(16, 15)
        Me.Label116.TabIndex = 19
        Me.Label116.Text = "A"
        '
        'Label117
        '
        Me.Label117.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label117.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label117.Location = New System.Drawing.Point(19, 26)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(122, 33)
        Me.Label117.TabIndex = 18
        Me.Label117.Text = "Current Threshold Entry PFM"
        Me.Label117.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopBCurrentThresholdEnterPFM
        '
        Me.nudLoopBCurrentThresholdEnterPFM.DecimalPlaces = 1
        Me.nudLoopBCurrentThresholdEnterPFM.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudLoopBCurrentThresholdEnterPFM.Location = New System.Drawing.Point(147, 33)
        Me.nudLoopBCurrentThresholdEnterPFM.Maximum = New Decimal(New Integer() {315, 0, 0, 65536})
        Me.nudLoopBCurrentThresholdEnterPFM.Name = "nudLoopBCurrentThresholdEnterPFM"
        Me.nudLoopBCurrentThresholdEnterPFM.Size = New System.Drawing.Size(69, 22)
        Me.nudLoopBCurrentThresholdEnterPFM.TabIndex = 0
        Me.nudLoopBCurrentThresholdEnterPFM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.txtLoopBTonPulseWidth)
        Me.GroupBox14.Controls.Add(Me.Label6)
        Me.GroupBox14.Controls.Add(Me.Label7)
        Me.GroupBox14.Controls.Add(Me.nudLoopBTonPulseWidth)
        Me.GroupBox14.Controls.Add(Me.Label118)
        Me.GroupBox14.Controls.Add(Me.nudLoopBKpAVP)
        Me.GroupBox14.Controls.Add(Me.Label119)
        Me.GroupBox14.Controls.Add(Me.Label120)
        Me.GroupBox14.Controls.Add(Me.nudLoopBOffsetVout)
        Me.GroupBox14.Controls.Add(Me.Label121)
        Me.GroupBox14.Controls.Add(Me.Label122)
        Me.GroupBox14.Controls.Add(Me.nudLoopBLoadlineInPFM)
        Me.GroupBox14.Controls.Add(Me.Label123)
        Me.GroupBox14.Controls.Add(Me.Label124)
        Me.GroupBox14.Controls.Add(Me.nudLoopBHiZDelayCompensation)
        Me.GroupBox14.Controls.Add(Me.Label125)
        Me.GroupBox14.Controls.Add(Me.Label126)
        Me.GroupBox14.Controls.Add(Me.nudLoopBCurrentReadingGainAdjust)
        Me.GroupBox14.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox14.Location = New System.Drawing.Point(8, 44)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(267, 227)
        Me.GroupBox14.TabIndex = 0
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "PFM Control"
        '
        'txtLoopBTonPulseWidth
        '
        Me.txtLoopBTonPulseWidth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBTonPulseWidth.Enabled = False
        Me.txtLoopBTonPulseWidth.Location = New System.Drawing.Point(197, 170)
        Me.txtLoopBTonPulseWidth.Name = "txtLoopBTonPulseWidth"
        Me.txtLoopBTonPulseWidth.ReadOnly = True
        Me.txtLoopBTonPulseWidth.Size = New System.Drawing.Size(49, 22)
        Me.txtLoopBTonPulseWidth.TabIndex = 58
        Me.txtLoopBTonPulseWidth.Text = "0"
        Me.txtLoopBTonPulseWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(248, 174)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(20, 15)
        Me.Label6.TabIndex = 57
        Me.Label6.Text = "ns"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(21, 173)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 15)
        Me.Label7.TabIndex = 56
        Me.Label7.Text = "Ton Pulse Width"
        '
        'nudLoopBTonPulseWidth
        '
        Me.nudLoopBTonPulseWidth.Location = New System.Drawing.Point(123, 170)
        Me.nudLoopBTonPulseWidth.Maximum = New Decimal(New Integer() {27, 0, 0, 0})
        Me.nudLoopBTonPulseWidth.Name = "nudLoopBTonPulseWidth"
        Me.nudLoopBTonPulseWidth.Size = New System.Drawing.Size(69, 22)
        Me.nudLoopBTonPulseWidth.TabIndex = 55
        Me.nudLoopBTonPulseWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label118.Location = New System.Drawing.Point(59, 144)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(57, 15)
        Me.Label118.TabIndex = 30
        Me.Label118.Text = "Kp (AVP)"
        '
        'nudLoopBKpAVP
        '
        Me.nudLoopBKpAVP.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopBKpAVP.Location = New System.Drawing.Point(123, 142)
        Me.nudLoopBKpAVP.Maximum = New Decimal(New Integer() {62, 0, 0, 0})
        Me.nudLoopBKpAVP.Name = "nudLoopBKpAVP"
        Me.nudLoopBKpAVP.Size = New System.Drawing.Size(69, 22)
        Me.nudLoopBKpAVP.TabIndex = 4
        Me.nudLoopBKpAVP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBKpAVP.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label119.Location = New System.Drawing.Point(194, 117)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(27, 15)
        Me.Label119.TabIndex = 28
        Me.Label119.Text = "mV"
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label120.Location = New System.Drawing.Point(46, 117)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(75, 15)
        Me.Label120.TabIndex = 27
        Me.Label120.Text = "Offset Vout"
        '
        'nudLoopBOffsetVout
        '
        Me.nudLoopBOffsetVout.DecimalPlaces = 2
        Me.nudLoopBOffsetVout.Increment = New Decimal(New Integer() {125, 0, 0, 131072})
        Me.nudLoopBOffsetVout.Location = New System.Drawing.Point(123, 115)
        Me.nudLoopBOffsetVout.Maximum = New Decimal(New Integer() {1875, 0, 0, 131072})
        Me.nudLoopBOffsetVout.Minimum = New Decimal(New Integer() {20, 0, 0, -2147483648})
        Me.nudLoopBOffsetVout.Name = "nudLoopBOffsetVout"
        Me.nudLoopBOffsetVout.Size = New System.Drawing.Size(69, 22)
        Me.nudLoopBOffsetVout.TabIndex = 3
        Me.nudLoopBOffsetVout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label121.Location = New System.Drawing.Point(194, 90)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(27, 15)
        Me.Label121.TabIndex = 25
        Me.Label121.Text = "mΩ"
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label122.Location = New System.Drawing.Point(21, 90)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(98, 15)
        Me.Label122.TabIndex = 24
        Me.Label122.Text = "Loadline in PFM"
        '
        'nudLoopBLoadlineInPFM
        '
        Me.nudLoopBLoadlineInPFM.DecimalPlaces = 3
        Me.nudLoopBLoadlineInPFM.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopBLoadlineInPFM.Location = New System.Drawing.Point(123, 88)
        Me.nudLoopBLoadlineInPFM.Maximum = New Decimal(New Integer() {62, 0, 0, 0})
        Me.nudLoopBLoadlineInPFM.Name = "nudLoopBLoadlineInPFM"
        Me.nudLoopBLoadlineInPFM.Size = New System.Drawing.Size(69, 22)
        Me.nudLoopBLoadlineInPFM.TabIndex = 2
        Me.nudLoopBLoadlineInPFM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBLoadlineInPFM.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label123.Location = New System.Drawing.Point(194, 55)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(20, 15)
        Me.Label123.TabIndex = 22
        Me.Label123.Text = "ns"
        '
        'Label124
        '
        Me.Label124.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label124.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label124.Location = New System.Drawing.Point(21, 48)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(93, 36)
        Me.Label124.TabIndex = 21
        Me.Label124.Text = "Hi-Z Delay Compensation"
        Me.Label124.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopBHiZDelayCompensation
        '
        Me.nudLoopBHiZDelayCompensation.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudLoopBHiZDelayCompensation.Location = New System.Drawing.Point(123, 53)
        Me.nudLoopBHiZDelayCompensation.Maximum = New Decimal(New Integer() {630, 0, 0, 0})
        Me.nudLoopBHiZDelayCompensation.Name = "nudLoopBHiZDelayCompensation"
        Me.nudLoopBHiZDelayCompensation.Size = New System.Drawing.Size(69, 22)
        Me.nudLoopBHiZDelayCompensation.TabIndex = 1
        Me.nudLoopBHiZDelayCompensation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label125.Location = New System.Drawing.Point(194, 22)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(15, 15)
        Me.Label125.TabIndex = 19
        Me.Label125.Text = "%"
        '
        'Label126
        '
        Me.Label126.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label126.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label126.Location = New System.Drawing.Point(5, 18)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(112, 28)
        Me.Label126.TabIndex = 18
        Me.Label126.Text = "Current Reading Gain Adjust"
        Me.Label126.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopBCurrentReadingGainAdjust
        '
        Me.nudLoopBCurrentReadingGainAdjust.DecimalPlaces = 2
        Me.nudLoopBCurrentReadingGainAdjust.Increment = New Decimal(New Integer() {3125, 0, 0, 196608})
        Me.nudLoopBCurrentReadingGainAdjust.Location = New System.Drawing.Point(123, 20)
        Me.nudLoopBCurrentReadingGainAdjust.Maximum = New Decimal(New Integer() {146875, 0, 0, 196608})
        Me.nudLoopBCurrentReadingGainAdjust.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudLoopBCurrentReadingGainAdjust.Name = "nudLoopBCurrentReadingGainAdjust"
        Me.nudLoopBCurrentReadingGainAdjust.Size = New System.Drawing.Size(69, 22)
        Me.nudLoopBCurrentReadingGainAdjust.TabIndex = 0
        Me.nudLoopBCurrentReadingGainAdjust.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBCurrentReadingGainAdjust.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'btnLoopBEditInductor
        '
        Me.btnLoopBEditInductor.Location = New System.Drawing.Point(491, 14)
        Me.btnLoopBEditInductor.Name = "btnLoopBEditInductor"
        Me.btnLoopBEditInductor.Size = New System.Drawing.Size(75, 23)
        Me.btnLoopBEditInductor.TabIndex = 1
        Me.btnLoopBEditInductor.Text = "Edit"
        Me.btnLoopBEditInductor.UseVisualStyleBackColor = True
        '
        'txtLoopBInductor
        '
        Me.txtLoopBInductor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBInductor.Enabled = False
        Me.txtLoopBInductor.Location = New System.Drawing.Point(380, 16)
        Me.txtLoopBInductor.Name = "txtLoopBInductor"
        Me.txtLoopBInductor.Size = New System.Drawing.Size(76, 22)
        Me.txtLoopBInductor.TabIndex = 47
        Me.txtLoopBInductor.Text = "12"
        Me.txtLoopBInductor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label127.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label127.Location = New System.Drawing.Point(322, 19)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(56, 15)
        Me.Label127.TabIndex = 24
        Me.Label127.Text = "Inductor"
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label128.Location = New System.Drawing.Point(462, 19)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(23, 15)
        Me.Label128.TabIndex = 23
        Me.Label128.Text = "nH"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ErrorProvider1.ContainerControl = Me
        Me.ErrorProvider1.Icon = CType(resources.GetObject("ErrorProvider1.Icon"), System.Drawing.Icon)
        '
        'WarningProvider
        '
        Me.WarningProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.WarningProvider.ContainerControl = Me
        Me.WarningProvider.Icon = CType(resources.GetObject("WarningProvider.Icon"), System.Drawing.Icon)
        '
        'tmrErrorProvider
        '
        Me.tmrErrorProvider.Interval = 500
        '
        'errWriteButton
        '
        Me.errWriteButton.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errWriteButton.ContainerControl = Me
        Me.errWriteButton.Icon = CType(resources.GetObject("errWriteButton.Icon"), System.Drawing.Icon)
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(200, 464)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(120, 27)
        Me.btnRefresh.TabIndex = 61
        Me.btnRefresh.Text = "Read from device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp.BackgroundImage = Global.TahoeGUI.My.Resources.Resources.HelpFileIcon
        Me.btnHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnHelp.FlatAppearance.BorderSize = 0
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp.Location = New System.Drawing.Point(526, 460)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(39, 34)
        Me.btnHelp.TabIndex = 897
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'SequoiaPowerStateTransition
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(630, 502)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.tbcTopLevel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "SequoiaPowerStateTransition"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sequoia_Power_State_Transition"
        Me.tbcTopLevel.ResumeLayout(False)
        Me.tabLoopA.ResumeLayout(False)
        Me.tabLoopA.PerformLayout()
        Me.tbcLoopA.ResumeLayout(False)
        Me.tabLoopAPS0PS4.ResumeLayout(False)
        Me.tabLoopAPS0PS4.PerformLayout()
        CType(Me.nudLoopARebalancingTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoopAPOL.ResumeLayout(False)
        Me.grpLoopAPOL.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.pnlLoopAPOL.ResumeLayout(False)
        Me.pnlLoopAPOL.PerformLayout()
        Me.tabLoopAAutoPhasing.ResumeLayout(False)
        Me.tabLoopAAutoPhasing.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudLoopAVinScaleFactor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAPhaseAddVerrorThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopADropDelay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudLoopAPhaseDropTo7Phase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAPhaseDropTo6Phase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAPhaseDropTo5Phase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAPhaseDropTo4Phase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAPhaseDropTo3Phase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAPhaseDropTo2Phase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAPhaseDropTo1Phase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopAPFM.ResumeLayout(False)
        Me.tabLoopAPFM.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.nudLoopAMinHizDurationExitPFM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAVdropThresholdExitPFM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopACurrentThresholdExitPFM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.nudLoopACurrentThresholdEnterPFM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.nudLoopATonPulseWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAKpAVP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAOffsetVout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopALoadlineInPFM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAHiZDelayCompensation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopACurrentReadingGainAdjust, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopB.ResumeLayout(False)
        Me.tabLoopB.PerformLayout()
        Me.tbcLoopB.ResumeLayout(False)
        Me.tabLoopBPS0PS4.ResumeLayout(False)
        Me.tabLoopBPS0PS4.PerformLayout()
        CType(Me.nudLoopBRebalancingTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoopBPOL.ResumeLayout(False)
        Me.grpLoopBPOL.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.pnlLoopBPOL.ResumeLayout(False)
        Me.pnlLoopBPOL.PerformLayout()
        Me.tabLoopBAutoPhasing.ResumeLayout(False)
        Me.tabLoopBAutoPhasing.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.nudLoopBVinScaleFactor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBPhaseAddVerrorThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBDropDelay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.nudLoopBPhaseDropTo3Phase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBPhaseDropTo2Phase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBPhaseDropTo1Phase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopBPFM.ResumeLayout(False)
        Me.tabLoopBPFM.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.nudLoopBMinHizDurationExitPFM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBVdropThresholdExitPFM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBCurrentThresholdExitPFM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.nudLoopBCurrentThresholdEnterPFM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        CType(Me.nudLoopBTonPulseWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBKpAVP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBOffsetVout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBLoadlineInPFM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBHiZDelayCompensation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBCurrentReadingGainAdjust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
