Imports TahoeGUI.MainForm

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SierraBOutputSettings
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Unlike the other controls, this button is Private, so only code inside this class can reach
    ''' it.
    ''' </summary>
    Private WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents cboLoopBAssertioninOnTime As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoopBAssertionFilter As System.Windows.Forms.ComboBox
    Friend WithEvents nudLoopAPhaseFaultThreshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBPhaseFaultThreshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboLoopACatFaultResponse As System.Windows.Forms.ComboBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents cboLoopBCatFaultResponse As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    ''' <summary>
    ''' Disabling or hiding a Panel disables or hides every child control with it. The VID table and
    ''' Vboot selectors can therefore be switched per loop through their panel alone.
    ''' </summary>
    Friend WithEvents pnlLoopAVidTable As System.Windows.Forms.Panel
    Friend WithEvents pnlLoopBVidTable As System.Windows.Forms.Panel
    Friend WithEvents pnlLoopAVboot As System.Windows.Forms.Panel
    Friend WithEvents pnlLoopBVboot As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button

    'Constants used to decide what loop to show settings for
    'NOTE: If you change the values, change the values in code as well
    'as all the radio buttons have constants workign off the value of the
    'radio button tags (easy default way to setup) - or change to dictionary setup
    Private Const LOOPA As Integer = 0 'this effectively works out to be 0
    ''' <summary>
    ''' LOOPA and LOOPB must stay different values. Any comparison against them can only tell the
    ''' two loops apart while they differ.
    ''' </summary>
    Private Const LOOPB As Integer = 1

    Private CaseNo As Integer 'what combination of the loops A and B we have

    'Declare a list to use to store the register controls in, dynamic size needed
    Private ControlDictionary As Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Starts False, as every Boolean field does in VB, until code sets it. Events raised while
    ''' controls are being filled see whatever value it holds at that moment.
    ''' </summary>
    Private FormLoaded As Boolean

    'Updates the form when a register update event happens
    Public WithEvents RegisterUpdate As MainForm

    ''' <summary>
    ''' Both indexes default to 0 until assigned. A value of 0 here cannot be told apart from an
    ''' explicit choice of the first device or group.
    ''' </summary>
    Private SelectedDeviceIndex As Integer
    Private SelectedGroupIndex As Integer

    'holds our offset dictionary if there is a case (i.e. Capri) where the offsets are pages that changes
    Private OffsetDictionary As Dictionary(Of String, Integer)

End Class
