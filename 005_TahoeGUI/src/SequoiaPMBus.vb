' Shows and edits the PMBus command values of the selected device for its two loops, A and B, and
' keeps every value as a hex string in Board.Group(...).Device(...).PMBusData(loop, code). Load
' wires the user-control editors into indexed arrays and builds the summary list and the status
' panels. RefreshForm then rebuilds the summary rows, bulk-reads all commands and reads the
' selected one. Choosing a command runs SetupControl to show one editor and UpdateControl to fill
' it from the cache. Write runs UpdatePMBusRegister, WritePMBusRegister, then ReadOnce, and
' PMBusBusy keeps the timer and the buttons from using the bus at the same time.
Imports System.IO ' StreamWriter
Imports TahoeGUI.GlobalVariables
Imports TahoeGUI.SequoiaRegisterModule
Imports TahoeGUI.SequoiaPMBusCommandList
Imports TahoeGUI.HelpDocuments
Imports TahoeGUI.SequoiaHelpDocumentsModule
Imports TahoeGUI.UsbCommandModule
Imports TahoeGUI.UtilityModule
Imports System.ComponentModel ' PropertyChangedEventArgs

''' <summary>
''' Closing is turned into hiding (see OnFormClosing), so one instance lasts for the session and
''' keeps its editors, timer and cached selection. VisibleChanged and the main form's
''' PropertyChanged both bring it up to date through RefreshForm.
''' </summary>
Public Class SequoiaPMBus

    ' status word and status byte labels
    Private lblWord(1, 15), lblByte(1, 7) As Label
    ' status byte label
    Private lblStatusByte(7) As Label
    ' control bits label
    Private lblControlBit(1, 7) As Label
    ' common controls
    Private nudLoop(1) As NumericUpDown
    ''' <summary>
    ''' Per-loop editor references: index 0 is loop A and index 1 is loop B. PMBusLoop_Load points
    ''' them into ucComboBox and ucOnOffConfig. Until then the elements are Nothing.
    ''' </summary>
    Private cboLoop(1), cboOnOffConfig(1), cboEnLogic(1) As ComboBox
    ''' <summary>
    ''' lblUnit(0) and lblUnit(1) are the unit captions beside nudLoop(0) and nudLoop(1), set in
    ''' Load.
    ''' </summary>
    Private lblUnit(1), lblReadonly(1) As Label

    ''' <summary>
    ''' Scale factors multiplied into the positions and sizes that AddlvwSummary and AddStatusLabel
    ''' build in code. At 1 the designed pixel values are used unchanged, e.g. a status row at y =
    ''' 30 + 2 × 14 = 58.
    ''' </summary>
    Private xUnit As Single = 1
    Private yUnit As Single = 1

    ' user control for numeric up down
    Private ucNumericUpDown As New NumericUpDownUC
    ' user control for control bits
    Private ucControlBits As New ControlBitsUC
    ' user control for status byte
    Private ucStatusByte As New StatusByteUC
    ' user control for status word
    Private ucStatusWord As New StatusWordUC
    ' user control for combo box
    Private ucComboBox As New ComboBoxUC
    ' user control for on/off config
    Private ucOnOffConfig As New OnOffConfigUC
    ' user control for capability
    Private ucCapability As New CapabilityUC
    ' user control for a common combo box
    Private ucCommonCbo As New CommonCboUC
    ' user control for a common numeric up down
    Private ucCommonNud As New CommonNudUC
    ' user control for a common text box
    Private ucCommonTxt As New CommonTxtUC
    ' user control for MFR_SPECIFIC_10
    Private ucMfrSpecific10 As New SierraMfrSpecific10UC
    ' user control for MFR_SPECIFIC_44
    Private ucMfrSpecific44 As New SierraMfrSpecific44UC

    ' all PMBus read write are being performed on a timer polling basis.
    Private PMBusBusy As Boolean = False

    ' list view status
    Private lblStatusInput(1, 7), lblStatusIout(1, 7), lblStatusVout(1, 7), lblStatusWord(1, 15), lblStatusTemp(1, 7), lblStatusCML(1, 7), lblStatusMFR(1, 7) As Label
    ''' <summary>
    ''' Loop A and loop B status panels. AddStatusLabel adds its labels into pnlStatus(j), so Load
    ''' must fill both entries before calling it.
    ''' </summary>
    Private pnlStatus(1) As Panel

    ' PMBus command constant
    Private Const CONST_CML As String = "CML"
    Private Const CONST_TEMPERATURE As String = "TEMPERATURE"
    Private Const CONST_INPUT As String = "INPUT"
    Private Const CONST_IOUT As String = "IOUT"
    Private Const CONST_MFR_SPECIFIC As String = "MFR_SPECIFIC"
    Private Const CONST_VOUT As String = "VOUT"
    Private Const CONST_WORD As String = "WORD"
    Private Const CONST_BYTE As String = "BYTE"

    ' Control Byte constant read from HW
    Private StatusWord() As String = {"Vout Fault/Warning", "Iout Fault/Warning", "Vin Fault/Warning", "MFR Fault", "Negated Power Good", _
                                      "Not Supported", "Not Supported", "Not Supported", "Not Supported", _
                                      "No Power to Output", "OOVP Fault/Warning", _
                                      "OCP Fault/Warning", "Vin Fault/Warning", "OTP Fault", "CML Fault", "None of Above"}

    Private StatusByte() As String = {"Not Supported", "No Power to Output", "OOVP Fault/Warning", _
                                      "OCP Fault/Warning", "Vin Fault/Warning", "OTP Fault", "CML Fault", "None of Above"}

    ''' <summary>
    ''' Bit names for the status panels, with the first entry for bit 7. AddStatusLabel gives label
    ''' i the text at 7 - i, so entry 0 sits on the top row beside bit 7, and UpdateStatus colours
    ''' that label from the first binary digit. StatusWord above follows the same rule over sixteen
    ''' bits.
    ''' </summary>
    Private StatusVout() As String = {"VOUT_OV_FAULT", "Not Supported", "Not Supported", _
                                      "VOUT_UV_FAULT", "VOUT_MAX Warning", _
                                      "Not Supported", "Not Supported", "Not Supported"}

    Private StatusIout() As String = {"IOUT OC Fault", "Not Supported", "IOUT OC Warning", _
                                      "Not Supported", "Phase Current Imbalance", _
                                      "Not Supported", "Not Supported", "Not Supported"}

    Private StatusInput() As String = {"IOVP Fault", "Not Supported", "Not Supported", _
                                        "IUVP Fault", "Unit Off for Low Vin", _
                                        "Not Supported", "IIN_OC_FAULT", "Not Supported"}

    Private StatusTemp() As String = {"OT Fault", "OT Warning", "Not Supported", "Not Supported", _
                                      "Not Supported", "Not Supported", "Not Supported", "Not Supported"}

    Private StatusCml() As String = {"Invalid/Unsupported Cmd", "Range Error on Data", _
                                     "PEC Fault Detected", "CRC or OTP Fault", _
                                     "Not Supported", "Not Supported", "i2c Read/Write Fault", "Not Supported"}

    Private StatusMfrSpecific() As String = {"Not Supported", "Not Supported", "Not Supported", "Not Supported", _
                                             "Not Supported", "Not Supported", "Driver Fault", "Not Supported"}

    ' PMbus command register name
    Private Const PMB_OPERATION As String = "OPERATION"
    ''' <summary>
    ''' These names are compared against stPMBusCommand.Command in the Select Case blocks of
    ''' SetupControl, UpdateControl, PMBusDecode and UpdatePMBusRegister. A list entry whose name
    ''' differs by one character falls to Case Else or to no case at all.
    ''' </summary>
    Private Const PMB_WRITE_PROTECT As String = "WRITE_PROTECT"
    Private Const PMB_ON_OFF_CONFIG As String = "ON_OFF_CONFIG"
    Private Const PMB_CAPABILITY As String = "CAPABILITY"
    Private Const PMB_VOUT_MODE As String = "VOUT_MODE"
    Private Const PMB_VIN_ON As String = "VIN_ON"
    Private Const PMB_VIN_OFF As String = "VIN_OFF"
    Private Const PMB_TON_DELAY As String = "TON_DELAY"
    Private Const PMB_VOUT_OV_FAULT_LIMIT As String = "VOUT_OV_FAULT_LIMIT"
    Private Const PMB_VOUT_UV_FAULT_LIMIT As String = "VOUT_UV_FAULT_LIMIT"
    Private Const PMB_MFR_SPECIFIC_08 As String = "MFR_SPECIFIC_08"
    Private Const PMB_VOUT_DROP As String = "VOUT_DROP"
    Private Const PMB_MAX_DUTY As String = "MAX_DUTY"
    Private Const PMB_VOUT_TRANSITION_RATE As String = "VOUT_TRANSITION_RATE"
    Private Const PMB_VOUT_OV_FAULT_RESPONSE As String = "VOUT_OV_FAULT_RESPONSE"
    Private Const PMB_VOUT_UV_FAULT_RESPONSE As String = "VOUT_UV_FAULT_RESPONSE"
    Private Const PMB_IOUT_OC_FAULT_RESPONSE As String = "IOUT_OC_FAULT_RESPONSE"
    Private Const PMB_OT_FAULT_RESPONSE As String = "OT_FAULT_RESPONSE"
    Private Const PMB_VIN_OV_FAULT_RESPONSE As String = "VIN_OV_FAULT_RESPONSE"
    Private Const PMB_VIN_UV_FAULT_RESPONSE As String = "VIN_UV_FAULT_RESPONSE"
    Private Const PMB_VIN_OV_FAULT_LIMIT As String = "VIN_OV_FAULT_LIMIT"
    Private Const PMB_VIN_UV_FAULT_LIMIT As String = "VIN_UV_FAULT_LIMIT"
    Private Const PMB_IIN_OC_WARN_LIMIT As String = "IIN_OC_WARN_LIMIT"

    ' set once the form has been loaded
    Private FormLoaded As Boolean = False

    ''' <summary>
    ''' Holding frmMain in a WithEvents field subscribes RegisterUpdate_Event to the main form's
    ''' PropertyChanged as soon as this form is constructed.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain  ' register window updates the GUI
    ''' <summary>
    ''' Copies of the GlobalVariables selection, taken in RefreshForm. Every read, write and decode
    ''' below uses these copies, so a new selection in the main window applies here only after the
    ''' next refresh.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0
    Private recentlyLoadedRegMap As String
    Private recentlyLoadedHexFile As String

    Private Sub RegisterUpdate_Event(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Only the "Sequoia" property name triggers a reload; other notifications from the main
        ' form are ignored.
        If (e.PropertyName = "Sequoia") Then RefreshForm()
    End Sub

    ' Form is hidden or displayed by clicking the taskbar
    Private Sub SequoiaPMBus_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' FormLoaded stops this from running before Load has built the arrays and the list view
        ' that RefreshForm uses. After that, every re-show reads the device again.
        If Me.Visible And FormLoaded Then RefreshForm()
    End Sub

    ''' <summary>
    ''' Order matters in this method. The arrays must point at the user-control children before any
    ''' handler touches them, the list view must exist before RefreshForm fills it, and pnlStatus
    ''' must be set before AddStatusLabel adds labels into it.
    ''' </summary>
    Private Sub PMBusLoop_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Index 0 is loop A and index 1 is loop B throughout. This lets SetupControl,
        ' UpdateControl and UpdatePMBusRegister handle both loops with For i = 0 To 1.
        cboLoop(0) = ucComboBox.cboLoopA
        cboLoop(1) = ucComboBox.cboLoopB

        nudLoop(0) = ucNumericUpDown.nudLoopA
        nudLoop(1) = ucNumericUpDown.nudLoopB
        lblUnit(0) = ucNumericUpDown.lblLoopAUnit
        lblUnit(1) = ucNumericUpDown.lblLoopBUnit

        cboOnOffConfig(0) = ucOnOffConfig.cboLoopAOnOffConfig
        cboEnLogic(0) = ucOnOffConfig.cboLoopAEnLogic
        cboOnOffConfig(1) = ucOnOffConfig.cboLoopBOnOffConfig
        cboEnLogic(1) = ucOnOffConfig.cboLoopBEnLogic

        ' lblControlBit(loop, bit) runs from bit 7 down to bit 0. UpdateControl and
        ' UpdatePMBusRegister read and write these labels MSB first as 7 - k.
        lblControlBit(0, 7) = ucControlBits.lblLoopAControlBit7
        lblControlBit(0, 6) = ucControlBits.lblLoopAControlBit6
        lblControlBit(0, 5) = ucControlBits.lblLoopAControlBit5
        lblControlBit(0, 4) = ucControlBits.lblLoopAControlBit4
        lblControlBit(0, 3) = ucControlBits.lblLoopAControlBit3
        lblControlBit(0, 2) = ucControlBits.lblLoopAControlBit2
        lblControlBit(0, 1) = ucControlBits.lblLoopAControlBit1
        lblControlBit(0, 0) = ucControlBits.lblLoopAControlBit0

        lblControlBit(1, 7) = ucControlBits.lblLoopBControlBit7
        lblControlBit(1, 6) = ucControlBits.lblLoopBControlBit6
        lblControlBit(1, 5) = ucControlBits.lblLoopBControlBit5
        lblControlBit(1, 4) = ucControlBits.lblLoopBControlBit4
        lblControlBit(1, 3) = ucControlBits.lblLoopBControlBit3
        lblControlBit(1, 2) = ucControlBits.lblLoopBControlBite2
        lblControlBit(1, 1) = ucControlBits.lblLoopBControlBit1
        lblControlBit(1, 0) = ucControlBits.lblLoopBControlBit0

        lblWord(0, 15) = ucStatusWord.lblLoopAWord15
        lblWord(0, 14) = ucStatusWord.lblLoopAWord14
        lblWord(0, 13) = ucStatusWord.lblLoopAWord13
        lblWord(0, 12) = ucStatusWord.lblLoopAWord12
        lblWord(0, 11) = ucStatusWord.lblLoopAWord11
        lblWord(0, 10) = ucStatusWord.lblLoopAWord10
        lblWord(0, 9) = ucStatusWord.lblLoopAWord9
        lblWord(0, 8) = ucStatusWord.lblLoopAWord8
        lblWord(0, 7) = ucStatusWord.lblLoopAWord7
        lblWord(0, 6) = ucStatusWord.lblLoopAWord6
        lblWord(0, 5) = ucStatusWord.lblLoopAWord5
        lblWord(0, 4) = ucStatusWord.lblLoopAWord4
        lblWord(0, 3) = ucStatusWord.lblLoopAWord3
        lblWord(0, 2) = ucStatusWord.lblLoopAWord2
        lblWord(0, 1) = ucStatusWord.lblLoopAWord1
        lblWord(0, 0) = ucStatusWord.lblLoopAWord0

        lblWord(1, 15) = ucStatusWord.lblLoopBWord15
        lblWord(1, 14) = ucStatusWord.lblLoopBWord14
        lblWord(1, 13) = ucStatusWord.lblLoopBWord13
        lblWord(1, 12) = ucStatusWord.lblLoopBWord12
        lblWord(1, 11) = ucStatusWord.lblLoopBWord11
        lblWord(1, 10) = ucStatusWord.lblLoopBWord10
        lblWord(1, 9) = ucStatusWord.lblLoopBWord9
        lblWord(1, 8) = ucStatusWord.lblLoopBWord8
        lblWord(1, 7) = ucStatusWord.lblLoopBWord7
        lblWord(1, 6) = ucStatusWord.lblLoopBWord6
        lblWord(1, 5) = ucStatusWord.lblLoopBWord5
        lblWord(1, 4) = ucStatusWord.lblLoopBWord4
        lblWord(1, 3) = ucStatusWord.lblLoopBWord3
        lblWord(1, 2) = ucStatusWord.lblLoopBWord2
        lblWord(1, 1) = ucStatusWord.lblLoopBWord1
        lblWord(1, 0) = ucStatusWord.lblLoopBWord0

        lblByte(0, 7) = ucStatusByte.lblLoopAbyte7
        lblByte(0, 6) = ucStatusByte.lblLoopAbyte6
        lblByte(0, 5) = ucStatusByte.lblLoopAbyte5
        lblByte(0, 4) = ucStatusByte.lblLoopAbyte4
        lblByte(0, 3) = ucStatusByte.lblLoopAbyte3
        lblByte(0, 2) = ucStatusByte.lblLoopAbyte2
        lblByte(0, 1) = ucStatusByte.lblLoopAbyte1
        lblByte(0, 0) = ucStatusByte.lblLoopAbyte0

        lblByte(1, 7) = ucStatusByte.lblLoopBbyte7
        lblByte(1, 6) = ucStatusByte.lblLoopBbyte6
        lblByte(1, 5) = ucStatusByte.lblLoopBbyte5
        lblByte(1, 4) = ucStatusByte.lblLoopBbyte4
        lblByte(1, 3) = ucStatusByte.lblLoopBbyte3
        lblByte(1, 2) = ucStatusByte.lblLoopBbyte2
        lblByte(1, 1) = ucStatusByte.lblLoopBbyte1
        lblByte(1, 0) = ucStatusByte.lblLoopBbyte0

        lblStatusByte(7) = ucStatusByte.lblStatusByte7
        lblStatusByte(6) = ucStatusByte.lblStatusByte6
        lblStatusByte(5) = ucStatusByte.lblStatusByte5
        lblStatusByte(4) = ucStatusByte.lblStatusByte4
        lblStatusByte(3) = ucStatusByte.lblStatusByte3
        lblStatusByte(2) = ucStatusByte.lblStatusByte2
        lblStatusByte(1) = ucStatusByte.lblStatusByte1
        lblStatusByte(0) = ucStatusByte.lblStatusByte0

        ' Both loops share one click handler, which only flips the label text. The device sees the
        ' change only when Write packs the labels back into a byte.
        For i = 0 To 7
            AddHandler lblControlBit(0, i).Click, AddressOf lblControlBit_Click
            AddHandler lblControlBit(1, i).Click, AddressOf lblControlBit_Click
        Next

        ' place the command user controls on the form
        ucNumericUpDown.Location = New Point(12, 50)
        ' Every editor sits at the same point (12, 50), on top of the others. SetupControl hides
        ' all of them and shows only the one that matches the selected command's Format.
        Me.Controls.Add(ucNumericUpDown)

        ucControlBits.Location = New Point(12, 50)
        Me.Controls.Add(ucControlBits)

        ucStatusByte.Location = New Point(12, 50)
        Me.Controls.Add(ucStatusByte)

        ucStatusWord.Location = New Point(12, 50)
        Me.Controls.Add(ucStatusWord)

        ucComboBox.Location = New Point(12, 50)
        Me.Controls.Add(ucComboBox)

        ucOnOffConfig.Location = New Point(12, 50)
        Me.Controls.Add(ucOnOffConfig)

        ucCapability.Location = New Point(12, 50)
        Me.Controls.Add(ucCapability)

        ucCommonCbo.Location = New Point(12, 50)
        Me.Controls.Add(ucCommonCbo)

        ucCommonNud.Location = New Point(12, 50)
        Me.Controls.Add(ucCommonNud)

        ucCommonTxt.Location = New Point(12, 50)
        Me.Controls.Add(ucCommonTxt)

        ucMfrSpecific10.Location = New Point(12, 50)
        Me.Controls.Add(ucMfrSpecific10)

        ucMfrSpecific44.Location = New Point(12, 50)
        Me.Controls.Add(ucMfrSpecific44)

        ' Fills cboPMBcommand in code order, filtered by the enable registers of the current
        ' selection, before any command is chosen.
        LoadPMBusCommandByCode()

        ' The list view is created in code rather than in the designer, so it must exist before
        ' RefreshForm calls PopulateSummary and ReadOnce.
        AddlvwSummary()

        pnlStatus(0) = pnlLoopAStatus
        pnlStatus(1) = pnlLoopBStatus
        ' Builds the status labels for both panels. Each call adds another full set of labels, so
        ' it runs once here.
        AddStatusLabel()

        ' LoadPMBusCommandByCode has already set SelectedPMBusCommand, so SetupControl has a
        ' command to lay out before any combo item is selected.
        SetupControl()

        ' After Items.Clear the combo has no selection. Setting index 0 therefore raises
        ' SelectedIndexChanged, which looks up the command from the item text and runs
        ' SetupControl and UpdateControl again.
        cboPMBcommand.SelectedIndex = 0
        ' Sets the selection to the first entry of the full code-ordered list before the refresh
        ' reads it.
        SelectedPMBusCommand = SequoiaPMBusCommandList.SequoiaPMBusCommandByCode(0)

        RefreshForm()

        ' Set last, so VisibleChanged starts refreshing only once every array and control above
        ' exists.
        FormLoaded = True

    End Sub

    ''' <summary>
    ''' Adding &amp;H2000000 (WS_EX_COMPOSITED) to the extended style makes Windows paint the form
    ''' and all its children in one double-buffered pass. This reduces flicker when many status
    ''' labels change colour on each timer tick.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' A close by the user, or any reason not listed, is cancelled and the form is hidden
        ' instead, which keeps this instance and its state. Only Windows shutdown,
        ' Application.Exit or the owner closing let the close go through.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If

        MyBase.OnFormClosing(e)

        Me.Hide()
    End Sub

    ''' <summary>
    ''' The order of steps is needed. PopulateSummary rebuilds the rows that ReadOnce writes into by
    ''' position. UpdateControl and UpdateStatus run only after the selected command has been read
    ''' with result 0.
    ''' </summary>
    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        ' Any exception ends the refresh at the failing step and is discarded. The title, rows and
        ' editors stay as far as they got.
        Try
            ' -1 means no device is selected; the form then keeps its previous contents.
            If SelectedDeviceIndex <> -1 Then
                ' form title
                If Use8BitAddress Then
                    ' With Use8BitAddress the stored address is shown shifted left by one: an
                    ' i2cAddress of &H40 gives "PMBus - 0x80", otherwise "PMBus - 0x40". PadLeft
                    ' keeps small values two digits wide, e.g. 0x05.
                    Text = "PMBus" & " - " & "0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
                Else
                    Text = "PMBus" & " - " & "0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
                End If

                PopulateSummary()
                ReadOnce()
                ' Reads only the command selected in the combo. A non-zero result leaves the
                ' editor and status panels showing cached data.
                If ReadPMBusRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedPMBusCommand, False) = 0 Then
                    UpdateControl()
                    UpdateStatus()
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the summary: one row per readable command that the PMB_TORRITIX_EN and PMB_HP_EN
    ''' registers enable, with empty value columns and alternating background.
    ''' </summary>
    Public Sub PopulateSummary()
        Dim strCode As String
        ' Row colours alternate because j flips between 0 and 1 after each added row. Rows 0, 2, 4
        ' are white and rows 1, 3, 5 pale green, however many commands the filter skips.
        Dim listColor() = {Color.White, Color.FromArgb(222, 252, 222)}
        Dim j As Integer = 0
        'Pre-defined Warning List
        'Index 0 - Info, 1 - Name, 2 - Property, 3 - Default Value
        '       Code    Name    Type    Defaul Value
        Dim Warning(,) As String = {{"01", PMB_OPERATION, "RW", "1"}, _
                                    {"02", PMB_ON_OFF_CONFIG, "RW", "1"}, _
                                    {"21", "VOUT_COMMAND", "RW", "2"}, _
                                    {"24", "VOUT_MAX", "RW", "2"}, _
                                    {"27", PMB_VOUT_TRANSITION_RATE, "RW", "2"}, _
                                    {"29", "VOUT_SCALE_LOOP", "RW", "2"}, _
                                    {"33", "FREQUENCY_SWITCH", "RW", "2"}, _
                                    {"35", PMB_VIN_ON, "RW", "2"}, _
                                    {"36", PMB_VIN_OFF, "RW", "2"}, _
                                    {"40", PMB_VOUT_OV_FAULT_LIMIT, "RW", "2"}, _
                                    {"46", "IOUT_OC_FAULT_LIMIT", "RW", "2"}, _
                                     {"4F", "OT_FAULT_LIMIT", "RW", "2"}}

        Dim Wrn2 As New stPMBusCommand("MFR_SPECIFIC_01", &HD1, 2, "BRW", False, 1, 0, 0, 0, 0, "BRIRARA", "global", "CommonTxt", "", "The MFR_SPECIFIC_01 command provides access control for configuration register writes, reg_password[15;0].  ")
        Dim Wrn3 As New stPMBusCommand("MFR_SPECIFIC_01", &HD1, 1, "RW_1", False, 1, 0, 0, 0, 0, "IXVEVO", "loop", "CommonTxt", "", "In IXVEVO Mode, the MFR_SPECIFIC_01 command provides access of the IOUT SCALE feature for SVID reporting.  \n\l mfr_specific_01[3:0] = iout_scale[3:0] \n\l mfr_specific_01[7:4] = unused \n\l  This feature is only enabled in IXVEVO Mode \n\l ")
        ' Loop jobs
        Dim PMB_HP_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.PMB_HP_EN)
        ' The timer and ReadOnce read these registers again and place values by counting accepted
        ' commands. Rows and values line up only while the registers hold the values they had at
        ' this rebuild.
        Dim Torritix_En As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.PMB_TORRITIX_EN)
        Dim LP1_NPH_MAX As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_MAX)
        ' All rows are removed first, so each call rebuilds the list from scratch. No values
        ' survive until the next read loop fills them.
        lvwSummary.Items.Clear()
        For Each command As stPMBusCommand In SequoiaPMBusCommandList.SequoiaPMBusCommandByCode

            ' Only commands whose Type contains R get a row. The read loops and the CSV export
            ' apply the same test, which keeps the row count equal to the number of values they
            ' place.
            If command.Type.Contains("R") Then

                ' This branch and the IXVEVO branch below each add exactly one row, in list order
                ' and under the same register conditions as the read loops. Those loops then fill
                ' the value columns by position.
                If command.Customer = "" Or command.Customer = "BRIRARA" Or (command.Customer = "TORRITIX" And Torritix_En = 1) Then
                    ' Two hex digits for the code column, e.g. code &H5 shows as "05".
                    ' lvwSummary_click parses this text back into the code.
                    strCode = Hex(command.Code).PadLeft(2, "0")
                    Dim item As ListViewItem = lvwSummary.Items.Add(strCode)
                    item.SubItems.Add(command.Command)
                    item.SubItems.Add("")
                    item.SubItems.Add("")
                    item.BackColor = listColor(j)
                    item.SubItems(0).BackColor = listColor(j)
                    item.SubItems(1).BackColor = listColor(j)
                    j = (j + 1) Mod 2

                ElseIf command.Customer = "IXVEVO" And PMB_HP_EN = 1 Then
                    ' A IXVEVO entry is listed under Wrn3's code and name, not its own. Only the
                    ' displayed text changes; the row count stays the same.
                    command = Wrn3
                    ' The read loops do not make this swap, so they still decode the listed IXVEVO
                    ' entry's own data into this row's value columns.
                    strCode = Hex(command.Code).PadLeft(2, "0")
                    Dim item As ListViewItem = lvwSummary.Items.Add(strCode)
                    item.SubItems.Add(command.Command)
                    item.SubItems.Add("")
                    item.SubItems.Add("")
                    item.BackColor = listColor(j)
                    item.SubItems(0).BackColor = listColor(j)
                    item.SubItems(1).BackColor = listColor(j)
                    j = (j + 1) Mod 2
                End If

            End If

        Next
    End Sub

    ''' <summary>
    ''' Four columns, 37 + 179 + 156 + 156 = 528 px, sit inside a 553 × 433 control scaled by xUnit
    ''' and yUnit. The view shows details with whole-row selection, and the headers do nothing when
    ''' clicked, so row order stays the order the read loops count on.
    ''' </summary>
    Private Sub AddlvwSummary()

        ' This local shadows the WithEvents field of the same name until it is assigned to
        ' Me.lvwSummary below.
        Dim lvwSummary = New FlickerFreeListView()
        lvwSummary.Columns.Add("Code", 37, HorizontalAlignment.Center)
        lvwSummary.Columns.Add("Command", 179, HorizontalAlignment.Center)
        lvwSummary.Columns.Add("LoopA Value", 156, HorizontalAlignment.Center)
        lvwSummary.Columns.Add("LoopB Value", 156, HorizontalAlignment.Center)

        lvwSummary.Location = New Point(0, 0)
        lvwSummary.Name = "lvwSummary"

        lvwSummary.Size = New Size(553 * xUnit, 433 * yUnit)
        lvwSummary.View = View.Details
        lvwSummary.FullRowSelect = True
        lvwSummary.GridLines = True
        lvwSummary.HeaderStyle = ColumnHeaderStyle.Nonclickable
        ' Assigning to the WithEvents field attaches lvwSummary_click through its Handles clause.
        ' It also lets PopulateSummary and the read loops reach this control.
        Me.lvwSummary = lvwSummary

        ' The list sits at (0, 0) inside pnlPMBusList, not on the form itself.
        pnlPMBusList.Controls.Add(lvwSummary)

    End Sub

    ''' <summary>
    ''' Set only by AddlvwSummary and Nothing until Load has run. PopulateSummary, ReadOnce and the
    ''' timer all reach the list through it.
    ''' </summary>
    Private WithEvents lvwSummary As FlickerFreeListView
    ' User has selected the HexId Name from the list, and Selection to update Description.
    Private Sub lvwSummary_click(sender As Object, e As EventArgs) Handles lvwSummary.Click
        Dim i As Integer = 0
        Try
            If lvwSummary.SelectedItems.Count > 0 Then
                Dim item As ListViewItem = lvwSummary.SelectedItems.Item(0)
                Dim byteSetting As String = item.SubItems.Item(0).Text
                Dim byteName As String = item.SubItems.Item(1).Text
                ' Column 0 holds two hex digits, e.g. "D1" gives 209. The lookup below uses it to
                ' confirm that the list contains a command with this code.
                Dim code As Integer = Hex2Int(byteSetting)
                ' Button text "123" means the combo holds the name-ordered list, since
                ' LoadPMBusCommandByName sets that text, so the lookup walks the same order.
                ' Otherwise it walks the code-ordered list.
                If btnSortCommand.Text = "123" Then
                    For Each pmbus As stPMBusCommand In SequoiaPMBusCommandList.SequoiaPMBusCommandByName
                        If pmbus.Code = code Then
                            ' Selection uses the row's own code and name, so it takes effect only
                            ' when the combo holds an item with exactly that text.
                            cboPMBcommand.SelectedItem = byteSetting + " " + byteName
                            Exit For
                        End If
                        i = i + 1
                    Next
                Else
                    For Each pmbus As stPMBusCommand In SequoiaPMBusCommandList.SequoiaPMBusCommandByCode
                        If pmbus.Code = code Then
                            cboPMBcommand.SelectedItem = byteSetting + " " + byteName
                            Exit For
                        End If
                        i = i + 1
                    Next
                End If
            End If

        Catch ex As Exception
            ' Any exception clears the combo selection.
            cboPMBcommand.SelectedIndex = -1
        End Try

    End Sub

    ''' <summary>
    ''' Fills the combo from the name-sorted list with the same customer filter used elsewhere, then
    ''' selects item 0. That raises SelectedIndexChanged, which picks the command by code from the
    ''' item text.
    ''' </summary>
    Private Sub LoadPMBusCommandByName()
        Dim i As Integer = 0
        Dim strCode As String
        ' The enable registers are read once per fill. Commands for a customer mode appear only
        ' while the matching register reads 1, e.g. PMB_TORRITIX_EN = 0 hides every TORRITIX
        ' entry.
        Dim PMB_TORRITIX_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.PMB_TORRITIX_EN)
        Dim PMB_HP_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.PMB_HP_EN)
        ' populate cboPMBcommand

        cboPMBcommand.Items.Clear()
        ' The button shows the order the next click switches to: "123" while the list is by name,
        ' "A-Z" while it is by code. lvwSummary_click relies on this text to pick the matching
        ' list.
        btnSortCommand.Text = "123"
        ' The last test reads (Customer = "IXVEVO" And PMB_HP_EN = 1) because And binds tighter
        ' than Or.
        For i = 0 To SequoiaPMBusCommandList.SequoiaPMBusCommandCount - 1
            ' PMB_TORRITIX_EN = 1 --> TORRITIX Mode, PMB_HP_EN = 1 --> IXVEVO Mode
            If SequoiaPMBusCommandList.SequoiaPMBusCommandByName(i).Customer = "" Or _
                SequoiaPMBusCommandList.SequoiaPMBusCommandByName(i).Customer = "BRIRARA" Or _
                (SequoiaPMBusCommandList.SequoiaPMBusCommandByName(i).Customer = "TORRITIX" And PMB_TORRITIX_EN = 1) Or _
                SequoiaPMBusCommandList.SequoiaPMBusCommandByName(i).Customer = "IXVEVO" And PMB_HP_EN = 1 Then

                ' Item text is two hex digits, a space and the name, e.g. code 1 named OPERATION
                ' gives "01 OPERATION". cboPMBcommand_SelectedIndexChanged reads the code back
                ' from the first two characters.
                strCode = Hex(SequoiaPMBusCommandList.SequoiaPMBusCommandByName(i).Code).PadLeft(2, "0")
                cboPMBcommand.Items.Add(strCode & " " & SequoiaPMBusCommandList.SequoiaPMBusCommandByName(i).Command)
            End If
        Next

        cboPMBcommand.SelectedIndex = 0
        ' Also set directly, after the handler raised by the SelectedIndex change has already set
        ' it from the item text.
        SelectedPMBusCommand = SequoiaPMBusCommandList.SequoiaPMBusCommandByName(0)

    End Sub


    ''' <summary>
    ''' Same filter as the name version but in code order, which is also the order of the summary
    ''' rows. It leaves the combo without a selected item: Load selects index 0 afterwards, while a
    ''' sort-button click leaves the combo unselected.
    ''' </summary>
    Public Sub LoadPMBusCommandByCode()
        Dim i As Integer = 0
        Dim strCode As String
        Dim PMB_TORRITIX_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.PMB_TORRITIX_EN)
        Dim PMB_HP_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.PMB_HP_EN)
        ' populate cboPMBcommand

        cboPMBcommand.Items.Clear()
        btnSortCommand.Text = "A-Z"
        For i = 0 To SequoiaPMBusCommandList.SequoiaPMBusCommandCount - 1
            ' PMB_TORRITIX_EN = 1 --> TORRITIX Mode
            ' PMB_HP_EN = 1 --> IXVEVO Mode
            If SequoiaPMBusCommandList.SequoiaPMBusCommandByCode(i).Customer = "" Or _
                SequoiaPMBusCommandList.SequoiaPMBusCommandByCode(i).Customer = "BRIRARA" Or _
                (SequoiaPMBusCommandList.SequoiaPMBusCommandByCode(i).Customer = "TORRITIX" And PMB_TORRITIX_EN = 1) Or _
                SequoiaPMBusCommandList.SequoiaPMBusCommandByCode(i).Customer = "IXVEVO" And PMB_HP_EN = 1 Then

                strCode = Hex(SequoiaPMBusCommandList.SequoiaPMBusCommandByCode(i).Code).PadLeft(2, "0")
                cboPMBcommand.Items.Add(strCode & " " & SequoiaPMBusCommandList.SequoiaPMBusCommandByCode(i).Command)

            End If
        Next

        ' SelectedPMBusCommand becomes the first entry of the unfiltered code list, so
        ' SetupControl has a command to work from before any combo item is chosen.
        SelectedPMBusCommand = SequoiaPMBusCommandList.SequoiaPMBusCommandByCode(0)

    End Sub

    ''' <summary>
    ''' Creates eight labels per status group for each loop panel, placed in three columns at x =
    ''' 20, 225 and 413 times xUnit. Within a group the loop runs from bit 7 down, so bit 7 is on
    ''' top and each lower bit sits 14 px further down, e.g. bit 5 of the VOUT group is at y = 30 +
    ''' 2 × 14 = 58.
    ''' </summary>
    Public Sub AddStatusLabel()
        Dim status(7) As String
        Dim latch(7) As Boolean

        Dim j, i As Integer
        Dim lbl As Label
        ' j picks the panel: the same layout is built once in pnlStatus(0) and once in
        ' pnlStatus(1), and each label is stored at (j, bit) for UpdateStatus.
        For j = 0 To 1
            ' VOUT
            For i = 7 To 0 Step -1
                lbl = New Label
                lbl.AutoSize = True
                lbl.Font = New Font("Calibri", 8, FontStyle.Regular)
                lbl.BorderStyle = BorderStyle.None
                lbl.BackColor = Color.Transparent
                ' The row offset (7 - i) × 14 puts bit 7 at the group's base y and bit 0 seven
                ' rows lower.
                lbl.Location = New Point(20 * xUnit, (30 + ((7 - i) * 14)) * yUnit)
                lbl.Text = StatusVout(7 - i)
                lblStatusVout(j, i) = lbl
                pnlStatus(j).Controls.Add(lbl)
            Next

            ' IOUT
            For i = 7 To 0 Step -1
                lbl = New Label
                lbl.AutoSize = True
                lbl.Font = New Font("Calibri", 8, FontStyle.Regular)
                lbl.BorderStyle = BorderStyle.None
                lbl.BackColor = Color.Transparent
                lbl.Location = New Point(20 * xUnit, (180 + ((7 - i) * 14)) * yUnit)
                lbl.Text = StatusIout(7 - i)
                lblStatusIout(j, i) = lbl
                pnlStatus(j).Controls.Add(lbl)
            Next

            ' TEMPERATURE
            For i = 7 To 0 Step -1
                lbl = New Label
                lbl.AutoSize = True
                lbl.Font = New Font("Calibri", 8, FontStyle.Regular)
                lbl.BorderStyle = BorderStyle.None
                lbl.BackColor = Color.Transparent
                lbl.Location = New Point(20 * xUnit, (327 + ((7 - i) * 14)) * yUnit)
                lbl.Text = StatusTemp(7 - i)
                lblStatusTemp(j, i) = lbl
                pnlStatus(j).Controls.Add(lbl)
            Next

            'WORD
            For i = 15 To 8 Step -1
                ' The status word spreads over two groups of eight. Bits 15 to 8 go here at y = 30
                ' to 128, and bit 15 shows StatusWord(0).
                lbl = New Label
                lbl.AutoSize = True
                lbl.Font = New Font("Calibri", 8, FontStyle.Regular)
                lbl.BorderStyle = BorderStyle.None
                lbl.BackColor = Color.Transparent
                lbl.Location = New Point(225 * xUnit, (30 + ((15 - i) * 14)) * yUnit)
                lbl.Text = StatusWord(15 - i)
                lblStatusWord(j, i) = lbl
                pnlStatus(j).Controls.Add(lbl)
            Next

            'BYTE
            For i = 7 To 0 Step -1
                ' Bits 7 to 0 of the same status word go in the middle column from y = 200.
                ' Storing into lblStatusWord(j, i) with text StatusWord(15 - i) continues the
                ' table, so bit 7 gets StatusWord(8) and bit 0 gets StatusWord(15).
                lbl = New Label
                lbl.AutoSize = True
                lbl.Font = New Font("Calibri", 8, FontStyle.Regular)
                lbl.BorderStyle = BorderStyle.None
                lbl.BackColor = Color.Transparent
                lbl.Location = New Point(225 * xUnit, (200 + ((7 - i) * 14)) * yUnit)
                lbl.Text = StatusWord(15 - i)
                lblStatusWord(j, i) = lbl
                pnlStatus(j).Controls.Add(lbl)
            Next

            ' INPUT
            For i = 7 To 0 Step -1
                lbl = New Label
                lbl.AutoSize = True
                lbl.Font = New Font("Calibri", 8, FontStyle.Regular)
                lbl.BorderStyle = BorderStyle.None
                lbl.BackColor = Color.Transparent
                lbl.Location = New Point(413 * xUnit, (30 + ((7 - i) * 14)) * yUnit)
                lbl.Text = StatusInput(7 - i)
                lblStatusInput(j, i) = lbl
                pnlStatus(j).Controls.Add(lbl)
            Next

            ' MFR SPECIFIC
            For i = 7 To 0 Step -1
                lbl = New Label
                lbl.AutoSize = True
                lbl.Font = New Font("Calibri", 8, FontStyle.Regular)
                lbl.BorderStyle = BorderStyle.None
                lbl.BackColor = Color.Transparent
                lbl.Location = New Point(413 * xUnit, (178 + ((7 - i) * 14)) * yUnit)
                lbl.Text = StatusMfrSpecific(7 - i)
                lblStatusMFR(j, i) = lbl
                pnlStatus(j).Controls.Add(lbl)
            Next

            ' CML
            For i = 7 To 0 Step -1
                lbl = New Label
                lbl.AutoSize = True
                lbl.Font = New Font("Calibri", 8, FontStyle.Regular)
                lbl.BorderStyle = BorderStyle.None
                lbl.BackColor = Color.Transparent
                lbl.Location = New Point(413 * xUnit, (327 + ((7 - i) * 14)) * yUnit)
                lbl.Text = StatusCml(7 - i)
                lblStatusCML(j, i) = lbl
                pnlStatus(j).Controls.Add(lbl)
            Next

        Next
    End Sub

    ''' <summary>
    ''' Colours every status label of both loops from cached data only, with no bus access. Each
    ''' stored hex value is expanded to binary, with character 0 as the highest bit; a 1 turns that
    ''' bit's label red and a 0 turns it black. AddStatusLabel must have run first.
    ''' </summary>
    Private Sub UpdateStatus()
        Dim bin As String

        Dim j, i As Integer
        For j = 0 To 1
            'WORD
            bin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(j, 121), 4)
            For i = 0 To 15
                ' The one-character string is compared with the number 0 through VB's implicit
                ' conversion, so "0" matches and "1" does not.
                If bin.Substring(i, 1) = 0 Then
                    lblStatusWord(j, 15 - i).ForeColor = Color.Black
                Else
                    lblStatusWord(j, 15 - i).ForeColor = Color.Red
                End If
            Next

            'BYTE
            bin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(j, 122), 2)
            ' From here each group is one byte: Hex2Bin with 2 is indexed as eight characters, and
            ' character i drives the label for bit 7 - i. This group is VOUT, fed from code 122.
            For i = 0 To 7
                If bin.Substring(i, 1) = 0 Then
                    lblStatusVout(j, 7 - i).ForeColor = Color.Black
                Else
                    lblStatusVout(j, 7 - i).ForeColor = Color.Red
                End If
            Next
            ' In the same way, code 123 feeds the IOUT group, 124 INPUT, 125 TEMPERATURE, 126 CML
            ' and 128 MFR SPECIFIC.
            bin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(j, 123), 2)
            For i = 0 To 7
                If bin.Substring(i, 1) = 0 Then
                    lblStatusIout(j, 7 - i).ForeColor = Color.Black
                Else
                    lblStatusIout(j, 7 - i).ForeColor = Color.Red
                End If
            Next

            bin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(j, 124), 2)
            For i = 0 To 7
                If bin.Substring(i, 1) = 0 Then
                    lblStatusInput(j, 7 - i).ForeColor = Color.Black
                Else
                    lblStatusInput(j, 7 - i).ForeColor = Color.Red
                End If
            Next

            bin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(j, 125), 2)
            For i = 0 To 7
                If bin.Substring(i, 1) = 0 Then
                    lblStatusTemp(j, 7 - i).ForeColor = Color.Black
                Else
                    lblStatusTemp(j, 7 - i).ForeColor = Color.Red
                End If
            Next

            bin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(j, 126), 2)
            For i = 0 To 7
                If bin.Substring(i, 1) = 0 Then
                    lblStatusCML(j, 7 - i).ForeColor = Color.Black
                Else
                    lblStatusCML(j, 7 - i).ForeColor = Color.Red
                End If
            Next

            bin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(j, 128), 2)
            For i = 0 To 7
                If bin.Substring(i, 1) = 0 Then
                    lblStatusMFR(j, 7 - i).ForeColor = Color.Black
                Else
                    lblStatusMFR(j, 7 - i).ForeColor = Color.Red
                End If
            Next
        Next

    End Sub

    ' sort pmbus list
    Private Sub btnSortCommand_Click(sender As Object, e As EventArgs) Handles btnSortCommand.Click
        ' Toggles between the two combo orders. Each Load method also writes the button text, so
        ' the text names the order the next click switches to.
        If btnSortCommand.Text = "123" Then
            btnSortCommand.Text = "A-Z"
            LoadPMBusCommandByCode()

        Else
            btnSortCommand.Text = "123"
            LoadPMBusCommandByName()
        End If
    End Sub

    ''' <summary>
    ''' Maps the chosen combo text back to a command and rebuilds the editor. SetupControl must run
    ''' before UpdateControl, because it adds the combo items and sets the NumericUpDown ranges that
    ''' UpdateControl selects from and clamps against. No bus access happens here; the editor shows
    ''' cached PMBusData.
    ''' </summary>
    Private Sub cboPMBcommand_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPMBcommand.SelectedIndexChanged
        Dim command As stPMBusCommand
        For Each command In SequoiaPMBusCommandList.SequoiaPMBusCommandByCode
            ' The first two characters are the hex code, e.g. "D1 MFR_SPECIFIC_01" gives &HD1 =
            ' 209. The first entry with that code in code order wins, so entries that share a code
            ' resolve to the earliest one.
            If command.Code = CByte("&H" & cboPMBcommand.SelectedItem.ToString.Substring(0, 2)) Then
                SelectedPMBusCommand = command
                Exit For
            End If
        Next

        ' update the command controls
        SetupControl()
        UpdateControl()

    End Sub

    ''' <summary>
    ''' Polling step while Continuous Update is on. It bulk-reads all registers, fills both value
    ''' columns of the summary and recolours the status panels.
    ''' </summary>
    Private Sub tmrPMBus_Tick(sender As Object, e As EventArgs) Handles tmrPMBus.Tick
        Dim command As stPMBusCommand
        Dim item As ListViewItem
        Dim itemIndex As Integer = 0
        ' customer specific commands
        Dim PMB_TORRITIX_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.PMB_TORRITIX_EN)
        Dim PMB_HP_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.PMB_HP_EN)
        ' These registers are read again on every tick. The rows were counted at PopulateSummary
        ' time, so values land in the right rows only while PMB_TORRITIX_EN and PMB_HP_EN read the
        ' same as they did then.
        Dim LP1_NPH_MAX As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_MAX)

        If SelectedDeviceIndex <> -1 Then
            ' Work happens only when the device's i2cOK field equals 2, at least one device exists
            ' and no other operation holds PMBusBusy. Otherwise the tick returns and the timer
            ' keeps running.
            If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 And TotalDevices > 0 And Not PMBusBusy Then

                PMBusBusy = True
                ' Stopping the timer means no further Tick is raised during a slow read until the
                ' Start below, so ticks cannot pile up.
                tmrPMBus.[Stop]()

                Try
                    ' read PMBus register values
                    If ReadPMBusRegisters(SelectedGroupIndex, SelectedDeviceIndex, True) = 0 Then
                        ' itemIndex counts accepted commands in code order, so the nth accepted
                        ' command writes into row n of the list.
                        For Each command In SequoiaPMBusCommandList.SequoiaPMBusCommandByCode
                            If command.Type.Contains("R") Then

                                ' VB's And binds tighter than Or, so the last term reads (Customer =
                                ' "IXVEVO" And PMB_HP_EN = 1) without brackets. Together the terms
                                ' accept the same commands as PopulateSummary's two branches.
                                If command.Customer = "" Or command.Customer = "BRIRARA" Or (command.Customer = "TORRITIX" And PMB_TORRITIX_EN = 1) Or command.Customer = "IXVEVO" And PMB_HP_EN = 1 Then
                                    item = lvwSummary.Items(itemIndex)
                                    ' PMBusDecode turns loop A's cached hex for this code into the
                                    ' column 2 text.
                                    item.SubItems(2).Text = PMBusDecode(0, command, Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, command.Code))

                                    If LP1_NPH_MAX = 0 Then 'The chip is one phase only
                                        item.SubItems(3).Text = ""
                                    Else
                                        ' MFR_SPECIFIC_10 gets no loop B text here, so its column
                                        ' 3 keeps what it had: the empty string from
                                        ' PopulateSummary.
                                        If command.Command <> "MFR_SPECIFIC_10" Then
                                            item.SubItems(3).Text = PMBusDecode(1, command, Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(1, command.Code))
                                        End If
                                    End If

                                    itemIndex += 1
                                End If
                            End If
                        Next
                    End If


                    ' Runs whether or not the bulk read succeeded, so a failed read shows the last
                    ' cached status bits.
                    UpdateStatus()
                    ' A tick that throws leaves the timer stopped, so its error shows once; the button starts it again.
                    tmrPMBus.Start()
                Finally
                    ' Cleared in Finally, so an exception in the decode loop cannot leave the bus
                    ' marked busy and block Read, Write and later ticks.
                    PMBusBusy = False
                End Try

            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike Read and Write, which wait for the bus, this button does nothing while PMBusBusy is
    ''' set.
    ''' </summary>
    Private Sub btnReadOnce_Click(sender As Object, e As EventArgs) Handles btnReadOnce.Click
        If Not PMBusBusy Then
            PMBusBusy = True

            Try
                ReadOnce()
                UpdateStatus()
            Finally
                PMBusBusy = False
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Bulk-reads all commands and refreshes the summary value columns, counting rows the same way
    ''' as the timer, and returns ReadPMBusRegisters' error code. It does not touch PMBusBusy; its
    ''' callers RefreshForm, Read Once and Write handle that flag.
    ''' </summary>
    Private Function ReadOnce() As Integer
        Dim command As stPMBusCommand
        Dim item As ListViewItem
        Dim itemIndex As Integer = 0

        ' customer specific commands
        Dim PMB_TORRITIX_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.PMB_TORRITIX_EN)
        Dim PMB_HP_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.PMB_HP_EN)
        Dim LP1_NPH_MAX As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_MAX)

        If SelectedDeviceIndex <> -1 Then
            ' Same readiness test as the timer, minus the busy flag.
            If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 And TotalDevices > 0 Then

                ' read PMBus register values
                Dim errorCode As Integer = ReadPMBusRegisters(SelectedGroupIndex, SelectedDeviceIndex, False)
                ' Rows change only after a successful read. On failure the list keeps its previous
                ' text and the error code is still returned.
                If errorCode = 0 Then
                    For Each command In SequoiaPMBusCommandList.SequoiaPMBusCommandByCode
                        If command.Type.Contains("R") Then

                            If command.Customer = "" Or command.Customer = "BRIRARA" Or (command.Customer = "TORRITIX" And PMB_TORRITIX_EN = 1) Or command.Customer = "IXVEVO" And PMB_HP_EN = 1 Then
                                ' Items(itemIndex) throws when there are fewer rows than accepted
                                ' commands, so PopulateSummary must build the rows first, as
                                ' RefreshForm does.
                                item = lvwSummary.Items(itemIndex)
                                item.SubItems(2).Text = PMBusDecode(0, command, Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, command.Code))

                                If LP1_NPH_MAX = 0 Then 'The chip is one phase only
                                    item.SubItems(3).Text = ""
                                Else
                                    If command.Command <> "MFR_SPECIFIC_10" Then
                                        item.SubItems(3).Text = PMBusDecode(1, command, Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(1, command.Code))
                                    End If
                                End If

                                itemIndex += 1
                            End If
                        End If
                    Next
                End If

                Return errorCode
            End If
        End If
        ' Return Nothing from an Integer function yields 0, the value callers compare against for
        ' success, when no device is selected or it is not ready.
        Return Nothing
    End Function


    ''' <summary>
    ''' Chooses and configures the one editor for SelectedPMBusCommand from its Format and Command.
    ''' It hides every editor, resets the description box, shows one editor, then decides Write's
    ''' visibility and the description text. UpdateControl relies on the ranges and combo items set
    ''' here.
    ''' </summary>
    Private Sub SetupControl()
        Dim i, k As Integer
        Dim status(7) As String

        ' Texts for the STATUS_BYTE labels, index 0 for bit 7; the loop below copies status(k)
        ' into lblStatusByte(7 - k). The arrays that follow work the same way for the other status
        ' commands.
        status(0) = "Not Used"
        status(1) = "Unit is off"
        status(2) = "VOUT_OV_FAULT"
        status(3) = "VOUT_OC_FAULT"
        status(4) = "VIN_UV_FAULT"
        status(5) = "Temperature Fault"
        status(6) = "Comm, Memory, Logic Fault"
        status(7) = "None of the above"

        Dim statusVoutText(7) As String

        statusVoutText(0) = "VOUT_OV_FAULT"
        statusVoutText(1) = "Not Used"
        statusVoutText(2) = "Not Used"
        statusVoutText(3) = "VOUT_UV_FAULT"
        statusVoutText(4) = "VOUT_MAX_WARNING"
        statusVoutText(5) = "Not Used"
        statusVoutText(6) = "Not Used"
        statusVoutText(7) = "Not Used"

        Dim statusIoutText(7) As String

        statusIoutText(0) = "IOUT_OC_FAULT"
        statusIoutText(1) = "Not Used"
        statusIoutText(2) = "IOUT_OC_WARNING"
        statusIoutText(3) = "Not Used"
        statusIoutText(4) = "Current Share Fault"
        statusIoutText(5) = "Not Used"
        statusIoutText(6) = "Not Used"
        statusIoutText(7) = "Not Used"

        Dim statusTempText(7) As String

        statusTempText(0) = "OT_FAULT"
        statusTempText(1) = "OT_WARNING"
        statusTempText(2) = "Not Used"
        statusTempText(3) = "Not Used"
        statusTempText(4) = "Reserved"
        statusTempText(5) = "Reserved"
        statusTempText(6) = "Reserved"
        statusTempText(7) = "Reserved"

        Dim statusInputText(7) As String

        statusInputText(0) = "VIN_OV_FAULT"
        statusInputText(1) = "Not Used"
        statusInputText(2) = "Not Used"
        statusInputText(3) = "VIN_UV_FAULT"
        statusInputText(4) = "Unit Off for Low Input Voltage"
        statusInputText(5) = "IIN_OC_FAULT"
        statusInputText(6) = "IIN_OC_WARNING"
        statusInputText(7) = "Not Used"

        Dim statusCmlText(7) As String

        statusCmlText(0) = "Invalid or Unsupported Command"
        statusCmlText(1) = "Range Error on Data"
        statusCmlText(2) = "Packet Error Check Failed"
        statusCmlText(3) = "Memory Fault Detected"
        statusCmlText(4) = "Not Used"
        statusCmlText(5) = "Reserved"
        statusCmlText(6) = "Other Faults"
        statusCmlText(7) = "Not Used"

        Dim statusUserDefined(7) As String
        statusUserDefined(0) = "Not Used"
        statusUserDefined(1) = "Not Used"
        statusUserDefined(2) = "Not Used"
        statusUserDefined(3) = "Not Used"
        statusUserDefined(4) = "Not Used"
        statusUserDefined(5) = "Not Used"
        statusUserDefined(6) = "Driver Fault"
        statusUserDefined(7) = "Not Used"

        ' clear read and write check signs
        picRead.Image = Nothing
        ' Clearing both marks keeps a success or failure icon from carrying over to a newly chosen
        ' command.
        picWrite.Image = Nothing

        ' make all control invisible
        ucControlBits.Visible = False
        ucStatusWord.Visible = False
        ucNumericUpDown.Visible = False
        ucStatusByte.Visible = False
        ucStatusWord.Visible = False
        ucComboBox.Visible = False
        ucOnOffConfig.Visible = False
        ucCapability.Visible = False
        ucCommonCbo.Visible = False
        ucCommonNud.Visible = False
        ucCommonTxt.Visible = False
        ucMfrSpecific10.Visible = False
        ucMfrSpecific44.Visible = False

        ' for readonly display
        txtPMBus.Visible = True
        ' Default placement of the description box. Status Byte, ON_OFF_CONFIG and MFR_SPECIFIC_10
        ' move and shrink it below their taller editors, and Status Word hides it.
        txtPMBus.Location = New Point(12, 130)
        txtPMBus.Size = New Size(263, 367)

        ' The Type test after this Select Case sets Write's visibility again, so it overrides
        ' whatever the cases below assign to btnWrite.Visible.
        btnRead.Visible = True
        btnWrite.Visible = True
        btnWrite.Text = "Write"

        Select Case SelectedPMBusCommand.Format
            ' Each case makes one editor visible. A Format that no case lists shows only the
            ' description box and the buttons.
            Case "Control Bits"
                ucControlBits.Visible = True

            ' Send-byte commands have no data to read back, so only Write is offered.
            Case "Send Byte"
                btnRead.Visible = False

            Case "VID Table"
                ' VID values are edited as raw codes 0 to 255 shown in hex. The unit labels get a
                ' fixed "0.000V" text rather than a decoded voltage.
                ucNumericUpDown.Visible = True
                For i = 0 To 1
                    nudLoop(i).ReadOnly = False
                    nudLoop(i).Enabled = True
                    nudLoop(i).DecimalPlaces = 0
                    nudLoop(i).Minimum = 0
                    nudLoop(i).Maximum = 255
                    nudLoop(i).Increment = 1
                    nudLoop(i).Hexadecimal = True
                    ucNumericUpDown.lblLoopAUnit.Text = "0.000" & "V"
                    ucNumericUpDown.lblLoopBUnit.Text = "0.000" & "V"
                Next

            Case "Linear Format"
                Select Case SelectedPMBusCommand.Command
                    ' This limit uses the single shared NumericUpDown, with a fixed maximum of
                    ' 2047 instead of the command's Max.
                    Case PMB_IIN_OC_WARN_LIMIT
                        ucCommonNud.Visible = True
                        ucCommonNud.nudLoop.DecimalPlaces = SelectedPMBusCommand.DecimalPlaces
                        ucCommonNud.nudLoop.Minimum = SelectedPMBusCommand.Min
                        ucCommonNud.nudLoop.Maximum = 2047
                        ucCommonNud.nudLoop.Increment = SelectedPMBusCommand.Delta
                        ucCommonNud.nudLoop.Hexadecimal = False

                        ucCommonNud.lblUnit.Text = SelectedPMBusCommand.Unit
                    ' These input-side values are one setting for both loops, so they use the
                    ' single shared NumericUpDown. UpdatePMBusRegister writes its value into both
                    ' loop entries.
                    Case PMB_VIN_ON, PMB_VIN_OFF, PMB_VIN_OV_FAULT_LIMIT, PMB_VIN_UV_FAULT_LIMIT, "READ_PIN", "READ_IIN", "READ_VIN"
                        ucCommonNud.Visible = True
                        ucCommonNud.nudLoop.DecimalPlaces = SelectedPMBusCommand.DecimalPlaces
                        ucCommonNud.nudLoop.Minimum = SelectedPMBusCommand.Min
                        ucCommonNud.nudLoop.Maximum = SelectedPMBusCommand.Max
                        ucCommonNud.nudLoop.Increment = SelectedPMBusCommand.Delta
                        ucCommonNud.nudLoop.Hexadecimal = False

                        ucCommonNud.lblUnit.Text = SelectedPMBusCommand.Unit
                    ' Every other linear command gets one NumericUpDown per loop, both set from
                    ' the command's DecimalPlaces, Min, Max and Delta.
                    Case Else
                        ucNumericUpDown.Visible = True
                        For i = 0 To 1
                            nudLoop(i).DecimalPlaces = SelectedPMBusCommand.DecimalPlaces
                            nudLoop(i).Minimum = SelectedPMBusCommand.Min
                            nudLoop(i).Maximum = SelectedPMBusCommand.Max
                            nudLoop(i).Increment = SelectedPMBusCommand.Delta
                            nudLoop(i).Hexadecimal = False

                            ucNumericUpDown.lblLoopAUnit.Text = SelectedPMBusCommand.Unit
                            ucNumericUpDown.lblLoopBUnit.Text = SelectedPMBusCommand.Unit
                            ' Types R_1 and R_2 mark read-only commands. Their boxes are made
                            ' read-only and disabled, so the user can neither type nor step a
                            ' value.
                            If SelectedPMBusCommand.Type = "R_1" Or SelectedPMBusCommand.Type = "R_2" Then
                                nudLoop(i).ReadOnly = True
                                nudLoop(i).Enabled = False
                            Else
                                nudLoop(i).ReadOnly = False
                                nudLoop(i).Enabled = True
                            End If
                        Next

                End Select

            ' Direct values are edited in engineering units with Increment set to Delta.
            ' UpdateControl multiplies the raw count by Increment and UpdatePMBusRegister divides
            ' by it, so Delta is the scale in both directions.
            Case "Direct"
                ucNumericUpDown.Visible = True
                For i = 0 To 1
                    nudLoop(i).DecimalPlaces = SelectedPMBusCommand.DecimalPlaces
                    nudLoop(i).Minimum = SelectedPMBusCommand.Min
                    nudLoop(i).Maximum = SelectedPMBusCommand.Max
                    nudLoop(i).Increment = SelectedPMBusCommand.Delta
                    nudLoop(i).Hexadecimal = False

                    ucNumericUpDown.lblLoopAUnit.Text = SelectedPMBusCommand.Unit
                    ucNumericUpDown.lblLoopBUnit.Text = SelectedPMBusCommand.Unit
                    ' Read-only direct commands only get ReadOnly = True; the boxes stay enabled,
                    ' unlike in the linear case.
                    If SelectedPMBusCommand.Type = "R_1" Or SelectedPMBusCommand.Type = "R_2" Then
                        nudLoop(i).ReadOnly = True
                    Else
                        nudLoop(i).ReadOnly = False
                    End If
                Next

            ' All status-byte commands share one bit-label editor. The Select below renames its
            ' labels to suit the chosen status command.
            Case "Status Byte"
                ucStatusByte.Visible = True

                ' text display
                txtPMBus.Location = New Point(12, 261)
                txtPMBus.Size = New Size(263, 225)

                Select Case SelectedPMBusCommand.Command
                    Case "STATUS_BYTE"
                        For k = 0 To 7
                            lblStatusByte(7 - k).Text = status(k)
                        Next
                        btnWrite.Visible = False
                    Case "STATUS_VOUT"
                        For k = 0 To 7
                            lblStatusByte(7 - k).Text = statusVoutText(k)
                        Next
                    Case "STATUS_IOUT"
                        For k = 0 To 7
                            lblStatusByte(7 - k).Text = statusIoutText(k)
                        Next
                    Case "STATUS_INPUT"
                        For k = 0 To 7
                            lblStatusByte(7 - k).Text = statusInputText(k)
                        Next
                    Case "STATUS_TEMPERATURE"
                        For k = 0 To 7
                            lblStatusByte(7 - k).Text = statusTempText(k)
                        Next
                    Case "STATUS_CML"
                        For k = 0 To 7
                            lblStatusByte(7 - k).Text = statusCmlText(k)
                        Next
                    Case "STATUS_MFR_SPECIFIC"
                        For k = 0 To 7
                            lblStatusByte(7 - k).Text = statusUserDefined(k)
                        Next

                End Select
            ' The sixteen-bit editor needs the space the description box would use, so the box is
            ' hidden.
            Case "Status Word"
                btnWrite.Visible = False
                ucStatusWord.Visible = True
                txtPMBus.Visible = False
            ' Each Varies command has its own encoding and its own combo contents. The item order
            ' is a contract: UpdateControl selects by index from the read value and
            ' UpdatePMBusRegister writes a code by index, so reordering items changes what gets
            ' written.
            Case "Varies"
                ' Both loop combos are cleared so items from the previous command do not pile up.
                ' ucCommonCbo is cleared only in the cases that use it.
                cboLoop(0).Items.Clear()
                cboLoop(1).Items.Clear()
                cboLoop(0).Text = ""
                cboLoop(1).Text = ""
                Select Case SelectedPMBusCommand.Command
                    ' Items 0 to 5 match the codes UpdatePMBusRegister writes: 00, 80, 94, 98, A4,
                    ' A8. For example, "98" is 10011000, which UpdateControl and PMBusDecode map
                    ' back to index 3.
                    Case PMB_OPERATION
                        Dim cboArray() = {"Unit Off", "VOUT_COMMAND", "MARGIN_LOW ignore faults", "MARGIN_LOW act on faults", "MARGIN_HIGH ignore faults", _
                                          "MARGIN_HIGH act on faults"}
                        ucComboBox.Visible = True
                        For Each item In cboArray
                            cboLoop(0).Items.Add(item)
                            cboLoop(1).Items.Add(item)
                        Next

                    ' The on/off editor has its own two combos per loop. UpdateControl sets their
                    ' indexes from single bits of the cached byte.
                    Case PMB_ON_OFF_CONFIG
                        ' text display
                        ucOnOffConfig.Visible = True
                        txtPMBus.Location = New Point(12, 162)
                        txtPMBus.Size = New Size(263, 335)

                    ' One setting for the whole device: the shared combo's index 0 to 3 becomes
                    ' code 00, 20, 40 or 80, written to both loops.
                    Case PMB_WRITE_PROTECT
                        Dim cboArray() = {"Enable all commands", "Disable all commands except 00, 01, 02, 10, 21", _
                                          "Disable all commands except 00, 01, 10", "Disable all commands except 10"}
                        ucCommonCbo.Visible = True
                        ucCommonCbo.cboLoop.Items.Clear()
                        For Each item In cboArray
                            ucCommonCbo.cboLoop.Items.Add(item)
                        Next

                    Case PMB_CAPABILITY
                        ucCapability.Visible = True

                    Case PMB_VOUT_MODE
                        Dim cboArray() = {"VR12 VID table", "VR12.5 VID table"}
                        ucComboBox.Visible = True
                        For Each item In cboArray
                            cboLoop(0).Items.Add(item)
                            cboLoop(1).Items.Add(item)
                        Next

                    ' 31 labels, one for each entry of the 31-entry code arrays in UpdateControl,
                    ' PMBusDecode and UpdatePMBusRegister. Position n here and position n in those
                    ' arrays describe the same setting.
                    Case PMB_TON_DELAY
                        Dim cboArray() = {"0.2ms", "0.4ms", "0.6ms", "0.8ms", "1.0ms", "1.2ms", "1.4ms", "1.6ms", "2.0ms", _
                                            "2.4ms", "2.8ms", "3.2ms", "4.0ms", "4.8ms", "5.6ms", "6.4ms", "8.0ms", _
                                            "9.6ms", "11.2ms", "12.8ms", "16.0ms", "19.2ms", "22.4ms", "25.6ms", "32.0ms", _
                                            "38.4ms", "44.8ms", "51.2ms", "64.0ms", "76.75ms", "89.6ms"}
                        ucComboBox.Visible = True
                        For Each item In cboArray
                            cboLoop(0).Items.Add(item)
                            cboLoop(1).Items.Add(item)
                        Next

                    Case PMB_VOUT_OV_FAULT_LIMIT
                        ' Eight fixed thresholds. The same numbers form VoutIndex in
                        ' UpdatePMBusRegister, and UpdateControl maps a read value back through
                        ' the bands between them.
                        Dim cboArray() = {"1.2V", "1.5V", "1.8V", "2.1V", "2.4V", "2.8V", "3.1V", "3.45V"}
                        ucComboBox.Visible = True
                        For Each item In cboArray
                            cboLoop(0).Items.Add(item)
                            cboLoop(1).Items.Add(item)
                        Next
                    Case PMB_VOUT_UV_FAULT_LIMIT
                        ' Steps of 0.1 V, so UpdateControl can turn a value into an index as value
                        ' / 0.1 - 1; for example, 0.3 V gives index 2.
                        Dim cboArray() = {"0.1V", "0.2V", "0.3V", "0.4V", "0.5V", "0.6V", "0.7V", "0.8V"}

                        ucComboBox.Visible = True
                        For Each item In cboArray
                            cboLoop(0).Items.Add(item)
                            cboLoop(1).Items.Add(item)
                        Next

                    Case PMB_VOUT_OV_FAULT_RESPONSE, PMB_VOUT_UV_FAULT_RESPONSE, PMB_IOUT_OC_FAULT_RESPONSE, PMB_OT_FAULT_RESPONSE, PMB_VIN_OV_FAULT_RESPONSE
                        ' Indexes 0, 1 and 2 are written as 00, 80 and B9 for these commands, and
                        ' as 00, C0 and F9 for IOUT_OC_FAULT_RESPONSE. The same code goes to both
                        ' loops.
                        Dim cboArray() = {"No shutdown", "Latched shutdown", "hiccup shutdown"}
                        ucCommonCbo.cboLoop.Items.Clear()
                        ucCommonCbo.Visible = True
                        For Each item In cboArray
                            ucCommonCbo.cboLoop.Items.Add(item)
                        Next

                    ' Only one response is offered here, and UpdatePMBusRegister writes nothing
                    ' for this command.
                    Case PMB_VIN_UV_FAULT_RESPONSE
                        ucCommonCbo.cboLoop.Items.Clear()
                        ucCommonCbo.Visible = True
                        ucCommonCbo.cboLoop.Items.Add("Hiccup shutdown")

                    Case PMB_MFR_SPECIFIC_08
                        ' The index itself is the value written: UpdatePMBusRegister stores it as
                        ' two hex digits, e.g. "85%" at index 5 becomes "05", and reading takes
                        ' the value mod 8.
                        Dim cboArray() = {"0%", "20%", "50%", "60%", "70%", "85%", "90%", "100%"}
                        ucComboBox.Visible = True
                        For Each item In cboArray
                            cboLoop(0).Items.Add(item)
                            cboLoop(1).Items.Add(item)
                        Next
                    ' The MFR_SPECIFIC_10 editor shows loop A only. The description box moves down
                    ' below the taller editor.
                    Case "MFR_SPECIFIC_10"
                        ucMfrSpecific10.Visible = True
                        txtPMBus.Location = New Point(12, 197)
                        txtPMBus.Size = New Size(263, 300)

                    Case "MFR_SPECIFIC_44"
                        ucMfrSpecific44.Visible = True

                End Select
            ' Free hex entry. UpdateControl sets the length limit, fills the box, and for "read
            ' only" disables it.
            Case "CommonTxt", "read only"
                ucCommonTxt.Visible = True
                ucCommonTxt.txtBox.Text = ""

        End Select

        ' This test has the final say over Write: any Type containing W or SEND shows it, and
        ' anything else hides it.
        If SelectedPMBusCommand.Type.Contains("W") Or SelectedPMBusCommand.Type.Contains("SEND") Then
            btnWrite.Visible = True
        Else
            btnWrite.Visible = False
        End If

        ' The description marks line breaks with the four literal characters \n\l, since VB string
        ' literals have no escapes. Each marker becomes vbNewLine, e.g. "a \n\l b" shows as "a "
        ' and " b" on two lines.
        Dim strDesc As String = SelectedPMBusCommand.Description
        Dim desc As String = ""
        While strDesc <> ""
            Dim index As Integer = strDesc.IndexOf("\n\l")
            If index <> -1 Then
                desc &= strDesc.Substring(0, index) & vbNewLine
            Else
                desc &= strDesc
                Exit While
            End If
            ' Skips past the four-character marker before searching again. The loop ends once no
            ' marker remains and the tail has been added.
            strDesc = strDesc.Substring(index + 4)
        End While
        txtPMBus.Text = desc

    End Sub


    ''' <summary>
    ''' Fills the editor SetupControl showed with the cached hex of SelectedPMBusCommand, decoding
    ''' according to Format. Loop A comes from PMBusData(0, code) and loop B from PMBusData(1,
    ''' code). Linear and direct results are clamped first, because setting NumericUpDown.Value
    ''' outside Minimum..Maximum throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub UpdateControl()
        Dim j, i, k As Integer
        Dim bin As String
        Dim itemData As Integer

        ' VID Table type
        Dim VID_MODE_0 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_VID_TABLE)
        Dim VID_MODE_1 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_VID_TABLE)

        Dim OUTPUT_VID_MODE() As Integer = {VID_MODE_0, VID_MODE_1}


        ' for N2P calculation
        Dim N As Single
        Dim P As Single
        Dim Y As Single
        Dim value As Single

        'control update
        j = 0
        Select Case SelectedPMBusCommand.Format
            Case "Control Bits"
                For i = 0 To 1
                    ' Character k of the binary text goes to lblControlBit(i, 7 - k), so the first
                    ' character lands on bit 7.
                    bin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code), -1)
                    For k = 0 To 7
                        lblControlBit(i, 7 - k).Text = bin.Substring(k, 1)
                    Next
                Next
            Case "Send Byte"


            Case "VID Table"
                For i = 0 To 1
                    itemData = Hex2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code))
                    ' Only the low byte is kept. For example, hex "0165" = 357 gives 357 Mod 256 =
                    ' 101, which the hex box shows as 65.
                    nudLoop(i).Value = (itemData Mod 256)
                Next

            Case "Linear Format"
                Select Case SelectedPMBusCommand.Command
                    ' These commands share one box, so only loop A's value is decoded and shown.
                    Case PMB_VIN_ON, PMB_VIN_OFF, PMB_VIN_OV_FAULT_LIMIT, PMB_VIN_UV_FAULT_LIMIT, PMB_IIN_OC_WARN_LIMIT, _
                        "READ_PIN", "READ_VIN", "READ_IIN"
                        bin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code), -1)

                        ' In a linear word the first five bits are the signed exponent N and the
                        ' remaining bits the mantissa Y. For example, "E844" is 11101 00001000100,
                        ' so N = -3, Y = 68 and the value is 68 × 2^-3 = 8.5.
                        Y = Sbin2Sng(bin.Substring(5))
                        N = Sbin2Sng(bin.Substring(0, 5))
                        value = Y * 2 ^ (N)

                        ' Clamped to the box range, because NumericUpDown.Value throws for values
                        ' outside Minimum..Maximum.
                        If value < ucCommonNud.nudLoop.Minimum Then
                            ucCommonNud.nudLoop.Value = ucCommonNud.nudLoop.Minimum
                        ElseIf value > ucCommonNud.nudLoop.Maximum Then
                            ucCommonNud.nudLoop.Value = ucCommonNud.nudLoop.Maximum
                        Else
                            ucCommonNud.nudLoop.Value = value
                        End If

                    ' The whole word is the mantissa and the exponent is fixed at -9; for example,
                    ' a mantissa of 512 gives 512 × 2^-9 = 1.0.
                    Case "MFR_SPECIFIC_04"
                        For i = 0 To 1
                            bin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code), -1)

                            Y = Sbin2Sng(bin)
                            N = -9
                            value = Y * 2 ^ (N)

                            If value < nudLoop(i).Minimum Then
                                nudLoop(i).Value = nudLoop(i).Minimum
                            ElseIf value > nudLoop(i).Maximum Then
                                nudLoop(i).Value = nudLoop(i).Maximum
                            Else
                                nudLoop(i).Value = value
                            End If
                        Next

                    Case Else
                        For i = 0 To 1
                            bin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code), -1)

                            Y = Sbin2Sng(bin.Substring(5))
                            N = Sbin2Sng(bin.Substring(0, 5))
                            value = Y * 2 ^ (N)

                            If value < nudLoop(i).Minimum Then
                                nudLoop(i).Value = nudLoop(i).Minimum
                            ElseIf value > nudLoop(i).Maximum Then
                                nudLoop(i).Value = nudLoop(i).Maximum
                            Else
                                nudLoop(i).Value = value
                            End If
                        Next
                End Select

            Case "Direct"
                For i = 0 To 1

                    bin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code), -1)

                    ' Raw count times the step: a count of 20 with Increment 0.5 gives 10.0. This
                    ' works only because SetupControl has already set Increment to the command's
                    ' Delta.
                    value = Sbin2Sng(bin) * nudLoop(i).Increment

                    If value < nudLoop(i).Minimum Then
                        nudLoop(i).Value = nudLoop(i).Minimum
                    ElseIf value > nudLoop(i).Maximum Then
                        nudLoop(i).Value = nudLoop(i).Maximum
                    Else
                        nudLoop(i).Value = value
                    End If
                Next

            Case "Varies"
                Select Case SelectedPMBusCommand.Command
                    ' Bits are read MSB first. 00 in bits 7-6 means Unit Off; 10 with 00 in bits
                    ' 5-4 means VOUT_COMMAND; otherwise bits 5-2 pick a margin mode. For example,
                    ' "A4" = 10100100 has bits 5-2 = 1001 and gives index 4. Any other pattern
                    ' clears the selection.
                    Case PMB_OPERATION    ' 01h
                        For i = 0 To 1
                            bin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code), -1)
                            If bin.Substring(0, 2) = "00" Then
                                cboLoop(i).SelectedIndex = 0
                            ElseIf bin.Substring(0, 2) = "10" Then
                                If bin.Substring(2, 2) = "00" Then
                                    cboLoop(i).SelectedIndex = 1
                                Else
                                    Select Case bin.Substring(2, 4)
                                        Case "0101"
                                            cboLoop(i).SelectedIndex = 2
                                        Case "0110"
                                            cboLoop(i).SelectedIndex = 3
                                        Case "1001"
                                            cboLoop(i).SelectedIndex = 4
                                        Case "1010"
                                            cboLoop(i).SelectedIndex = 5
                                        Case Else
                                            cboLoop(i).SelectedIndex = -1
                                    End Select
                                End If
                            Else
                                cboLoop(i).SelectedIndex = -1
                            End If
                        Next

                    Case PMB_WRITE_PROTECT
                        ' The value is compared as text with the exact codes UpdatePMBusRegister
                        ' writes. A cached value in another form, such as lowercase or a single
                        ' digit, selects nothing.
                        Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code)
                            Case "00"
                                ucCommonCbo.cboLoop.SelectedIndex = 0
                            Case "20"
                                ucCommonCbo.cboLoop.SelectedIndex = 1
                            Case "40"
                                ucCommonCbo.cboLoop.SelectedIndex = 2
                            Case "80"
                                ucCommonCbo.cboLoop.SelectedIndex = 3
                            Case Else
                                ucCommonCbo.cboLoop.SelectedIndex = -1
                        End Select

                    Case PMB_CAPABILITY
                        ' The first character is the PEC flag, the next two the bus-speed field
                        ' and the fourth the SMBALERT flag. Only the speed patterns 00 and 01 get
                        ' a speed text.
                        bin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code), -1)
                        If bin.Substring(0, 1) = "0" Then
                            ucCapability.lblCapability1.Text = "1. Packet error checking is not supported"
                        Else
                            ucCapability.lblCapability1.Text = "1. Packet error checking is supported"
                        End If

                        Select Case bin.Substring(1, 2)
                            Case "00"
                                ucCapability.lblCapability2.Text = "2. Maximum supported bus speed is 100 KH"
                            Case "01"
                                ucCapability.lblCapability2.Text = "2. Maximum supported bus speed is 400 KH"
                            Case Else
                                ucCapability.lblCapability2.Text = "2. Reserved"
                        End Select

                        If bin.Substring(3, 1) = "0" Then
                            ucCapability.lblCapability3.Text = "3. The device does not have a SMBALERT pin"
                        Else
                            ucCapability.lblCapability3.Text = "3. The device does have a SMBALERT pin"
                        End If

                    ' Each loop's value is matched as text against the two codes written for the
                    ' two items; any other value clears the selection.
                    Case PMB_VOUT_MODE
                        For i = 0 To 1
                            Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code)
                                Case "21"
                                    cboLoop(i).SelectedIndex = 0
                                Case "22"
                                    cboLoop(i).SelectedIndex = 1
                                Case Else
                                    cboLoop(i).SelectedIndex = -1
                            End Select
                        Next


                    Case PMB_TON_DELAY
                        Dim deltaTimeIndex() As String = {"E801", "E803", "E805", "E806", "E808", "E809", "E80B", "E80D", _
                                                          "E810", "E813", "E816", "E819", "E820", "E826", "E82D", "E833", _
                                                          "E840", "E84D", "E859", "E866", "E880", "E899", "E8B3", "E8CD", _
                                                          "E900", "E933", "E966", "E999", "EA00", "EA66", "EACD"}
                        For i = 0 To 1
                            ' IndexOf gives the position of the cached code in the 31-entry table,
                            ' and that position is the combo index. A code not in the table gives
                            ' -1, which clears the selection.
                            cboLoop(i).SelectedIndex = Array.IndexOf(deltaTimeIndex, Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code))
                        Next

                    Case PMB_VOUT_OV_FAULT_LIMIT
                        For i = 0 To 1
                            bin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code), -1)
                            N = Sbin2Sng(bin.Substring(0, 5))
                            ' Rounded to two decimals before banding. For example, index 7 is
                            ' written as round(3.45 × 256) = 883, which reads back as 883 / 256 =
                            ' 3.449, rounds to 3.45 and falls in the last band.
                            P = Math.Round(Sbin2Sng(bin.Substring(5)) * 2 ^ (N), 2)

                            ' Each band runs from one listed threshold up to the next, so a value
                            ' just below a threshold picks the lower item: 1.49 gives index 0, 1.5
                            ' gives index 1.
                            Select Case P
                                Case Is < 1.5
                                    cboLoop(i).SelectedIndex = 0
                                Case Is < 1.8
                                    cboLoop(i).SelectedIndex = 1
                                Case Is < 2.1
                                    cboLoop(i).SelectedIndex = 2
                                Case Is < 2.4
                                    cboLoop(i).SelectedIndex = 3
                                Case Is < 2.8
                                    cboLoop(i).SelectedIndex = 4
                                Case Is < 3.1
                                    cboLoop(i).SelectedIndex = 5
                                Case Is < 3.4
                                    cboLoop(i).SelectedIndex = 6
                                Case Else
                                    cboLoop(i).SelectedIndex = 7
                            End Select
                        Next

                    Case PMB_VOUT_UV_FAULT_LIMIT
                        For i = 0 To 1
                            bin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code), -1)
                            N = Sbin2Sng(bin.Substring(0, 5))
                            P = Math.Round(Sbin2Sng(bin.Substring(5)) * 2 ^ (N), 1)
                            ' The index comes from the rounded value: 0.3 / 0.1 = 3, minus 1,
                            ' gives index 2. A write of 0.3 V stores round(0.3 × 256) = 77, and 77
                            ' / 256 = 0.3008 rounds back to 0.3.
                            cboLoop(i).SelectedIndex = CInt(P / 0.1) - 1
                        Next

                    Case PMB_VOUT_OV_FAULT_RESPONSE, PMB_VOUT_UV_FAULT_RESPONSE, PMB_OT_FAULT_RESPONSE, PMB_VIN_OV_FAULT_RESPONSE
                        bin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code), -1)
                        ' Any value whose top two bits are 00 counts as No shutdown. The other two
                        ' items need the exact bytes 80 and B9 that UpdatePMBusRegister writes,
                        ' and anything else clears the selection. Only loop A is examined, to
                        ' match the single shared combo.
                        If bin.Substring(0, 2) = "00" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 0
                        ElseIf bin = "10000000" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 1
                        ElseIf bin = "10111001" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 2
                        Else
                            ucCommonCbo.cboLoop.SelectedIndex = -1
                        End If

                    ' Same rule, with this command's codes C0 and F9.
                    Case PMB_IOUT_OC_FAULT_RESPONSE
                        bin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code), -1)
                        If bin.Substring(0, 2) = "00" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 0
                        ElseIf bin = "11000000" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 1
                        ElseIf bin = "11111001" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 2
                        Else
                            ucCommonCbo.cboLoop.SelectedIndex = -1
                        End If

                    Case PMB_VIN_UV_FAULT_RESPONSE
                        ucCommonCbo.cboLoop.SelectedIndex = 0

                    Case PMB_MFR_SPECIFIC_08
                        For i = 0 To 1
                            bin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code), -1)
                            ' Value mod 8 is the index, the reverse of UpdatePMBusRegister writing
                            ' the index itself; for example, "06" gives index 6, "90%".
                            j = Bin2Int(bin, False) Mod 8
                            cboLoop(i).SelectedIndex = j
                        Next

                    ' Character 3 (bit 4) clear means index 0 whatever follows. Otherwise
                    ' characters 4-5 pick index 1 to 3, and character 6 (bit 1) picks EN logic low
                    ' or high. For example, "1F" = 00011111 gives index 3 and EN high, which is
                    ' what UpdatePMBusRegister writes for those choices.
                    Case PMB_ON_OFF_CONFIG    ' 02h
                        For i = 0 To 1
                            bin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code), -1)
                            If bin.Substring(3, 1) = "0" Then
                                cboOnOffConfig(i).SelectedIndex = 0
                            Else
                                Select Case bin.Substring(4, 2)
                                    Case "10"
                                        cboOnOffConfig(i).SelectedIndex = 1
                                    Case "01"
                                        cboOnOffConfig(i).SelectedIndex = 2
                                    Case "11"
                                        cboOnOffConfig(i).SelectedIndex = 3
                                    Case Else
                                        cboOnOffConfig(i).SelectedIndex = -1
                                End Select
                            End If
                            If bin.Substring(6, 1) = "0" Then
                                cboEnLogic(i).SelectedIndex = 0
                            Else
                                cboEnLogic(i).SelectedIndex = 1
                            End If
                        Next

                    Case "MFR_SPECIFIC_10"
                        ' Loop A only. Reading MSB first: character 1 is the enable flag,
                        ' characters 2-4 the acquisition window, character 5 the mask flag, and
                        ' the rest the alert threshold. This is the same layout
                        ' UpdatePMBusRegister packs.
                        bin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code), -1)
                        ucMfrSpecific10.chkImaxEventEnable.Checked = Str2Bln(bin.Substring(1, 1))
                        ucMfrSpecific10.nudIoutAcqWindow.Value = Bin2Int(bin.Substring(2, 3), False)
                        ucMfrSpecific10.radMask.Checked = Str2Bln(bin.Substring(5, 1))
                        ucMfrSpecific10.nudIoutAlertThresh.Value = Bin2Int(bin.Substring(6), False)

                    Case "MFR_SPECIFIC_44"
                        ' The cached value holds two fields. Its first two hex digits are read as
                        ' a mantissa with exponent -9 and shown with three decimals. The next two
                        ' are split into exponent and mantissa, like a linear word, and shown as a
                        ' whole number.
                        bin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code).Substring(0, 2), -1)
                        Y = Sbin2Sng(bin)
                        N = -9
                        value = Y * 2 ^ (N)
                        ucMfrSpecific44.txtLoopAVout.Text = Format(value, "0.000")

                        bin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code).Substring(2, 2), -1)
                        Y = Sbin2Sng(bin.Substring(5))
                        N = Sbin2Sng(bin.Substring(0, 5))
                        value = Y * 2 ^ (N)
                        ucMfrSpecific44.txtLoopAIout.Text = Format(value, "0")

                        bin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(1, SelectedPMBusCommand.Code).Substring(0, 2), -1)
                        Y = Sbin2Sng(bin)
                        N = -9
                        value = Y * 2 ^ (N)
                        ucMfrSpecific44.txtLoopBVout.Text = Format(value, "0.000")

                        bin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(1, SelectedPMBusCommand.Code).Substring(2, 2), -1)
                        Y = Sbin2Sng(bin.Substring(5))
                        N = Sbin2Sng(bin.Substring(0, 5))
                        value = Y * 2 ^ (N)
                        ucMfrSpecific44.txtLoopBIout.Text = Format(value, "0")

                End Select

            Case "Status Byte"
                For i = 0 To 1
                    ' Set bits paint their label salmon and clear bits white. The label text is
                    ' blanked here, and UpdatePMBusRegister reads a blank text as a 0 bit.
                    bin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code), 2)

                    For k = 0 To 7
                        lblByte(i, 7 - k).Text = ""
                        If bin.Substring(k, 1) = 0 Then
                            lblByte(i, 7 - k).BackColor = Color.White
                        Else
                            lblByte(i, 7 - k).BackColor = Color.Salmon
                        End If
                    Next
                Next

            Case "Status Word"
                For i = 0 To 1
                    ' Sixteen characters, where character k is bit 15 - k.
                    bin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code), 4)

                    For k = 0 To 15
                        If bin.Substring(k, 1) = 0 Then
                            lblWord(i, 15 - k).BackColor = Color.White
                        Else
                            lblWord(i, 15 - k).BackColor = Color.Salmon
                        End If
                    Next
                Next

            Case "read only"
                ucCommonTxt.Enabled = False
                ' Loop A's raw hex, shown as stored in a disabled box.
                ucCommonTxt.txtBox.Text = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code)

            Case "CommonTxt"
                ucCommonTxt.Enabled = True
                ' Two hex digits per data byte, so a 2-byte command allows four characters.
                ucCommonTxt.txtBox.MaxLength = SelectedPMBusCommand.NumberOfBytes * 2
                ' i has not been assigned on this path, so loop A's data are shown, padded on the
                ' left with zeros to full width; for example, "1F" for 2 bytes becomes "001F".
                ucCommonTxt.txtBox.Text = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code).PadLeft(SelectedPMBusCommand.NumberOfBytes * 2, "0")


        End Select


    End Sub

    ''' <summary>
    ''' Turns one loop's cached hex into display text for the summary and the CSV export. Varies
    ''' commands use tables or bit tests that match UpdateControl's, VID, linear and direct values
    ''' are computed, and any other format is shown raw with a 0x prefix.
    ''' </summary>
    Private Function PMBusDecode(ByVal loopIndex As Integer, ByVal pmbCommand As stPMBusCommand, ByVal data As String) As String

        ' VID Table type
        Dim VID_MODE_0 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_VID_TABLE)
        ' Both table modes are read on every call; loopIndex picks the one used below.
        Dim VID_MODE_1 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_VID_TABLE)
        Dim OUTPUT_VID_MODE() As Integer = {VID_MODE_0, VID_MODE_1}

        ' for N2P calculation
        Dim N As Single
        Dim P As Single
        Dim Y As Single
        Dim bin As String


        ' define listview display
        ' for varies type, need to customized display format
        Select Case pmbCommand.Format

            Case "Varies"

                Select Case pmbCommand.Command

                    ' Same bit tests as UpdateControl's OPERATION case, but returning the item
                    ' text instead of an index. Patterns that match no item give "Invalid register
                    ' values".
                    Case PMB_OPERATION
                        bin = Hex2Bin(data, -1)
                        If bin.Substring(0, 2) = "00" Then
                            Return "Unit Off"
                        ElseIf bin.Substring(0, 2) = "10" Then
                            If bin.Substring(2, 2) = "00" Then
                                Return "VOUT_COMMAND"
                            Else
                                Select Case bin.Substring(2, 4)
                                    Case "0101"
                                        Return "MARGIN_LOW ignore faults"
                                    Case "0110"
                                        Return "MARGIN_LOW act on faults"
                                    Case "1001"
                                        Return "MARGIN_HIGH ignore faults"
                                    Case "1010"
                                        Return "MARGIN_HIGH act on faults"
                                    Case Else
                                        Return "Invalid register values"
                                End Select
                            End If
                        Else
                            Return "Invalid register values"
                        End If

                    ' Builds "<mode>; EN logic <level>"; for example, "1F" gives "Respond to
                    ' Operation on/off AND EN pin; EN logic high".
                    Case PMB_ON_OFF_CONFIG
                        bin = Hex2Bin(data, -1)
                        Dim statusOnOffConfig As String
                        If bin.Substring(3, 1) = "0" Then
                            statusOnOffConfig = "Start when Power present"
                        Else
                            Select Case bin.Substring(4, 2)
                                Case "10"
                                    statusOnOffConfig = "Respond to Operation on/off only"
                                Case "01"
                                    statusOnOffConfig = "Respond to EN pin only"
                                Case "11"
                                    statusOnOffConfig = "Respond to Operation on/off AND EN pin"
                                Case Else
                                    statusOnOffConfig = "Invalid register value"
                            End Select
                        End If
                        If bin.Substring(6, 1) = "0" Then
                            statusOnOffConfig &= "; EN logic low"
                        Else
                            statusOnOffConfig &= "; EN logic high"
                        End If

                        Return statusOnOffConfig

                    Case PMB_WRITE_PROTECT
                        ' Exact text match on the four codes UpdatePMBusRegister writes.
                        Select Case data
                            Case "00"
                                Return "Enable writes to all commands"
                            Case "20"
                                Return "Disable all excep 0x00, 0x01, 0x02, 0x10, 0x21"
                            Case "40"
                                Return "Disable all excep 0x00, 0x01, 0x10"
                            Case "80"
                                Return "Disable all commands excep 0x10"
                            Case Else
                                Return "Invalid register values"
                        End Select

                    ' Three numbered lines joined with vbNewLine. btnSaveConfig_Click replaces
                    ' those breaks with ". " so a CSV row stays on one line.
                    Case PMB_CAPABILITY
                        Dim statuCapability As String
                        bin = Hex2Bin(data, -1)
                        If bin.Substring(0, 1) = "0" Then
                            statuCapability = "1. Packet error checking is not supported" & vbNewLine
                        Else
                            statuCapability = "1. Packet error checking is supported" & vbNewLine
                        End If

                        Select Case bin.Substring(1, 2)
                            Case "00"
                                statuCapability &= "2. Maximum supported bus speed is 100 KH" & vbNewLine
                            Case "01"
                                statuCapability &= "2. Maximum supported bus speed is 400 KH" & vbNewLine
                            Case Else
                                statuCapability &= "2. Reserved" & vbNewLine
                        End Select

                        If bin.Substring(3, 1) = "0" Then
                            statuCapability &= "3. The device does not have a SMBALERT pin"
                        Else
                            statuCapability &= "3. The device does have a SMBALERT pin"
                        End If
                        Return statuCapability

                    Case PMB_VOUT_MODE
                        ' Reads the cache directly with loopIndex instead of using the data
                        ' argument. Callers pass that same cached value, so the result agrees.
                        Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(loopIndex, pmbCommand.Code)
                            Case "21"
                                Return "VR12 VID table"
                            Case "22"
                                Return "VR12.5 VID table"
                            Case Else
                                Return "Invalid register values"
                        End Select

                    Case PMB_TON_DELAY
                        Dim ListTonDelay() As String = {"0.2ms", "0.4ms", "0.6ms", "0.8ms", "1.0ms", "1.2ms", "1.4ms", "1.6ms", "2.0ms", _
                                                        "2.4ms", "2.8ms", "3.2ms", "4.0ms", "4.8ms", "5.6ms", "6.4ms", "8.0ms", _
                                                        "9.6ms", "11.2ms", "12.8ms", "16.0ms", "19.2ms", "22.4ms", "25.6ms", "32.0ms", _
                                                        "38.4ms", "44.8ms", "51.2ms", "64.0ms", "76.8ms", "89.6ms"}

                        Dim DeltaTimeIndex() As String = {"E801", "E803", "E805", "E806", "E808", "E809", "E80B", "E80D", _
                                                          "E810", "E813", "E816", "E819", "E820", "E826", "E82D", "E833", _
                                                          "E840", "E84D", "E859", "E866", "E880", "E899", "E8B3", "E8CD", _
                                                          "E900", "E933", "E966", "E999", "EA00", "EA66", "EACD"}

                        ' A code not in the table shows "0ms". Otherwise the label at the same
                        ' position is shown; for example, the first code gives "0.2ms".
                        If Array.IndexOf(DeltaTimeIndex, data) = -1 Then
                            Return "0ms"
                        Else
                            Return ListTonDelay(Array.IndexOf(DeltaTimeIndex, data))
                        End If

                    Case PMB_VOUT_OV_FAULT_LIMIT
                        bin = Hex2Bin(data, -1)
                        N = Sbin2Sng(bin.Substring(0, 5))
                        Y = Sbin2Sng(bin.Substring(5))
                        Dim VoutIndex() As Single = {1.2, 1.5, 1.8, 2.1, 2.4, 2.8, 3.1, 3.45}
                        ' Same two-decimal rounding and bands as UpdateControl, so the list and
                        ' the combo show the same threshold.
                        Dim value As Single = Math.Round(Y * 2 ^ (N), 2)

                        Select Case value
                            Case Is < 1.5
                                Return "1.2V"
                            Case Is < 1.8
                                Return "1.5V"
                            Case Is < 2.1
                                Return "1.8V"
                            Case Is < 2.4
                                Return "2.1V"
                            Case Is < 2.8
                                Return "2.4V"
                            Case Is < 3.1
                                Return "2.8V"
                            Case Is < 3.4
                                Return "3.1V"
                            Case Else
                                Return "3.45V"
                        End Select

                    Case PMB_VOUT_UV_FAULT_LIMIT
                        bin = Hex2Bin(data, -1)
                        N = Sbin2Sng(bin.Substring(0, 5))
                        Y = Sbin2Sng(bin.Substring(5))
                        ' Rounded to one decimal and shown that way; for example, mantissa 77 with
                        ' exponent -8 gives 0.3008, shown as "0.3V".
                        Dim value As Single = Math.Round(Y * 2 ^ (N), 1)
                        Return value.ToString & "V"

                    ' Same code tests as UpdateControl's response cases, returning the combo item
                    ' texts.
                    Case PMB_VOUT_OV_FAULT_RESPONSE, PMB_VOUT_UV_FAULT_RESPONSE, PMB_OT_FAULT_RESPONSE, PMB_VIN_OV_FAULT_RESPONSE
                        bin = Hex2Bin(data, -1)
                        If bin.Substring(0, 2) = "00" Then
                            Return "No shutdown"

                        ElseIf bin = "10000000" Then
                            Return "Latched shutdown"

                        ElseIf bin = "10111001" Then
                            Return "Hiccup shutdown"

                        Else
                            Return "Invalid setting"
                        End If

                    Case PMB_IOUT_OC_FAULT_RESPONSE
                        bin = Hex2Bin(data, -1)
                        If bin.Substring(0, 2) = "00" Then
                            Return "No shutdown"

                        ElseIf bin = "11000000" Then
                            Return "Latched shutdown"

                        ElseIf bin = "11111001" Then
                            Return "Hiccup shutdown"

                        Else
                            Return "Invalid setting"
                        End If

                    Case PMB_VIN_UV_FAULT_RESPONSE
                        Return "Hiccup shutdown"

                    Case PMB_MFR_SPECIFIC_08
                        Dim cboArray() = {"0%", "20%", "50%", "60%", "70%", "85%", "90%", "100%"}
                        ' The hex text is parsed as an integer and reduced mod 8, so any byte maps
                        ' to one of the eight labels; for example, "0D" = 13 gives index 5, "85%".
                        Dim index As Integer = CInt("&H" & data) Mod 8

                        Return cboArray(index)
                End Select

            Case "VID Table"
                Dim VID_Mode As Integer
                Dim code As Integer
                Dim vidValue As Integer

                ' Only the low byte counts, as in UpdateControl.
                vidValue = CInt("&H" & data) Mod 256
                code = pmbCommand.Code
                VID_Mode = OUTPUT_VID_MODE(loopIndex)
                ' The table mode comes per loop from LP0_VID_TABLE or LP1_VID_TABLE. A mode
                ' outside 0..3 matches no case, and the function then returns an empty text.
                Select Case VID_Mode

                    ' Mode 0: code 1 is 0.500 and each step adds 0.01, so code 101 gives 0.5 + 100
                    ' × 0.01 = 1.500. Code 0 shows 0.000.
                    Case 0
                        If vidValue = 0 Then
                            Return "0.000" & pmbCommand.Unit
                        Else
                            Return Format(0.5 + ((vidValue - 1) * 0.01), "0.000") & pmbCommand.Unit
                        End If
                    ' Mode 1: starts at 0.250 and steps by 0.005, so code 101 gives 0.750.
                    Case 1
                        If vidValue = 0 Then
                            Return "0.000" & pmbCommand.Unit
                        Else
                            Return Format(0.25 + ((vidValue - 1) * 0.005), "0.000") & pmbCommand.Unit
                        End If
                    ' Mode 2 counts down: (248 - code) × 0.00625, so code 88 gives 160 × 0.00625 =
                    ' 1.000. Codes above 247 show 0.000.
                    Case 2
                        If vidValue > 247 Then
                            Return "0.000" & pmbCommand.Unit
                        Else
                            Return Format((248 - vidValue) * 0.00625, "0.000") & pmbCommand.Unit
                        End If
                    ' Mode 3: starts at 0.200 and steps by 0.01, so code 101 gives 1.200.
                    Case 3
                        If vidValue = 0 Then
                            Return "0.000" & pmbCommand.Unit
                        Else
                            Return Format(0.2 + ((vidValue - 1) * 0.01), "0.000") & pmbCommand.Unit
                        End If
                End Select

                ' LINEAR type
            Case "Linear Format"

                bin = Hex2Bin(data, -1)

                ' Same split as UpdateControl: five exponent bits, then the mantissa. "E844" gives
                ' 68 × 2^-3 = 8.5.
                N = Sbin2Sng(bin.Substring(0, 5))
                Y = Sbin2Sng(bin.Substring(5))
                P = Y * 2 ^ (N)

                ' The command's DecimalPlaces picks the format, so 8.5 with 2 places shows "8.50"
                ' followed by the unit. Values outside 0 to 3 use no decimals.
                Select Case pmbCommand.DecimalPlaces
                    Case 0
                        Return Format(P, "0") & pmbCommand.Unit
                    Case 1
                        Return Format(P, "0.0") & pmbCommand.Unit
                    Case 2
                        Return Format(P, "0.00") & pmbCommand.Unit
                    Case 3
                        Return Format(P, "0.000") & pmbCommand.Unit
                    Case Else
                        Return Format(P, "0") & pmbCommand.Unit
                End Select

                ' DIRECT type
            Case "Direct"
                ' Raw count times the command's Delta, with two decimals. UpdateControl uses
                ' nudLoop.Increment instead, which SetupControl sets from the same Delta.
                Y = Sbin2Sng(Hex2Bin(data, -1)) * pmbCommand.Delta
                Return Format(Y, "0.00") & pmbCommand.Unit
            Case "CommonTxt"
                Return "0x" & data
            Case Else
                Return "0x" & data
        End Select
        ' Reached when an inner Select finds no matching case, which leaves an empty cell.
        Return ""
    End Function

    ''' <summary>
    ''' Click handler for all sixteen control-bit labels, added in Load. It flips the text between
    ''' "0" and "1" and touches neither the cache nor the bus.
    ''' </summary>
    Private Sub lblControlBit_Click(sender As Object, e As EventArgs)
        Dim lbl As Label = DirectCast(sender, Label)
        If lbl.Text = "0" Then
            lbl.Text = "1"
        Else
            lbl.Text = "0"
        End If
    End Sub


    ''' <summary>
    ''' Reads only the selected command, refreshes its editor and marks the outcome with the Ok or
    ''' Close image.
    ''' </summary>
    Private Sub btnRead_Click(sender As Object, e As EventArgs) Handles btnRead.Click

        ' PMBus line is busy, wait until line is free
        While PMBusBusy
            ' DoEvents keeps the window responsive while waiting for the flag to be cleared.
            Application.DoEvents()
        End While
        PMBusBusy = True

        ' clear write and read check sign
        picRead.Image = Nothing
        picWrite.Image = Nothing

        Try
            ' A result of 0 is success, and UpdateControl then shows the fresh value. Any
            ' exception is discarded and both marks stay cleared.
            If ReadPMBusRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedPMBusCommand, False) = 0 Then
                UpdateControl()
                picRead.Image = My.Resources.Ok
            Else
                picRead.Image = My.Resources.Close
            End If
        Catch ex As Exception

        End Try

        btnRead.BackColor = Color.White

        ' The Catch takes every exception, so control always reaches this line and the bus is
        ' released.
        PMBusBusy = False
    End Sub

    ''' <summary>
    ''' Copies the editor into the cache, writes the selected command, then re-reads all commands
    ''' through ReadOnce. The two images report the write and the read back separately.
    ''' </summary>
    Private Sub btnWrite_Click(sender As Object, e As EventArgs) Handles btnWrite.Click

        ' PMBus line is busy, wait until line is free
        While PMBusBusy
            Application.DoEvents()
        End While
        PMBusBusy = True
        Try

            ' Must run first: WritePMBusRegister sends what the cache holds for
            ' SelectedPMBusCommand, and this call puts the editor's values there.
            UpdatePMBusRegister()

            'clear check sign
            picRead.Image = Nothing
            picWrite.Image = Nothing

            Dim errorCode As Integer = WritePMBusRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedPMBusCommand, False)
            If errorCode = 0 Then
                picWrite.Image = My.Resources.Ok
                ' errorCode now holds the read-back result. The bulk read refreshes the summary
                ' and the cache that UpdateControl uses below.
                errorCode = ReadOnce()
            Else
                picWrite.Image = My.Resources.Close
            End If
            If errorCode = 0 Then
                ' SEND_0 commands have nothing to read back, so they get no read mark and no
                ' editor refresh.
                If SelectedPMBusCommand.Type <> "SEND_0" Then
                    picRead.Image = My.Resources.Ok
                    UpdateControl()
                End If

            Else
                If SelectedPMBusCommand.Type <> "SEND_0" Then
                    picRead.Image = My.Resources.Close
                End If
            End If

            btnRead.BackColor = Color.White
            btnWrite.BackColor = Color.White

        Finally
            PMBusBusy = False
        End Try
    End Sub
    ' update PmBus register via group#, loop#, and Reg name

    Private Sub UpdatePMBusRegister()
        ' Encodes the visible editor into PMBusData for both loops of SelectedPMBusCommand, the
        ' reverse of UpdateControl; nothing is sent here. Formats and commands without a case
        ' leave the cache as it was. N and P are Integers, so each division result is rounded when
        ' stored, e.g. 8.56 / 0.125 = 68.48 becomes 68.
        Dim N, P, i, k As Integer
        Dim itemData As String

        ' VID Table type
        Dim VID_MODE_0 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_VID_TABLE)
        Dim VID_MODE_1 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_VID_TABLE)
        Dim OUTPUT_VID_MODE() As Integer = {VID_MODE_0, VID_MODE_1}

        'update pmbus
        Select Case SelectedPMBusCommand.Format
            Case "Control Bits"
                For i = 0 To 1
                    itemData = ""
                    For k = 0 To 7
                        ' Labels are joined from bit 7 down, giving an MSB-first string that
                        ' Bin2Hex turns into the cached hex.
                        itemData &= lblControlBit(i, 7 - k).Text
                    Next
                    Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code) = Bin2Hex(itemData)
                Next
            Case "Send Byte"
                'nothing to set for send byte

            Case "read only"
                'nothing to set for read only

            Case "VID Table"
                For i = 0 To 1
                    itemData = Convert.ToInt32(nudLoop(i).Value)
                    ' The box value, 0 to 255, is stored as hex padded to two digits; for example,
                    ' 101 becomes "65".
                    Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code) = Int2Hex(Convert.ToInt32(nudLoop(i).Value)).PadLeft(2, "0")

                Next

            Case "Linear Format"
                For i = 0 To 1

                    ' Each command has a fixed exponent N, written into itemData as its five-bit
                    ' two's-complement pattern. The mantissa is the value divided by 2^N.
                    Select Case SelectedPMBusCommand.Command

                        Case PMB_VOUT_TRANSITION_RATE, "IOUT_OC_FAULT_LIMIT", "IOUT_OC_WARN_LIMIT", "OT_FAULT_LIMIT", "OT_WARN_LIMIT"
                            N = 0
                            itemData = "00000"
                            P = Convert.ToDouble(nudLoop(i).Value) / (2 ^ N)

                        ' Reads the shared box, so both loops get the same word.
                        Case PMB_IIN_OC_WARN_LIMIT
                            N = -1
                            itemData = "11111"
                            P = Convert.ToDouble(ucCommonNud.nudLoop.Value) / (2 ^ N)

                        Case "IOUT_CAL_OFFSET"
                            N = -2
                            itemData = "11110"
                            P = Convert.ToDouble(nudLoop(i).Value) / (2 ^ N)

                        ' These also read the shared box. A value of 8.5 gives P = 8.5 / 2^-3 =
                        ' 68, so the word is 11101 followed by 00001000100, stored as the bytes
                        ' 11101000 and 01000100.
                        Case PMB_VIN_ON, PMB_VIN_OFF, PMB_VIN_OV_FAULT_LIMIT, PMB_VIN_UV_FAULT_LIMIT
                            N = -3
                            itemData = "11101"
                            P = Convert.ToDouble(ucCommonNud.nudLoop.Value) / (2 ^ N)

                        Case PMB_MAX_DUTY
                            N = -4
                            itemData = "11100"
                            P = Convert.ToDouble(nudLoop(i).Value) / (2 ^ N)

                        Case PMB_VOUT_OV_FAULT_LIMIT, PMB_VOUT_UV_FAULT_LIMIT
                            N = -8
                            itemData = "11000"
                            P = Convert.ToDouble(nudLoop(i).Value) / (2 ^ N)

                        Case "VOUT_DROOP"
                            ' The exponent is chosen by size so the mantissa stays under 1024.
                            ' 1.992 × 2^9 = 1019.9 and 0.117 × 2^13 = 958.5 are the largest values
                            ' each finer exponent takes; larger values move to the coarser step.
                            If Convert.ToDouble(nudLoop(i).Value) > 1.992 Then
                                N = -5
                                itemData = "11011"
                            ElseIf Convert.ToDouble(nudLoop(i).Value) > 0.117 Then
                                N = -9
                                itemData = "10111"
                            Else
                                N = -13
                                itemData = "10011"
                            End If
                            P = Convert.ToDouble(nudLoop(i).Value) / (2 ^ N)

                    End Select

                    ' Appends the eleven mantissa bits. The sixteen-bit string is then split into
                    ' two bytes of hex, high byte first.
                    itemData &= Int2Bin(P, 11)

                    Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code) = _
                    Bin2Hex(itemData.Substring(0, 8)) & Bin2Hex(itemData.Substring(8, 8))
                Next

            Case "Direct"
                For i = 0 To 1
                    ' Engineering value divided by the step and rounded; for example, 10.0 / 0.5 =
                    ' 20. This reverses UpdateControl's multiply.
                    P = Convert.ToInt32(Decimal.Divide(nudLoop(i).Value, nudLoop(i).Increment))

                    itemData = Bin2Hex(Int2Bin(P, -1))

                    Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code) = itemData

                Next

            Case "Status Byte"
                itemData = ""
                For i = 0 To 1
                    itemData = ""
                    For k = 0 To 7
                        ' A blank label text is a 0 bit and any text is a 1, read from bit 7 down.
                        If lblByte(i, 7 - k).Text = "" Then
                            itemData &= "0"
                        Else
                            itemData &= "1"
                        End If
                    Next

                    Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code) = Bin2Hex(itemData)
                Next

            ' The text box content goes unchanged to both loops.
            Case "CommonTxt"
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = ucCommonTxt.txtBox.Text
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(1, SelectedPMBusCommand.Code) = ucCommonTxt.txtBox.Text

            Case "Varies"
                Select Case SelectedPMBusCommand.Command
                    Case PMB_OPERATION    ' 01h
                        For i = 0 To 1
                            ' Index to code, matching the items SetupControl added. No selection
                            ' (-1) falls to Case Else and writes "00", the Unit Off code.
                            Select Case cboLoop(i).SelectedIndex
                                Case 0
                                    itemData = "00"
                                Case 1
                                    itemData = "80"
                                Case 2
                                    itemData = "94"
                                Case 3
                                    itemData = "98"
                                Case 4
                                    itemData = "A4"
                                Case 5
                                    itemData = "A8"
                                Case Else
                                    itemData = "00"
                            End Select
                            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code) = itemData
                        Next

                    Case PMB_ON_OFF_CONFIG    ' 02h
                        Dim config As String, mode As Integer
                        For i = 0 To 1
                            ' Layout, MSB first: three 0 bits, three mode bits chosen by the
                            ' combo, the EN logic bit and a final 1. For example, mode index 2
                            ' with EN low gives 000 101 01 = 00010101, which UpdateControl reads
                            ' back as index 2 and EN low.
                            config = "000"
                            mode = cboOnOffConfig(i).SelectedIndex
                            Select Case mode
                                Case 0
                                    config &= "000"
                                Case 1
                                    config &= "110"
                                Case 2
                                    config &= "101"
                                Case 3
                                    config &= "111"
                                Case Else
                                    config &= "000"
                            End Select
                            If cboEnLogic(i).SelectedIndex = 0 Then
                                config &= "01"
                            Else
                                config &= "11"
                            End If

                            itemData = Bin2Hex(config).PadLeft(2, "0")
                            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code) = itemData

                        Next

                    ' One value for both loops from the shared combo; no selection writes "00".
                    Case PMB_WRITE_PROTECT
                        Select Case ucCommonCbo.cboLoop.SelectedIndex
                            Case 0
                                itemData = "00"
                            Case 1
                                itemData = "20"
                            Case 2
                                itemData = "40"
                            Case 3
                                itemData = "80"
                            Case Else
                                itemData = "00"
                        End Select
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = itemData
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(1, SelectedPMBusCommand.Code) = itemData

                    Case PMB_CAPABILITY
                        'capability is read only

                    Case PMB_VOUT_MODE
                        ' No selection writes "21", the code of the first item.
                        For i = 0 To 1
                            Select Case cboLoop(i).SelectedIndex
                                Case 0
                                    itemData = "21"
                                Case 1
                                    itemData = "22"
                                Case Else
                                    itemData = "21"
                            End Select
                            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code) = itemData
                        Next


                    Case PMB_TON_DELAY
                        Dim deltaTimeIndex() As String = {"E801", "E803", "E805", "E806", "E808", "E809", "E80B", "E80D", _
                                                          "E810", "E813", "E816", "E819", "E820", "E826", "E82D", "E833", _
                                                          "E840", "E84D", "E859", "E866", "E880", "E899", "E8B3", "E8CD", _
                                                          "E900", "E933", "E966", "E999", "EA00", "EA66", "EACD"}
                        For i = 0 To 1
                            ' The combo index picks the code at the same position; a loop with no
                            ' selection keeps the value it holds.
                            If cboLoop(i).SelectedIndex = -1 Then Continue For
                            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code) = deltaTimeIndex(cboLoop(i).SelectedIndex)
                        Next


                    Case PMB_VOUT_OV_FAULT_LIMIT
                        Dim VoutIndex() As Single = {1.2, 1.5, 1.8, 2.1, 2.4, 2.8, 3.1, 3.45}
                        ' N2P code.
                        N = -8

                        For i = 0 To 1
                            ' The selected threshold times 256, rounded; for example, 1.8 × 256 =
                            ' 460.8 gives 461. It is stored after the exponent bits 11000, which
                            ' stand for -8.
                            P = CInt(VoutIndex(cboLoop(i).SelectedIndex) / (2 ^ N))
                            itemData = "11000" & Int2Bin(P, 11)

                            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code) = _
                            Bin2Hex(itemData.Substring(0, 8)) & Bin2Hex(itemData.Substring(8, 8))
                        Next


                    Case PMB_VOUT_UV_FAULT_LIMIT
                        Dim VoutIndex() As Single = {0.1, 0.2, 0.3, 0.4, 0.5, 0.6, 0.7, 0.8}
                        'N2P code.
                        N = -8

                        For i = 0 To 1
                            ' Loops with no selection keep their cached value.
                            If cboLoop(i).SelectedIndex = -1 Then Continue For
                            ' For example, 0.3 × 256 = 76.8 rounds to 77, giving 11000
                            ' 00001001101, stored as the bytes 11000000 and 01001101.
                            P = CInt(VoutIndex(cboLoop(i).SelectedIndex) / (2 ^ N))
                            itemData = "11000" & Int2Bin(P, 11)

                            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code) = _
                            Bin2Hex(itemData.Substring(0, 8)) & Bin2Hex(itemData.Substring(8, 8))
                        Next


                    ' From the shared combo, indexes 0, 1 and 2 become 00, 80 and B9, and no
                    ' selection writes 00. The same code goes to both loops.
                    Case PMB_VOUT_OV_FAULT_RESPONSE, PMB_VOUT_UV_FAULT_RESPONSE, PMB_OT_FAULT_RESPONSE, PMB_VIN_OV_FAULT_RESPONSE
                        Select Case ucCommonCbo.cboLoop.SelectedIndex
                            Case 0
                                itemData = "00"
                            Case 1
                                itemData = "80"
                            Case 2
                                itemData = "B9"
                            Case Else
                                itemData = "00"
                        End Select
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = itemData
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(1, SelectedPMBusCommand.Code) = itemData


                    Case PMB_IOUT_OC_FAULT_RESPONSE
                        Select Case ucCommonCbo.cboLoop.SelectedIndex
                            Case 0
                                itemData = "00"
                            Case 1
                                itemData = "C0"
                            Case 2
                                itemData = "F9"
                            Case Else
                                itemData = "00"
                        End Select
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = itemData
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(1, SelectedPMBusCommand.Code) = itemData

                    Case PMB_VIN_UV_FAULT_RESPONSE
                        'hiccup shutdown only, nothing to set

                    Case PMB_MFR_SPECIFIC_08
                        For i = 0 To 1

                            ' The index itself in hex; for example, index 5 becomes "05".
                            ' PMBusDecode maps it back through mod 8.
                            itemData = Hex(cboLoop(i).SelectedIndex).PadLeft(2, "0")
                            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code) = itemData
                        Next
                    Case "MFR_SPECIFIC_10"
                        ' Sixteen bits, MSB first: a leading 0, the enable flag, three window
                        ' bits, the mask flag and ten threshold bits. The same value goes to both
                        ' loops.
                        itemData = "0"
                        itemData &= Bln2Str(ucMfrSpecific10.chkImaxEventEnable.Checked)
                        itemData &= Int2Bin(Convert.ToInt32(ucMfrSpecific10.nudIoutAcqWindow.Value), 3)
                        itemData &= Bln2Str(ucMfrSpecific10.radMask.Checked)
                        itemData &= Int2Bin(Convert.ToInt32(ucMfrSpecific10.nudIoutAlertThresh.Value), 10)
                        itemData = Bin2Hex(itemData)

                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = itemData
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(1, SelectedPMBusCommand.Code) = itemData


                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Switches polling on or off. While polling runs, Read Once is disabled, since the timer
    ''' already refreshes the list on each tick.
    ''' </summary>
    Private Sub btnContinuous_Click(sender As Object, e As EventArgs) Handles btnContinuous.Click
        If btnContinuous.Text = "Stop Updating" Then
            btnContinuous.Text = "Continuous Update"
            btnReadOnce.Enabled = True
            tmrPMBus.Enabled = False
            tmrPMBus.[Stop]()
        Else
            btnContinuous.Text = "Stop Updating"
            btnReadOnce.Enabled = False
            tmrPMBus.Enabled = True
            tmrPMBus.Start()
        End If
    End Sub

    ''' <summary>
    ''' Writes one CSV row for each summary row, walking the list in the same code order with the
    ''' same filter as the read loops. Each row gives the code, the name, and for each loop the raw
    ''' hex and the decoded text. Nothing is read from the device, so the file reflects the last
    ''' read.
    ''' </summary>
    Private Sub btnSaveConfig_Click(sender As Object, e As EventArgs) Handles btnSaveConfig.Click
        Dim command As stPMBusCommand
        Dim PMB_TORRITIX_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.PMB_TORRITIX_EN)
        Dim PMB_HP_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.PMB_HP_EN)
        Dim LP1_NPH_MAX As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_MAX)
        Dim csvLine As String
        Dim csvFile As StreamWriter

        ' display the pick file dialog
        Dim dialog = New SaveFileDialog()
        ' OverwritePrompt asks before an existing file is replaced.
        With dialog
            .DefaultExt = "csv"
            .Filter = "Comma Separated Vaule (*.csv)|*.csv|All files (*.*)|*.*"
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "Save File"

            ' default path and file
            If recentlyLoadedRegMap <> "" Then
                .InitialDirectory = Path.GetDirectoryName(recentlyLoadedRegMap)
                .FileName = Path.GetFileName(recentlyLoadedRegMap)
            End If
        End With

        ' write the file only when the user confirms the dialog
        If dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' open file 
            csvFile = New StreamWriter(dialog.FileName)
            ' The Finally closes the writer even when a decode throws, so the file is not left
            ' open.
            Try

                ' write header
                csvFile.WriteLine("Code,Command,Loop A,Value,Loop B,Value")
                For Each command In SequoiaPMBusCommandList.SequoiaPMBusCommandByCode
                    If command.Type.Contains("R") Then
                        If command.Customer = "" Or command.Customer = "BRIRARA" Or (command.Customer = "TORRITIX" And PMB_TORRITIX_EN = 1) Or command.Customer = "IXVEVO" And PMB_HP_EN = 1 Then
                            Dim LsbByte As String = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, command.Code)
                            Dim valueA As String = ""
                            Dim valueB As String = ""

                            valueA = PMBusDecode(0, command, LsbByte)
                            If command.Command = PMB_CAPABILITY Then
                                valueA = valueA.Replace(vbNewLine, ". ")
                            End If
                            ' A comma in the decoded text would split the field, so each one
                            ' becomes a semicolon.
                            valueA = valueA.Replace(",", ";")

                            ' Single-phase chips (LP1_NPH_MAX = 0) and MFR_SPECIFIC_10 get empty
                            ' loop B columns, matching the blank loop B cell in the summary.
                            If LP1_NPH_MAX = 0 Or command.Command = "MFR_SPECIFIC_10" Then ' Single Phase Chip or Command is "PMB_IOUT_RANGE_SELECTION"

                                valueB = ""
                                valueB = ""
                                csvLine = ("0x" & Hex(command.Code).PadLeft(2, "0")) & "," & command.Command _
                                & ",0x" & LsbByte & "," & valueA & "," _
                                & valueB & "," & valueB
                            Else
                                Dim MsbByte As String = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(1, command.Code)
                                valueB = PMBusDecode(1, command, MsbByte)
                                If command.Command = PMB_CAPABILITY Then
                                    valueB = valueB.Replace(vbNewLine, ". ")
                                End If
                                valueB = valueB.Replace(",", ";")
                                ' For example, code 1 named OPERATION with "80" cached for both
                                ' loops gives 0x01,OPERATION,0x80,VOUT_COMMAND,0x80,VOUT_COMMAND.
                                csvLine = ("0x" & Hex(command.Code).PadLeft(2, "0")) & "," & command.Command _
                                & ",0x" & LsbByte & "," & valueA & ",0x" _
                                & MsbByte & "," & valueB
                            End If

                            ' write pmbus setting
                            csvFile.WriteLine(csvLine)

                        End If

                    End If

                Next

            Finally
                ' close file
                csvFile.Close()
            End Try
        End If

        dialog.Dispose()
        dialog = Nothing
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        LaunchHelpFile(SequoiaHelpDocuments.PMBus)
    End Sub
End Class
