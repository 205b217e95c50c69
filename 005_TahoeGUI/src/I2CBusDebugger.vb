' Declares the state of a Windows Forms debugging window: designer-created controls (buttons,
' labels, text boxes, radio buttons, check boxes, numeric up-downs, a combo box, picture boxes and
' a tab page) plus private fields for the form's own logic. The controls are WithEvents fields, so
' methods of the class can attach to their events with Handles clauses. The Boolean flags,
' counters and byte field hold working state that those handlers can share. The Shared field holds
' one form reference for the whole application rather than one per instance. Partial lets other
' declarations of this class merge with this one into a single type.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class I2CBusDebugger
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control reachable from anywhere in the assembly. WithEvents means that
    ''' assigning a new control to one of these fields moves any Handles-bound event handlers over
    ''' to the new control.
    ''' </summary>
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents btnMsRead As System.Windows.Forms.Button
    Friend WithEvents btnDebug As System.Windows.Forms.Button
    Friend WithEvents lblAraAddress As System.Windows.Forms.Label
    Friend WithEvents btnSendARA As System.Windows.Forms.Button
    Friend WithEvents btnPAGE_PLUS_READ_Test As System.Windows.Forms.Button
    Friend WithEvents btnPAGE_PLUS_WRITE_Test As System.Windows.Forms.Button
    Friend WithEvents btnWRITE_PROTECT_Test As System.Windows.Forms.Button
    Friend WithEvents btnOPERATION_Test As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents radGroup As System.Windows.Forms.RadioButton
    Friend WithEvents radSeparate As System.Windows.Forms.RadioButton
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents btnUnsupportedCommands_Test As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    ''' <summary>
    ''' As NumericUpDown controls, these inputs keep their values within their Minimum and Maximum
    ''' properties and expose them as Decimal.
    ''' </summary>
    Friend WithEvents nudPmbSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPmbAddress As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboPmbType As System.Windows.Forms.ComboBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The read-data boxes numbered 1 to 4 mirror the write-data boxes txtPmbWD1 to txtPmbWD4
    ''' declared further down.
    ''' </summary>
    Friend WithEvents txtPmbRD4 As System.Windows.Forms.TextBox
    Friend WithEvents txtPmbRD3 As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents nudPmbCmdCode As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtPmbWD4 As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtPmbWD3 As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents btnPmbRead As System.Windows.Forms.Button
    Friend WithEvents btnPmbWrite As System.Windows.Forms.Button
    Friend WithEvents txtPmbWD1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPmbRD2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPmbWD2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPmbRD1 As System.Windows.Forms.TextBox
    Friend WithEvents picPmbWrite As System.Windows.Forms.PictureBox
    Friend WithEvents picPmbRead As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Radio buttons in the same container are mutually exclusive, so at most one of these two can
    ''' be checked at a time.
    ''' </summary>
    Friend WithEvents radPmbLoopB As System.Windows.Forms.RadioButton
    Friend WithEvents radPmbLoopA As System.Windows.Forms.RadioButton
    Friend WithEvents Label32 As System.Windows.Forms.Label

    ' Common data
    ' ------------------
    Private PecEnabled As Boolean
    ''' <summary>
    ''' Like every Boolean field here, both flags start as False until code sets them.
    ''' </summary>
    Private InsertPecError As Boolean

    ' ===============================
    ' Group Command
    ' ===============================
    Private noGroupCommand As Integer
    Private blnListViewAdd As Boolean 'decide whether user click add or edit listview

    ' Singleton design pattern used to ensure only one object of this class
    ' can be instantiated.
    Private Shared anInstance As I2CBusDebugger

#Region " Logger "

    ''' <summary>
    ''' A Long begins at zero and can count far beyond the Integer range before overflowing.
    ''' </summary>
    Private LogCounter As Long
    ''' <summary>
    ''' A Byte holds only 0 to 255, so assigning a larger value raises an OverflowException under
    ''' Visual Basic's default checked conversions.
    ''' </summary>
    Private WrtReadData As Byte
    ''' <summary>
    ''' Starts as False, like the other Boolean fields.
    ''' </summary>
    Private stoptest As Boolean

#End Region
End Class
