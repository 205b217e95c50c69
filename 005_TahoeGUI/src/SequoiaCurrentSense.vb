' Declares the fields of a current-sense settings form for two control loops, loop A and loop B,
' in a designer-marked partial class derived from Form. Per-phase and per-power-state controls of
' both loops are grouped into arrays so they can be addressed by index. Loop A's phase arrays have
' eight slots and loop B's have four, and integers with a _previous suffix hold saved values for
' each loop.
Imports TahoeGUI.TahoeParameters
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SequoiaCurrentSense
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods in this class attach to these controls through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents txtLoopBCalIoffset3 As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopBCalIoffset2 As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopBCalIoffset1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents chkLoopBUpdate0 As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopBUpdate1 As System.Windows.Forms.CheckBox
    Friend WithEvents nudLoopBTotalPS1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkLoopBUpdate3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents chkLoopBUpdate2 As System.Windows.Forms.CheckBox
    Friend WithEvents nudLoopBTotalPS0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBTotalPS3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBTotalPS2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBIoffsetUnit2 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBIoffsetUnit4 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBIoffsetUnit3 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBGain1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBIoffsetUnit1 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBGain3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBGain4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBGain2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkLoopBPh1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopBPh2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopBPh4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopBPh3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button

    ''' <summary>
    ''' The three constant pairs below reuse 0 and 1 with different meanings, so a stored type value
    ''' must be compared only against its own pair; for example, 1 means the other DCR mode as a
    ''' current-sense type but sense resistor as a power-stage type.
    ''' </summary>
    Private Const CURRENT_SENSE_TYPE_DCR_NORMAL As Integer = 0
    Private Const CURRENT_SENSE_TYPE_DCR_OTHER As Integer = 1

    Private Const POWER_STAGE_TYPE_DCR As Integer = 0
    Private Const POWER_STAGE_TYPE_SENSE_RESISTOR As Integer = 1

    Private Const POWER_STAGE_TYPE_TRAVELER_VOYAGER As Integer = 0
    Private Const POWER_STAGE_TYPE_BIG_ROCK As Integer = 1

    ''' <summary>
    ''' Loop index constants: 0 is loop A and 1 is loop B, the same numbering the lp0_ and lp1_
    ''' field prefixes use.
    ''' </summary>
    Private Const LOOPA As Integer = 0
    Private Const LOOPB As Integer = 1

    ''' <summary>
    ''' As a Boolean field it starts False when the form object is created.
    ''' </summary>
    Private FormLoaded As Boolean

    Private SelectedDeviceIndex As Integer
    Private SelectedGroupIndex As Integer
    Private frmCurrentSenseDesignTool As SequoiaCurrentSenseDesignTool
    Private ControlList As String
    Private cboSelectedIndexChanged As String
    Private nudValueChanged As String
    Private chkCheckedChanged As String

    ''' <summary>
    ''' These integers start at 0, so a comparison made before a value is stored sees 0.
    ''' </summary>
    Dim lp0_pd_cal_mask_previous As Integer
    Dim lp0_pd_en_autophase_previous As Integer

    ''' <summary>
    ''' Eight channel fields, ch1 to ch8, match the eight slots of the loop A phase arrays, which
    ''' are indexed 0 to 7.
    ''' </summary>
    Dim ch1_ioffset_previous As Integer
    Dim ch2_ioffset_previous As Integer
    Dim ch3_ioffset_previous As Integer
    Dim ch4_ioffset_previous As Integer
    Dim ch5_ioffset_previous As Integer
    Dim ch6_ioffset_previous As Integer
    Dim ch7_ioffset_previous As Integer
    Dim ch8_ioffset_previous As Integer

    Dim lp0_ioffset_ps0_previous As Integer
    Dim lp0_ioffset_ps1_previous As Integer
    Dim lp0_ioffset_ps2_previous As Integer
    Dim lp0_ioffset_ps3_previous As Integer
    Dim lp0_dcr_tcomp_previous As Integer

    Dim dr_nl_gain_previous As Integer

    ''' <summary>
    ''' BuildControlArray fills these control arrays. Their lengths follow the loop's own phase or
    ''' power-state count.
    ''' </summary>
    Private lblLoopACalIoffsetUnit(7) As Label
    ''' <summary>
    ''' The number in a Visual Basic array declaration is the upper bound, so (7) gives eight
    ''' elements and (3) gives four.
    ''' </summary>
    Private lblLoopAIOffsetUnit(7) As Label
    Private txtLoopACalIoffset(7) As TextBox
    Private txtLoopACalGain(7) As TextBox
    Private txtLoopATotalPS(3) As TextBox
    Private nudLoopAIoffset(7) As NumericUpDown
    Private nudLoopAGain(7) As NumericUpDown
    Private chkLoopAUpdate(3) As CheckBox
    Private nudLoopATotalPS(3) As NumericUpDown
    Private chkLoopAPh(7) As CheckBox
    ''' <summary>
    ''' Declared without a size, these arrays are Nothing until one is assigned, so indexing them
    ''' earlier throws a NullReferenceException.
    ''' </summary>
    Private txtLoopAIoffset As TextBox()
    Private txtLoopAGain As TextBox()

    ''' <summary>
    ''' Loop B's phase arrays have half the slots of loop A's, so a loop B phase index must stay
    ''' within 0 to 3.
    ''' </summary>
    Private chkLoopBPh(3) As CheckBox
    Private lblLoopBCalIoffsetUnit(3) As Label
    Private lblLoopBIoffsetUnit(3) As Label
    Private txtLoopBIoffset As TextBox()
    Private txtLoopBGain As TextBox()

    ''' <summary>
    ''' Loop B keeps the same saved fields as loop A except the per-channel offsets.
    ''' </summary>
    Dim lp1_pd_cal_mask_previous As Integer
    Dim lp1_pd_en_autophase_previous As Integer

    Dim lp1_ioffset_ps0_previous As Integer
    Dim lp1_ioffset_ps1_previous As Integer
    Dim lp1_ioffset_ps2_previous As Integer
    Dim lp1_ioffset_ps3_previous As Integer
    Dim lp1_dcr_tcomp_previous As Integer

    ''' <summary>
    ''' Loop B's calibration and power-state arrays are filled like loop A's. The power-state
    ''' arrays hold four entries, indices 0 to 3.
    ''' </summary>
    Private txtLoopBCalIoffset(3) As TextBox
    Private txtLoopBCalGain(3) As TextBox
    Private txtLoopBTotalPS(3) As TextBox
    Private nudLoopBIoffset(3) As NumericUpDown
    Private nudLoopBGain(3) As NumericUpDown
    Private chkLoopBUpdate(3) As CheckBox
    Private nudLoopBTotalPS(3) As NumericUpDown

End Class
