' Declares the controls and working state of a Windows Forms window for two feedback loops, A and
' B. Each loop has numeric inputs grouped per capacitor bank, text boxes for entered and computed
' values, a pair of radio buttons and its own chart. The shared state is one frequency array plus,
' for each loop, lists of phase and gain point arrays and arrays of margins. The Bode plot type
' fields pick the slot in both the point lists and the margin arrays, so a plot's points and
' margins for one loop are found by the same number.
Imports PowerDesigner.McDll
Imports Microsoft.VisualBasic.DateAndTime
Imports FileHelpers
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms.DataVisualization

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TahoeFeedbackLoop
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared without an initializer, so it stays Nothing until something assigns a container to
    ''' it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Loop A bank inputs: each bank has numeric up-downs whose Value is a Decimal, so code that
    ''' does Single math on them has to convert.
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
    ''' Bank 2 of Loop A, with C, Rc and Ncap inputs plus labels inside GroupBox4.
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
    ''' These are TextBoxes, not NumericUpDowns, so they carry no range limits and any number in
    ''' them must be parsed from text.
    ''' </summary>
    Friend WithEvents txtLoopAESReff As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txtLoopACtotal As System.Windows.Forms.TextBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The ComboBox selection can be empty (SelectedIndex -1) until an item is chosen, so code
    ''' reading it must allow for no selection.
    ''' </summary>
    Friend WithEvents cboLoopAPidScaling As System.Windows.Forms.ComboBox
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents btnLoopACopyToPID As System.Windows.Forms.Button
    Friend WithEvents btnLoopAPolesToPID As System.Windows.Forms.Button
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The "Rec" group pairs one numeric input (Vout) with text boxes for Ki, Kd, Kfp1, Kfp2,
    ''' KpAVP, BW and PM, which are filled as text.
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
    ''' Loop B repeats Loop A's layout with its own controls, so a change to one loop's inputs has
    ''' to be made on both sets of fields.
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
    Friend WithEvents cboLoopBPlotType As System.Windows.Forms.ComboBox
    Friend WithEvents Label189 As System.Windows.Forms.Label
    ''' <summary>
    ''' Two separate ErrorProviders let one mark input warnings and the other mark the write button,
    ''' each cleared on its own.
    ''' </summary>
    Friend WithEvents WarningProvider As System.Windows.Forms.ErrorProvider
    ''' <summary>
    ''' WithEvents lets a Tick handler be attached by a Handles clause; a Forms Timer raises Tick on
    ''' the UI thread, so the handler may touch controls directly.
    ''' </summary>
    Friend WithEvents tmrErrorProvider As System.Windows.Forms.Timer
    Friend WithEvents errWriteButton As System.Windows.Forms.ErrorProvider
    ''' <summary>
    ''' Each loop has its own Chart, so series added for Loop A never appear on Loop B's chart.
    ''' </summary>
    Friend WithEvents chtLoopA As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents nudLoopAVinNormal As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBVinNormal As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnLoopAPIDToPoles As System.Windows.Forms.Button
    Friend WithEvents btnLoopBPIDToPoles As System.Windows.Forms.Button
    ''' <summary>
    ''' Radio buttons in the same parent container are mutually exclusive, so each loop's complex
    ''' and real choice works as a single either-or only when the pair shares a container.
    ''' </summary>
    Friend WithEvents radLoopAComplexZeroes As System.Windows.Forms.RadioButton
    Friend WithEvents radLoopARealZeroes As System.Windows.Forms.RadioButton
    Friend WithEvents radLoopBComplexZeroes As System.Windows.Forms.RadioButton
    Friend WithEvents radLoopBRealZeroes As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The feed-forward inputs, one per loop, are NumericUpDowns like the bank inputs and have the
    ''' same Decimal Value.
    ''' </summary>
    Friend WithEvents nudLoopAFeedForwardKp As NumericUpDown
    Friend WithEvents Label56 As Label
    Friend WithEvents nudLoopBFeedForwardKp As NumericUpDown
    Friend WithEvents Label58 As Label
    Friend WithEvents btnHelp As Button
    Friend WithEvents chtLoopB As DataVisualization.Charting.Chart

#Region "Variables"
    ''' <summary>
    ''' Integer fields start at 0, so index 0 is the selection until something assigns these.
    ''' </summary>
    Dim SelectedDeviceIndex As Integer
    Dim SelectedGroupIndex As Integer

    ''' <summary>
    ''' The number of points of each Bode plot, as on the Sierra and SierraB pages.
    ''' </summary>
    Dim numOfPoints As Integer = 301

    ''' <summary>
    ''' Created empty with no columns; columns must be added before any row can be filled.
    ''' </summary>
    Dim dtBodePlot As New DataTable
    ''' <summary>
    ''' Field initialisers run in order, so numOfPoints is already set and the array has one entry
    ''' per point.
    ''' </summary>
    Dim frequencyPoints(numOfPoints - 1) As Single
    ''' <summary>
    ''' Both lists start empty, so reading an entry by plot type before arrays have been added
    ''' throws ArgumentOutOfRangeException.
    ''' </summary>
    Dim lstLoopAPhasePoints As New List(Of Single())
    Dim lstLoopAGainPoints As New List(Of Single())

    ''' <summary>
    ''' Loop B keeps its own lists so computing one loop's curves does not overwrite the other's.
    ''' </summary>
    Dim lstLoopBPhasePoints As New List(Of Single())
    Dim lstLoopBGainPoints As New List(Of Single())

    ''' <summary>
    ''' One entry per Bode plot type, BODETYPE_NONE to BODETYPE_ZOUT_NOAVP.
    ''' </summary>
    Dim loopAgainMargin(6) As Single 'List of gain margin for each bode plot available
    ''' <summary>
    ''' In VB, (6) is the upper bound, so each array has 7 slots, indices 0 to 6, matching
    ''' BODETYPE_NONE = 0 through BODETYPE_ZOUT_NOAVP = 6.
    ''' </summary>
    Dim loopAphaseMargin(6) As Single    'List of phase margin for each bode plot available
    ''' <summary>
    ''' Single elements default to 0, so an unfilled entry reads as 0 Hz rather than as missing.
    ''' </summary>
    Dim loopAcrossFsw(6) As Single   'Frequency at which Phase angle is -180 deg (Only for poles)
    ''' <summary>
    ''' Loop B's arrays use the same bound of 6, so one plot type index is valid for both loops.
    ''' </summary>
    Dim loopBgainMargin(6) As Single 'List of gain margin for each bode plot available
    Dim loopBphaseMargin(6) As Single    'List of phase margin for each bode plot available
    Dim loopBcrossFsw(6) As Single   'Frequency at which Phase angle is -180 deg (Only for poles)

    ''' <summary>
    ''' These are Integer fields rather than constants, so they cannot be used as Case labels that
    ''' require constants. Each plot type's value is its index in the point lists.
    ''' </summary>
    Private BODETYPE_NONE As Integer = 0
    ''' <summary>
    ''' The values run 1 to 6 with no gaps; a new type numbered 7 would need every (6) bound above
    ''' raised, or indexing would throw IndexOutOfRangeException.
    ''' </summary>
    Private BODETYPE_OUTPUTMODEL As Integer = 1
    Private BODETYPE_LOOPGAIN_AVP As Integer = 2
    Private BODETYPE_LOOPGAIN_NOAVP As Integer = 3
    Private BODETYPE_COMPENSATOR As Integer = 4
    Private BODETYPE_ZOUT_AVP As Integer = 5
    Private BODETYPE_ZOUT_NOAVP As Integer = 6

    ''' <summary>
    ''' The frequency range of the Bode plots, 1 kHz to 1 MHz. Integer fields hold whole numbers
    ''' only, so frequency limits with a fractional part cannot be stored exactly.
    ''' </summary>
    Dim fswMin As Integer = 1000
    ''' <summary>
    ''' 1000000 / 1000 = 1000, so the range spans three decades; Integer tops out at 2,147,483,647,
    ''' so the upper limit can grow to about 2.1 GHz before it overflows.
    ''' </summary>
    Dim fswMax As Integer = 1000000

    ''' <summary>
    ''' Unlike the BODETYPE fields, these are constants, so LOOPA and LOOPB can serve as Case
    ''' labels.
    ''' </summary>
    Const LOOPA As Integer = 0
    Const LOOPB As Integer = 1

    ''' <summary>
    ''' Starts empty; with the default comparer the String keys are case-sensitive, and Add with a
    ''' key already present throws ArgumentException.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Starts False, so it reads False until code sets it after loading.
    ''' </summary>
    Dim FormLoaded As Boolean

    ''' <summary>
    ''' Both strings start as Nothing, so code comparing them to a path or name must allow for
    ''' Nothing.
    ''' </summary>
    Private recentlyLoadedRegMap As String
    Private recentlyLoadedHexFile As String

#End Region

End Class
