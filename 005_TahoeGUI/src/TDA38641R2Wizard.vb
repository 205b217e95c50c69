' Declares part of a Windows Forms wizard form: designer-managed labels and combo boxes for
' external UV/OV fault responses and Icc max, plus the stage constants, limit fields and fault
' response codes the form's code uses. The other part of the partial class holds the behaviour.
#Region "Imports Statements"

Imports System.Collections.Generic
Imports TahoeGUI.GlobalVariables
Imports System.Math

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TDA38641R2Wizard
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents cboExtUVFaultResponse As System.Windows.Forms.ComboBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents cboExtOVFaultResponse As System.Windows.Forms.ComboBox
    Friend WithEvents cboIccMax As System.Windows.Forms.ComboBox

#Region "Private Constants"

  'Constants..
  Private Const CONST_BASIC As Integer = 0
  ''' <summary>
  ''' The basic, extended and summary stages are numbered 0, 1 and 2.
  ''' </summary>
  Private Const CONST_EXTENDED As Integer = 1
  Private Const CONST_SUMMARY As Integer = 2

  Private currentSettings As Integer


#End Region

#Region "Private Global Variables - Device Specific - TDA38641R2"

#Region "Pin Based Variables"

  ''' <summary>
  ''' VID Step
  ''' </summary>
  Private vidStep As Single
  Private voutMode As Single

#End Region

#End Region

#Region "Private Form Sizes"
  ''' <summary>
  ''' Equals the -1 that a Windows Forms ComboBox reports as SelectedIndex when nothing is selected.
  ''' </summary>
  Private Const INVALID_SELECTION As Integer = -1

  ''' <summary>
  ''' These Single fields start at 0 until assigned.
  ''' </summary>
  Private maxVout As Single
  Private maxVoutMax As Single
  Private maxMarginhigh As Single
  Private maxMarginLow As Single
  Private maxOvFaultLimit As Single
  Private maxPowerGoodOn As Single
  Private maxPowerGoodOff As Single

  'Form Size

  'OC Fault Responce Constants

  Private Const IGNORE As Integer = 0
  Private Const SHUTDOWN As Integer = 1
  Private Const RETRY As Integer = 2
  Private Const RESTART As Integer = 2

  'OC Fault Responce Workaround
  Private Const OC_FAULT_SHUTDOWN As Integer = 0
  Private Const OC_FAULT_RETRY As Integer = 1

#End Region

#Region "Private Variables"

  'Buffers..
  Private currentRegister As stRegisterList

  'Summary Objects

#End Region

End Class
