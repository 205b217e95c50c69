' Declares the controls of a designer-generated Windows Forms form. Each loop, A and B, gets a set
' of numbered panels and an enable check box, alongside two hex text boxes, a combo box and a
' group box. WithEvents lets Handles clauses attach event handlers to these fields.
Imports System.Runtime.CompilerServices
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SierraBVR14
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Loop A declares panels numbered 1 through 7 and has no number 0, while loop B declares 0
    ''' through 7.
    ''' </summary>
    Friend WithEvents pnlLoopAWp4 As System.Windows.Forms.Panel
    Friend WithEvents pnlLoopAWp1 As System.Windows.Forms.Panel
    Friend WithEvents pnlLoopAWp2 As System.Windows.Forms.Panel
    Friend WithEvents pnlLoopAWp3 As System.Windows.Forms.Panel
    Friend WithEvents pnlLoopAWp7 As System.Windows.Forms.Panel
    Friend WithEvents pnlLoopAWp6 As System.Windows.Forms.Panel
    Friend WithEvents pnlLoopAWp5 As System.Windows.Forms.Panel
    Friend WithEvents pnlLoopBWp0 As System.Windows.Forms.Panel
    Friend WithEvents pnlLoopBWp1 As System.Windows.Forms.Panel
    Friend WithEvents pnlLoopBWp2 As System.Windows.Forms.Panel
    Friend WithEvents pnlLoopBWp3 As System.Windows.Forms.Panel
    Friend WithEvents pnlLoopBWp7 As System.Windows.Forms.Panel
    Friend WithEvents pnlLoopBWp6 As System.Windows.Forms.Panel
    Friend WithEvents pnlLoopBWp5 As System.Windows.Forms.Panel
    Friend WithEvents pnlLoopBWp4 As System.Windows.Forms.Panel
    Friend WithEvents Label180 As System.Windows.Forms.Label
    Friend WithEvents pnlPsys As System.Windows.Forms.Panel
    ''' <summary>
    ''' There is one enable check box per loop, each matching one of the two panel sets.
    ''' </summary>
    Friend WithEvents chkLoopAEnableVR14 As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopBEnableVR14 As System.Windows.Forms.CheckBox
    Friend WithEvents txtPsysCounter1Hex As System.Windows.Forms.TextBox
    Friend WithEvents txtPsysCounter2Hex As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents cboInputPowerSensorSVIDAddress As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox

    ''' <summary>
    ''' This field has no initializer, so it holds Nothing until it is assigned a list.
    ''' </summary>
    Private lstAlwaysUpdate As List(Of Control)

End Class
