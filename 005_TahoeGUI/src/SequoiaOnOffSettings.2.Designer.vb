Partial Class SequoiaOnOffSettings
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents tbcTopLevel As System.Windows.Forms.TabControl
    Friend WithEvents tabLoopB As System.Windows.Forms.TabPage
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents tabLoopA As System.Windows.Forms.TabPage
    Friend WithEvents grpTurnOn As System.Windows.Forms.GroupBox
    Friend WithEvents nudLoopAStartUpShutdownRateIndex As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopATurnOnDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblTurnOnDelayUnit As System.Windows.Forms.Label
    Friend WithEvents lblLoopAStartUpShutdownRateIndex As System.Windows.Forms.Label
    Friend WithEvents lblLoopATurnOnDelay As System.Windows.Forms.Label
    Friend WithEvents lblVRShutdownOnFault As System.Windows.Forms.Label
    Friend WithEvents cboLoopAStartupRate As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoopAStartupRateSelection As System.Windows.Forms.Label
    Friend WithEvents tmrErrorProvider As System.Windows.Forms.Timer
    Friend WithEvents nudConfigDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblConfigDelayUnit As System.Windows.Forms.Label
    Friend WithEvents cboVRShutdownOnFault As System.Windows.Forms.ComboBox
    Friend WithEvents lblConfigDelay As System.Windows.Forms.Label
    Friend WithEvents lblLoopAUsingUnit As System.Windows.Forms.Label
    Friend WithEvents txtLoopAUsing As System.Windows.Forms.TextBox
    Friend WithEvents lblLoopAUsing As System.Windows.Forms.Label
    Friend WithEvents chkLoopAOutenActiveHi As System.Windows.Forms.CheckBox
    Friend WithEvents LoopAStartUpRateUnit As System.Windows.Forms.Label
    Friend WithEvents txtLoopAStartUpRate As System.Windows.Forms.TextBox
    Friend WithEvents lblLoopAStartUpRate As System.Windows.Forms.Label
    Friend WithEvents cboLoopAVRReadyAssertFor As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoopAVRReadyAssertFor As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grpLoopACommandedShutdownResponse As System.Windows.Forms.GroupBox
    Friend WithEvents radLoopAProgrammedShutdown As System.Windows.Forms.RadioButton
    Friend WithEvents radLoopAHiZShutdown As System.Windows.Forms.RadioButton
    Friend WithEvents lblLoopAShutdownRateUnit As System.Windows.Forms.Label
    Friend WithEvents txtLoopAShutdownRate As System.Windows.Forms.TextBox
    Friend WithEvents nudLoopATurnOffDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAShutdownRate As System.Windows.Forms.Label
    Friend WithEvents lblLoopATurnOffDelay As System.Windows.Forms.Label
    Friend WithEvents lblLoopAVRReadyAssertAt As System.Windows.Forms.Label
    Friend WithEvents grpLoopBTurnOff As System.Windows.Forms.GroupBox
    Friend WithEvents grpLoopBCommandedShutdownResponse As System.Windows.Forms.GroupBox
    Friend WithEvents radLoopBProgrammedShutdown As System.Windows.Forms.RadioButton
    Friend WithEvents radLoopBHiZShutdown As System.Windows.Forms.RadioButton
    Friend WithEvents lblLoopBShutdownRateUnit As System.Windows.Forms.Label
    Friend WithEvents txtLoopBShutdownRate As System.Windows.Forms.TextBox
    Friend WithEvents nudLoopBTurnOffDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBTurnOffDelayUnit As System.Windows.Forms.Label
    Friend WithEvents lblLoopBShutdownRate As System.Windows.Forms.Label
    Friend WithEvents lblLoopBTurnOffDelay As System.Windows.Forms.Label
    Friend WithEvents grpLoopBTurnOn As System.Windows.Forms.GroupBox
    Friend WithEvents lblLoopBUsingUnit As System.Windows.Forms.Label
    Friend WithEvents txtLoopBUsing As System.Windows.Forms.TextBox
    Friend WithEvents lblLoopBUsing As System.Windows.Forms.Label
    Friend WithEvents chkLoopBOutenActiveHi As System.Windows.Forms.CheckBox
    Friend WithEvents LoopBStartUpRateUnit As System.Windows.Forms.Label

#End Region

End Class
