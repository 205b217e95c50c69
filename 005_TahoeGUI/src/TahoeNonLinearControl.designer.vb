Partial Class TahoeNonLinearControl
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TahoeNonLinearControl))
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.tabLoopB = New System.Windows.Forms.TabPage()
        Me.tbcLoopB = New System.Windows.Forms.TabControl()
        Me.tbcLoopBATR = New System.Windows.Forms.TabPage()
        Me.GroupBox29 = New System.Windows.Forms.GroupBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.GroupBox30 = New System.Windows.Forms.GroupBox()
        Me.pnlLoopBAtrlMinMax = New System.Windows.Forms.Panel()
        Me.Label149 = New System.Windows.Forms.Label()
        Me.cboLoopBAtrlMinTonTime = New System.Windows.Forms.ComboBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.cboLoopBAtrlMinCurrent = New System.Windows.Forms.ComboBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.cboLoopBAtrlMinOffTime = New System.Windows.Forms.ComboBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.cboLoopBAtrlMaxOnTime = New System.Windows.Forms.ComboBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.cboLoopBAtrlControlMethod = New System.Windows.Forms.ComboBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.nudLoopBAtrlHysteresis = New System.Windows.Forms.NumericUpDown()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.nudLoopBAtrlOnThreshold = New System.Windows.Forms.NumericUpDown()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.btnLoopBAtrlDefaultHiZSetting = New System.Windows.Forms.Button()
        Me.GroupBox31 = New System.Windows.Forms.GroupBox()
        Me.GroupBox32 = New System.Windows.Forms.GroupBox()
        Me.txtLoopBAtrKpSteadyState = New System.Windows.Forms.TextBox()
        Me.txtLoopBAtrKiSteadyState = New System.Windows.Forms.TextBox()
        Me.cboLoopBAtrPhaseCount = New System.Windows.Forms.ComboBox()
        Me.GroupBox33 = New System.Windows.Forms.GroupBox()
        Me.txtLoopBAtrKpActual = New System.Windows.Forms.TextBox()
        Me.txtLoopBAtrKiActual = New System.Windows.Forms.TextBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.GroupBox34 = New System.Windows.Forms.GroupBox()
        Me.nudLoopBAtrKpDelta = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBAtrlKiDelta = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox35 = New System.Windows.Forms.GroupBox()
        Me.GroupBox36 = New System.Windows.Forms.GroupBox()
        Me.Label148 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.cboLoopBATRH2OnTime = New System.Windows.Forms.ComboBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.cboLoopBATRH2OffTime = New System.Windows.Forms.ComboBox()
        Me.nudLoopBATRH2Threshold = New System.Windows.Forms.NumericUpDown()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.cboLoopBAtrh2Control = New System.Windows.Forms.ComboBox()
        Me.GroupBox37 = New System.Windows.Forms.GroupBox()
        Me.Label147 = New System.Windows.Forms.Label()
        Me.nudLoopBATRH1Threshold = New System.Windows.Forms.NumericUpDown()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.cboLoopBAtrh1Control = New System.Windows.Forms.ComboBox()
        Me.tbcLoopBFatr = New System.Windows.Forms.TabPage()
        Me.GroupBox38 = New System.Windows.Forms.GroupBox()
        Me.GroupBox39 = New System.Windows.Forms.GroupBox()
        Me.txtLoopBFatrKfp2SteadyState = New System.Windows.Forms.TextBox()
        Me.txtLoopBFatrKfp1SteadyState = New System.Windows.Forms.TextBox()
        Me.txtLoopBFatrKdSteadyState = New System.Windows.Forms.TextBox()
        Me.txtLoopBFatrKpSteadyState = New System.Windows.Forms.TextBox()
        Me.cboLoopBFatrPhaseCount = New System.Windows.Forms.ComboBox()
        Me.GroupBox40 = New System.Windows.Forms.GroupBox()
        Me.txtLoopBFatrKfp2Actual = New System.Windows.Forms.TextBox()
        Me.txtLoopBFatrKfp1Actual = New System.Windows.Forms.TextBox()
        Me.txtLoopBFatrKdActual = New System.Windows.Forms.TextBox()
        Me.txtLoopBFatrKpActual = New System.Windows.Forms.TextBox()
        Me.GroupBox41 = New System.Windows.Forms.GroupBox()
        Me.nudLoopBFatrKfp2Delta = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBFatrKfp1Delta = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBFatrKdDelta = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBFatrKpDelta = New System.Windows.Forms.NumericUpDown()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.cboLoopBFatrAdjustPid = New System.Windows.Forms.ComboBox()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.GroupBox42 = New System.Windows.Forms.GroupBox()
        Me.cboLoopBFatrDisabledAtrh = New System.Windows.Forms.ComboBox()
        Me.cboLoopBFatrDisabledAtrl = New System.Windows.Forms.ComboBox()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.cboLoopBFatrDisabledAutoPhasing = New System.Windows.Forms.ComboBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.GroupBox43 = New System.Windows.Forms.GroupBox()
        Me.nudLoopBFatrIbalKp = New System.Windows.Forms.NumericUpDown()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.cboLoopBFatrSwitchIbal = New System.Windows.Forms.ComboBox()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.GroupBox44 = New System.Windows.Forms.GroupBox()
        Me.GroupBox45 = New System.Windows.Forms.GroupBox()
        Me.nudLoopBFatrDetector2MinFreq = New System.Windows.Forms.NumericUpDown()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.txtLoopBFatrDetector2MinFrequency = New System.Windows.Forms.TextBox()
        Me.nudLoopBFatrDetector2VerrorThreshold = New System.Windows.Forms.NumericUpDown()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.GroupBox46 = New System.Windows.Forms.GroupBox()
        Me.nudLoopBFatrDetector1MinFreq = New System.Windows.Forms.NumericUpDown()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.txtLoopBFatrDetector1MinFrequency = New System.Windows.Forms.TextBox()
        Me.nudLoopBFatrDetector1VerrorThreshold = New System.Windows.Forms.NumericUpDown()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.btnLoopBDisableFatr = New System.Windows.Forms.Button()
        Me.tbcLoopBDVID = New System.Windows.Forms.TabPage()
        Me.GroupBox47 = New System.Windows.Forms.GroupBox()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.nudLoopBDvidNegativeStepVoffset = New System.Windows.Forms.NumericUpDown()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.nudLoopBDvidNegativeStepVoffsetDuration = New System.Windows.Forms.NumericUpDown()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.grp = New System.Windows.Forms.GroupBox()
        Me.pnlLoopBUnderShootGain = New System.Windows.Forms.Panel()
        Me.nudLoopBDvidUndershootVoltageGain = New System.Windows.Forms.NumericUpDown()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.nudLoopBDvidUndershootCurrentGain = New System.Windows.Forms.NumericUpDown()
        Me.pnlLoopBUndershootTracker = New System.Windows.Forms.Panel()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.trkLoopBDvidUndershoot = New System.Windows.Forms.TrackBar()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.GroupBox49 = New System.Windows.Forms.GroupBox()
        Me.txtLoopBDvidDecayPowerState = New System.Windows.Forms.TextBox()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.nudLoopBDvidDecayOperationVoffset = New System.Windows.Forms.NumericUpDown()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.GroupBox50 = New System.Windows.Forms.GroupBox()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.nudLoopBDvidPositiveStepVoffset = New System.Windows.Forms.NumericUpDown()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.nudLoopBDvidPositiveStepVoffsetDuration = New System.Windows.Forms.NumericUpDown()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.grpDvidOvershoot = New System.Windows.Forms.GroupBox()
        Me.pnlLoopBOvershootGain = New System.Windows.Forms.Panel()
        Me.nudLoopBDvidOvershootVoltageGain = New System.Windows.Forms.NumericUpDown()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.nudLoopBDvidOvershootCurrentGain = New System.Windows.Forms.NumericUpDown()
        Me.pnlLoopBOvershootTracker = New System.Windows.Forms.Panel()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.trkLoopBDvidOvershoot = New System.Windows.Forms.TrackBar()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.nudLoopBDvidEsrCompensationIndex = New System.Windows.Forms.NumericUpDown()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.chkLoopBDvidAdvancedSettings = New System.Windows.Forms.CheckBox()
        Me.btnLoopBDefaultDvidSetting = New System.Windows.Forms.Button()
        Me.Label135 = New System.Windows.Forms.Label()
        Me.txtLoopBDvidSRSlow = New System.Windows.Forms.TextBox()
        Me.Label136 = New System.Windows.Forms.Label()
        Me.Label137 = New System.Windows.Forms.Label()
        Me.txtLoopBDvidSRFast = New System.Windows.Forms.TextBox()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.tbcLoopBNonLinear = New System.Windows.Forms.TabPage()
        Me.GroupBox52 = New System.Windows.Forms.GroupBox()
        Me.nudLoopBNonLinearFeedForwardKi = New System.Windows.Forms.NumericUpDown()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.GroupBox53 = New System.Windows.Forms.GroupBox()
        Me.Label140 = New System.Windows.Forms.Label()
        Me.Label141 = New System.Windows.Forms.Label()
        Me.Label142 = New System.Windows.Forms.Label()
        Me.Label143 = New System.Windows.Forms.Label()
        Me.nudLoopBNonLinearNegativeVerror = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBNonLinearPositiveVerror = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox54 = New System.Windows.Forms.GroupBox()
        Me.txtLoopBNonLinearNegativeVerrorKiSteadyState = New System.Windows.Forms.TextBox()
        Me.txtLoopBNonLinearPositiveVerrorKiSteadyState = New System.Windows.Forms.TextBox()
        Me.GroupBox55 = New System.Windows.Forms.GroupBox()
        Me.nudLoopBNlNegVerrKiDelta = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBNlPosVerrKiDelta = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox56 = New System.Windows.Forms.GroupBox()
        Me.txtLoopBNonLinearNegativeVerrorKiActual = New System.Windows.Forms.TextBox()
        Me.txtLoopBNonLinearPositiveVerrorKiActual = New System.Windows.Forms.TextBox()
        Me.Label144 = New System.Windows.Forms.Label()
        Me.Label145 = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tabLoopAATR = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.pnlLoopAAtrlMinMax = New System.Windows.Forms.Panel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cboLoopAAtrlMinTonTime = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cboLoopAAtrlMinCurrent = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cboLoopAAtrlMinOffTime = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cboLoopAAtrlMaxOnTime = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cboLoopAAtrlControlMethod = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.nudLoopAAtrlHysteresis = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.nudLoopAAtrlOnThreshold = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnLoopAAtrlDefaultHiZSetting = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.txtLoopAAtrKpSteadyState = New System.Windows.Forms.TextBox()
        Me.txtLoopAAtrKiSteadyState = New System.Windows.Forms.TextBox()
        Me.cboLoopAAtrPhaseCount = New System.Windows.Forms.ComboBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.txtLoopAAtrKpActual = New System.Windows.Forms.TextBox()
        Me.txtLoopAAtrKiActual = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.nudLoopAAtrKpDelta = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAAtrlKiDelta = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label146 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboLoopAAtrh2OnTime = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboLoopAAtrh2OffTime = New System.Windows.Forms.ComboBox()
        Me.nudLoopAAtrh2Threshold = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboLoopAAtrh2Control = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.nudLoopAAtrh1Threshold = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cboLoopAAtrh1Control = New System.Windows.Forms.ComboBox()
        Me.tabLoopAFatr = New System.Windows.Forms.TabPage()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.txtLoopAFatrKfp2SteadyState = New System.Windows.Forms.TextBox()
        Me.txtLoopAFatrKfp1SteadyState = New System.Windows.Forms.TextBox()
        Me.txtLoopAFatrKdSteadyState = New System.Windows.Forms.TextBox()
        Me.txtLoopAFatrKpSteadyState = New System.Windows.Forms.TextBox()
        Me.cboLoopAFatrPhaseCount = New System.Windows.Forms.ComboBox()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.txtLoopAFatrKfp2Actual = New System.Windows.Forms.TextBox()
        Me.txtLoopAFatrKfp1Actual = New System.Windows.Forms.TextBox()
        Me.txtLoopAFatrKdActual = New System.Windows.Forms.TextBox()
        Me.txtLoopAFatrKpActual = New System.Windows.Forms.TextBox()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.nudLoopAFatrKfp2Delta = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAFatrKfp1Delta = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAFatrKdDelta = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAFatrKpDelta = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboLoopAFatrAdjustPid = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.cboLoopAFatrDisabledAtrh = New System.Windows.Forms.ComboBox()
        Me.cboLoopAFatrDisabledAtrl = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cboLoopAFatrDisabledAutoPhasing = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.nudLoopAFatrIbalKp = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cboLoopAFatrSwitchIbal = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.nudLoopAFatrDetector2MinFreq = New System.Windows.Forms.NumericUpDown()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtLoopAFatrDetector2MinFrequency = New System.Windows.Forms.TextBox()
        Me.nudLoopAFatrDetector2VerrorThreshold = New System.Windows.Forms.NumericUpDown()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.nudLoopAFatrDetector1MinFreq = New System.Windows.Forms.NumericUpDown()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtLoopAFatrDetector1MinFrequency = New System.Windows.Forms.TextBox()
        Me.nudLoopAFatrDetector1VerrorThreshold = New System.Windows.Forms.NumericUpDown()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.btnLoopADisableFatr = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.tbcTopLevel = New System.Windows.Forms.TabControl()
        Me.tabLoopA = New System.Windows.Forms.TabPage()
        Me.tbcLoopA = New System.Windows.Forms.TabControl()
        Me.tabLoopADVID = New System.Windows.Forms.TabPage()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.nudLoopADvidNegativeStepVoffset = New System.Windows.Forms.NumericUpDown()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.nudLoopADvidNegativeStepVoffsetDuration = New System.Windows.Forms.NumericUpDown()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.pnlLoopAUndershootTracker = New System.Windows.Forms.Panel()
        Me.trkLoopADvidUndershoot = New System.Windows.Forms.TrackBar()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.pnlLoopAUndershootGain = New System.Windows.Forms.Panel()
        Me.nudLoopADvidUndershootVoltageGain = New System.Windows.Forms.NumericUpDown()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.nudLoopADvidUndershootCurrentGain = New System.Windows.Forms.NumericUpDown()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.cboLoopADvidDecayPowerState = New System.Windows.Forms.ComboBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.nudLoopADvidDecayOperationVoffset = New System.Windows.Forms.NumericUpDown()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.nudLoopADvidPositiveStepVoffset = New System.Windows.Forms.NumericUpDown()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.nudLoopADvidPositiveStepVoffsetDuration = New System.Windows.Forms.NumericUpDown()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.pnlLoopAOvershootGain = New System.Windows.Forms.Panel()
        Me.nudLoopADvidOvershootVoltageGain = New System.Windows.Forms.NumericUpDown()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.nudLoopADvidOvershootCurrentGain = New System.Windows.Forms.NumericUpDown()
        Me.pnlLoopAOvershootTracker = New System.Windows.Forms.Panel()
        Me.trkLoopADvidOvershoot = New System.Windows.Forms.TrackBar()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.nudLoopADvidESRCompensationIndex = New System.Windows.Forms.NumericUpDown()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.chkLoopADvidAdvancedSettings = New System.Windows.Forms.CheckBox()
        Me.btnLoopADefaultDvidSetting = New System.Windows.Forms.Button()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtLoopADvidSRSlow = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtLoopADvidSRFast = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.tabLoopANonLinear = New System.Windows.Forms.TabPage()
        Me.GroupBox28 = New System.Windows.Forms.GroupBox()
        Me.nudLoopANonLinearFeedForwardKi = New System.Windows.Forms.NumericUpDown()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.nudLoopANonLinearNegativeVerror = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopANonLinearPositiveVerror = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.txtLoopANonLinearNegativeVerrorKiSteadyState = New System.Windows.Forms.TextBox()
        Me.txtLoopANonLinearPositiveVerrorKiSteadyState = New System.Windows.Forms.TextBox()
        Me.GroupBox27 = New System.Windows.Forms.GroupBox()
        Me.nudLoopANlNegVerrKiDelta = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopANlPosVerrKiDelta = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.txtLoopANonLinearNegativeVerrorKiActual = New System.Windows.Forms.TextBox()
        Me.txtLoopANonLinearPositiveVerrorKiActual = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.tabLoopB.SuspendLayout()
        Me.tbcLoopB.SuspendLayout()
        Me.tbcLoopBATR.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox30.SuspendLayout()
        Me.pnlLoopBAtrlMinMax.SuspendLayout()
        CType(Me.nudLoopBAtrlHysteresis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBAtrlOnThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox31.SuspendLayout()
        Me.GroupBox32.SuspendLayout()
        Me.GroupBox33.SuspendLayout()
        Me.GroupBox34.SuspendLayout()
        CType(Me.nudLoopBAtrKpDelta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBAtrlKiDelta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox35.SuspendLayout()
        Me.GroupBox36.SuspendLayout()
        CType(Me.nudLoopBATRH2Threshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox37.SuspendLayout()
        CType(Me.nudLoopBATRH1Threshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbcLoopBFatr.SuspendLayout()
        Me.GroupBox38.SuspendLayout()
        Me.GroupBox39.SuspendLayout()
        Me.GroupBox40.SuspendLayout()
        Me.GroupBox41.SuspendLayout()
        CType(Me.nudLoopBFatrKfp2Delta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBFatrKfp1Delta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBFatrKdDelta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBFatrKpDelta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox42.SuspendLayout()
        Me.GroupBox43.SuspendLayout()
        CType(Me.nudLoopBFatrIbalKp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox44.SuspendLayout()
        Me.GroupBox45.SuspendLayout()
        CType(Me.nudLoopBFatrDetector2MinFreq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBFatrDetector2VerrorThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox46.SuspendLayout()
        CType(Me.nudLoopBFatrDetector1MinFreq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBFatrDetector1VerrorThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbcLoopBDVID.SuspendLayout()
        Me.GroupBox47.SuspendLayout()
        CType(Me.nudLoopBDvidNegativeStepVoffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBDvidNegativeStepVoffsetDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp.SuspendLayout()
        Me.pnlLoopBUnderShootGain.SuspendLayout()
        CType(Me.nudLoopBDvidUndershootVoltageGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBDvidUndershootCurrentGain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLoopBUndershootTracker.SuspendLayout()
        CType(Me.trkLoopBDvidUndershoot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox49.SuspendLayout()
        CType(Me.nudLoopBDvidDecayOperationVoffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox50.SuspendLayout()
        CType(Me.nudLoopBDvidPositiveStepVoffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBDvidPositiveStepVoffsetDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDvidOvershoot.SuspendLayout()
        Me.pnlLoopBOvershootGain.SuspendLayout()
        CType(Me.nudLoopBDvidOvershootVoltageGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBDvidOvershootCurrentGain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLoopBOvershootTracker.SuspendLayout()
        CType(Me.trkLoopBDvidOvershoot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBDvidEsrCompensationIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbcLoopBNonLinear.SuspendLayout()
        Me.GroupBox52.SuspendLayout()
        CType(Me.nudLoopBNonLinearFeedForwardKi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox53.SuspendLayout()
        CType(Me.nudLoopBNonLinearNegativeVerror, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBNonLinearPositiveVerror, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox54.SuspendLayout()
        Me.GroupBox55.SuspendLayout()
        CType(Me.nudLoopBNlNegVerrKiDelta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBNlPosVerrKiDelta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox56.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopAATR.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        Me.pnlLoopAAtrlMinMax.SuspendLayout()
        CType(Me.nudLoopAAtrlHysteresis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAAtrlOnThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.nudLoopAAtrKpDelta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAAtrlKiDelta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudLoopAAtrh2Threshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudLoopAAtrh1Threshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopAFatr.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        CType(Me.nudLoopAFatrKfp2Delta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAFatrKfp1Delta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAFatrKdDelta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAFatrKpDelta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.nudLoopAFatrIbalKp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        CType(Me.nudLoopAFatrDetector2MinFreq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAFatrDetector2VerrorThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        CType(Me.nudLoopAFatrDetector1MinFreq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAFatrDetector1VerrorThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbcTopLevel.SuspendLayout()
        Me.tabLoopA.SuspendLayout()
        Me.tbcLoopA.SuspendLayout()
        Me.tabLoopADVID.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        CType(Me.nudLoopADvidNegativeStepVoffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopADvidNegativeStepVoffsetDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox22.SuspendLayout()
        Me.pnlLoopAUndershootTracker.SuspendLayout()
        CType(Me.trkLoopADvidUndershoot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLoopAUndershootGain.SuspendLayout()
        CType(Me.nudLoopADvidUndershootVoltageGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopADvidUndershootCurrentGain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox21.SuspendLayout()
        CType(Me.nudLoopADvidDecayOperationVoffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox20.SuspendLayout()
        CType(Me.nudLoopADvidPositiveStepVoffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopADvidPositiveStepVoffsetDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox19.SuspendLayout()
        Me.pnlLoopAOvershootGain.SuspendLayout()
        CType(Me.nudLoopADvidOvershootVoltageGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopADvidOvershootCurrentGain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLoopAOvershootTracker.SuspendLayout()
        CType(Me.trkLoopADvidOvershoot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopADvidESRCompensationIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopANonLinear.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        CType(Me.nudLoopANonLinearFeedForwardKi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox24.SuspendLayout()
        CType(Me.nudLoopANonLinearNegativeVerror, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopANonLinearPositiveVerror, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        CType(Me.nudLoopANlNegVerrKiDelta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopANlPosVerrKiDelta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox26.SuspendLayout()
        Me.SuspendLayout()
        '
        'tmrErrorProvider
        '
        Me.tmrErrorProvider.Interval = 500
        '
        'tabLoopB
        '
        Me.tabLoopB.BackColor = System.Drawing.Color.Azure
        Me.tabLoopB.Controls.Add(Me.tbcLoopB)
        Me.tabLoopB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabLoopB.Location = New System.Drawing.Point(4, 24)
        Me.tabLoopB.Name = "tabLoopB"
        Me.tabLoopB.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopB.Size = New System.Drawing.Size(985, 411)
        Me.tabLoopB.TabIndex = 1
        Me.tabLoopB.Text = "Loop B"
        '
        'tbcLoopB
        '
        Me.tbcLoopB.Controls.Add(Me.tbcLoopBATR)
        Me.tbcLoopB.Controls.Add(Me.tbcLoopBFatr)
        Me.tbcLoopB.Controls.Add(Me.tbcLoopBDVID)
        Me.tbcLoopB.Controls.Add(Me.tbcLoopBNonLinear)
        Me.tbcLoopB.Location = New System.Drawing.Point(6, 6)
        Me.tbcLoopB.Name = "tbcLoopB"
        Me.tbcLoopB.SelectedIndex = 0
        Me.tbcLoopB.Size = New System.Drawing.Size(977, 403)
        Me.tbcLoopB.TabIndex = 6
        '
        'tbcLoopBATR
        '
        Me.tbcLoopBATR.BackColor = System.Drawing.Color.Azure
        Me.tbcLoopBATR.Controls.Add(Me.GroupBox29)
        Me.tbcLoopBATR.Controls.Add(Me.GroupBox31)
        Me.tbcLoopBATR.Controls.Add(Me.GroupBox35)
        Me.tbcLoopBATR.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbcLoopBATR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tbcLoopBATR.Location = New System.Drawing.Point(4, 24)
        Me.tbcLoopBATR.Name = "tbcLoopBATR"
        Me.tbcLoopBATR.Padding = New System.Windows.Forms.Padding(3)
        Me.tbcLoopBATR.Size = New System.Drawing.Size(969, 375)
        Me.tbcLoopBATR.TabIndex = 0
        Me.tbcLoopBATR.Text = "ATR"
        '
        'GroupBox29
        '
        Me.GroupBox29.Controls.Add(Me.PictureBox2)
        Me.GroupBox29.Controls.Add(Me.GroupBox30)
        Me.GroupBox29.Location = New System.Drawing.Point(393, 13)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(569, 357)
        Me.GroupBox29.TabIndex = 9
        Me.GroupBox29.TabStop = False
        Me.GroupBox29.Text = "Load Releasing - ATRL"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox2.Location = New System.Drawing.Point(6, 221)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(556, 130)
        Me.PictureBox2.TabIndex = 10
        Me.PictureBox2.TabStop = False
        '
        'GroupBox30
        '
        Me.GroupBox30.Controls.Add(Me.pnlLoopBAtrlMinMax)
        Me.GroupBox30.Controls.Add(Me.Label73)
        Me.GroupBox30.Controls.Add(Me.cboLoopBAtrlControlMethod)
        Me.GroupBox30.Controls.Add(Me.Label82)
        Me.GroupBox30.Controls.Add(Me.Label83)
        Me.GroupBox30.Controls.Add(Me.nudLoopBAtrlHysteresis)
        Me.GroupBox30.Controls.Add(Me.Label84)
        Me.GroupBox30.Controls.Add(Me.Label85)
        Me.GroupBox30.Controls.Add(Me.nudLoopBAtrlOnThreshold)
        Me.GroupBox30.Controls.Add(Me.Label86)
        Me.GroupBox30.Controls.Add(Me.btnLoopBAtrlDefaultHiZSetting)
        Me.GroupBox30.Location = New System.Drawing.Point(6, 20)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(556, 195)
        Me.GroupBox30.TabIndex = 9
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "ATRL Control"
        '
        'pnlLoopBAtrlMinMax
        '
        Me.pnlLoopBAtrlMinMax.Controls.Add(Me.Label149)
        Me.pnlLoopBAtrlMinMax.Controls.Add(Me.cboLoopBAtrlMinTonTime)
        Me.pnlLoopBAtrlMinMax.Controls.Add(Me.Label74)
        Me.pnlLoopBAtrlMinMax.Controls.Add(Me.Label75)
        Me.pnlLoopBAtrlMinMax.Controls.Add(Me.cboLoopBAtrlMinCurrent)
        Me.pnlLoopBAtrlMinMax.Controls.Add(Me.Label77)
        Me.pnlLoopBAtrlMinMax.Controls.Add(Me.Label78)
        Me.pnlLoopBAtrlMinMax.Controls.Add(Me.cboLoopBAtrlMinOffTime)
        Me.pnlLoopBAtrlMinMax.Controls.Add(Me.Label79)
        Me.pnlLoopBAtrlMinMax.Controls.Add(Me.Label80)
        Me.pnlLoopBAtrlMinMax.Controls.Add(Me.cboLoopBAtrlMaxOnTime)
        Me.pnlLoopBAtrlMinMax.Controls.Add(Me.Label81)
        Me.pnlLoopBAtrlMinMax.Location = New System.Drawing.Point(232, 55)
        Me.pnlLoopBAtrlMinMax.Name = "pnlLoopBAtrlMinMax"
        Me.pnlLoopBAtrlMinMax.Size = New System.Drawing.Size(318, 129)
        Me.pnlLoopBAtrlMinMax.TabIndex = 67
        '
        'Label149
        '
        Me.Label149.AutoSize = True
        Me.Label149.Location = New System.Drawing.Point(286, 99)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(20, 15)
        Me.Label149.TabIndex = 67
        Me.Label149.Text = "ns"
        '
        'cboLoopBAtrlMinTonTime
        '
        Me.cboLoopBAtrlMinTonTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAtrlMinTonTime.FormattingEnabled = True
        Me.cboLoopBAtrlMinTonTime.Items.AddRange(New Object() {"0", "45", "90", "135", "180", "225", "270", "315"})
        Me.cboLoopBAtrlMinTonTime.Location = New System.Drawing.Point(186, 95)
        Me.cboLoopBAtrlMinTonTime.Name = "cboLoopBAtrlMinTonTime"
        Me.cboLoopBAtrlMinTonTime.Size = New System.Drawing.Size(98, 23)
        Me.cboLoopBAtrlMinTonTime.TabIndex = 65
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(13, 99)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(171, 15)
        Me.Label74.TabIndex = 64
        Me.Label74.Text = "Min Ton Time for ATRL Hi-Z:"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(285, 70)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(16, 15)
        Me.Label75.TabIndex = 63
        Me.Label75.Text = "A"
        '
        'cboLoopBAtrlMinCurrent
        '
        Me.cboLoopBAtrlMinCurrent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAtrlMinCurrent.FormattingEnabled = True
        Me.cboLoopBAtrlMinCurrent.Items.AddRange(New Object() {"0", "2", "4", "6", "8", "10", "12", "15"})
        Me.cboLoopBAtrlMinCurrent.Location = New System.Drawing.Point(186, 67)
        Me.cboLoopBAtrlMinCurrent.Name = "cboLoopBAtrlMinCurrent"
        Me.cboLoopBAtrlMinCurrent.Size = New System.Drawing.Size(98, 23)
        Me.cboLoopBAtrlMinCurrent.TabIndex = 62
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(25, 71)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(159, 15)
        Me.Label77.TabIndex = 61
        Me.Label77.Text = "Min Current for ATRL Hi-Z:"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(284, 42)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(20, 15)
        Me.Label78.TabIndex = 60
        Me.Label78.Text = "ns"
        '
        'cboLoopBAtrlMinOffTime
        '
        Me.cboLoopBAtrlMinOffTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAtrlMinOffTime.FormattingEnabled = True
        Me.cboLoopBAtrlMinOffTime.Items.AddRange(New Object() {"200", "400", "600", "900", "1200", "1600", "2000", "2600"})
        Me.cboLoopBAtrlMinOffTime.Location = New System.Drawing.Point(186, 39)
        Me.cboLoopBAtrlMinOffTime.Name = "cboLoopBAtrlMinOffTime"
        Me.cboLoopBAtrlMinOffTime.Size = New System.Drawing.Size(98, 23)
        Me.cboLoopBAtrlMinOffTime.TabIndex = 59
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(99, 43)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(85, 15)
        Me.Label79.TabIndex = 58
        Me.Label79.Text = "Min Off Time:"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(284, 14)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(20, 15)
        Me.Label80.TabIndex = 57
        Me.Label80.Text = "ns"
        '
        'cboLoopBAtrlMaxOnTime
        '
        Me.cboLoopBAtrlMaxOnTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAtrlMaxOnTime.FormattingEnabled = True
        Me.cboLoopBAtrlMaxOnTime.Items.AddRange(New Object() {"200", "400", "600", "900", "1200", "1600", "2000", "2600"})
        Me.cboLoopBAtrlMaxOnTime.Location = New System.Drawing.Point(186, 11)
        Me.cboLoopBAtrlMaxOnTime.Name = "cboLoopBAtrlMaxOnTime"
        Me.cboLoopBAtrlMaxOnTime.Size = New System.Drawing.Size(98, 23)
        Me.cboLoopBAtrlMaxOnTime.TabIndex = 56
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(96, 15)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(88, 15)
        Me.Label81.TabIndex = 55
        Me.Label81.Text = "Max On Time:"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(530, 167)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(20, 15)
        Me.Label73.TabIndex = 66
        Me.Label73.Text = "ns"
        '
        'cboLoopBAtrlControlMethod
        '
        Me.cboLoopBAtrlControlMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAtrlControlMethod.FormattingEnabled = True
        Me.cboLoopBAtrlControlMethod.Items.AddRange(New Object() {"Hi-Z", "Disabled", "Low Side On"})
        Me.cboLoopBAtrlControlMethod.Location = New System.Drawing.Point(128, 132)
        Me.cboLoopBAtrlControlMethod.Name = "cboLoopBAtrlControlMethod"
        Me.cboLoopBAtrlControlMethod.Size = New System.Drawing.Size(98, 23)
        Me.cboLoopBAtrlControlMethod.TabIndex = 54
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(22, 136)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(104, 15)
        Me.Label82.TabIndex = 18
        Me.Label82.Text = "Control Method:"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(176, 107)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(27, 15)
        Me.Label83.TabIndex = 17
        Me.Label83.Text = "mV"
        '
        'nudLoopBAtrlHysteresis
        '
        Me.nudLoopBAtrlHysteresis.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBAtrlHysteresis.Location = New System.Drawing.Point(128, 105)
        Me.nudLoopBAtrlHysteresis.Maximum = New Decimal(New Integer() {155, 0, 0, 0})
        Me.nudLoopBAtrlHysteresis.Name = "nudLoopBAtrlHysteresis"
        Me.nudLoopBAtrlHysteresis.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopBAtrlHysteresis.TabIndex = 16
        Me.nudLoopBAtrlHysteresis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(21, 108)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(105, 15)
        Me.Label84.TabIndex = 15
        Me.Label84.Text = "ATRL Hysteresis:"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(176, 80)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(27, 15)
        Me.Label85.TabIndex = 14
        Me.Label85.Text = "mV"
        '
        'nudLoopBAtrlOnThreshold
        '
        Me.nudLoopBAtrlOnThreshold.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBAtrlOnThreshold.Location = New System.Drawing.Point(128, 78)
        Me.nudLoopBAtrlOnThreshold.Maximum = New Decimal(New Integer() {155, 0, 0, 0})
        Me.nudLoopBAtrlOnThreshold.Name = "nudLoopBAtrlOnThreshold"
        Me.nudLoopBAtrlOnThreshold.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopBAtrlOnThreshold.TabIndex = 13
        Me.nudLoopBAtrlOnThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(4, 81)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(122, 15)
        Me.Label86.TabIndex = 12
        Me.Label86.Text = "ATRL On Threshold:"
        '
        'btnLoopBAtrlDefaultHiZSetting
        '
        Me.btnLoopBAtrlDefaultHiZSetting.Location = New System.Drawing.Point(11, 20)
        Me.btnLoopBAtrlDefaultHiZSetting.Name = "btnLoopBAtrlDefaultHiZSetting"
        Me.btnLoopBAtrlDefaultHiZSetting.Size = New System.Drawing.Size(171, 36)
        Me.btnLoopBAtrlDefaultHiZSetting.TabIndex = 0
        Me.btnLoopBAtrlDefaultHiZSetting.Text = "Default Hi-Z ATRL Setting"
        Me.btnLoopBAtrlDefaultHiZSetting.UseVisualStyleBackColor = True
        '
        'GroupBox31
        '
        Me.GroupBox31.Controls.Add(Me.GroupBox32)
        Me.GroupBox31.Controls.Add(Me.GroupBox33)
        Me.GroupBox31.Controls.Add(Me.Label87)
        Me.GroupBox31.Controls.Add(Me.Label88)
        Me.GroupBox31.Controls.Add(Me.GroupBox34)
        Me.GroupBox31.Location = New System.Drawing.Point(6, 256)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(368, 114)
        Me.GroupBox31.TabIndex = 8
        Me.GroupBox31.TabStop = False
        Me.GroupBox31.Text = "PID Coefficient"
        '
        'GroupBox32
        '
        Me.GroupBox32.Controls.Add(Me.txtLoopBAtrKpSteadyState)
        Me.GroupBox32.Controls.Add(Me.txtLoopBAtrKiSteadyState)
        Me.GroupBox32.Controls.Add(Me.cboLoopBAtrPhaseCount)
        Me.GroupBox32.Location = New System.Drawing.Point(251, 11)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(102, 99)
        Me.GroupBox32.TabIndex = 12
        Me.GroupBox32.TabStop = False
        Me.GroupBox32.Text = "Steady State"
        '
        'txtLoopBAtrKpSteadyState
        '
        Me.txtLoopBAtrKpSteadyState.Enabled = False
        Me.txtLoopBAtrKpSteadyState.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBAtrKpSteadyState.Location = New System.Drawing.Point(34, 70)
        Me.txtLoopBAtrKpSteadyState.Name = "txtLoopBAtrKpSteadyState"
        Me.txtLoopBAtrKpSteadyState.ReadOnly = True
        Me.txtLoopBAtrKpSteadyState.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopBAtrKpSteadyState.TabIndex = 53
        Me.txtLoopBAtrKpSteadyState.Text = "100"
        '
        'txtLoopBAtrKiSteadyState
        '
        Me.txtLoopBAtrKiSteadyState.Enabled = False
        Me.txtLoopBAtrKiSteadyState.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBAtrKiSteadyState.Location = New System.Drawing.Point(34, 43)
        Me.txtLoopBAtrKiSteadyState.Name = "txtLoopBAtrKiSteadyState"
        Me.txtLoopBAtrKiSteadyState.ReadOnly = True
        Me.txtLoopBAtrKiSteadyState.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopBAtrKiSteadyState.TabIndex = 52
        Me.txtLoopBAtrKiSteadyState.Text = "100"
        '
        'cboLoopBAtrPhaseCount
        '
        Me.cboLoopBAtrPhaseCount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAtrPhaseCount.FormattingEnabled = True
        Me.cboLoopBAtrPhaseCount.Items.AddRange(New Object() {"1 ɸ", "2 ɸ", "3 ɸ", "4 ɸ", "5 ɸ", "6 ɸ", "7 ɸ", "8 ɸ"})
        Me.cboLoopBAtrPhaseCount.Location = New System.Drawing.Point(17, 15)
        Me.cboLoopBAtrPhaseCount.Name = "cboLoopBAtrPhaseCount"
        Me.cboLoopBAtrPhaseCount.Size = New System.Drawing.Size(58, 23)
        Me.cboLoopBAtrPhaseCount.TabIndex = 5
        '
        'GroupBox33
        '
        Me.GroupBox33.Controls.Add(Me.txtLoopBAtrKpActual)
        Me.GroupBox33.Controls.Add(Me.txtLoopBAtrKiActual)
        Me.GroupBox33.Location = New System.Drawing.Point(177, 32)
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Size = New System.Drawing.Size(62, 75)
        Me.GroupBox33.TabIndex = 11
        Me.GroupBox33.TabStop = False
        Me.GroupBox33.Text = "Actual"
        '
        'txtLoopBAtrKpActual
        '
        Me.txtLoopBAtrKpActual.Enabled = False
        Me.txtLoopBAtrKpActual.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBAtrKpActual.Location = New System.Drawing.Point(12, 47)
        Me.txtLoopBAtrKpActual.Name = "txtLoopBAtrKpActual"
        Me.txtLoopBAtrKpActual.ReadOnly = True
        Me.txtLoopBAtrKpActual.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopBAtrKpActual.TabIndex = 52
        Me.txtLoopBAtrKpActual.Text = "100"
        Me.txtLoopBAtrKpActual.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBAtrKiActual
        '
        Me.txtLoopBAtrKiActual.Enabled = False
        Me.txtLoopBAtrKiActual.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBAtrKiActual.Location = New System.Drawing.Point(12, 20)
        Me.txtLoopBAtrKiActual.Name = "txtLoopBAtrKiActual"
        Me.txtLoopBAtrKiActual.ReadOnly = True
        Me.txtLoopBAtrKiActual.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopBAtrKiActual.TabIndex = 51
        Me.txtLoopBAtrKiActual.Text = "100"
        Me.txtLoopBAtrKiActual.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(22, 82)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(85, 15)
        Me.Label87.TabIndex = 12
        Me.Label87.Text = "ATR Kp (AVP)"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(49, 55)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(58, 15)
        Me.Label88.TabIndex = 11
        Me.Label88.Text = "Ki (ATRL)"
        '
        'GroupBox34
        '
        Me.GroupBox34.Controls.Add(Me.nudLoopBAtrKpDelta)
        Me.GroupBox34.Controls.Add(Me.nudLoopBAtrlKiDelta)
        Me.GroupBox34.Location = New System.Drawing.Point(103, 32)
        Me.GroupBox34.Name = "GroupBox34"
        Me.GroupBox34.Size = New System.Drawing.Size(60, 75)
        Me.GroupBox34.TabIndex = 10
        Me.GroupBox34.TabStop = False
        Me.GroupBox34.Text = "Delta"
        '
        'nudLoopBAtrKpDelta
        '
        Me.nudLoopBAtrKpDelta.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopBAtrKpDelta.Location = New System.Drawing.Point(6, 47)
        Me.nudLoopBAtrKpDelta.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.nudLoopBAtrKpDelta.Name = "nudLoopBAtrKpDelta"
        Me.nudLoopBAtrKpDelta.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopBAtrKpDelta.TabIndex = 5
        Me.nudLoopBAtrKpDelta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopBAtrlKiDelta
        '
        Me.nudLoopBAtrlKiDelta.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopBAtrlKiDelta.Location = New System.Drawing.Point(6, 20)
        Me.nudLoopBAtrlKiDelta.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudLoopBAtrlKiDelta.Minimum = New Decimal(New Integer() {14, 0, 0, -2147483648})
        Me.nudLoopBAtrlKiDelta.Name = "nudLoopBAtrlKiDelta"
        Me.nudLoopBAtrlKiDelta.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopBAtrlKiDelta.TabIndex = 4
        Me.nudLoopBAtrlKiDelta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox35
        '
        Me.GroupBox35.Controls.Add(Me.GroupBox36)
        Me.GroupBox35.Controls.Add(Me.GroupBox37)
        Me.GroupBox35.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.Size = New System.Drawing.Size(368, 209)
        Me.GroupBox35.TabIndex = 1
        Me.GroupBox35.TabStop = False
        Me.GroupBox35.Text = "Loading - ATRH"
        '
        'GroupBox36
        '
        Me.GroupBox36.Controls.Add(Me.Label148)
        Me.GroupBox36.Controls.Add(Me.Label89)
        Me.GroupBox36.Controls.Add(Me.Label90)
        Me.GroupBox36.Controls.Add(Me.cboLoopBATRH2OnTime)
        Me.GroupBox36.Controls.Add(Me.Label91)
        Me.GroupBox36.Controls.Add(Me.Label92)
        Me.GroupBox36.Controls.Add(Me.cboLoopBATRH2OffTime)
        Me.GroupBox36.Controls.Add(Me.nudLoopBATRH2Threshold)
        Me.GroupBox36.Controls.Add(Me.Label93)
        Me.GroupBox36.Controls.Add(Me.Label94)
        Me.GroupBox36.Controls.Add(Me.cboLoopBAtrh2Control)
        Me.GroupBox36.Location = New System.Drawing.Point(6, 93)
        Me.GroupBox36.Name = "GroupBox36"
        Me.GroupBox36.Size = New System.Drawing.Size(355, 112)
        Me.GroupBox36.TabIndex = 8
        Me.GroupBox36.TabStop = False
        Me.GroupBox36.Text = "ATRH2"
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Location = New System.Drawing.Point(173, 54)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(27, 15)
        Me.Label148.TabIndex = 11
        Me.Label148.Text = "mV"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(303, 83)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(20, 15)
        Me.Label89.TabIndex = 9
        Me.Label89.Text = "ns"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(182, 82)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(59, 15)
        Me.Label90.TabIndex = 8
        Me.Label90.Text = "On Time:"
        '
        'cboLoopBATRH2OnTime
        '
        Me.cboLoopBATRH2OnTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBATRH2OnTime.FormattingEnabled = True
        Me.cboLoopBATRH2OnTime.Items.AddRange(New Object() {"50", "100", "150", "200", "250", "300", "350", "400"})
        Me.cboLoopBATRH2OnTime.Location = New System.Drawing.Point(243, 79)
        Me.cboLoopBATRH2OnTime.Name = "cboLoopBATRH2OnTime"
        Me.cboLoopBATRH2OnTime.Size = New System.Drawing.Size(58, 23)
        Me.cboLoopBATRH2OnTime.TabIndex = 7
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(141, 82)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(20, 15)
        Me.Label91.TabIndex = 6
        Me.Label91.Text = "ns"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(22, 82)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(60, 15)
        Me.Label92.TabIndex = 5
        Me.Label92.Text = "Off Time:"
        '
        'cboLoopBATRH2OffTime
        '
        Me.cboLoopBATRH2OffTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBATRH2OffTime.FormattingEnabled = True
        Me.cboLoopBATRH2OffTime.Items.AddRange(New Object() {"300", "400", "450", "500", "550", "600", "800", "1000"})
        Me.cboLoopBATRH2OffTime.Location = New System.Drawing.Point(83, 79)
        Me.cboLoopBATRH2OffTime.Name = "cboLoopBATRH2OffTime"
        Me.cboLoopBATRH2OffTime.Size = New System.Drawing.Size(58, 23)
        Me.cboLoopBATRH2OffTime.TabIndex = 4
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub

End Class
