<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TDA38740R1Wizard
    Inherits System.Windows.Forms.Form
    ' Settings pages, as CONST_BASIC and CONST_EXTENDED.
    Private Enum MalibuSettings
        basic
        extended
    End Enum

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lvwSummary1 As System.Windows.Forms.ListView
    Friend WithEvents Item As System.Windows.Forms.ColumnHeader
    Friend WithEvents Settings As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvwSummary2 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cboExtOCFaultResponseDelay As System.Windows.Forms.ComboBox
    Friend WithEvents cboExtOCFaultResponseRetry As System.Windows.Forms.ComboBox
    Friend WithEvents cboExtUVFaultResponseDelay As System.Windows.Forms.ComboBox
    Friend WithEvents cboExtUVFaultResponseRetry As System.Windows.Forms.ComboBox
    Friend WithEvents cboExtOVFaultResponseDelay As System.Windows.Forms.ComboBox
    Friend WithEvents cboExtOVFaultResponseRetry As System.Windows.Forms.ComboBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents cboExtOCFaultResponse As System.Windows.Forms.ComboBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents cboExtUVFaultResponse As System.Windows.Forms.ComboBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents cboExtOVFaultResponse As System.Windows.Forms.ComboBox
    Friend WithEvents cboDOCP As System.Windows.Forms.ComboBox

    'Global variables
    Private currentSettings As Integer
    ''' <summary>
    ''' Each page has its own code, 0, 1 or 2, for currentSettings. A new page needs a value not
    ''' already used here.
    ''' </summary>
    Private Const CONST_BASIC As Integer = 0
    Private Const CONST_EXTENDED As Integer = 1
    Private Const CONST_SUMMARY As Integer = 2

    Private vidStep As Single
    ' VID 1 is 0.25 V on a 5 mV step and 0.5 V on a 10 mV step, so a code plus 49 times the step gives its voltage.
    Private Const manualVoutAdjustVID000V As Integer = 49
    Private Const vidSvid5mv As Single = 0.005
    Private voutMode As Single

    'Dedine variables creating an array

    ''' <summary>
    ''' This matches the SelectedIndex a ComboBox reports when nothing is selected, so comparing
    ''' SelectedIndex against it detects an empty choice.
    ''' </summary>
    Private Const INVALID_SELECTION As Integer = -1

    ''' <summary>
    ''' Every limit starts at 0 until it is computed, so any comparison made against one before it
    ''' is filled uses 0.
    ''' </summary>
    Private maxVout As Single
    Private maxVoutMax As Single
    Private maxMarginhigh As Single
    Private maxMarginLow As Single
    Private maxOvFaultLimit As Single
    Private maxPowerGoodOn As Single
    Private maxPowerGoodOff As Single

    ' Set startup window/tab size for basic, extended and summary

    'OCP Mode 
    Private Const IGNORE As Integer = 0
    ''' <summary>
    ''' SHUTDOWN here is 1 while OC_FAULT_SHUTDOWN below is 0. These are two separate code sets, so
    ''' a value from one must never be compared against a constant from the other.
    ''' </summary>
    Private Const SHUTDOWN As Integer = 1
    Private Const RETRY As Integer = 2
    Private Const RESTART As Integer = 2

    'OC fault response 
    Private Const OC_FAULT_SHUTDOWN As Integer = 0
    Private Const OC_FAULT_RETRY As Integer = 1

    ' VariablesTDA38740R1
    Private currentRegister As GlobalVariables.stRegisterList


End Class
