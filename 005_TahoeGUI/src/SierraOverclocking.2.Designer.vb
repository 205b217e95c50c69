Partial Class SierraOverclocking
    Inherits System.Windows.Forms.Form

    Friend WithEvents tbcTopLevel As System.Windows.Forms.TabControl
    Friend WithEvents tabLoopA As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents nudLoopAOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopAVidCode As System.Windows.Forms.NumericUpDown
    Friend WithEvents grpLoopAIntel As System.Windows.Forms.GroupBox
    Friend WithEvents nudLoopASRFast As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopASRFast As System.Windows.Forms.Label
    Friend WithEvents grp_LoopA_ExistingNetwork As System.Windows.Forms.GroupBox
    Friend WithEvents lblLoopAOCMaxVout As System.Windows.Forms.Label
    Friend WithEvents cboLoopAManualMinVIDType As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoopAOCTempScaling As System.Windows.Forms.Label
    Friend WithEvents cboLoopAOCTempScaling As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoopAOCIoutScaling As System.Windows.Forms.Label
    Friend WithEvents cboLoopAOCIoutScaling As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboLoopAManualPSType As System.Windows.Forms.ComboBox
    Friend WithEvents grp_LoopA_CurrentReadingTuning As System.Windows.Forms.GroupBox
    Friend WithEvents chkLoopAFswSSEnable As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_LoopA_Ph1IOffsetUnit As System.Windows.Forms.Label
    Friend WithEvents nudLoopAFswSSMaxDelta As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_LoopA_Ph1IOffset As System.Windows.Forms.Label
    Friend WithEvents lbl_LoopA_IsenGain As System.Windows.Forms.Label
    Friend WithEvents cboLoopAFswSSSweepDuration As System.Windows.Forms.ComboBox
    Friend WithEvents tabLoopB As System.Windows.Forms.TabPage
    Friend WithEvents nudLoopAOCMaxVout As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cboLoopAManualVidType As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtLoopAFswSSMin As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtLoopAFswSSMax As System.Windows.Forms.TextBox
    Friend WithEvents lblLoopAVoutMaxUnit As System.Windows.Forms.Label
    Friend WithEvents lblLoopAIccMaxUnit As System.Windows.Forms.Label
    Friend WithEvents lblLoopASRFastUnit As System.Windows.Forms.Label
    Friend WithEvents cboLoopAVoutMax As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoopAVoutMax As System.Windows.Forms.Label
    Friend WithEvents nudLoopAIccMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAIccMax As System.Windows.Forms.Label
    Friend WithEvents lblLoopAOCMaxVoutUnit As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents grpLoopBIntel As System.Windows.Forms.GroupBox
    Friend WithEvents lblLoopBVoutMaxUnit As System.Windows.Forms.Label
    Friend WithEvents lblLoopBIccMaxUnit As System.Windows.Forms.Label
    Friend WithEvents lblLoopBSRFastUnit As System.Windows.Forms.Label
    Friend WithEvents cboLoopBVoutMax As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoopBVoutMax As System.Windows.Forms.Label
    Friend WithEvents nudLoopBIccMax As System.Windows.Forms.NumericUpDown

End Class
