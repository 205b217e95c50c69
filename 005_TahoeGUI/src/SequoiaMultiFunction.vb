' Designer-side half of a form: it declares the form's panels and help button, disposes the
' designer component container, and holds lookup state such as a string-keyed dictionary of
' RegisterClass objects and the selected device and group indices. It also keeps a two-way mapping
' between bit positions and list box rows, where ListboxIndexDict goes from bit to row and
' MaskBitIndex goes from row back to bit.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SequoiaMultiFunction
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is disposed even if disposing the components
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PanelcboIMONPolarity As System.Windows.Forms.Panel
    Friend WithEvents PanelcboIMONFunction As System.Windows.Forms.Panel
    Friend WithEvents PanelcboPinAlertDrive As System.Windows.Forms.Panel
    Friend WithEvents PanelcboPinAlertPolarity As System.Windows.Forms.Panel
    Friend WithEvents PanelcboPinAlertFunction As System.Windows.Forms.Panel
    Friend WithEvents PanelcboSmbAlertDrive As System.Windows.Forms.Panel
    Friend WithEvents PanelcboSmbAlertFunction As System.Windows.Forms.Panel
    Friend WithEvents PanelcboSmbAlertPolarity As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PanelcboFault2Persistence As System.Windows.Forms.Panel
    Friend WithEvents PanelcboFault1Persistence As System.Windows.Forms.Panel
    Friend WithEvents btnHelp As System.Windows.Forms.Button

    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    Private FormLoaded As Boolean = False

    ''' <summary>
    ''' WithEvents lets this form handle events raised by the frmMain instance captured when the
    ''' form is constructed.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0

    ''' <summary>
    ''' Bits 11, 13, 15 and 27 have no key, so looking them up throws KeyNotFoundException. For
    ''' example, bit 12 maps to row 11.
    ''' </summary>
    Private ListboxIndexDict As New Dictionary(Of Integer, Integer) From {
      {0, 0},
      {1, 1},
      {2, 2},
      {3, 3},
      {4, 4},
      {5, 5},
      {6, 6},
      {7, 7},
      {8, 8},
      {9, 9},
      {10, 10},
      {12, 11},
      {14, 12},
      {16, 13},
      {17, 14},
      {18, 15},
      {19, 16},
      {20, 17},
      {21, 18},
      {22, 19},
      {23, 20},
      {24, 21},
      {25, 22},
      {26, 23},
      {28, 24},
      {29, 25},
      {30, 26}
    }

    ''' <summary>
    ''' Holds the same keys as ListboxIndexDict in the same order, so element i is the bit shown in
    ''' row i. For example, MaskBitIndex(11) is 12, which matches the {12, 11} entry.
    ''' </summary>
    Private MaskBitIndex() As Integer = {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 12, 14, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 28, 29, 30}

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
