' Declares the controls, shared state and disposal for a Windows Forms dialog with numeric, text,
' combo box and button inputs. The constructor builds the controls through InitializeComponent,
' and Dispose later releases the components container before the base form.
Imports TahoeGUI.CSharpImplementation

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SierraBInputSettings
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents grpPwrinSettings As System.Windows.Forms.GroupBox
    Friend WithEvents nudPwrinSenseGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblVauxReadingOffset As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboPiCalTemperature As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnCalibration As System.Windows.Forms.Button
    Friend WithEvents lblVinOffsetUnit As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblIinEqGainUnit As System.Windows.Forms.Label
    Friend WithEvents txtBoxIinEqGain As System.Windows.Forms.TextBox
    Friend WithEvents lblIinEqGain As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents nudVinFullscale As System.Windows.Forms.NumericUpDown

    ''' <summary>
    ''' Starts empty, so any lookup by key finds nothing until entries are added.
    ''' </summary>
    Dim ControlDictionary As New Dictionary(Of String, RegisterClass)

#Region "Form Load and Opening Variables"
    Dim FormLoaded As Boolean = False

    ''' <summary>
    ''' WithEvents lets Handles clauses react to the frmMain instance set here; assigning another
    ''' MainForm moves those handlers to it.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    Dim SelectedDeviceIndex As Integer = 0, SelectedGroupIndex As Integer = 0
#End Region

    ''' <summary>
    ''' Stays Nothing until a SierraBInputSenseDesignTool is assigned.
    ''' </summary>
    Dim frmInputSenseDesignTool As SierraBInputSenseDesignTool

    ''' <summary>
    ''' InitializeComponent must run first, or every control field above stays Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
