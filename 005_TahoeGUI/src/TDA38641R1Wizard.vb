' Partial Windows Forms class for a wizard that holds PMBus linear-format command codes, combo
' boxes for external fault responses and the current limit, a current-page selector, per-setting
' maximum values and the numeric codes for fault responses.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TDA38641R1Wizard
    Inherits System.Windows.Forms.Form
    ' PMBus command codes read from the device buffer in linear format.
    Private Enum LinearRegisters
        ''' <summary>
        ''' Under PMBus, VOUT_MODE supplies the exponent used to scale voltage values such as the
        ''' overvoltage fault limit.
        ''' </summary>
        VOUT_MODE = &H20
        VOUT_OV_FAULT_LIMIT = &H40
        IOUT_OC_FAULT_LIMIT = &H46
    End Enum

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents cboExtUVFaultResponse As System.Windows.Forms.ComboBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents cboExtOVFaultResponse As System.Windows.Forms.ComboBox
    Friend WithEvents cboIccMax As System.Windows.Forms.ComboBox

    Dim currentSettings As Integer
    Const CONST_BASIC As Integer = 0
    Const CONST_EXTENDED As Integer = 1
    Const CONST_SUMMARY As Integer = 2

#Region "Private variables"

    Private vidStep As Single

    Private voutMode As Single

#End Region

#Region "Constants"
    ''' <summary>
    ''' Matches the -1 that a ComboBox reports as SelectedIndex when nothing is selected.
    ''' </summary>
    Const INVALID_SELECTION As Integer = -1
#End Region

    Dim currentRegister As GlobalVariables.stRegisterList

    'EXTENDED SETTINGS


    Dim maxVout As Single
    Dim maxVoutMax As Single
    Dim maxMarginhigh As Single
    Dim maxMarginLow As Single
    Dim maxOvFaultLimit As Single
    Dim maxPowerGoodOn As Single
    Dim maxPowerGoodOff As Single



    'FAULTS
    Const IGNORE As Integer = 0
    Const SHUTDOWN As Integer = 1
    Const RETRY As Integer = 2
    Const RESTART As Integer = 2

    ''' <summary>
    ''' Overcurrent responses use their own numbering, so shutdown is 0 here rather than 1 as in the
    ''' general fault codes.
    ''' </summary>
    Const OC_FAULT_SHUTDOWN As Integer = 0
    Const OC_FAULT_RETRY As Integer = 1

End Class
