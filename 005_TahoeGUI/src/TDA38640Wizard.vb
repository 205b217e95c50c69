' Partial half of a Windows Forms wizard that holds its designer-declared controls together with
' the enums, constants and fields its logic shares. PMBusCommands gives the command bytes to
' encode into the device buffer. The Ext enums give combo-box item indexes, so a SelectedIndex
' compares directly with a named member. currentSettings tracks the active page using the CONST_
' values. The max and step fields hold numeric limits and scaling, each zero until assigned.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TDA38640Wizard
    Inherits System.Windows.Forms.Form
    ' Settings pages, as CONST_BASIC and CONST_EXTENDED.
    Private Enum SettingMode
        Basic
        Extended
    End Enum

    ' PMBus command codes that the wizard encodes into the device buffer.
    Private Enum PMBusCommands
        ''' <summary>
        ''' Values are hexadecimal command bytes, so converting a member to an integer yields the
        ''' byte itself, for example VO_MAX gives 36.
        ''' </summary>
        OPERATION = &H1
        ON_OFF_CONFIG = &H2
        VO_MAX = &H24
        MARGIN_HIGH = &H25
        MARGIN_LOW = &H26
        RATE = &H27
        FREQUENCY_SWITCH = &H33
        FAULT_RESPONSE_OV_FAULT = &H41
        FAULT_RESPONSE_UV_FAULT = &H45
        IOUT_OC_FAULT_LIMIT = &H46
        IOUT_OC_FAULT_RESPONSE = &H47
        OT_FAULT = &H4F
        OT_FAULT_RESPONSE = &H50
        OT_WARN = &H51
        TIME_ON_RISE = &H61
    End Enum

    ' Item indexes of cboExtStartupCondition.
    Private Enum ExtStartup
        ''' <summary>
        ''' Members run from 0 to 3 in declaration order, matching the list order of
        ''' cboExtStartupCondition.
        ''' </summary>
        ENOnlyControl
        SVIDOnlyControl
        ENAndSVIDControl
        ENAndSVIDIgnoreControl
    End Enum

    ' Item indexes of cboExtENPinBehavior.
    Private Enum ExtENBehavior
        ''' <summary>
        ''' The only member, Shutdown, equals 0, the first item index.
        ''' </summary>
        Shutdown
    End Enum

    ' Item indexes of cboExtOperation.
    Private Enum ExtOperation
        NoMargin
        MarginLow
        MarginHigh
        ImmediateMarginLow
        ImmediateMarginHigh
        SoftOn
        SoftOff
    End Enum

    ' Item indexes of the OV/UV fault response boxes.
    Private Enum ExtFaultResponseType
        ''' <summary>
        ''' These values, 0, 1 and 2, equal IGNORE, SHUTDOWN and RETRY below.
        ''' </summary>
        Continue_Without_Regulation
        Shutdown
        Retry
    End Enum

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets the form's handlers bind to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents cboExtSlewRateFast As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents radExtVR14 As System.Windows.Forms.RadioButton
    Friend WithEvents radExtVR13 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents radExt10mV As System.Windows.Forms.RadioButton
    Friend WithEvents radExt5mV As System.Windows.Forms.RadioButton
    Friend WithEvents nudVboot As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudExtVboot As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSaveDeviceFile As System.Windows.Forms.Button
    Friend WithEvents btnSettingOptions As System.Windows.Forms.Button
    Friend WithEvents btnCancelAndExit As System.Windows.Forms.Button
    Friend WithEvents btnWriteToDevice As System.Windows.Forms.Button
    Friend WithEvents cboExtUVFaultResponseDelay As System.Windows.Forms.ComboBox
    Friend WithEvents cboExtUVFaultResponseRetry As System.Windows.Forms.ComboBox
    Friend WithEvents cboExtOVFaultResponseDelay As System.Windows.Forms.ComboBox
    Friend WithEvents cboExtOVFaultResponseRetry As System.Windows.Forms.ComboBox
    Friend WithEvents cboExtOCFaultResponseDelay As System.Windows.Forms.ComboBox
    Friend WithEvents cboExtOCFaultResponseRetry As System.Windows.Forms.ComboBox
    Friend WithEvents cboAllCallAddr As System.Windows.Forms.ComboBox
    Friend WithEvents cboExtAllCallAddr As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Starts at 0, which is CONST_BASIC, because Integer fields default to zero.
    ''' </summary>
    Private currentSettings As Integer
    ''' <summary>
    ''' CONST_BASIC and CONST_EXTENDED equal SettingMode.Basic and SettingMode.Extended;
    ''' CONST_SUMMARY has no enum counterpart.
    ''' </summary>
    Private Const CONST_BASIC As Integer = 0
    Private Const CONST_EXTENDED As Integer = 1
    Private Const CONST_SUMMARY As Integer = 2

    Private vidStep As Single
    Private voutMode As Single

    ''' <summary>
    ''' Matches the SelectedIndex a ComboBox reports when no item is selected.
    ''' </summary>
    Private Const INVALID_SELECTION = -1

    Private maxVout As Single
    Private maxVoutMax As Single
    Private maxMarginhigh As Single
    Private maxMarginLow As Single
    Private maxOvFaultLimit As Single
    Private maxPowerGoodOn As Single
    Private maxPowerGoodOff As Single

    Private Const IGNORE = 0
    Private Const SHUTDOWN = 1
    Private Const RETRY = 2
    ''' <summary>
    ''' RESTART shares the value 2 with RETRY, so the two cannot be told apart by value.
    ''' </summary>
    Private Const RESTART = 2

    ''' <summary>
    ''' Overcurrent codes number differently: shutdown is 0 here but 1 in SHUTDOWN above.
    ''' </summary>
    Private Const OC_FAULT_SHUTDOWN = 0
    Private Const OC_FAULT_RETRY = 1

    Private currentRegister As GlobalVariables.stRegisterList

End Class
