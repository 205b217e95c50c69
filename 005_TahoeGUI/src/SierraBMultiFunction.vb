' Declares the window for a configuration form: two fault groups, each with a signal-mapping list,
' loop A and B check boxes, a persistence choice and an output pin box; pin read-back text boxes
' with read and refresh buttons; and three SMBAlert drop-downs. The constructor calls
' InitializeComponent after the field initializers have filled the lookup tables and captured the
' main form reference. Dispose releases the designer's component container before the base form
' cleans up.
Imports System.ComponentModel
Imports System.Resources
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SierraBMultiFunction
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is still disposed if releasing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone, and a Nothing container is skipped.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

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
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents cboSmbAlertDrive As System.Windows.Forms.ComboBox
    Friend WithEvents cboSmbAlertPolarity As System.Windows.Forms.ComboBox
    Friend WithEvents cboSmbAlertFunction As System.Windows.Forms.ComboBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button

    Dim ControlDictionary As New Dictionary(Of String, RegisterClass)
    Dim FormLoaded As Boolean = False
    ''' <summary>
    ''' Set from frmMain when this form object is constructed, so a later change to frmMain does not
    ''' rebind it; WithEvents lets methods declared with Handles RegisterUpdate receive MainForm
    ''' events.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    Dim SelectedDeviceIndex As Integer = 0
    Dim SelectedGroupIndex As Integer = 0
    ''' <summary>
    ''' Maps a number from 0 to 30 to a list position from 0 to 26; 11, 13, 15 and 27 have no entry,
    ''' so looking them up throws KeyNotFoundException, and numbers past each gap shift down, for
    ''' example 12 maps to 11 and 30 maps to 26.
    ''' </summary>
    Dim ListboxIndexDict As New Dictionary(Of Integer, Integer) From {{0, 0}, {1, 1}, {2, 2}, {3, 3}, {4, 4}, {5, 5}, {6, 6}, {7, 7}, {8, 8}, {9, 9}, {10, 10}, {12, 11}, {14, 12}, {16, 13}, {17, 14}, {18, 15}, {19, 16}, {20, 17}, {21, 18}, {22, 19}, {23, 20}, {24, 21}, {25, 22}, {26, 23}, {28, 24}, {29, 25}, {30, 26}}
    ''' <summary>
    ''' Inverse of ListboxIndexDict: entry i holds the number that maps to list position i, so
    ''' MaskBitIndex(11) is 12 and ListboxIndexDict(12) is 11; both tables must keep the same 27
    ''' pairs in the same order.
    ''' </summary>
    Dim MaskBitIndex() As Integer = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 12, 14, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 28, 29, 30}

    ''' <summary>
    ''' Field initializers have already run here, so the lookup tables and RegisterUpdate are set
    ''' before the designer builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
