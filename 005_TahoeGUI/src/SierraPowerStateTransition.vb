<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SierraPowerStateTransition
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so that handlers with a Handles clause can receive its events, and
    ''' Friend so that code in the same assembly can read its value.
    ''' </summary>
    Friend WithEvents nudLoopBTonPulseWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtLoopATonPulseWidth As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' Loop A's pulse width has this NumericUpDown and also the TextBox field declared above.
    ''' </summary>
    Friend WithEvents nudLoopATonPulseWidth As System.Windows.Forms.NumericUpDown

End Class
