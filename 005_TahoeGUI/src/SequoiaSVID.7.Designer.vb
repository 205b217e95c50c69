Partial Class SequoiaSVID
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAICCMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cboLoopASRSlow As System.Windows.Forms.ComboBox
    Friend WithEvents nudLoopASRFast As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cboLoopADefaultMultiVRConfigBit1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents cboLoopADefaultMultiVRConfigBit0 As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboLoopAProtocolID As System.Windows.Forms.ComboBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents chkLoopARejectVIDOverVoutMax As System.Windows.Forms.CheckBox
    Friend WithEvents cboLoopASVIDIoutReportScaling As System.Windows.Forms.ComboBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents cboLoopAAllCallSelection As System.Windows.Forms.ComboBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents cboLoopAVIDTable As System.Windows.Forms.ComboBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAI2CVIDOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAI2CVIDOffsetUnit As System.Windows.Forms.Label
    Friend WithEvents lblLoopAI2CVoutMaxUnit As System.Windows.Forms.Label
    Friend WithEvents lblLoopAI2CVIDOffset As System.Windows.Forms.Label
    Friend WithEvents lblLoopAI2CPowerState As System.Windows.Forms.Label
    Friend WithEvents cboLoopAI2CPowerState As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoopAI2CVoutMax As System.Windows.Forms.Label
    Friend WithEvents cboLoopAI2CVoutMax As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoopAI2CSRSlow As System.Windows.Forms.Label
    Friend WithEvents cboLoopAI2CSRSlow As System.Windows.Forms.ComboBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAI2CPinAlert As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAI2CPinAlertUnit As System.Windows.Forms.Label
    Friend WithEvents lblLoopAI2CPinAlert As System.Windows.Forms.Label
    Friend WithEvents cboLoopAI2CIVID1VID As System.Windows.Forms.ComboBox
    Friend WithEvents grpLoopAI2CWP As System.Windows.Forms.GroupBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAI2CWP1 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAI2CWP0 As System.Windows.Forms.Label
    Friend WithEvents cboLoopAI2CIVID3VID As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoopAI2CIVID2VID As System.Windows.Forms.ComboBox
    Friend WithEvents chkLoopAI2CEnabledWriteFunction As System.Windows.Forms.CheckBox
    Friend WithEvents tbcLoopB As System.Windows.Forms.TabControl
    Friend WithEvents tabLoopBTelemetry As System.Windows.Forms.TabPage
    Friend WithEvents Label68 As System.Windows.Forms.Label

End Class
