' A Windows Forms window, marked as designer-generated, that declares the controls of an emulator
' panel: checkboxes, numeric inputs, track bars with matching labels, stepping buttons, tabs and a
' picture box, plus the private state that goes with them. The constructor builds the controls
' through InitializeComponent before anything else touches them. Beside the controls it keeps a
' byte address, a set of quick-load slots held in three parallel arrays, and a few counters and
' flags. Dispose frees the component container, then hands off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class LanletraSvi2Emulator
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any handler in this class that uses a Handles clause for one of these
    ''' controls attach automatically whenever the field is assigned. Friend makes the control
    ''' reachable from the rest of the assembly.
    ''' </summary>
    Friend WithEvents nudS2Offset As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSetSvtClock As System.Windows.Forms.Button
    Friend WithEvents Label245 As System.Windows.Forms.Label
    Friend WithEvents nudSvtClock As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkS2Psi0 As System.Windows.Forms.CheckBox
    Friend WithEvents chkS2Vdd As System.Windows.Forms.CheckBox
    Friend WithEvents chkS2Psi1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkS2Vddnb As System.Windows.Forms.CheckBox
    Friend WithEvents Label655 As System.Windows.Forms.Label
    Friend WithEvents Label656 As System.Windows.Forms.Label
    Friend WithEvents Label657 As System.Windows.Forms.Label
    Friend WithEvents Label658 As System.Windows.Forms.Label
    Friend WithEvents GroupBox29 As System.Windows.Forms.GroupBox
    Friend WithEvents radLanletra3m4 As System.Windows.Forms.RadioButton
    Friend WithEvents radLanletra20m As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox26 As System.Windows.Forms.GroupBox
    Friend WithEvents btnLanletraSVI2 As System.Windows.Forms.Button
    Friend WithEvents btnLanletraGPU As System.Windows.Forms.Button
    Friend WithEvents chkS2QkPSI1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkS2QkPSI0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblS2QkVid As System.Windows.Forms.Label
    Friend WithEvents lblS2TssTimer As System.Windows.Forms.Label
    Friend WithEvents Label659 As System.Windows.Forms.Label
    Friend WithEvents lblS2Delay As System.Windows.Forms.Label
    Friend WithEvents nudS2Delay As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkS2HwLoop As System.Windows.Forms.CheckBox
    Friend WithEvents lblS2DvidTime As System.Windows.Forms.Label
    Friend WithEvents Label652 As System.Windows.Forms.Label
    Friend WithEvents grpS2Control As System.Windows.Forms.GroupBox
    Friend WithEvents pnlS2Frame As System.Windows.Forms.Panel
    Friend WithEvents Label660 As System.Windows.Forms.Label
    Friend WithEvents Label661 As System.Windows.Forms.Label
    Friend WithEvents nudS2LLSlope As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblS2VddnbI As System.Windows.Forms.Label
    Friend WithEvents lblS2VddI As System.Windows.Forms.Label
    Friend WithEvents lblS2VddV As System.Windows.Forms.Label
    Friend WithEvents trkS2VddV As System.Windows.Forms.TrackBar
    Friend WithEvents trkS2VddI As System.Windows.Forms.TrackBar
    Friend WithEvents trkS2VddnbV As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox27 As System.Windows.Forms.GroupBox
    Friend WithEvents lblS2VddnbV As System.Windows.Forms.Label
    Friend WithEvents GroupBox28 As System.Windows.Forms.GroupBox
    Friend WithEvents trkS2VddnbI As System.Windows.Forms.TrackBar
    Friend WithEvents btnRight1 As System.Windows.Forms.Button
    Friend WithEvents btnLeft1 As System.Windows.Forms.Button
    Friend WithEvents btnEnablePG As System.Windows.Forms.Button
    Friend WithEvents btnRight100 As System.Windows.Forms.Button
    Friend WithEvents btnRight10 As System.Windows.Forms.Button
    Friend WithEvents btnLeft100 As System.Windows.Forms.Button
    Friend WithEvents btnLeft10 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' A Dim at class level is Private, so these fields are visible only inside this class and its
    ''' other partial parts. This byte starts as &amp;H2A and can hold 0 through 255.
    ''' </summary>
    Dim FpgaAddress As Byte = &H2A
    Dim blnS2LvwAdd As Boolean = False
    Dim NoS2Frame As Integer = 0
    ''' <summary>
    ''' These three arrays are declared with an upper bound of 10, so each has 11 slots, indexes 0
    ''' through 10. Each slot at index i in one array is meant to line up with index i in the
    ''' others. The control arrays start with every element Nothing until they are filled.
    ''' </summary>
    Dim txtS2QkLoad(10) As TextBox
    Dim lblS2QkLoad(10) As Label
    Dim S2Quickload(10) As String
    ''' <summary>
    ''' Both integers start at 0, the default for an Integer field.
    ''' </summary>
    Dim S2QkSelected As Integer
    Dim svtCounter As Integer
#Region "Initializtion"
    Dim EnablePG As Integer = 0
#End Region

    ''' <summary>
    ''' InitializeComponent runs first, so code added after it can rely on the declared controls
    ''' already existing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is still disposed even if disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone. The Nothing check also covers the case where no container was ever
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
