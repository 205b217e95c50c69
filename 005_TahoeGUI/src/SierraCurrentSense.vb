' Declares a Windows Forms window with numeric spinners and labels for phase offsets on two loops,
' A and B, plus a position adjust spinner for each loop. It also defines small integer codes for
' current-sense type, power-stage type and loop choice. It keeps a reference to a
' SierraCurrentSenseDesignTool form.
Imports System.Drawing.Color
Imports System.Windows.Forms
Imports VarFixedExt
Imports System.ComponentModel
Imports LANLETRAOverdriveLib
Imports System.Math
Imports System.threading
Imports System.Xml.XPath
Imports Microsoft.VisualBasic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SierraCurrentSense
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to each control's events with a Handles clause; the control
    ''' numbers are not in order and not every phase has every control.
    ''' </summary>
    Friend WithEvents lblLoopAPh5Unit As System.Windows.Forms.Label
    Friend WithEvents lblLoopAPh4Offset As System.Windows.Forms.Label
    Friend WithEvents nudLoopAPh7IOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAPh2Unit As System.Windows.Forms.Label
    Friend WithEvents lblLoopAPh7Offset As System.Windows.Forms.Label
    Friend WithEvents nudLoopAPh2IOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAPh2Offset As System.Windows.Forms.Label
    Friend WithEvents lblLoopBPh4Unit As System.Windows.Forms.Label
    Friend WithEvents nudLoopBPh1IOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBPh4IOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBPh1IOffset As System.Windows.Forms.Label
    Friend WithEvents lblLoopBPh4IOffset As System.Windows.Forms.Label
    Friend WithEvents lblLoopBPh1Unit As System.Windows.Forms.Label
    Friend WithEvents lblLoopBPh2Unit As System.Windows.Forms.Label
    Friend WithEvents lblLoopBPh3IOffset As System.Windows.Forms.Label
    Friend WithEvents nudLoopBPh2IOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBPh2IOffset As System.Windows.Forms.Label
    Friend WithEvents nudLoopBPh3IOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBPh3Unit As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAPositionAdjust As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBPositionAdjust As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label

    ''' <summary>
    ''' Only 0 and 1 are defined, so any other current-sense type value matches neither constant.
    ''' </summary>
    Private Const CURRENT_SENSE_TYPE_DCR_NORMAL As Integer = 0
    Private Const CURRENT_SENSE_TYPE_DCR_OTHER As Integer = 1

    ''' <summary>
    ''' Both POWER_STAGE_TYPE groups use the values 0 and 1, so a stored value alone does not tell
    ''' which group it belongs to.
    ''' </summary>
    Private Const POWER_STAGE_TYPE_DCR As Integer = 0
    Private Const POWER_STAGE_TYPE_SENSE_RESISTOR As Integer = 1

    Private Const POWER_STAGE_TYPE_TRAVELER_VOYAGER As Integer = 0
    Private Const POWER_STAGE_TYPE_BIG_ROCK As Integer = 1


    ''' <summary>
    ''' Loop A is 0 and loop B is 1, so they can serve as zero-based indexes into two-entry per-loop
    ''' data.
    ''' </summary>
    Private Const LOOPA As Integer = 0
    Private Const LOOPB As Integer = 1

#Region "error passing variables"

#End Region

    ''' <summary>
    ''' Starts as Nothing, so code must assign it before using it.
    ''' </summary>
    Private frmCurrentSenseDesignTool As SierraCurrentSenseDesignTool
End Class
