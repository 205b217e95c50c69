' Holds the designer-side half of a Windows Forms form: disposal, the WithEvents control fields,
' and lookup state shared with the rest of the partial class. Two parallel tables translate
' between mask bit positions and list box rows. A WithEvents reference to the main form lets this
' form handle that form's events. The constructor runs the field initializers and then builds the
' controls.
Option Strict On
Imports System.Windows.Forms.DataVisualization.Charting
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TahoeMultiFunction
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' When disposing is False, the call comes from finalization, so managed components are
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
    ''' WithEvents lets Handles clauses elsewhere in the partial class attach to these controls.
    ''' Each field stays Nothing until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lstFault2SignalMapping As System.Windows.Forms.ListBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents chkFault2LoopBSelected As System.Windows.Forms.CheckBox
    Friend WithEvents chkFault2LoopASelected As System.Windows.Forms.CheckBox
    Friend WithEvents cboFault2Persistence As System.Windows.Forms.ComboBox
    Friend WithEvents txtFault2OutputPin As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lstFault1SignalMapping As System.Windows.Forms.ListBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents chkFault1LoopBSelected As System.Windows.Forms.CheckBox
    Friend WithEvents chkFault1LoopASelected As System.Windows.Forms.CheckBox
    Friend WithEvents cboFault1Persistence As System.Windows.Forms.ComboBox
    Friend WithEvents txtFault1OutputPin As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtVREN As System.Windows.Forms.TextBox
    Friend WithEvents txtPINALERT As System.Windows.Forms.TextBox
    Friend WithEvents txtIMON As System.Windows.Forms.TextBox
    Friend WithEvents txtFault1 As System.Windows.Forms.TextBox
    Friend WithEvents txtFault2 As System.Windows.Forms.TextBox
    Friend WithEvents txtBVREN As System.Windows.Forms.TextBox
    Friend WithEvents txtBVRRDY As System.Windows.Forms.TextBox
    Friend WithEvents btnReadPin As System.Windows.Forms.Button
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button

    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' The field initializer captures whatever frmMain refers to when this form is constructed. If
    ''' frmMain is later reassigned, this form stays attached to the earlier instance.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain '// Need this copy to register for the update event

    Private SelectedDeviceIndex As Int32 = 0
    Private SelectedGroupIndex As Int32 = 0
    ''' <summary>
    ''' Maps a bit position to its list box row. For example, bit 12 maps to row 11 and bit 29 to
    ''' row 21. Positions such as 11, 13, 15, 21, 23 and 25 to 27 are absent, so indexing with them
    ''' throws KeyNotFoundException.
    ''' </summary>
    Dim ListboxIndexDict As New Dictionary(Of Integer, Integer) From {
    {0, 0}, {1, 1}, {2, 2}, {3, 3}, {4, 4}, {5, 5}, {6, 6}, {7, 7},
    {8, 8}, {9, 9}, {10, 10}, {12, 11}, {14, 12}, {16, 13}, {17, 14},
    {18, 15}, {19, 16}, {20, 17}, {22, 18}, {24, 19}, {28, 20}, {29, 21}
    }
    ''' <summary>
    ''' This is the inverse of ListboxIndexDict: the row number indexes the bit position, so
    ''' MaskBitIndex(11) is 12. Both tables hold 22 entries and must be edited together.
    ''' </summary>
    Dim MaskBitIndex() As Integer = {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 12, 14, 16, 17, 18, 19, 20, 22, 24, 28, 29}

    ''' <summary>
    ''' Field initializers run before this body, so both lookup tables exist before
    ''' InitializeComponent creates the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
