' Holds state that the wizard form's other methods share: a few combo boxes for fault responses
' and Icc max, three page codes, the VID step and Vout mode used in VOUT_PEAK and VOUT_MAX
' calculations, upper limits for output settings, and numeric fault-response codes.
Imports TahoeGUI.GlobalVariables

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TDA38641Wizard
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents cboExtUVFaultResponse As System.Windows.Forms.ComboBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents cboExtOVFaultResponse As System.Windows.Forms.ComboBox
    Friend WithEvents cboIccMax As System.Windows.Forms.ComboBox

    Private Const CONST_BASIC As Integer = 0
    Private Const CONST_EXTENDED As Integer = 1
    Private Const CONST_SUMMARY As Integer = 2

    Private currentSettings As Integer

    Private vidStep As Single   '	VID step being used
    Private voutMode As Single  '	Vout mode for VOUT_PEAK & VOUT_MAX calculations

    ''' <summary>
    ''' Matches the -1 that ComboBox.SelectedIndex returns when no item is selected.
    ''' </summary>
    Private Const INVALID_SELECTION As Integer = -1
    Private maxVout As Single
    Private maxVoutMax As Single
    Private maxMarginhigh As Single
    Private maxMarginLow As Single
    Private maxOvFaultLimit As Single
    Private maxPowerGoodOn As Single
    Private maxPowerGoodOff As Single

    'Original Form Size

    'Original Splitter Size

    'Summary Form Size

    'Summary Splitter Size

    Private Const IGNORE As Integer = 0
    ''' <summary>
    ''' RETRY and RESTART share the value 2, so a stored code of 2 cannot tell them apart.
    ''' </summary>
    Private Const SHUTDOWN As Integer = 1
    Private Const RETRY As Integer = 2
    Private Const RESTART As Integer = 2

    ''' <summary>
    ''' Overcurrent responses use their own numbering, where retry is 1 rather than 2.
    ''' </summary>
    Private Const OC_FAULT_SHUTDOWN As Integer = 0
    Private Const OC_FAULT_RETRY As Integer = 1


    Private currentRegister As stRegisterList

End Class
