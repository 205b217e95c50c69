' Declares part of a Windows Forms dialog for two loops, A and B, holding their output-offset
' controls and per-loop integer settings. Controls are reachable from other parts of the partial
' class through Friend WithEvents fields, while the settings stay private to it.
Option Explicit On 

Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SierraNonLinearControl
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in the class attach to these controls with Handles
    ''' clauses, and assigning a new control instance moves those handlers to it.
    ''' </summary>
    Friend WithEvents Label157 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBOffsetPS0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label158 As System.Windows.Forms.Label
    Friend WithEvents cboLoopBVoutOffset As System.Windows.Forms.ComboBox
    Friend WithEvents Label159 As System.Windows.Forms.Label
    Friend WithEvents GroupBox48 As System.Windows.Forms.GroupBox
    Friend WithEvents Label153 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAOffsetPS1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label154 As System.Windows.Forms.Label
    Friend WithEvents Label152 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAOffsetPS0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label150 As System.Windows.Forms.Label
    Friend WithEvents cboLoopAVoutOffset As System.Windows.Forms.ComboBox
    Friend WithEvents Label151 As System.Windows.Forms.Label

#Region " Variables "

    'Helper Variables

#End Region

#Region " Properties "

#End Region

#Region " Locals "
    ''' <summary>
    ''' Nothing here assigns the group and device indexes, so they start at zero until set.
    ''' </summary>
    Private FormGroupIndex As Integer
    Private FormDeviceIndex As Integer
    ''' <summary>
    ''' Each detector value is held as a separate mantissa and exponent pair, giving four pairs
    ''' across the two loops.
    ''' </summary>
    Private LoopADectector1Mantissa As Integer
    Private LoopADectector1Exponent As Integer
    Private LoopADectector2Mantissa As Integer
    Private LoopADectector2Exponent As Integer
    Private LoopBDectector1Mantissa As Integer
    Private LoopBDectector1Exponent As Integer
    Private LoopBDectector2Mantissa As Integer
    Private LoopBDectector2Exponent As Integer

    ''' <summary>
    ''' Loop A and loop B keep the same five integer settings name for name, so the two sets mirror
    ''' each other.
    ''' </summary>
    Private LoopADisabledAtrh As Integer
    Private LoopADisabledAtrl As Integer
    Private LoopADisabledAutoPhasing As Integer
    Private LoopAAdjustPidSwitch As Integer
    Private LoopASwitchIbal As Integer

    Private LoopBDisabledAtrh As Integer
    Private LoopBDisabledAtrl As Integer
    Private LoopBDisabledAutoPhasing As Integer
    Private LoopBAdjustPidSwitch As Integer
    Private LoopBSwitchIbal As Integer


    ''' <summary>
    ''' Holds a FatrMinFrequency reference, which is Nothing until assigned.
    ''' </summary>
    Private frmDetectorFreq As FatrMinFrequency
#End Region

End Class
