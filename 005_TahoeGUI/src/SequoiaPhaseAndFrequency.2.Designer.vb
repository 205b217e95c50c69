Partial Class SequoiaPhaseAndFrequency
    Inherits System.Windows.Forms.Form

    Friend WithEvents grpLoopB As System.Windows.Forms.GroupBox
    Friend WithEvents grpLoopA As System.Windows.Forms.GroupBox
    Friend WithEvents grpNumOfPhasesLoopA As System.Windows.Forms.GroupBox
    Friend WithEvents nudLoopAPS3State As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAPS3State As System.Windows.Forms.Label
    Friend WithEvents nudLoopAPS2State As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAPS2State As System.Windows.Forms.Label
    Friend WithEvents nudLoopAPS1State As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAPS1State As System.Windows.Forms.Label
    Friend WithEvents nudLoopAPS0State As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAPS0State As System.Windows.Forms.Label
    Friend WithEvents nudLoopANphMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAMaximum As System.Windows.Forms.Label
    Friend WithEvents lblLoopAMaxDutyCycleUnit As System.Windows.Forms.Label
    Friend WithEvents nudLoopAMaxDutyCycle As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAMaxDutyCycle As System.Windows.Forms.Label
    Friend WithEvents lblLoopAFswUnit As System.Windows.Forms.Label
    Friend WithEvents lblLoopAFsw As System.Windows.Forms.Label
    Friend WithEvents lblLoopBMaxDutyCycleUnit As System.Windows.Forms.Label
    Friend WithEvents nudLoopBMaxDutyCycle As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBMaxDutyCycle As System.Windows.Forms.Label
    Friend WithEvents lblLoopBFswUnit As System.Windows.Forms.Label
    Friend WithEvents lblLoopBFsw As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents nudLoopBPS3State As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBPS3State As System.Windows.Forms.Label
    Friend WithEvents nudLoopBPS2State As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBPS2State As System.Windows.Forms.Label
    Friend WithEvents nudLoopBPS1State As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBPS1State As System.Windows.Forms.Label
    Friend WithEvents nudLoopBPS0State As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBPS0State As System.Windows.Forms.Label
    Friend WithEvents lblLoopBMaximum As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents tmrErrorProvider As System.Windows.Forms.Timer
    Friend WithEvents WarningProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents cboLoopBFsw As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoopAFsw As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoopBNphMax As System.Windows.Forms.ComboBox
    Friend WithEvents errWriteButton As System.Windows.Forms.ErrorProvider
    Friend WithEvents pnlLoopBFsw As System.Windows.Forms.Panel
    Friend WithEvents pnlLoopBPsState As System.Windows.Forms.Panel
    Friend WithEvents cboLoopMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnPinoutDiagram As System.Windows.Forms.Button
    Friend WithEvents pnlLoopAPsState As System.Windows.Forms.Panel
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents chkLoopBUseDoubler As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoPhaseDetect As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopAUseDoubler As System.Windows.Forms.CheckBox

End Class
