<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TDA38740R2Wizard
    Inherits System.Windows.Forms.Form
    ' Settings pages, as CONST_BASIC and CONST_EXTENDED.
    Private Enum SettingOptions
        oneClick
        Adnvanced
    End Enum

    Private Enum VR13ImvpSettings
        Basic
        Advanced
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

#Region "Variables"

    ''' <summary>
    ''' An Integer starts at 0, which equals CONST_BASIC, so until something assigns this field the
    ''' form counts as being on the basic settings.
    ''' </summary>
    Private currentSettings As Integer              'Current Settings level.  Basic, Extended, or Summary
    Private Const CONST_BASIC As Integer = 0        'Basic Settings
    Private Const CONST_EXTENDED As Integer = 1     'Extended Settings
    Private Const CONST_SUMMARY As Integer = 2      'Summary Settings
    Private vidStep As Single                       'VID Step Voltage Type Data (i.e. 1.0V, 2.5V, etc)
    Private voutMode As Single                      'Vout Mode Voltage Type Data (i.e. 1.0V, 2.5V, etc)

    'Pin Arrays.  These set all Voltage Type chip pins in arrays to allow their programming

    'Form level error state

    'Constant for dropdown controls that have not been selected
    Private Const INVALID_SELECTION As Integer = -1 'Used in drop down boxes where item # unselected

    Private maxVout As Single                   'Max Vout Value
    ''' <summary>
    ''' This one is in millivolts, so compare it only with values in the same unit.
    ''' </summary>
    Private maxVoutMax As Single                'Maximum VoutMax Value (In millivolts)
    Private maxMarginhigh As Single             'Maximum Margin High Value
    Private maxMarginLow As Single              'Maximum Margin Low Value
    Private maxOvFaultLimit As Single           'Maximum Over voltage Limit
    Private maxPowerGoodOn As Single            'Maximum Power Good On Threshold Limit
    Private maxPowerGoodOff As Single           'Maximum Power Good Off Threshold Limit
    'Arrays used to set slew rate values

    'Strings used to set the current fault and warning responses

    'Constants used to find the current fault and warning responses
    Private Const IGNORE As Integer = 0     'Ignore Constant
    ''' <summary>
    ''' These values are indexes into the fault and warning response choices, with IGNORE at 0; keep
    ''' them in step with the order the choices are listed in.
    ''' </summary>
    Private Const SHUTDOWN As Integer = 1   'Shutdown Constant
    Private Const RETRY As Integer = 2      'Retry Constant
    Private Const RESTART As Integer = 2    'Restart Constant
    ''' <summary>
    ''' The OC fault response box counts its items from 0 for shutdown and 1 for retry, one lower
    ''' than SHUTDOWN and RETRY above, so the two sets of constants cannot stand in for each other.
    ''' </summary>
    Private Const OC_FAULT_SHUTDOWN As Integer = 0  'Constant used to set 'shutdown' on the OC Fault Response box.
    Private Const OC_FAULT_RETRY As Integer = 1 'Constant used to set 'retry' on the OC Fault Response box.

    'Current Register List object used to store all values for the selected item.
    Private currentRegister As GlobalVariables.stRegisterList   'Current register List

    'String array used to keep track of all decoded Items.

    'Register buffer used to set/clear bits in loops

    'Summary List items

#End Region

End Class
