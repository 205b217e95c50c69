' Declares part of a Windows Forms form class: the designer's component container, a set of combo
' boxes, labels, panels and one group box, plus three control lists and four integer limits kept
' as per-instance state.
Imports System.ComponentModel
Imports TahoeGUI.CustomControls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SequoiaVR14
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Friend WithEvents lets code anywhere in the assembly reach each control, and lets Handles
    ''' clauses follow whatever instance is assigned to the field, so assigning a new control moves
    ''' those handlers to it.
    ''' </summary>
    Friend WithEvents cboLoopBVRSetAlertWp4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Panel32 As System.Windows.Forms.Panel
    Friend WithEvents cboLoopBVRSetAlertWp2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Panel33 As System.Windows.Forms.Panel
    Friend WithEvents cboLoopBVRSetAlertWp1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Panel34 As System.Windows.Forms.Panel
    Friend WithEvents cboLoopBVRSetAlertWp3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Panel43 As System.Windows.Forms.Panel
    Friend WithEvents cboLoopBVRSetAlertWp0 As System.Windows.Forms.ComboBox
    Friend WithEvents grpBLoopBWpSlewTT As System.Windows.Forms.GroupBox
    Friend WithEvents Panel44 As System.Windows.Forms.Panel
    Friend WithEvents cboLoopBWpTableOtp As System.Windows.Forms.ComboBox
    Friend WithEvents Panel45 As System.Windows.Forms.Panel
    Friend WithEvents cboLoopBWpDecayOtp As System.Windows.Forms.ComboBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Panel46 As System.Windows.Forms.Panel
    Friend WithEvents cboLoopBWpSlowOtp As System.Windows.Forms.ComboBox
    Friend WithEvents Panel47 As System.Windows.Forms.Panel
    Friend WithEvents cboLoopBWpFastOtp As System.Windows.Forms.ComboBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label

    ''' <summary>
    ''' Dim at class level makes these lists Private, and they stay Nothing until a List is
    ''' assigned, so callers must create them before adding to them.
    ''' </summary>
    Dim lstAlwaysUpdate As List(Of Control)             'SVID telemetry 
    Dim lstLoopASVIDTelemetryControls As List(Of Control)
    Dim lstLoopBSVIDTelemetryControls As List(Of Control)

    ''' <summary>
    ''' These Integer fields start at 0, so each min and max pair is equal until code sets them.
    ''' </summary>
    Dim nLoopAPwrInMaxVal As Integer
    Dim nLoopAPwrInMinVal As Integer
    Dim nLoopBPwrInMinVal As Integer
    Dim nLoopBPwrInMaxVal As Integer

    ' Define a private dictionary: TableName, TableData

End Class
