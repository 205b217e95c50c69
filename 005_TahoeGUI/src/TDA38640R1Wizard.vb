Imports System.Math
Imports System.Numerics

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TDA38640R1Wizard
    Inherits System.Windows.Forms.Form
    ' Tab indexes of tabDesignWizard.
    Private Enum DesignWizaedInfo
        ''' <summary>
        ''' Members take values in declaration order starting at 0, so BasicSettingsTab is 0, and
        ''' inserting a member above it would shift every index after it.
        ''' </summary>
        BasicSettingsTab
        ''' <summary>
        ''' ExtendedSettingsTab is 1, the same number as CONST_EXTENDED below, but the enum and the
        ''' constants are separate declarations, so changing one set does not change the other.
        ''' </summary>
        ExtendedSettingsTab
    End Enum

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is declared WithEvents, so a method in this class can bind to its events
    ''' with a Handles clause, and assigning a new control to the field moves those bindings to it.
    ''' Friend lets code elsewhere in the assembly reach the control directly.
    ''' </summary>
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents txtExtAddrOffset As System.Windows.Forms.TextBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents lblExtActualI2CAddr As System.Windows.Forms.Label
    Friend WithEvents chkExtUseExtAddressOffset As System.Windows.Forms.CheckBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal held within the control's Minimum and Maximum, while the
    ''' limit fields below are Single, so values passed between them change type.
    ''' </summary>
    Friend WithEvents nudExtI2CAddress As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboExtENPinBehavior As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cboExtOperation As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cboExtStartupCondition As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents nudExtTonRise As System.Windows.Forms.NumericUpDown
    Friend WithEvents tabVout As System.Windows.Forms.TabPage
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents nudExtTransitionRate As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents nudExtMarginLow As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents nudExtMarginHigh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents nudExtVoutMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents tabProtection As System.Windows.Forms.TabPage
    Friend WithEvents nudExtOTFaultLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents cboExtAOCP As System.Windows.Forms.ComboBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents nudExtOTWarnLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents nudExtDOCP As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDOCP As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cboExtDOCP As System.Windows.Forms.ComboBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents cboExtOCFaultResponse As System.Windows.Forms.ComboBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents cboExtOTFaultResponse As System.Windows.Forms.ComboBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents cboExtUVFaultResponse As System.Windows.Forms.ComboBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents cboExtOVFaultResponse As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents lblAlertDelay As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents nudExtTempMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents nudExtAlertDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents nudExtSvidAddress As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents nudExtPinMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents nudExtIccMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboExtSlewRateSlow As System.Windows.Forms.ComboBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents cboExtSlewRateFast As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents radExtVR14 As System.Windows.Forms.RadioButton
    Friend WithEvents radExtVR13 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents radExt10mV As System.Windows.Forms.RadioButton
    Friend WithEvents radExt5mV As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' nudVboot and nudExtVboot are two distinct controls, and declaring them side by side does not
    ''' link their values, so keeping them in step is up to whatever code sets them.
    ''' </summary>
    Friend WithEvents nudVboot As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudExtVboot As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSaveDeviceFile As System.Windows.Forms.Button
    Friend WithEvents btnSettingOptions As System.Windows.Forms.Button
    Friend WithEvents btnCancelAndExit As System.Windows.Forms.Button
    Friend WithEvents btnWriteToDevice As System.Windows.Forms.Button
    ''' <summary>
    ''' For these delay and retry lists, SelectedIndex is -1 when nothing is chosen, which is the
    ''' case INVALID_SELECTION matches.
    ''' </summary>
    Friend WithEvents cboExtUVFaultResponseDelay As System.Windows.Forms.ComboBox
    Friend WithEvents cboExtUVFaultResponseRetry As System.Windows.Forms.ComboBox
    Friend WithEvents cboExtOVFaultResponseDelay As System.Windows.Forms.ComboBox
    Friend WithEvents cboExtOVFaultResponseRetry As System.Windows.Forms.ComboBox
    Friend WithEvents cboExtOCFaultResponseDelay As System.Windows.Forms.ComboBox
    Friend WithEvents cboExtOCFaultResponseRetry As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Like the Vboot pair, cboAllCallAddr and cboExtAllCallAddr are independent controls with
    ''' independent selections.
    ''' </summary>
    Friend WithEvents cboAllCallAddr As System.Windows.Forms.ComboBox
    Friend WithEvents cboExtAllCallAddr As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' RadioButton controls uncheck one another only when they share a parent container, and these
    ''' declarations do not set a parent.
    ''' </summary>
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' An Integer field starts at 0, which equals CONST_BASIC, so until it is assigned it reads as
    ''' the basic page.
    ''' </summary>
    Private currentSettings As Integer
    ''' <summary>
    ''' Page identifiers numbered 0 to 2 in wizard order: basic, extended, summary.
    ''' </summary>
    Private Const CONST_BASIC As Integer = 0
    Private Const CONST_EXTENDED As Integer = 1
    ''' <summary>
    ''' CONST_SUMMARY is 2 and has no matching member in DesignWizaedInfo, whose two members stop at
    ''' 1.
    ''' </summary>
    Private Const CONST_SUMMARY As Integer = 2

    ''' <summary>
    ''' Single fields start at 0.0, and in floating point a division by zero gives Infinity or NaN
    ''' rather than an exception, so a zero here would not stop a calculation that divides by it.
    ''' </summary>
    Private vidStep As Single
    Private voutMode As Single

    'Addressing

    ''' <summary>
    ''' Matches the -1 that ComboBox.SelectedIndex reports when no item is selected.
    ''' </summary>
    Private Const INVALID_SELECTION As Integer = -1

    'Maximum 
    Private maxVout As Single
    ''' <summary>
    ''' Each of these limits is 0 until assigned, so a check that a value exceeds one of them, made
    ''' before assignment, would flag any positive value.
    ''' </summary>
    Private maxVoutMax As Single
    Private maxMarginhigh As Single
    Private maxMarginLow As Single
    Private maxOvFaultLimit As Single
    Private maxPowerGoodOn As Single
    Private maxPowerGoodOff As Single

    'Form Size

    Private Const IGNORE As Integer = 0
    ''' <summary>
    ''' IGNORE is 0 and SHUTDOWN is 1 in this general response numbering.
    ''' </summary>
    Private Const SHUTDOWN As Integer = 1
    Private Const RETRY As Integer = 2
    ''' <summary>
    ''' RETRY and RESTART are both 2, so a Select Case on a response value cannot tell them apart,
    ''' and only the first matching Case runs.
    ''' </summary>
    Private Const RESTART As Integer = 2


    ''' <summary>
    ''' Over-current responses use their own numbering, in which shutdown is 0 rather than the 1
    ''' used by SHUTDOWN above, so values from the two sets must not be mixed.
    ''' </summary>
    Private Const OC_FAULT_SHUTDOWN As Integer = 0
    ''' <summary>
    ''' OC_FAULT_RETRY is 1, the same number as SHUTDOWN, so an over-current retry stored as 1 and
    ''' read with the general constants would come out as a shutdown.
    ''' </summary>
    Private Const OC_FAULT_RETRY As Integer = 1


    'Options Form
    Private currentRegister As GlobalVariables.stRegisterList

    'Summary tab
End Class
