' Declares the controls and class-level state of a device settings wizard form. The state records
' which of three option pages (basic, extended or summary) is current, holds upper limits for
' output voltage settings, and defines numeric codes for fault responses. Option Strict Off lets
' implicit narrowing conversions and late binding compile in this file.
Option Strict Off
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TDA38640R2Wizard
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Controls with the Ext prefix pair with unprefixed ones holding the same kind of setting,
    ''' such as nudExtVboot with nudVboot and cboExtAllCallAddr with cboAllCallAddr.
    ''' </summary>
    Friend WithEvents cboExtSlewRateFast As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Radio buttons exclude each other only when they share a parent container, so pairs like
    ''' radExtVR14 and radExtVR13 give a single choice only if they sit in the same group box.
    ''' </summary>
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
    ''' Holds 0, 1 or 2, matching CONST_BASIC, CONST_EXTENDED and CONST_SUMMARY, and starts at 0
    ''' (the basic page) before any assignment.
    ''' </summary>
    Private currentSettings As Integer  'Current option tab in the form design wizard
    Private Const CONST_BASIC As Integer = 0
    Private Const CONST_EXTENDED As Integer = 1
    Private Const CONST_SUMMARY As Integer = 2
    'Class level variable for the device in design
    'Converter step for vout
    Private vidStep As Single
    Private voutMode As Single
    'Const
    Private Const INVALID_SELECTION As Integer = -1
    ''' <summary>
    ''' As Single fields these limits are 0 until assigned, so they hold no usable bound before
    ''' then.
    ''' </summary>
    Private maxVout As Single
    Private maxVoutMax As Single
    Private maxMarginhigh As Single
    Private maxMarginLow As Single
    Private maxOvFaultLimit As Single
    Private maxPowerGoodOn As Single
    Private maxPowerGoodOff As Single
    'Form size variables - in summary mode will auto resize for user convinence
    'Form size variables - This size is used for summary mode

    'Fault Response Constants
    Private Const IGNORE As Integer = 0
    ''' <summary>
    ''' RETRY and RESTART share the value 2, so a stored response compared against them cannot tell
    ''' the two apart.
    ''' </summary>
    Private Const SHUTDOWN As Integer = 1
    Private Const RETRY As Integer = 2
    Private Const RESTART As Integer = 2
    'OC Fault Response Constants
    Private Const OC_FAULT_SHUTDOWN As Integer = 0
    ''' <summary>
    ''' Overcurrent responses use their own numbering (shutdown 0, retry 1), unlike SHUTDOWN = 1 and
    ''' RETRY = 2 above, so the two sets are not interchangeable.
    ''' </summary>
    Private Const OC_FAULT_RETRY As Integer = 1
    'General Variables
    Private currentRegister As GlobalVariables.stRegisterList

End Class
