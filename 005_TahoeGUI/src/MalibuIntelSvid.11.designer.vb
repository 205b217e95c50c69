Partial Class MalibuIntelSvid
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label148 As System.Windows.Forms.Label
    Friend WithEvents nudPsysPinOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label129 As System.Windows.Forms.Label
    Friend WithEvents nudPsysPinGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label145 As System.Windows.Forms.Label
    Friend WithEvents cboPsysSource As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents nudPsysCounter2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents pnlPsys As System.Windows.Forms.Panel
    Friend WithEvents Label152 As System.Windows.Forms.Label
    Friend WithEvents Label149 As System.Windows.Forms.Label
    Friend WithEvents Label135 As System.Windows.Forms.Label
    Friend WithEvents Label147 As System.Windows.Forms.Label
    Friend WithEvents nudPsysDeassertion As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtPsysDeassertion As System.Windows.Forms.TextBox
    Friend WithEvents nudPsysAssertion As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtPsysAssertion As System.Windows.Forms.TextBox
    Friend WithEvents nudPsysWarning2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label131 As System.Windows.Forms.Label
    Friend WithEvents txtPsysWarning2 As System.Windows.Forms.TextBox
    Friend WithEvents nudPsysWarning1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label130 As System.Windows.Forms.Label
    Friend WithEvents txtPsysWarning1 As System.Windows.Forms.TextBox
    Friend WithEvents nudPsysCritical As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPsysWarning2 As System.Windows.Forms.Label
    Friend WithEvents Label155 As System.Windows.Forms.Label
    Friend WithEvents nudPsysWarning1Threshold As System.Windows.Forms.Label
    Friend WithEvents Label158 As System.Windows.Forms.Label
    Friend WithEvents txtPsysCritical As System.Windows.Forms.TextBox
    Friend WithEvents nudPsysCounter1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkPsysEnableWrite As System.Windows.Forms.CheckBox
    Friend WithEvents txtPsysCounter2 As System.Windows.Forms.TextBox
    Friend WithEvents Label150 As System.Windows.Forms.Label
    Friend WithEvents Label160 As System.Windows.Forms.Label
    Friend WithEvents Label151 As System.Windows.Forms.Label
    Friend WithEvents txtPsysCounter1 As System.Windows.Forms.TextBox
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents WarningProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents tmrErrorProvider As System.Windows.Forms.Timer
    Friend WithEvents errWriteButton As System.Windows.Forms.ErrorProvider
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnWrite As System.Windows.Forms.Button

End Class
