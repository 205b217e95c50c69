' Declares the designer-backed part of a Windows Forms window. The constructor builds the controls
' through InitializeComponent, and Dispose releases the component container before the base form.
' Fields hold a list view, buttons, numeric inputs, text boxes and check boxes, plus working
' state: an address byte, a frame counter, control arrays and Boolean flags.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SvidMFEmulator
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field stays Nothing
    ''' until it is assigned there.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the container
        ' throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls, and assigning a new instance moves
    ''' the handlers to it.
    ''' </summary>
    Friend WithEvents Address As ColumnHeader
    Friend WithEvents FrameStart As ColumnHeader
    Friend WithEvents Preamble As ColumnHeader
    Friend WithEvents FrameNo As ColumnHeader
    Friend WithEvents lvwSvidTool As ListView
    Friend WithEvents Label2 As Label
    Friend WithEvents btnStSetCmd As Button
    Friend WithEvents Label21 As Label
    Friend WithEvents Label314 As Label
    Friend WithEvents nudStQkCmd As NumericUpDown
    Friend WithEvents txtStQkData As TextBox
    Friend WithEvents Label344 As Label
    Friend WithEvents nudStQkAddress As NumericUpDown
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents btnDelayStop As Button
    Friend WithEvents btnDelayRun As Button
    Friend WithEvents lblAlertPin As Label
    Friend WithEvents lblStLpAlert As Label
    Friend WithEvents chkAlertPin As CheckBox
    Friend WithEvents chkStLpAlert As CheckBox
    Friend WithEvents Label83 As Label
    Friend WithEvents txtStLpAck As TextBox
    Friend WithEvents nudDelayCycle As NumericUpDown
    Friend WithEvents chkChangeDelay As CheckBox
    Friend WithEvents chkStLpAck As CheckBox
    Friend WithEvents nudDelayFrame As NumericUpDown
    Friend WithEvents txtStLpRxData As TextBox
    Friend WithEvents chkStLpRxData As CheckBox
    Friend WithEvents nudStLpFrame As NumericUpDown
    Friend WithEvents chkDelayTrigger As CheckBox
    Friend WithEvents rad25MHz As RadioButton
    Friend WithEvents rad50MHz As RadioButton
    Friend WithEvents btnScanSvidBus As Button
    Friend WithEvents txtScanSvidBus As TextBox
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents tssMessage As ToolStripStatusLabel
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents nudTaDelay As NumericUpDown
    Friend WithEvents btnSetTaDelay As Button
    Friend WithEvents lblTaDelay As Label
    Friend WithEvents btnStClearAlert As Button
    Friend WithEvents Label33 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents Label366 As Label
    Friend WithEvents txtStQkReg As TextBox
    Friend WithEvents txtStQkRxData As TextBox

    Private FpgaAddress As Byte = &H54        ' 11/02/2011 Modify to change default address to SVID FPGA
    ''' <summary>
    ''' This flag starts False and is not set anywhere in this class.
    ''' </summary>
    Private blnListViewAdd As Boolean = False
    Private NoSvidFrame As Integer = 0
    
    ''' <summary>
    ''' A VB bound of 10 gives eleven slots, indexed 0 through 10, in each of these three arrays.
    ''' </summary>
    Private txtSvidTool(10) As TextBox
    Private lblSvidTool(10) As Label
    Private StQuickLoad(10) As String

    ''' <summary>
    ''' These fields start at their defaults, 0 and False, until code elsewhere in the class sets
    ''' them.
    ''' </summary>
    Private SelectedQC As Integer
    Private StRunGo As Boolean
    Private StRegWriteGo As Boolean
    Private StRegReadGo As Boolean
    Private delayStop As Boolean

End Class
