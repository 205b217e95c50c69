Option Explicit On
Option Infer Off

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SequoiaPowerStateTransition
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtLoopBTonPulseWidth As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBTonPulseWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkLoopAPS3PFM As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopAPS2PFM As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopAPS1PFM As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopAPS0PFM As System.Windows.Forms.CheckBox
    Friend WithEvents cboLoopAAutoPhasing As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoopAAutoPhasing As System.Windows.Forms.Label
    Friend WithEvents chkLoopBPS3PFM As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopBPS2PFM As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopBPS1PFM As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopBPS0PFM As System.Windows.Forms.CheckBox
    Friend WithEvents cboLoopBAutoPhasing As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoopBAutoPhasing As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button

#Region " -- Global Declarations -- "
    ''' <summary>
    ''' The indexer throws KeyNotFoundException for a key that was never added, and Add throws on a
    ''' duplicate key, so each string key maps to exactly one RegisterClass.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Starts False for each new instance of the form; nothing carries over from an earlier
    ''' instance.
    ''' </summary>
    Private ErrorDetected As Boolean

    ''' <summary>
    ''' WithEvents lets this form's Handles clauses receive the events of whichever MainForm is
    ''' assigned here. While the field is Nothing, none of those handlers run, and assigning a new
    ''' instance unhooks the previous one. While an instance is assigned, its event delegates hold a
    ''' reference back to this form.
    ''' </summary>
    Private WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' False from construction until the form sets it.
    ''' </summary>
    Private FormLoaded As Boolean
    ''' <summary>
    ''' Integer fields start at 0, so before assignment this already refers to the first device
    ''' index rather than to no selection.
    ''' </summary>
    Private SelectedDeviceIndex As Integer          ' Variable to hold which device is selected
    ''' <summary>
    ''' Starts at 0 as well, pointing at the first group index until it is set.
    ''' </summary>
    Private SelectedGroupIndex As Integer           ' Variable to hold which device group index is selected
    ''' <summary>
    ''' Nothing until a list is assigned. A TabPage held in either list stays alive while it is
    ''' referenced there, even when it is not inside a TabControl.
    ''' </summary>
    Private lstTabAPages As List(Of TabPage)
    Private lstTabBPages As List(Of TabPage)
#End Region

End Class
