Partial Class SierraPowerStateTransition
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents tbcTopLevel As System.Windows.Forms.TabControl
    Friend WithEvents tabLoopA As System.Windows.Forms.TabPage
    Friend WithEvents tabLoopB As System.Windows.Forms.TabPage
    Friend WithEvents chkLoopAIgnoreSetPS As System.Windows.Forms.CheckBox
    Friend WithEvents tbcLoopA As System.Windows.Forms.TabControl
    Friend WithEvents tabLoopAPS0PS4 As System.Windows.Forms.TabPage
    Friend WithEvents grpLoopAPOL As System.Windows.Forms.GroupBox
    Friend WithEvents btnLoopAATRThreshold As System.Windows.Forms.Button
    Friend WithEvents cboLoopAAtrPs2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cboLoopAAtrPs1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cboLoopAPS3PFM As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cboLoopAPS2AutoPhasing As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cboLoopAPS1AutoPhasing As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cboLoopAPS0AutoPhasing As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents tabLoopAAutoPhasing As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblLoopAPhaseDropTo1PhaseUnit As System.Windows.Forms.Label
    Friend WithEvents lblLoopAPhaseDropTo1Phase As System.Windows.Forms.Label
    Friend WithEvents nudLoopAPhaseDropTo1Phase As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents tabLoopAPFM As System.Windows.Forms.TabPage
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAVinScaleFactor As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAPhaseAddVerrorThreshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents nudLoopADropDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAPhaseDropTo7PhaseUnit As System.Windows.Forms.Label
    Friend WithEvents lblLoopAPhaseDropTo7Phase As System.Windows.Forms.Label
    Friend WithEvents nudLoopAPhaseDropTo7Phase As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAPhaseDropTo6PhaseUnit As System.Windows.Forms.Label
    Friend WithEvents lblLoopAPhaseDropTo6Phase As System.Windows.Forms.Label
    Friend WithEvents nudLoopAPhaseDropTo6Phase As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAPhaseDropTo5PhaseUnit As System.Windows.Forms.Label
    Friend WithEvents lblLoopAPhaseDropTo5Phase As System.Windows.Forms.Label
    Friend WithEvents nudLoopAPhaseDropTo5Phase As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAPhaseDropTo4PhaseUnit As System.Windows.Forms.Label
    Friend WithEvents lblLoopAPhaseDropTo4Phase As System.Windows.Forms.Label
    Friend WithEvents nudLoopAPhaseDropTo4Phase As System.Windows.Forms.NumericUpDown

End Class
