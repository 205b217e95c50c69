' Declares the controls of a Windows Forms window as fields of its designer-generated partial
' class: labels, text boxes, numeric up-down boxes, a combo box, a check box, a group box and
' panels. Each control field is Friend WithEvents, so other code in the assembly can reach it and
' methods of the class can attach handlers with Handles clauses. The class also keeps one private
' list of controls, lstAlwaysUpdate, which starts as Nothing. The DesignerGenerated attribute
' marks this part as belonging to the Windows Forms designer, which rewrites it when the form is
' edited.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SierraSVID
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Visual Basic turns a WithEvents field into a property, so assigning a new control to it
    ''' moves any Handles-clause handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents Label127 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents txtLoopAI2CActualPinAlert As System.Windows.Forms.TextBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAI2CPinAlertAdd As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAHcActive As System.Windows.Forms.Label
    Friend WithEvents cboLoopAI2cHcActive As System.Windows.Forms.ComboBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    ''' <summary>
    ''' These unprefixed Pin alert controls match the LoopAI2C-named pair above by name only; the
    ''' declarations do not link the two.
    ''' </summary>
    Friend WithEvents txtActualPinAlert As System.Windows.Forms.TextBox
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents nudPinAlertAdd As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents txtActualMaxPin As System.Windows.Forms.TextBox
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents nudPsysPinOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label129 As System.Windows.Forms.Label
    Friend WithEvents Label152 As System.Windows.Forms.Label
    Friend WithEvents Label149 As System.Windows.Forms.Label
    Friend WithEvents Label150 As System.Windows.Forms.Label
    Friend WithEvents Label151 As System.Windows.Forms.Label
    Friend WithEvents chkPsysEnableWrite As System.Windows.Forms.CheckBox
    Friend WithEvents Label135 As System.Windows.Forms.Label
    Friend WithEvents Label147 As System.Windows.Forms.Label
    Friend WithEvents nudPsysDeassertion As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtPsysDeassertion As System.Windows.Forms.TextBox
    Friend WithEvents nudPsysAssertion As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtPsysAssertion As System.Windows.Forms.TextBox
    Friend WithEvents txtPsysCounter2 As System.Windows.Forms.TextBox
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents txtPsysCounter1 As System.Windows.Forms.TextBox
    Friend WithEvents nudPsysWarning2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label131 As System.Windows.Forms.Label
    Friend WithEvents txtPsysWarning2 As System.Windows.Forms.TextBox
    Friend WithEvents nudPsysWarning1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label130 As System.Windows.Forms.Label
    Friend WithEvents txtPsysWarning1 As System.Windows.Forms.TextBox
    Friend WithEvents nudPsysCounter2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPsysCounter1 As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' The panels and the group box only hold child controls, and these declarations do not decide
    ''' which controls go inside them.
    ''' </summary>
    Friend WithEvents pnlPsys As System.Windows.Forms.Panel
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents pnlLoopAEmulatorHC As System.Windows.Forms.Panel
    Friend WithEvents txtPinMaxAdd As System.Windows.Forms.TextBox
    Friend WithEvents Label148 As System.Windows.Forms.Label
    Friend WithEvents pnlLoopATest As System.Windows.Forms.Panel
    Friend WithEvents pnlLoopBTest As System.Windows.Forms.Panel

    ''' <summary>
    ''' Dim at class level makes the field private, and with no initializer the list stays Nothing
    ''' until code creates it, so calling Add or looping over it before then throws
    ''' NullReferenceException.
    ''' </summary>
    Dim lstAlwaysUpdate As List(Of System.Windows.Forms.Control)

#Region "Memory Map Controls"
#End Region

End Class
