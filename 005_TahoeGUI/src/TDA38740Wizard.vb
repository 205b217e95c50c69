Imports System.Array
Imports TahoeGUI.MiscFunctions
Imports TahoeGUI.TDA38740FunctionClass
Imports TahoeGUI.TDA38740CRCClass

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TDA38740Wizard
    Inherits System.Windows.Forms.Form
    ' Length of the device image in DeviceInDesign.Buffer, as the system file holds it.
    Private Const DeviceMemoryLength As Integer = 1024

    ' Index of the loop in DeviceInDesign.LoopNumber.
    Private Enum Addr
        LoopA
    End Enum

    ' PMBus command codes read from the device buffer.
    Private Enum Data
        VOUT_MODE = &H20
        VOUT_COMMAND = &H21
        VOUT_SCALE_LOOP = &H29
        FREQUENCY_SWITCH = &H33
        VOUT_OV_FAULT_LIMIT = &H40
        IOUT_OC_FAULT_LIMIT = &H46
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


    'Track which part of the panel is currently active 
    Private currentSettings As Integer

    'Tab Constants
    Private Const CONST_BASIC As Integer = 0 ' basic tab
    ''' <summary>
    ''' The three values are distinct and count up from zero, the same base as
    ''' TabControl.SelectedIndex.
    ''' </summary>
    Private Const CONST_EXTENDED As Integer = 1 'Extended Tab
    Private Const CONST_SUMMARY As Integer = 2 'Summary Tab

    'Current Device and loop name 
    'Instance of Device Class 

    Private vidStep As Single
    Private voutMode As Single

    'List to store invalid address

    ''' <summary>
    ''' Matches the -1 that ComboBox.SelectedIndex returns when no item is selected.
    ''' </summary>
    Private Const INVALID_SELECTION As Integer = -1


    'Variables to hold maximum possible settings 
    Private maxVout As Single
    Private maxVoutMax As Single
    Private maxMarginhigh As Single
    Private maxMarginLow As Single
    Private maxOvFaultLimit As Single
    Private maxPowerGoodOn As Single
    Private maxPowerGoodOff As Single

    'Vt-200 fault response demo only variables
    Private Const IGNORE As Integer = 0
    Private Const SHUTDOWN As Integer = 1
    Private Const RETRY As Integer = 2
    Private Const RESTART As Integer = 2

    'Vt-200 Variables
    Private Const OC_FAULT_SHUTDOWN As Integer = 0
    ''' <summary>
    ''' These overcurrent codes use their own numbering, where shutdown is 0, unlike SHUTDOWN above,
    ''' which is 1. Do not mix values between the two sets.
    ''' </summary>
    Private Const OC_FAULT_RETRY As Integer = 1

    'Current Register List
    Private currentRegister As GlobalVariables.stRegisterList

    'decode the Register for Readback


    'Summary Object

End Class
