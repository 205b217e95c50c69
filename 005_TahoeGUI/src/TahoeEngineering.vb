' Declares the controls of one Windows Forms form as Friend WithEvents fields, in the part of a
' partial class that the designer marks as its own. WithEvents lets Handles clauses elsewhere in
' the class bind to these controls' events, and Friend opens them to the rest of the assembly.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TahoeEngineering
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A NumericUpDown keeps its Decimal Value between its Minimum and Maximum.
    ''' </summary>
    Friend WithEvents nudPtatMinCode As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents cboI2cAddrBaseSelection As System.Windows.Forms.ComboBox
    Friend WithEvents cboI2cResync As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents cboI2cWatchdog As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents chkPfmCompAddEn As System.Windows.Forms.CheckBox
    Friend WithEvents chkAtrhImmeAddEn As System.Windows.Forms.CheckBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents cboXaddr2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboXaddr1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblXaddr2 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents cboI2cLogicLevel As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtI2cAddrBaseTrim As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents nudI2cAddrBase As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Each ErrorProvider holds one error text per control, so three separate providers let
    ''' different icons stand beside the same control at once.
    ''' </summary>
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents WarningProvider As System.Windows.Forms.ErrorProvider
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can change these controls
    ''' directly.
    ''' </summary>
    Friend WithEvents tmrErrorProvider As System.Windows.Forms.Timer
    Friend WithEvents errWriteButton As System.Windows.Forms.ErrorProvider
    Friend WithEvents nudPowerManagement As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button

#Region "FORM VARIABLES"

    'List of Registers

#End Region

End Class
