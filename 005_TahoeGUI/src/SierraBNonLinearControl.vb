' Declares the controls and private state of a Windows Forms dialog that lays out matching
' settings for two loops, A and B. The DesignerGenerated attribute marks the class as one the
' Windows Forms designer maintains. Each control is a WithEvents field, so event handlers can
' attach to it through Handles clauses. The private Integer fields keep per-loop values beside the
' controls, and one field refers to a second form of type FatrMinFrequency.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SierraBNonLinearControl
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets code elsewhere in the same assembly reach these controls. WithEvents means that
    ''' assigning a new object to a field moves any Handles wiring to that object.
    ''' </summary>
    Friend WithEvents Label159 As System.Windows.Forms.Label
    Friend WithEvents GroupBox48 As System.Windows.Forms.GroupBox
    Friend WithEvents Label153 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown values are Decimal and stay between the control's Minimum and Maximum, so code
    ''' reading them into Integer fields has to convert.
    ''' </summary>
    Friend WithEvents nudLoopAOffsetPS1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label154 As System.Windows.Forms.Label
    Friend WithEvents Label152 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAOffsetPS0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label150 As System.Windows.Forms.Label
    Friend WithEvents cboLoopAVoutOffset As System.Windows.Forms.ComboBox
    Friend WithEvents Label151 As System.Windows.Forms.Label
    Friend WithEvents GroupBox52 As System.Windows.Forms.GroupBox
    Friend WithEvents nudLoopBKpAvpF2 As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' TextBox content is a plain String, so any numeric use of these slope and frequency boxes
    ''' needs parsing and can fail on text that is not a number.
    ''' </summary>
    Friend WithEvents txtLoopBLoadlineSlope As System.Windows.Forms.TextBox
    Friend WithEvents Label167 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAKpAvpF2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label165 As System.Windows.Forms.Label
    Friend WithEvents txtLoopAF2 As System.Windows.Forms.TextBox
    Friend WithEvents Label166 As System.Windows.Forms.Label
    Friend WithEvents Label164 As System.Windows.Forms.Label
    Friend WithEvents txtLoopAF1 As System.Windows.Forms.TextBox
    Friend WithEvents Label163 As System.Windows.Forms.Label
    Friend WithEvents Label162 As System.Windows.Forms.Label
    Friend WithEvents Label160 As System.Windows.Forms.Label
    Friend WithEvents txtLoopALoadlineSlope As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Despite its nud prefix this field is a Label, so it has no Value property.
    ''' </summary>
    Friend WithEvents nudLoopALLSlopeUnit As System.Windows.Forms.Label
    ''' <summary>
    ''' PictureBox controls for each loop's filter, paired with the A and B loadline combo boxes
    ''' declared next to them.
    ''' </summary>
    Friend WithEvents picLoopAFilter As System.Windows.Forms.PictureBox
    Friend WithEvents nudLoopAKpAvp As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboLoopALoadline As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoopBLoadline As System.Windows.Forms.ComboBox
    Friend WithEvents Label174 As System.Windows.Forms.Label
    Friend WithEvents picLoopBFilter As System.Windows.Forms.PictureBox
    Friend WithEvents Label139 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBF2 As System.Windows.Forms.TextBox
    Friend WithEvents Label171 As System.Windows.Forms.Label
    Friend WithEvents Label172 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBF1 As System.Windows.Forms.TextBox
    Friend WithEvents Label173 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBKpAvp As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label161 As System.Windows.Forms.Label
    Friend WithEvents Label168 As System.Windows.Forms.Label
    Friend WithEvents Label169 As System.Windows.Forms.Label
    Friend WithEvents Label170 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBEdit As System.Windows.Forms.Label
    Friend WithEvents lblLoopAEdit As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents lblLoopADvidSRBoostUnits As System.Windows.Forms.Label
    Friend WithEvents nudLoopADvidSlewRateBoost As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopADvidSlewRateBoost As System.Windows.Forms.Label
    Friend WithEvents lblLoopBDvidSlewRateBoostUnits As System.Windows.Forms.Label
    Friend WithEvents nudLoopBDvidSlewRateBoost As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBDvidSlewRateBoost As System.Windows.Forms.Label

    ''' <summary>
    ''' Like every Integer field, both indexes are zero until code assigns them.
    ''' </summary>
    Private FormGroupIndex As Integer
    Private FormDeviceIndex As Integer

    ''' <summary>
    ''' Each detector value for loop A is split across two Integers named for mantissa and exponent,
    ''' so the two halves of a pair are read and written together.
    ''' </summary>
    Private LoopADectector1Mantissa As Integer
    Private LoopADectector1Exponent As Integer
    Private LoopADectector2Mantissa As Integer
    Private LoopADectector2Exponent As Integer

    Private LoopBDectector1Mantissa As Integer
    Private LoopBDectector1Exponent As Integer
    Private LoopBDectector2Mantissa As Integer
    Private LoopBDectector2Exponent As Integer

    ''' <summary>
    ''' These disable and switch settings are Integers rather than Booleans, so they can hold values
    ''' other than zero and one.
    ''' </summary>
    Private LoopADisabledAtrh As Integer
    Private LoopADisabledAtrl As Integer
    Private LoopADisabledAutoPhasing As Integer

    Private LoopAAdjustPidSwitch As Integer
    Private LoopASwitchIbal As Integer

    Private LoopBDisabledAtrh As Integer
    Private LoopBDisabledAtrl As Integer
    Private LoopBDisabledAutoPhasing As Integer

    Private LoopBAdjustPidSwitch As Integer
    Private LoopBSwitchIbal As Integer

    ''' <summary>
    ''' Holds a reference to a FatrMinFrequency form. It is Nothing until code assigns it.
    ''' </summary>
    Private frmDetectorFreq As FatrMinFrequency
End Class
