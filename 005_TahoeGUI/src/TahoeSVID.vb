' Holds the designer-managed field declarations of a Windows Forms form. The form groups numeric,
' text, combo and grid inputs, mostly in matching pairs for loop A and loop B, along with
' validation markers and a timer. All controls are declared WithEvents, so methods in this partial
' class can attach to their events through Handles clauses. Beyond the designer fields, the form
' keeps a list of controls to refresh together and a reference to a MainForm object whose events
' it can handle.
Imports System.Windows
Imports System.ComponentModel
Imports System.Convert
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TahoeSVID
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents nudPinAlert As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label181 As System.Windows.Forms.Label
    Friend WithEvents Label182 As System.Windows.Forms.Label
    ''' <summary>
    ''' Three separate ErrorProvider components each hold one message per control, so an error and a
    ''' warning can be shown on the same control at once without one replacing the other.
    ''' </summary>
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents WarningProvider As System.Windows.Forms.ErrorProvider
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handler can change controls and
    ''' error providers directly without Invoke.
    ''' </summary>
    Friend WithEvents tmrErrorProvider As System.Windows.Forms.Timer
    Friend WithEvents errWriteButton As System.Windows.Forms.ErrorProvider
    Friend WithEvents nudLoopAI2CIVID3I As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label185 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAI2CIVID2I As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label184 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAI2CIVID1I As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label183 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBI2CIVID3I As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label188 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBI2CIVID2I As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label187 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBI2CIVID1I As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label186 As System.Windows.Forms.Label
    Friend WithEvents nudMiscLotCode As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMiscDateCode As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Cells of text box columns hold their values as objects, so code that reads numbers from this
    ''' grid has to convert each cell value first.
    ''' </summary>
    Friend WithEvents dgvSvidAddress As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Xaddr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LoopA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LoopB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grpLoopAI2CMultiVRConfig As System.Windows.Forms.GroupBox
    Friend WithEvents cboLoopAI2CMultiVRConfigBit1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents cboLoopAI2CMultiVRConfigBit0 As System.Windows.Forms.ComboBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents grpLoopBI2CMultiVRConfig As System.Windows.Forms.GroupBox
    Friend WithEvents cboLoopBI2CMultiVRConfigBit1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents cboLoopBI2CMultiVRConfigBit0 As System.Windows.Forms.ComboBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents txtLoopAI2CVID As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBI2CVID As System.Windows.Forms.TextBox
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button

    ' Form controls to always update when updating the form, use Me.ControlDictionary to reference an individual control by its RegisterName
    Private lstAlwaysUpdate As List(Of Control)
    ''' <summary>
    ''' The initializer runs when each instance of this form is constructed, so the field takes
    ''' whatever frmMain refers to at that moment. Because the field is WithEvents, assigning a
    ''' different object to it moves event handling to that object and detaches it from the previous
    ''' one.
    ''' </summary>
    Private WithEvents RegisterUpdate As MainForm = frmMain 'Class that can update the registers from an arbitrary class
    ' Reference to the selected table index and its device configuration 

End Class
