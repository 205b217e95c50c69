#Region "Imports"

Imports TahoeGUI.Register
Imports TahoeGUI.Comm

#End Region ' Imports

#Region "SVID"
''' <summary>
''' Owns the Sequoia SVID tab
''' </summary>
''' <remarks></remarks>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SequoiaSVID
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field below stays Nothing until something assigns it, so using it before
    ''' then throws NullReferenceException. A method of this class whose Handles clause names the
    ''' field is attached to whatever control is assigned, and detached from the old control when
    ''' the field is reassigned. Friend lets other code in the same assembly read or replace these
    ''' controls directly.
    ''' </summary>
    Friend WithEvents cboLoopBVboot As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' A NumericUpDown holds a Decimal within Minimum to Maximum. Setting Value in code outside
    ''' that range throws ArgumentOutOfRangeException, while text the user types is clamped into
    ''' range when it is validated.
    ''' </summary>
    Friend WithEvents nudLoopBTolerance As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBTempMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBICCMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Label109 As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedIndex is -1 and SelectedItem is Nothing while no entry is chosen, so code reading
    ''' this choice has to handle that case.
    ''' </summary>
    Friend WithEvents cboLoopBSRSlow As System.Windows.Forms.ComboBox
    Friend WithEvents nudLoopBSRFast As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.Label
    ''' <summary>
    ''' A TabPage shows only after it is added to a TabControl's TabPages. Controls on a page that
    ''' is not selected still exist and keep their values, so they can be read and set while hidden.
    ''' </summary>
    Friend WithEvents tabLoopBSVIDEmulatorThroughI2C As System.Windows.Forms.TabPage
    ''' <summary>
    ''' CheckedChanged fires both when the user clicks and when code sets Checked, so a handler that
    ''' changes Checked itself has to guard against running again.
    ''' </summary>
    Friend WithEvents chkLoopBI2CEnabledWriteFunction As System.Windows.Forms.CheckBox
    Friend WithEvents cboLoopBI2CIVID3VID As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoopBI2CIVID2VID As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoopBI2CIVID1VID As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Setting Enabled to False on a GroupBox makes each child report Enabled as False without
    ''' changing the child's own setting, so enabling the box again restores each child's earlier
    ''' state.
    ''' </summary>
    Friend WithEvents grpLoopBI2CWP As System.Windows.Forms.GroupBox
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents Label119 As System.Windows.Forms.Label
    Friend WithEvents Label120 As System.Windows.Forms.Label
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBI2CPinAlert As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBI2CPinAlertUnit As System.Windows.Forms.Label
    Friend WithEvents lblLoopBI2CPinAlert As System.Windows.Forms.Label
    Friend WithEvents nudLoopBI2CVIDOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBI2CVIDOffsetUnit As System.Windows.Forms.Label
    Friend WithEvents lblLoopBI2CVoutMaxUnit As System.Windows.Forms.Label
    Friend WithEvents lblLoopBI2CVIDOffset As System.Windows.Forms.Label
    Friend WithEvents lblLoopBI2CPowerState As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedIndexChanged fires when code sets SelectedIndex as well as on a user choice, so a
    ''' handler can run while values are being loaded.
    ''' </summary>
    Friend WithEvents cboLoopBI2CPowerState As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoopBI2CVoutMax As System.Windows.Forms.Label
    Friend WithEvents cboLoopBI2CVoutMax As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoopBI2CSRSlow As System.Windows.Forms.ComboBox
    Friend WithEvents Label134 As System.Windows.Forms.Label
    Friend WithEvents Label137 As System.Windows.Forms.Label
    Friend WithEvents cboAlertOnVboot As System.Windows.Forms.ComboBox
    Friend WithEvents Label136 As System.Windows.Forms.Label
    Friend WithEvents cboVIDDACHigh As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents Label139 As System.Windows.Forms.Label
    Friend WithEvents chkVbootWhenVADDRGND As System.Windows.Forms.CheckBox
    Friend WithEvents Label138 As System.Windows.Forms.Label
    Friend WithEvents cboVRReadyInPS4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label142 As System.Windows.Forms.Label
    Friend WithEvents Label141 As System.Windows.Forms.Label
    ''' <summary>
    ''' Unless ReadOnly is set, Text holds whatever was typed, so code reading it cannot assume any
    ''' format.
    ''' </summary>
    Friend WithEvents txtMiscProductRevision As System.Windows.Forms.TextBox
    Friend WithEvents Label140 As System.Windows.Forms.Label
    Friend WithEvents txtMiscProductID As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox

#Region "Variables"
    ''' <summary>
    ''' Nothing until something assigns a new List, so calling Add or For Each before that throws
    ''' NullReferenceException. The list does not reject duplicates, so adding a control twice makes
    ''' any pass over the list visit it twice.
    ''' </summary>
    Private lstAlwaysUpdate As List(Of Control)
#End Region 'Variables

End Class
#End Region 'SVID
