' Declares the designer-created controls for a Windows Forms dialog that covers two current sense
' loops, A and B, along with selection constants and a reference to a TahoeCurrentSenseDesignTool
' form. Each loop's fields are split between labels headed as existing characteristics and
' calculated characteristics. Inputs are numeric up-downs, a Cb combo box and a use-Rc checkbox.
' Results go in text boxes for DCReff, Leff, tLDCR and tNetwork. The controls are Friend
' WithEvents, so methods with Handles clauses can bind to their events.
Imports System.ComponentModel
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TahoeCurrentSense
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Loop A fields use the LoopA prefix throughout, and loop B repeats the same names with LoopB,
    ''' so a setting can be matched across the two loops by name.
    ''' </summary>
    Friend WithEvents nudLoopARc As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopARbUnit As System.Windows.Forms.Label
    Friend WithEvents lbl_LoopA_ExistingCharacteristics As System.Windows.Forms.Label
    Friend WithEvents lblLoopAtLDCR As System.Windows.Forms.Label
    Friend WithEvents lblLoopACb As System.Windows.Forms.Label
    Friend WithEvents lblLoopARb As System.Windows.Forms.Label
    Friend WithEvents lblLoopAtNetworkUnit As System.Windows.Forms.Label
    Friend WithEvents lblLoopAtLDCRUnit As System.Windows.Forms.Label
    Friend WithEvents cboLoopACb As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoopACbUnit As System.Windows.Forms.Label
    Friend WithEvents lblLoopAtNetwork As System.Windows.Forms.Label
    Friend WithEvents chkLoopAUseRc As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Loop B's calculated values are shown in text boxes, while nudLoopBMismatch, nudLoopBRb and
    ''' nudLoopBRc hold numeric inputs within the up-down controls' own ranges.
    ''' </summary>
    Friend WithEvents txtLoopBtNetwork As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopBDCReff As System.Windows.Forms.TextBox
    Friend WithEvents lbl_LoopB_CalculatedCharacteristics As System.Windows.Forms.Label
    Friend WithEvents txtLoopBtLDCR As System.Windows.Forms.TextBox
    Friend WithEvents lblLoopBtMismatchUnit As System.Windows.Forms.Label
    Friend WithEvents lblLoopBDCReff As System.Windows.Forms.Label
    Friend WithEvents txtLoopBLeff As System.Windows.Forms.TextBox
    Friend WithEvents chkLoopBUseRc As System.Windows.Forms.CheckBox
    Friend WithEvents lblLoopBDCReffUnit As System.Windows.Forms.Label
    Friend WithEvents lblLoopBRcUnit As System.Windows.Forms.Label
    Friend WithEvents nudLoopBRb As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBLeff As System.Windows.Forms.Label
    Friend WithEvents nudLoopBMismatch As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBLeffUnit As System.Windows.Forms.Label
    Friend WithEvents nudLoopBRc As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBRbUnit As System.Windows.Forms.Label
    Friend WithEvents lbl_LoopB_ExistingCharacteristics As System.Windows.Forms.Label
    Friend WithEvents lblLoopBtLDCR As System.Windows.Forms.Label
    Friend WithEvents lblLoopBCb As System.Windows.Forms.Label
    Friend WithEvents lblLoopBRb As System.Windows.Forms.Label
    Friend WithEvents lblLoopBtNetworkUnit As System.Windows.Forms.Label
    Friend WithEvents lblLoopBtLDCRUnit As System.Windows.Forms.Label
    Friend WithEvents cboLoopBCb As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoopBCbUnit As System.Windows.Forms.Label
    Friend WithEvents lblLoopBtNetwork As System.Windows.Forms.Label
    Friend WithEvents lblLoopAtMismatch As System.Windows.Forms.Label
    Friend WithEvents lblLoopBtMismatch As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button

#Region "Constants"
    ''' <summary>
    ''' Each constant group reuses the values 0 and 1, so a stored value means something only
    ''' alongside the group it was chosen from.
    ''' </summary>
    Private Const CURRENT_SENSE_TYPE_DCR_NORMAL As Integer = 0
    Private Const CURRENT_SENSE_TYPE_DCR_OTHER As Integer = 1

    Private Const POWER_STAGE_TYPE_DCR As Integer = 0
    Private Const POWER_STAGE_TYPE_SENSE_RESISTOR As Integer = 1

    ''' <summary>
    ''' This pair shares the POWER_STAGE_TYPE prefix and the values 0 and 1 with the pair above, so
    ''' the two pairs must not be checked against the same setting.
    ''' </summary>
    Private Const POWER_STAGE_TYPE_TRAVELER_VOYAGER As Integer = 0
    Private Const POWER_STAGE_TYPE_BIG_ROCK As Integer = 1

    ''' <summary>
    ''' These declare no type and give 0 for loop A and 1 for loop B.
    ''' </summary>
    Private Const LOOPA = 0
    Private Const LOOPB = 1
#End Region

#Region "Private Variables"

    ''' <summary>
    ''' This is Nothing until it is assigned, so code must set it before calling through it.
    ''' </summary>
    Private frmCurrentSenseDesignTool As TahoeCurrentSenseDesignTool 'Current Sense Design Tool
#End Region

End Class
