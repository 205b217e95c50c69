' Declares part of a partial Windows Forms form: the controls for loops A and B, and the private
' fields that hold the form's state.
Option Explicit On
Option Strict On

Imports System.Windows.Forms
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SierraBPowerStateTransition
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents lets methods of this class handle their events through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents txtLoopBTonPulseWidth As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBTonPulseWidth As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' There are four checkboxes for loop A, one for each of PS0 to PS3; loop B has a matching set
    ''' below.
    ''' </summary>
    Friend WithEvents chkLoopAPS3PFM As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopAPS2PFM As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopAPS1PFM As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopAPS0PFM As System.Windows.Forms.CheckBox
    Friend WithEvents cboLoopAAutoPhasing As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoopAAutoPhasing As System.Windows.Forms.Label
    Friend WithEvents chkLoopBPS3PFM As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopBPS2PFM As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopBPS1PFM As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopBPS0PFM As System.Windows.Forms.CheckBox
    Friend WithEvents cboLoopBAutoPhasing As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoopBAutoPhasing As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button

#Region "Global Variables"

#Region "Fields"
    ''' <summary>
    ''' The dictionary is created here, so it exists before any method runs; calling Add twice with
    ''' the same key throws ArgumentException.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' These flags start as False until code sets them.
    ''' </summary>
    Private ErrorDetected As Boolean
    Private FormLoaded As Boolean

    ''' <summary>
    ''' Both indexes start at zero.
    ''' </summary>
    Private SelectedDeviceIndex As Integer
    Private SelectedGroupIndex As Integer

    ''' <summary>
    ''' These lists are not created here, so they are Nothing until assigned.
    ''' </summary>
    Private lstTabAPages As List(Of TabPage)
    Private lstTabBPages As List(Of TabPage)
#End Region

#End Region
End Class
