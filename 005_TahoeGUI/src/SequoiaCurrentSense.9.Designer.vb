Partial Class SequoiaCurrentSense
    Inherits System.Windows.Forms.Form

    Friend WithEvents nudLoopBIoffset1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBIoffset4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBIoffset2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBIoffset3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAPositionAdjust As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBPositionAdjust As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBGainAdjust As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBCondition As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkLoopAIsenGain As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopBIsenGain As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAGain1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopAGain7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopAGain8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopAGain5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopAGain3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopAGain6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopAGain4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopAGain2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkLoopAPh8 As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopAPh7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopAPh6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopAPh5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopAPh4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopAPh3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopAPh2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopAPh1 As System.Windows.Forms.CheckBox
    Friend WithEvents btnLoopACopyCal As System.Windows.Forms.Button
    Friend WithEvents btnLoopACalibrate As System.Windows.Forms.Button
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtLoopATotalPS3 As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopATotalPS2 As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopATotalPS1 As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopATotalPS0 As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopACalGain8 As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopACalGain7 As System.Windows.Forms.TextBox

End Class
