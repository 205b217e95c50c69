' Declares controls, constants and integer fields for a Windows Forms window with loop B gain,
' offset and phase settings and a help button. The constants give integer codes for sense type,
' power stage type and loop, and the fields hold one value per setting for the lp0 and lp1 groups
' and channels ch1 to ch8.
Imports Common.Intel.FileHandling.FileHandling

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SierraBCurrentSense
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Controls are declared WithEvents so that handlers with Handles clauses can attach to them.
    ''' The gain inputs and phase check boxes come in numbered sets of four.
    ''' </summary>
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBTotalPS2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBIoffset2 As System.Windows.Forms.NumericUpDown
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
    Friend WithEvents btnHelp As System.Windows.Forms.Button

    '===============================================================================================
    ' Structures
    '===============================================================================================
#Region "Major structures"

    ''' <summary>
    ''' Holds a reference to a second form, which stays Nothing until it is assigned.
    ''' </summary>
    Private frmCurrentSenseDesignTool As SierraBCurrentSenseDesignTool

    Private Const CURRENT_SENSE_TYPE_DCR_NORMAL As Integer = 0
    Private Const CURRENT_SENSE_TYPE_DCR_OTHER As Integer = 1

    ''' <summary>
    ''' These codes share values with the pair below, so 0 means POWER_STAGE_TYPE_DCR or
    ''' POWER_STAGE_TYPE_TRAVELER_VOYAGER depending on which setting it is compared against.
    ''' </summary>
    Private Const POWER_STAGE_TYPE_DCR As Integer = 0
    Private Const POWER_STAGE_TYPE_SENSE_RESISTOR As Integer = 1

    Private Const POWER_STAGE_TYPE_TRAVELER_VOYAGER As Integer = 0
    Private Const POWER_STAGE_TYPE_BIG_ROCK As Integer = 1

    ''' <summary>
    ''' LOOPA and LOOPB are the integer codes 0 and 1 used to pick a loop.
    ''' </summary>
    Private Const LOOPA As Integer = 0
    Private Const LOOPB As Integer = 1
    ''' <summary>
    ''' These integer fields start at 0, and each is named after one setting with a _previous
    ''' suffix.
    ''' </summary>
    Private lp0_pd_cal_mask_previous As Integer
    Private lp0_pd_en_autophase_previous As Integer
    Private ch1_ioffset_previous As Integer
    Private ch2_ioffset_previous As Integer
    Private ch3_ioffset_previous As Integer
    Private ch4_ioffset_previous As Integer
    Private ch5_ioffset_previous As Integer
    Private ch6_ioffset_previous As Integer
    Private ch7_ioffset_previous As Integer
    Private ch8_ioffset_previous As Integer
    Private lp0_ioffset_ps0_previous As Integer
    Private lp0_ioffset_ps1_previous As Integer
    Private lp0_ioffset_ps2_previous As Integer
    Private lp0_ioffset_ps3_previous As Integer
    Private lp0_dcr_tcomp_previous As Integer
    Private dr_nl_gain_previous As Integer

    ''' <summary>
    ''' The lp1 set mirrors lp0 for the calibration mask, autophase, four ioffset_ps values and
    ''' dcr_tcomp, but it has no ch or dr_nl_gain fields.
    ''' </summary>
    Private lp1_pd_cal_mask_previous As Integer
    Private lp1_pd_en_autophase_previous As Integer

    Private lp1_ioffset_ps0_previous As Integer
    Private lp1_ioffset_ps1_previous As Integer
    Private lp1_ioffset_ps2_previous As Integer
    Private lp1_ioffset_ps3_previous As Integer
    Private lp1_dcr_tcomp_previous As Integer

#End Region
End Class
