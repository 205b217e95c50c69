Partial Class SequoiaFeedbackLoop
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents txtLoopASsActualKd As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopASsActualKi As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopASsActualKp As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents tbcLoopB As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents chkLoopBVinScaleEnable As System.Windows.Forms.CheckBox
    Friend WithEvents cboLoopBPidScaling As System.Windows.Forms.ComboBox
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents btnLoopBCopyToPID As System.Windows.Forms.Button
    Friend WithEvents btnLoopBPolesToPID As System.Windows.Forms.Button
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents btnLoopBRecCalculate As System.Windows.Forms.Button
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBRecPM As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopBRecBW As System.Windows.Forms.TextBox
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBRecVout As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtLoopBRecKpAVP As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopBRecKfp2 As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopBRecKfp1 As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopBRecKd As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopBRecKi As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopBRecKp As System.Windows.Forms.TextBox
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents txtLoopBNphKpAVP As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopBNphKfp2 As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopBNphKfp1 As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopBNphKd As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopBNphKi As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopBNphKp As System.Windows.Forms.TextBox
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents cboLoopBSelectedPhase As System.Windows.Forms.ComboBox
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBIndexKpAvp As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBIndexKi As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBIndexKfp2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBIndexKfp1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBIndexKd As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBIndexKp As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
#End Region
End Class
