Partial Class TahoeFeedbackLoop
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
        components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Me.tbcTopLevel = New System.Windows.Forms.TabControl()
        Me.tabLoopA = New System.Windows.Forms.TabPage()
        Me.nudLoopAVinNormal = New System.Windows.Forms.NumericUpDown()
        Me.chtLoopA = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tbcLoopA = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.nudLoopAFeedForwardKp = New System.Windows.Forms.NumericUpDown()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.btnLoopAPIDToPoles = New System.Windows.Forms.Button()
        Me.chkLoopAVinScaleEnable = New System.Windows.Forms.CheckBox()
        Me.cboLoopAPidScaling = New System.Windows.Forms.ComboBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.btnLoopACopyToPID = New System.Windows.Forms.Button()
        Me.btnLoopAPolesToPID = New System.Windows.Forms.Button()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.btnLoopARecCalculate = New System.Windows.Forms.Button()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.txtLoopARecPM = New System.Windows.Forms.TextBox()
        Me.txtLoopARecBW = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.txtLoopARecKpAVP = New System.Windows.Forms.TextBox()
        Me.txtLoopARecKfp2 = New System.Windows.Forms.TextBox()
        Me.txtLoopARecKfp1 = New System.Windows.Forms.TextBox()
        Me.nudLoopARecVout = New System.Windows.Forms.NumericUpDown()
        Me.txtLoopARecKd = New System.Windows.Forms.TextBox()
        Me.txtLoopARecKi = New System.Windows.Forms.TextBox()
        Me.txtLoopARecKp = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.txtLoopANphKpAVP = New System.Windows.Forms.TextBox()
        Me.txtLoopANphKfp2 = New System.Windows.Forms.TextBox()
        Me.txtLoopANphKfp1 = New System.Windows.Forms.TextBox()
        Me.txtLoopANphKd = New System.Windows.Forms.TextBox()
        Me.txtLoopANphKi = New System.Windows.Forms.TextBox()
        Me.txtLoopANphKp = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.cboLoopASelectedPhase = New System.Windows.Forms.ComboBox()
        Me.nudLoopAIndexKpAVP = New System.Windows.Forms.NumericUpDown()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.nudLoopAIndexKi = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAIndexKfp2 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAIndexKfp1 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAIndexKd = New System.Windows.Forms.NumericUpDown()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.nudLoopAIndexKp = New System.Windows.Forms.NumericUpDown()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.radLoopAComplexZeroes = New System.Windows.Forms.RadioButton()
        Me.radLoopARealZeroes = New System.Windows.Forms.RadioButton()
        Me.nudLoopAAvpBW = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAZ2 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAGain1Hz = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAP2 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAP1 = New System.Windows.Forms.NumericUpDown()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.lblLoopAZhigh = New System.Windows.Forms.Label()
        Me.nudLoopAZ1 = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAZlow = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.txtLoopASsMaxPhKd = New System.Windows.Forms.TextBox()
        Me.txtLoopASsMaxPhKi = New System.Windows.Forms.TextBox()
        Me.txtLoopASsMaxPhKp = New System.Windows.Forms.TextBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.txtLoopASsActualKd = New System.Windows.Forms.TextBox()
        Me.txtLoopASsActualKi = New System.Windows.Forms.TextBox()
        Me.txtLoopASsActualKp = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.nudLoopAPidReduction = New System.Windows.Forms.NumericUpDown()
        Me.txtLoopAStartupRate = New System.Windows.Forms.TextBox()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtLoopAESReff = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtLoopACtotal = New System.Windows.Forms.TextBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.nudLoopARL2 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAL2 = New System.Windows.Forms.NumericUpDown()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.nudLoopAExtRfb = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAExtCfb = New System.Windows.Forms.NumericUpDown()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtLoopAExtVsenFilterPole = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.nudLoopALbuckDCR = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopALbuck = New System.Windows.Forms.NumericUpDown()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.nudLoopABank4Ncap = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopABank4RC = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopABank4C = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.nudLoopABank2Ncap = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopABank2Rc = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopABank2C = New System.Windows.Forms.NumericUpDown()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.nudLoopABank3Ncap = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopABank3Rc = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopABank3C = New System.Windows.Forms.NumericUpDown()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.picLoopAModel = New System.Windows.Forms.PictureBox()
        Me.grpTurnOn = New System.Windows.Forms.GroupBox()
        Me.nudLoopABank1Ncap = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopABank1Rc = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopABank1C = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtLoopANph = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtLoopAFsw = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtLoopADoublePole = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtLoopAGM = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtLoopAPM = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblLoopAUsingUnit = New System.Windows.Forms.Label()
        Me.txtLoopABW = New System.Windows.Forms.TextBox()
        Me.lblLoopAUsing = New System.Windows.Forms.Label()
        Me.cboLoopAPlotType = New System.Windows.Forms.ComboBox()
        Me.lblLoopAStartupRateSelection = New System.Windows.Forms.Label()
        Me.tabLoopB = New System.Windows.Forms.TabPage()
        Me.chtLoopB = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.nudLoopBVinNormal = New System.Windows.Forms.NumericUpDown()
        Me.tbcLoopB = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.nudLoopBFeedForwardKp = New System.Windows.Forms.NumericUpDown()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.btnLoopBPIDToPoles = New System.Windows.Forms.Button()
        Me.chkLoopBVinScaleEnable = New System.Windows.Forms.CheckBox()
        Me.cboLoopBPidScaling = New System.Windows.Forms.ComboBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.btnLoopBCopyToPID = New System.Windows.Forms.Button()
        Me.btnLoopBPolesToPID = New System.Windows.Forms.Button()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.btnLoopBRecCalculate = New System.Windows.Forms.Button()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.txtLoopBRecPM = New System.Windows.Forms.TextBox()
        Me.txtLoopBRecBW = New System.Windows.Forms.TextBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.nudLoopBRecVout = New System.Windows.Forms.NumericUpDown()
        Me.txtLoopBRecKpAVP = New System.Windows.Forms.TextBox()
        Me.txtLoopBRecKfp2 = New System.Windows.Forms.TextBox()
        Me.txtLoopBRecKfp1 = New System.Windows.Forms.TextBox()
        Me.txtLoopBRecKd = New System.Windows.Forms.TextBox()
        Me.txtLoopBRecKi = New System.Windows.Forms.TextBox()
        Me.txtLoopBRecKp = New System.Windows.Forms.TextBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.txtLoopBNphKpAVP = New System.Windows.Forms.TextBox()
        Me.txtLoopBNphKfp2 = New System.Windows.Forms.TextBox()
        Me.txtLoopBNphKfp1 = New System.Windows.Forms.TextBox()
        Me.txtLoopBNphKd = New System.Windows.Forms.TextBox()
        Me.txtLoopBNphKi = New System.Windows.Forms.TextBox()
        Me.txtLoopBNphKp = New System.Windows.Forms.TextBox()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.cboLoopBSelectedPhase = New System.Windows.Forms.ComboBox()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.nudLoopBIndexKpAvp = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBIndexKi = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBIndexKfp2 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBIndexKfp1 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBIndexKd = New System.Windows.Forms.NumericUpDown()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.nudLoopBIndexKp = New System.Windows.Forms.NumericUpDown()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.radLoopBComplexZeroes = New System.Windows.Forms.RadioButton()
        Me.radLoopBRealZeroes = New System.Windows.Forms.RadioButton()
        Me.nudLoopBAvpBW = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBZ2 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBGain1Hz = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBP2 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBP1 = New System.Windows.Forms.NumericUpDown()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.lblLoopBZhigh = New System.Windows.Forms.Label()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.nudLoopBZ1 = New System.Windows.Forms.NumericUpDown()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.lblLoopBZLow = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.txtLoopBSsMaxPhKd = New System.Windows.Forms.TextBox()
        Me.txtLoopBSsMaxPhKi = New System.Windows.Forms.TextBox()
        Me.txtLoopBSsMaxPhKp = New System.Windows.Forms.TextBox()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.txtLoopBSsActualKd = New System.Windows.Forms.TextBox()
        Me.txtLoopBSsActualKi = New System.Windows.Forms.TextBox()
        Me.txtLoopBSsActualKp = New System.Windows.Forms.TextBox()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.nudLoopBPIDReduction = New System.Windows.Forms.NumericUpDown()
        Me.txtLoopBStartupRate = New System.Windows.Forms.TextBox()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.Label135 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Label136 = New System.Windows.Forms.Label()
        Me.Label137 = New System.Windows.Forms.Label()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.txtLoopBESReff = New System.Windows.Forms.TextBox()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.txtLoopBCtotal = New System.Windows.Forms.TextBox()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.nudLoopBRL2 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBL2 = New System.Windows.Forms.NumericUpDown()
        Me.Label140 = New System.Windows.Forms.Label()
        Me.Label141 = New System.Windows.Forms.Label()
        Me.Label142 = New System.Windows.Forms.Label()
        Me.Label143 = New System.Windows.Forms.Label()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.Label144 = New System.Windows.Forms.Label()
        Me.nudLoopBExtRfb = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBExtCfb = New System.Windows.Forms.NumericUpDown()
        Me.Label145 = New System.Windows.Forms.Label()
        Me.Label146 = New System.Windows.Forms.Label()
        Me.Label147 = New System.Windows.Forms.Label()
        Me.Label148 = New System.Windows.Forms.Label()
        Me.txtLoopBExtVsenFilterPole = New System.Windows.Forms.TextBox()
        Me.Label149 = New System.Windows.Forms.Label()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.nudLoopBLbuckDCR = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBLbuck = New System.Windows.Forms.NumericUpDown()
        Me.Label150 = New System.Windows.Forms.Label()
        Me.Label151 = New System.Windows.Forms.Label()
        Me.Label152 = New System.Windows.Forms.Label()
        Me.Label153 = New System.Windows.Forms.Label()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.nudLoopBBank4Ncap = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBBank4RC = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBBank4C = New System.Windows.Forms.NumericUpDown()
        Me.Label154 = New System.Windows.Forms.Label()
        Me.Label155 = New System.Windows.Forms.Label()
        Me.Label156 = New System.Windows.Forms.Label()
        Me.Label157 = New System.Windows.Forms.Label()
        Me.Label158 = New System.Windows.Forms.Label()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.nudLoopBBank2Ncap = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBBank2Rc = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBBank2C = New System.Windows.Forms.NumericUpDown()
        Me.Label159 = New System.Windows.Forms.Label()
        Me.Label160 = New System.Windows.Forms.Label()
        Me.Label161 = New System.Windows.Forms.Label()
        Me.Label162 = New System.Windows.Forms.Label()
        Me.Label163 = New System.Windows.Forms.Label()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.nudLoopBBank3Ncap = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBBank3Rc = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBBank3C = New System.Windows.Forms.NumericUpDown()
        Me.Label164 = New System.Windows.Forms.Label()
        Me.Label165 = New System.Windows.Forms.Label()
        Me.Label166 = New System.Windows.Forms.Label()
        Me.Label167 = New System.Windows.Forms.Label()
        Me.Label168 = New System.Windows.Forms.Label()
        Me.picLoopBModel = New System.Windows.Forms.PictureBox()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.nudLoopBBank1Ncap = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBBank1Rc = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBBank1C = New System.Windows.Forms.NumericUpDown()
        Me.Label169 = New System.Windows.Forms.Label()
        Me.Label170 = New System.Windows.Forms.Label()
        Me.Label171 = New System.Windows.Forms.Label()
        Me.Label172 = New System.Windows.Forms.Label()
        Me.Label173 = New System.Windows.Forms.Label()
        Me.Label174 = New System.Windows.Forms.Label()
        Me.Label175 = New System.Windows.Forms.Label()
        Me.Label176 = New System.Windows.Forms.Label()
        Me.Label177 = New System.Windows.Forms.Label()
        Me.txtLoopBNph = New System.Windows.Forms.TextBox()
        Me.Label178 = New System.Windows.Forms.Label()
        Me.Label179 = New System.Windows.Forms.Label()
        Me.txtLoopBFsw = New System.Windows.Forms.TextBox()
        Me.Label180 = New System.Windows.Forms.Label()
        Me.Label181 = New System.Windows.Forms.Label()
        Me.txtLoopBDoublePole = New System.Windows.Forms.TextBox()
        Me.Label182 = New System.Windows.Forms.Label()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.Label183 = New System.Windows.Forms.Label()
        Me.txtLoopBGM = New System.Windows.Forms.TextBox()
        Me.Label184 = New System.Windows.Forms.Label()
        Me.Label185 = New System.Windows.Forms.Label()
        Me.txtLoopBPM = New System.Windows.Forms.TextBox()
        Me.Label186 = New System.Windows.Forms.Label()
        Me.Label187 = New System.Windows.Forms.Label()
        Me.txtLoopBBW = New System.Windows.Forms.TextBox()
        Me.Label188 = New System.Windows.Forms.Label()
        Me.cboLoopBPlotType = New System.Windows.Forms.ComboBox()
        Me.Label189 = New System.Windows.Forms.Label()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.tbcTopLevel.SuspendLayout()
        Me.tabLoopA.SuspendLayout()
        CType(Me.nudLoopAVinNormal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chtLoopA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbcLoopA.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.nudLoopAFeedForwardKp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        CType(Me.nudLoopARecVout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        CType(Me.nudLoopAIndexKpAVP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAIndexKi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAIndexKfp2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAIndexKfp1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAIndexKd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAIndexKp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        CType(Me.nudLoopAAvpBW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAZ2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAGain1Hz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAP2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAP1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAZ1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        CType(Me.nudLoopAPidReduction, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.nudLoopARL2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAL2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.nudLoopAExtRfb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAExtCfb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.nudLoopALbuckDCR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopALbuck, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudLoopABank4Ncap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopABank4RC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopABank4C, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nudLoopABank2Ncap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopABank2Rc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopABank2C, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudLoopABank3Ncap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopABank3Rc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopABank3C, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoopAModel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTurnOn.SuspendLayout()
        CType(Me.nudLoopABank1Ncap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopABank1Rc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopABank1C, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.tabLoopB.SuspendLayout()
        CType(Me.chtLoopB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBVinNormal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbcLoopB.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.nudLoopBFeedForwardKp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        CType(Me.nudLoopBRecVout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        CType(Me.nudLoopBIndexKpAvp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBIndexKi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBIndexKfp2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBIndexKfp1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBIndexKd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBIndexKp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox15.SuspendLayout()
        CType(Me.nudLoopBAvpBW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBZ2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBGain1Hz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBP2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBP1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBZ1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        CType(Me.nudLoopBPIDReduction, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        CType(Me.nudLoopBRL2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBL2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox19.SuspendLayout()
        CType(Me.nudLoopBExtRfb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBExtCfb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox20.SuspendLayout()
        CType(Me.nudLoopBLbuckDCR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBLbuck, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox21.SuspendLayout()
        CType(Me.nudLoopBBank4Ncap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBBank4RC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBBank4C, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox22.SuspendLayout()
        CType(Me.nudLoopBBank2Ncap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBBank2Rc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBBank2C, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox23.SuspendLayout()
        CType(Me.nudLoopBBank3Ncap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBBank3Rc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBBank3C, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoopBModel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox24.SuspendLayout()
        CType(Me.nudLoopBBank1Ncap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBBank1Rc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBBank1C, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox25.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbcTopLevel
        '
        Me.tbcTopLevel.Controls.Add(Me.tabLoopA)
        Me.tbcTopLevel.Controls.Add(Me.tabLoopB)
        Me.tbcTopLevel.Location = New System.Drawing.Point(2, 1)
        Me.tbcTopLevel.Name = "tbcTopLevel"
        Me.tbcTopLevel.SelectedIndex = 0
        Me.tbcTopLevel.Size = New System.Drawing.Size(834, 641)
        Me.tbcTopLevel.TabIndex = 0
        '
        'tabLoopA
        '
        Me.tabLoopA.BackColor = System.Drawing.Color.Transparent
        Me.tabLoopA.Controls.Add(Me.nudLoopAVinNormal)
        Me.tabLoopA.Controls.Add(Me.chtLoopA)
        Me.tabLoopA.Controls.Add(Me.tbcLoopA)
        Me.tabLoopA.Controls.Add(Me.Label15)
        Me.tabLoopA.Controls.Add(Me.Label13)
        Me.tabLoopA.Controls.Add(Me.Label14)
        Me.tabLoopA.Controls.Add(Me.Label11)
        Me.tabLoopA.Controls.Add(Me.txtLoopANph)
        Me.tabLoopA.Controls.Add(Me.Label12)
        Me.tabLoopA.Controls.Add(Me.Label9)
        Me.tabLoopA.Controls.Add(Me.txtLoopAFsw)
        Me.tabLoopA.Controls.Add(Me.Label10)
        Me.tabLoopA.Controls.Add(Me.Label7)
        Me.tabLoopA.Controls.Add(Me.txtLoopADoublePole)
        Me.tabLoopA.Controls.Add(Me.Label8)
        Me.tabLoopA.Controls.Add(Me.GroupBox1)
        Me.tabLoopA.Controls.Add(Me.cboLoopAPlotType)
        Me.tabLoopA.Controls.Add(Me.lblLoopAStartupRateSelection)
        Me.tabLoopA.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabLoopA.ForeColor = System.Drawing.Color.Transparent
        Me.tabLoopA.Location = New System.Drawing.Point(4, 24)
        Me.tabLoopA.Name = "tabLoopA"
        Me.tabLoopA.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopA.Size = New System.Drawing.Size(826, 613)
        Me.tabLoopA.TabIndex = 0
        Me.tabLoopA.Text = "Loop A"
        '
        'nudLoopAVinNormal
        '
        Me.nudLoopAVinNormal.DecimalPlaces = 2
        Me.nudLoopAVinNormal.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopAVinNormal.Location = New System.Drawing.Point(98, 257)
        Me.nudLoopAVinNormal.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.nudLoopAVinNormal.Name = "nudLoopAVinNormal"
        Me.nudLoopAVinNormal.Size = New System.Drawing.Size(73, 22)
        Me.nudLoopAVinNormal.TabIndex = 1
        Me.nudLoopAVinNormal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAVinNormal.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'chtLoopA
        '
        Me.chtLoopA.BorderlineColor = System.Drawing.Color.Black
        Me.chtLoopA.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.IsLogarithmic = True
        ChartArea1.AxisX.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisX.Maximum = 1000.0R
        ChartArea1.AxisX.Minimum = 1.0R
        ChartArea1.AxisX.MinorGrid.Enabled = True
        ChartArea1.AxisX.MinorGrid.Interval = 1.0R
        ChartArea1.AxisX.MinorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea1.AxisX.Title = "Frequency (KHz)"
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[False]
        ChartArea1.AxisX2.IsLabelAutoFit = False
        ChartArea1.AxisX2.IsLogarithmic = True
        ChartArea1.AxisX2.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX2.MajorGrid.Enabled = False
        ChartArea1.AxisX2.Maximum = 1000.0R
        ChartArea1.AxisX2.Minimum = 0.1R
        ChartArea1.AxisX2.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        ChartArea1.AxisY.Interval = 10.0R
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisY.Maximum = 50.0R
        ChartArea1.AxisY.Minimum = -50.0R
        ChartArea1.AxisY.Title = "Gain (dB)"
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.TitleForeColor = System.Drawing.Color.Blue
        ChartArea1.AxisY2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea1.AxisY2.Interval = 40.0R
        ChartArea1.AxisY2.IsLabelAutoFit = False
        ChartArea1.AxisY2.LabelStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY2.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisY2.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisY2.Maximum = 200.0R
        ChartArea1.AxisY2.Minimum = -200.0R
        ChartArea1.AxisY2.Title = "Phase (deg)"
        ChartArea1.AxisY2.TitleFont = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY2.TitleForeColor = System.Drawing.Color.Red
        ChartArea1.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea1.BorderWidth = 2
        ChartArea1.Name = "ChartArea1"
        Me.chtLoopA.ChartAreas.Add(ChartArea1)
        Me.chtLoopA.Location = New System.Drawing.Point(222, 5)
        Me.chtLoopA.Name = "chtLoopA"
        Series1.BorderColor = System.Drawing.Color.Blue
        Series1.BorderWidth = 2
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series1.Color = System.Drawing.Color.Blue
        Series1.Name = "Gain"
        Series1.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Single
        Series1.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Single
        Series2.BorderColor = System.Drawing.Color.Red
        Series2.BorderWidth = 2
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series2.Color = System.Drawing.Color.Red
        Series2.Name = "Phase"
        Series2.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Single
        Series2.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Series2.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Single
        Me.chtLoopA.Series.Add(Series1)
        Me.chtLoopA.Series.Add(Series2)
        Me.chtLoopA.Size = New System.Drawing.Size(601, 275)
        Me.chtLoopA.SuppressExceptions = True
        Me.chtLoopA.TabIndex = 41
        Me.chtLoopA.Text = "Chart1"
        Title1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title1.Name = "Title1"
        Title1.Text = "Steady State Bode Plot"
        Me.chtLoopA.Titles.Add(Title1)
        '
        'tbcLoopA
        '
        Me.tbcLoopA.Controls.Add(Me.TabPage1)
        Me.tbcLoopA.Controls.Add(Me.TabPage2)
        Me.tbcLoopA.Controls.Add(Me.TabPage3)
        Me.tbcLoopA.Location = New System.Drawing.Point(3, 284)
        Me.tbcLoopA.Name = "tbcLoopA"
        Me.tbcLoopA.SelectedIndex = 0
        Me.tbcLoopA.Size = New System.Drawing.Size(823, 324)
        Me.tbcLoopA.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.nudLoopAFeedForwardKp)
        Me.TabPage1.Controls.Add(Me.Label56)
        Me.TabPage1.Controls.Add(Me.btnLoopAPIDToPoles)
        Me.TabPage1.Controls.Add(Me.chkLoopAVinScaleEnable)
        Me.TabPage1.Controls.Add(Me.cboLoopAPidScaling)
        Me.TabPage1.Controls.Add(Me.Label86)
        Me.TabPage1.Controls.Add(Me.btnLoopACopyToPID)
        Me.TabPage1.Controls.Add(Me.btnLoopAPolesToPID)
        Me.TabPage1.Controls.Add(Me.GroupBox10)
        Me.TabPage1.Controls.Add(Me.GroupBox9)
        Me.TabPage1.Controls.Add(Me.GroupBox8)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(815, 296)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "PID"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'nudLoopAFeedForwardKp
        '
        Me.nudLoopAFeedForwardKp.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopAFeedForwardKp.Location = New System.Drawing.Point(325, 257)
        Me.nudLoopAFeedForwardKp.Maximum = New Decimal(New Integer() {55, 0, 0, 0})
        Me.nudLoopAFeedForwardKp.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopAFeedForwardKp.Name = "nudLoopAFeedForwardKp"
        Me.nudLoopAFeedForwardKp.Size = New System.Drawing.Size(49, 22)
        Me.nudLoopAFeedForwardKp.TabIndex = 68
        Me.nudLoopAFeedForwardKp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAFeedForwardKp.Value = New Decimal(New Integer() {55, 0, 0, 0})
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label56.Location = New System.Drawing.Point(214, 261)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(109, 15)
        Me.Label56.TabIndex = 69
        Me.Label56.Text = "Feed Forward Kp"
        '
        'btnLoopAPIDToPoles
        '
        Me.btnLoopAPIDToPoles.ForeColor = System.Drawing.Color.Black
        Me.btnLoopAPIDToPoles.Location = New System.Drawing.Point(200, 29)
        Me.btnLoopAPIDToPoles.Name = "btnLoopAPIDToPoles"
        Me.btnLoopAPIDToPoles.Size = New System.Drawing.Size(47, 64)
        Me.btnLoopAPIDToPoles.TabIndex = 67
        Me.btnLoopAPIDToPoles.Text = "PID <<< Poles"
        Me.btnLoopAPIDToPoles.UseVisualStyleBackColor = True
        '
        'chkLoopAVinScaleEnable
        '
        Me.chkLoopAVinScaleEnable.AutoSize = True
        Me.chkLoopAVinScaleEnable.ForeColor = System.Drawing.Color.Black
        Me.chkLoopAVinScaleEnable.Location = New System.Drawing.Point(46, 274)
        Me.chkLoopAVinScaleEnable.Name = "chkLoopAVinScaleEnable"
        Me.chkLoopAVinScaleEnable.Size = New System.Drawing.Size(122, 19)
        Me.chkLoopAVinScaleEnable.TabIndex = 2
        Me.chkLoopAVinScaleEnable.Text = "Vin Scale Enable"
        Me.chkLoopAVinScaleEnable.UseVisualStyleBackColor = True
        '
        'cboLoopAPidScaling
        '
        Me.cboLoopAPidScaling.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAPidScaling.FormattingEnabled = True
        Me.cboLoopAPidScaling.Items.AddRange(New Object() {"100%", "125%", "150%", "75%"})
        Me.cboLoopAPidScaling.Location = New System.Drawing.Point(130, 240)
        Me.cboLoopAPidScaling.Name = "cboLoopAPidScaling"
        Me.cboLoopAPidScaling.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAPidScaling.Size = New System.Drawing.Size(57, 23)
        Me.cboLoopAPidScaling.TabIndex = 1
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label86.Location = New System.Drawing.Point(12, 244)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(116, 15)
        Me.Label86.TabIndex = 66
        Me.Label86.Text = "PID Scaling Weight"
        '
        'btnLoopACopyToPID
        '
        Me.btnLoopACopyToPID.ForeColor = System.Drawing.Color.Black
        Me.btnLoopACopyToPID.Location = New System.Drawing.Point(511, 106)
        Me.btnLoopACopyToPID.Name = "btnLoopACopyToPID"
        Me.btnLoopACopyToPID.Size = New System.Drawing.Size(47, 64)
        Me.btnLoopACopyToPID.TabIndex = 5
        Me.btnLoopACopyToPID.Text = "Copy <<< PID"
        Me.btnLoopACopyToPID.UseVisualStyleBackColor = True
        '
        'btnLoopAPolesToPID
        '
        Me.btnLoopAPolesToPID.ForeColor = System.Drawing.Color.Black
        Me.btnLoopAPolesToPID.Location = New System.Drawing.Point(200, 157)
        Me.btnLoopAPolesToPID.Name = "btnLoopAPolesToPID"
        Me.btnLoopAPolesToPID.Size = New System.Drawing.Size(47, 64)
        Me.btnLoopAPolesToPID.TabIndex = 3
        Me.btnLoopAPolesToPID.Text = "Poles >>> PID"
        Me.btnLoopAPolesToPID.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.BackColor = System.Drawing.Color.Azure
        Me.GroupBox10.Controls.Add(Me.btnLoopARecCalculate)
        Me.GroupBox10.Controls.Add(Me.Label85)
        Me.GroupBox10.Controls.Add(Me.Label83)
        Me.GroupBox10.Controls.Add(Me.Label82)
        Me.GroupBox10.Controls.Add(Me.Label84)
        Me.GroupBox10.Controls.Add(Me.txtLoopARecPM)
        Me.GroupBox10.Controls.Add(Me.txtLoopARecBW)
        Me.GroupBox10.Controls.Add(Me.Label68)
        Me.GroupBox10.Controls.Add(Me.Label69)
        Me.GroupBox10.Controls.Add(Me.txtLoopARecKpAVP)
        Me.GroupBox10.Controls.Add(Me.txtLoopARecKfp2)
        Me.GroupBox10.Controls.Add(Me.txtLoopARecKfp1)
        Me.GroupBox10.Controls.Add(Me.nudLoopARecVout)
        Me.GroupBox10.Controls.Add(Me.txtLoopARecKd)
        Me.GroupBox10.Controls.Add(Me.txtLoopARecKi)
        Me.GroupBox10.Controls.Add(Me.txtLoopARecKp)
        Me.GroupBox10.Controls.Add(Me.Label70)
        Me.GroupBox10.Controls.Add(Me.Label74)
        Me.GroupBox10.Controls.Add(Me.Label78)
        Me.GroupBox10.Controls.Add(Me.Label79)
        Me.GroupBox10.Controls.Add(Me.Label80)
        Me.GroupBox10.Controls.Add(Me.Label81)
        Me.GroupBox10.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox10.Location = New System.Drawing.Point(571, 6)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(238, 284)
        Me.GroupBox10.TabIndex = 6
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Recommended PID Coefficients"
        '
        'btnLoopARecCalculate
        '
        Me.btnLoopARecCalculate.Location = New System.Drawing.Point(150, 249)
        Me.btnLoopARecCalculate.Name = "btnLoopARecCalculate"
        Me.btnLoopARecCalculate.Size = New System.Drawing.Size(75, 27)
        Me.btnLoopARecCalculate.TabIndex = 1
        Me.btnLoopARecCalculate.Text = "Calculate"
        Me.btnLoopARecCalculate.UseVisualStyleBackColor = True
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.ForeColor = System.Drawing.Color.Blue
        Me.Label85.Location = New System.Drawing.Point(14, 256)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(37, 15)
        Me.Label85.TabIndex = 80
        Me.Label85.Text = "Vout"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label83.Location = New System.Drawing.Point(171, 223)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(22, 15)
        Me.Label83.TabIndex = 78
        Me.Label83.Text = "dB"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label82.Location = New System.Drawing.Point(171, 195)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(31, 15)
        Me.Label82.TabIndex = 77
        Me.Label82.Text = "KHz"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label84.Location = New System.Drawing.Point(121, 257)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(16, 15)
        Me.Label84.TabIndex = 79
        Me.Label84.Text = "V"
        '
        'txtLoopARecPM
        '
        Me.txtLoopARecPM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopARecPM.Enabled = False
        Me.txtLoopARecPM.Location = New System.Drawing.Point(102, 219)
        Me.txtLoopARecPM.Name = "txtLoopARecPM"
        Me.txtLoopARecPM.ReadOnly = True
        Me.txtLoopARecPM.Size = New System.Drawing.Size(67, 22)
        Me.txtLoopARecPM.TabIndex = 0
        Me.txtLoopARecPM.TabStop = False
        Me.txtLoopARecPM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopARecBW
        '
        Me.txtLoopARecBW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopARecBW.Enabled = False
        Me.txtLoopARecBW.Location = New System.Drawing.Point(102, 191)
        Me.txtLoopARecBW.Name = "txtLoopARecBW"
        Me.txtLoopARecBW.ReadOnly = True
        Me.txtLoopARecBW.Size = New System.Drawing.Size(67, 22)
        Me.txtLoopARecBW.TabIndex = 75
        Me.txtLoopARecBW.TabStop = False
        Me.txtLoopARecBW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label68.Location = New System.Drawing.Point(16, 223)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(84, 15)
        Me.Label68.TabIndex = 74
        Me.Label68.Text = "Phase Margin"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label69.Location = New System.Drawing.Point(75, 194)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(25, 15)
        Me.Label69.TabIndex = 73
        Me.Label69.Text = "BW"
        '
        'txtLoopARecKpAVP
        '
        Me.txtLoopARecKpAVP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopARecKpAVP.Enabled = False
        Me.txtLoopARecKpAVP.Location = New System.Drawing.Point(102, 163)
        Me.txtLoopARecKpAVP.Name = "txtLoopARecKpAVP"
        Me.txtLoopARecKpAVP.ReadOnly = True
        Me.txtLoopARecKpAVP.Size = New System.Drawing.Size(67, 22)
        Me.txtLoopARecKpAVP.TabIndex = 72
        Me.txtLoopARecKpAVP.TabStop = False
        Me.txtLoopARecKpAVP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopARecKfp2
        '
        Me.txtLoopARecKfp2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopARecKfp2.Enabled = False
        Me.txtLoopARecKfp2.Location = New System.Drawing.Point(102, 135)
        Me.txtLoopARecKfp2.Name = "txtLoopARecKfp2"
        Me.txtLoopARecKfp2.ReadOnly = True
        Me.txtLoopARecKfp2.Size = New System.Drawing.Size(67, 22)
        Me.txtLoopARecKfp2.TabIndex = 71
        Me.txtLoopARecKfp2.TabStop = False
        Me.txtLoopARecKfp2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopARecKfp1
        '
        Me.txtLoopARecKfp1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopARecKfp1.Enabled = False
        Me.txtLoopARecKfp1.Location = New System.Drawing.Point(102, 108)
        Me.txtLoopARecKfp1.Name = "txtLoopARecKfp1"
        Me.txtLoopARecKfp1.ReadOnly = True
        Me.txtLoopARecKfp1.Size = New System.Drawing.Size(67, 22)
        Me.txtLoopARecKfp1.TabIndex = 70
        Me.txtLoopARecKfp1.TabStop = False
        Me.txtLoopARecKfp1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopARecVout
        '
        Me.nudLoopARecVout.DecimalPlaces = 2
        Me.nudLoopARecVout.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudLoopARecVout.Location = New System.Drawing.Point(52, 253)
        Me.nudLoopARecVout.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudLoopARecVout.Name = "nudLoopARecVout"
        Me.nudLoopARecVout.Size = New System.Drawing.Size(67, 22)
        Me.nudLoopARecVout.TabIndex = 0
        Me.nudLoopARecVout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopARecVout.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'txtLoopARecKd
        '
        Me.txtLoopARecKd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopARecKd.Enabled = False
        Me.txtLoopARecKd.Location = New System.Drawing.Point(102, 80)
        Me.txtLoopARecKd.Name = "txtLoopARecKd"
        Me.txtLoopARecKd.ReadOnly = True
        Me.txtLoopARecKd.Size = New System.Drawing.Size(67, 22)
        Me.txtLoopARecKd.TabIndex = 69
        Me.txtLoopARecKd.TabStop = False
        Me.txtLoopARecKd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopARecKi
        '
        Me.txtLoopARecKi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopARecKi.Enabled = False
        Me.txtLoopARecKi.Location = New System.Drawing.Point(102, 51)
        Me.txtLoopARecKi.Name = "txtLoopARecKi"
        Me.txtLoopARecKi.ReadOnly = True
        Me.txtLoopARecKi.Size = New System.Drawing.Size(67, 22)
        Me.txtLoopARecKi.TabIndex = 68
        Me.txtLoopARecKi.TabStop = False
        Me.txtLoopARecKi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopARecKp
        '
        Me.txtLoopARecKp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopARecKp.Enabled = False
        Me.txtLoopARecKp.Location = New System.Drawing.Point(102, 23)
        Me.txtLoopARecKp.Name = "txtLoopARecKp"
        Me.txtLoopARecKp.ReadOnly = True
        Me.txtLoopARecKp.Size = New System.Drawing.Size(67, 22)
        Me.txtLoopARecKp.TabIndex = 67
        Me.txtLoopARecKp.TabStop = False
        Me.txtLoopARecKp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label70.Location = New System.Drawing.Point(49, 166)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(51, 15)
        Me.Label70.TabIndex = 51
        Me.Label70.Text = "Kp AVP"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label74.Location = New System.Drawing.Point(65, 111)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(35, 15)
        Me.Label74.TabIndex = 50
        Me.Label74.Text = "Kfp1"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label78.Location = New System.Drawing.Point(77, 82)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(23, 15)
        Me.Label78.TabIndex = 49
        Me.Label78.Text = "Kd"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label79.Location = New System.Drawing.Point(65, 138)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(35, 15)
        Me.Label79.TabIndex = 45
        Me.Label79.Text = "Kfp2"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label80.Location = New System.Drawing.Point(82, 54)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(18, 15)
        Me.Label80.TabIndex = 44
        Me.Label80.Text = "Ki"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label81.Location = New System.Drawing.Point(77, 26)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(23, 15)
        Me.Label81.TabIndex = 41
        Me.Label81.Text = "Kp"
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.Color.Azure
        Me.GroupBox9.Controls.Add(Me.txtLoopANphKpAVP)
        Me.GroupBox9.Controls.Add(Me.txtLoopANphKfp2)
        Me.GroupBox9.Controls.Add(Me.txtLoopANphKfp1)
        Me.GroupBox9.Controls.Add(Me.txtLoopANphKd)
        Me.GroupBox9.Controls.Add(Me.txtLoopANphKi)
        Me.GroupBox9.Controls.Add(Me.txtLoopANphKp)
        Me.GroupBox9.Controls.Add(Me.Label67)
        Me.GroupBox9.Controls.Add(Me.cboLoopASelectedPhase)
        Me.GroupBox9.Controls.Add(Me.nudLoopAIndexKpAVP)
        Me.GroupBox9.Controls.Add(Me.Label62)
        Me.GroupBox9.Controls.Add(Me.nudLoopAIndexKi)
        Me.GroupBox9.Controls.Add(Me.nudLoopAIndexKfp2)
        Me.GroupBox9.Controls.Add(Me.nudLoopAIndexKfp1)
        Me.GroupBox9.Controls.Add(Me.nudLoopAIndexKd)
        Me.GroupBox9.Controls.Add(Me.Label71)
        Me.GroupBox9.Controls.Add(Me.Label72)
        Me.GroupBox9.Controls.Add(Me.Label73)
        Me.GroupBox9.Controls.Add(Me.nudLoopAIndexKp)
        Me.GroupBox9.Controls.Add(Me.Label75)
        Me.GroupBox9.Controls.Add(Me.Label76)
        Me.GroupBox9.Controls.Add(Me.Label77)
        Me.GroupBox9.ForeColor = System.Drawing.Color.Blue

        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub
End Class
