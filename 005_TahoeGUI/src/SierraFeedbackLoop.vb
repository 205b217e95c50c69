' Declares the controls of a Windows Forms window that holds two matching sets of inputs and
' results, one set prefixed LoopA and one prefixed LoopB, each with numbered groups of numeric
' entries, result text boxes and a chart. Every control is declared WithEvents, so methods in this
' class can bind to its events with Handles clauses. Shared state is small: two constants that
' select a loop by index and two strings that keep the most recent file names. The Imports let
' Chart types and System.Math functions such as Abs and Log10 be used without qualification.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SierraFeedbackLoop
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each numbered group for Loop A has a set of NumericUpDown inputs; a NumericUpDown keeps its
    ''' Value inside its Minimum and Maximum, so code reading these gets an in-range Decimal without
    ''' parsing.
    ''' </summary>
    Friend WithEvents nudLoopABank4RC As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopABank4C As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Bank 2 and bank 3 of Loop A repeat the same set of three inputs, each with its own group box
    ''' and labels.
    ''' </summary>
    Friend WithEvents nudLoopABank2Ncap As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopABank2Rc As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopABank2C As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents nudLoopABank3Ncap As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopABank3Rc As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopABank3C As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents nudLoopABank1Ncap As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopABank1Rc As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopABank1C As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    ''' <summary>
    ''' These are TextBox controls, not NumericUpDown, so any number read back from them has to be
    ''' parsed from free text and can fail on empty or malformed input.
    ''' </summary>
    Friend WithEvents txtLoopAESReff As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txtLoopACtotal As System.Windows.Forms.TextBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A ComboBox reports SelectedIndex -1 while nothing is selected, so code that indexes by it
    ''' must handle that case.
    ''' </summary>
    Friend WithEvents cboLoopAPidScaling As System.Windows.Forms.ComboBox
    Friend WithEvents Label86 As System.Windows.Forms.Label
    ''' <summary>
    ''' The Copy, PolesToPID and later PIDToPoles buttons act only through their Click events.
    ''' </summary>
    Friend WithEvents btnLoopACopyToPID As System.Windows.Forms.Button
    Friend WithEvents btnLoopAPolesToPID As System.Windows.Forms.Button
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Recommended-value entries for Loop A: one NumericUpDown input beside several text boxes that
    ''' can be filled in or read back when Calculate is clicked.
    ''' </summary>
    Friend WithEvents btnLoopARecCalculate As System.Windows.Forms.Button
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents txtLoopARecPM As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopARecBW As System.Windows.Forms.TextBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents nudLoopARecVout As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtLoopARecKpAVP As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopARecKfp2 As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopARecKfp1 As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopARecKd As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopARecKi As System.Windows.Forms.TextBox
    ''' <summary>
    ''' From here the Loop B controls follow the same layout as Loop A, with their own bank groups,
    ''' inputs and result boxes, so code written for one loop has a matching control for the other.
    ''' </summary>
    Friend WithEvents nudLoopBLbuckDCR As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBLbuck As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label150 As System.Windows.Forms.Label
    Friend WithEvents Label151 As System.Windows.Forms.Label
    Friend WithEvents Label152 As System.Windows.Forms.Label
    Friend WithEvents Label153 As System.Windows.Forms.Label
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents nudLoopBBank4Ncap As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBBank4RC As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBBank4C As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label154 As System.Windows.Forms.Label
    Friend WithEvents Label155 As System.Windows.Forms.Label
    Friend WithEvents Label156 As System.Windows.Forms.Label
    Friend WithEvents Label157 As System.Windows.Forms.Label
    Friend WithEvents Label158 As System.Windows.Forms.Label
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents nudLoopBBank2Ncap As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBBank2Rc As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBBank2C As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label159 As System.Windows.Forms.Label
    Friend WithEvents Label160 As System.Windows.Forms.Label
    Friend WithEvents Label161 As System.Windows.Forms.Label
    Friend WithEvents Label162 As System.Windows.Forms.Label
    Friend WithEvents Label163 As System.Windows.Forms.Label
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents nudLoopBBank3Ncap As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBBank3Rc As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBBank3C As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label164 As System.Windows.Forms.Label
    Friend WithEvents Label165 As System.Windows.Forms.Label
    Friend WithEvents Label166 As System.Windows.Forms.Label
    Friend WithEvents Label167 As System.Windows.Forms.Label
    Friend WithEvents Label168 As System.Windows.Forms.Label
    ''' <summary>
    ''' A PictureBox only displays an image; it takes no input.
    ''' </summary>
    Friend WithEvents picLoopBModel As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    Friend WithEvents nudLoopBBank1Ncap As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBBank1Rc As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBBank1C As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label169 As System.Windows.Forms.Label
    Friend WithEvents Label170 As System.Windows.Forms.Label
    Friend WithEvents Label171 As System.Windows.Forms.Label
    Friend WithEvents Label172 As System.Windows.Forms.Label
    Friend WithEvents Label173 As System.Windows.Forms.Label
    Friend WithEvents Label174 As System.Windows.Forms.Label
    Friend WithEvents Label175 As System.Windows.Forms.Label
    Friend WithEvents Label176 As System.Windows.Forms.Label
    Friend WithEvents Label177 As System.Windows.Forms.Label
    ''' <summary>
    ''' Loop B values shown in text boxes share the parsing caveat of the Loop A text boxes: they
    ''' hold text, not numbers.
    ''' </summary>
    Friend WithEvents txtLoopBNph As System.Windows.Forms.TextBox
    Friend WithEvents Label178 As System.Windows.Forms.Label
    Friend WithEvents Label179 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBFsw As System.Windows.Forms.TextBox
    Friend WithEvents Label180 As System.Windows.Forms.Label
    Friend WithEvents Label181 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBDoublePole As System.Windows.Forms.TextBox
    Friend WithEvents Label182 As System.Windows.Forms.Label
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents Label183 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBGM As System.Windows.Forms.TextBox
    Friend WithEvents Label184 As System.Windows.Forms.Label
    Friend WithEvents Label185 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBPM As System.Windows.Forms.TextBox
    Friend WithEvents Label186 As System.Windows.Forms.Label
    Friend WithEvents Label187 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBBW As System.Windows.Forms.TextBox
    Friend WithEvents Label188 As System.Windows.Forms.Label
    ''' <summary>
    ''' The plot-type ComboBox for Loop B can also report SelectedIndex -1 until a choice is made.
    ''' </summary>
    Friend WithEvents cboLoopBPlotType As System.Windows.Forms.ComboBox
    Friend WithEvents Label189 As System.Windows.Forms.Label
    ''' <summary>
    ''' Two separate ErrorProvider components let a warning icon and a write-button error icon be
    ''' set or cleared on controls independently through SetError; passing an empty message removes
    ''' an icon.
    ''' </summary>
    Friend WithEvents WarningProvider As System.Windows.Forms.ErrorProvider
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can change controls and
    ''' error icons directly without Invoke.
    ''' </summary>
    Friend WithEvents tmrErrorProvider As System.Windows.Forms.Timer
    Friend WithEvents errWriteButton As System.Windows.Forms.ErrorProvider
    ''' <summary>
    ''' Each chart keeps its curves in its Series collection; the Charting import lets Series and
    ''' ChartArea be named without the full namespace.
    ''' </summary>
    Friend WithEvents chtLoopA As System.Windows.Forms.DataVisualization.Charting.Chart
    ''' <summary>
    ''' NumericUpDown.Value is Decimal, so it needs converting, for example with CDbl, before use
    ''' with the Double-based System.Math functions.
    ''' </summary>
    Friend WithEvents nudLoopAVinNormal As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBVinNormal As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnLoopAPIDToPoles As System.Windows.Forms.Button
    Friend WithEvents btnLoopBPIDToPoles As System.Windows.Forms.Button
    ''' <summary>
    ''' Radio buttons that share a parent container clear each other automatically, so checking
    ''' Complex unchecks Real for the same loop.
    ''' </summary>
    Friend WithEvents radLoopAComplexZeroes As System.Windows.Forms.RadioButton
    Friend WithEvents radLoopARealZeroes As System.Windows.Forms.RadioButton
    Friend WithEvents radLoopBComplexZeroes As System.Windows.Forms.RadioButton
    Friend WithEvents radLoopBRealZeroes As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Feed-forward gain inputs, one for each loop; like the other NumericUpDown fields, their
    ''' range is enforced by the control itself.
    ''' </summary>
    Friend WithEvents nudLoopAFeedForwardKp As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBFeedForwardKp As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    ''' <summary>
    ''' Loop B has its own chart, so each loop's curves are drawn and cleared separately.
    ''' </summary>
    Friend WithEvents chtLoopB As System.Windows.Forms.DataVisualization.Charting.Chart

    ' Bode Plot Variables
    ' Lists of arrays, so that more than one Bode curve can be held

    ' Define bodeType as integers to ensure consistent results while accessing them from other modules

    ' Global Constants and Variables

    ' Define parameters for readability
    Private Const LOOPA As Integer = 0
    ''' <summary>
    ''' LOOPA is 0 and LOOPB is 1, so they can serve directly as zero-based indices into two-element
    ''' arrays or lists that hold per-loop data, and as values compared against a loop selector.
    ''' </summary>
    Private Const LOOPB As Integer = 1

    ' Form Open

    Private recentlyLoadedRegMap As String
    ''' <summary>
    ''' Both strings start as Nothing until assigned; in Visual Basic, comparing Nothing with ""
    ''' using = gives True, while Nothing passed to a method that expects a real string can fail.
    ''' </summary>
    Private recentlyLoadedHexFile As String

End Class
