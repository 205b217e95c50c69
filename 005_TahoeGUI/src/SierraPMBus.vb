' Shows and edits the PMBus command values of the selected device side by side for loop A (index
' 0) and loop B (index 1). The screen has a summary list of readable commands, status bit panels
' for both loops, and an editor for one chosen command. Values live as hex strings in the shared
' cache Board.Group(...).Device(...).PMBusData(loop, code). ReadOnce and the timer fill that cache
' in bulk and decode it into the list, UpdateControl and UpdateStatus turn it into editor and
' status displays, and UpdatePMBusRegister encodes the editor back into it before a write.
' Choosing a command runs SetupControl and then UpdateControl, and the summary rows are written by
' position, so PopulateSummary, ReadOnce and the timer must walk SierraPMBusCommandByCode with the
' same readable-and-customer filter, while PMBusBusy keeps bus actions from overlapping.
Imports System.IO

Public Class SierraPMBus
    ''' <summary>
    ''' The first index is the loop, 0 for loop A and 1 for loop B, and the second is the bit
    ''' number. These arrays hold references to labels that live in the user controls and are filled
    ''' in PMBusLoop_Load, so code elsewhere can loop over both loops and every bit instead of
    ''' naming each label.
    ''' </summary>
    Private lblWord(1, 15) As Label
    Private lblByte(1, 7) As Label
    Private lblStatusByte(7) As Label
    Private lblControlBit(1, 7) As Label

    ''' <summary>
    ''' One entry per loop, 0 for A and 1 for B, bound to the user controls' own widgets in
    ''' PMBusLoop_Load so SetupControl, UpdateControl and UpdatePMBusRegister can treat both loops
    ''' with one For loop.
    ''' </summary>
    Private nudLoop(1) As NumericUpDown
    Private cboLoop(1) As ComboBox
    Private cboOnOffConfig(1) As ComboBox
    Private cboEnLogic(1) As ComboBox
    Private lblUnit(1) As Label
    Private lblReadonly(1) As Label

    ''' <summary>
    ''' Scale factors applied to the summary list size and to every status label position; at 1.0
    ''' the design pixel values are used unchanged.
    ''' </summary>
    Private xUnit As Single = 1.0
    Private yUnit As Single = 1.0

    ''' <summary>
    ''' Each editor panel is created once and all of them are placed at the same spot in
    ''' PMBusLoop_Load; SetupControl hides every one and then shows the panel that fits the selected
    ''' command's Format.
    ''' </summary>
    Private ucNumericUpDown As NumericUpDownUC = New NumericUpDownUC
    Private ucControlBits As ControlBitsUC = New ControlBitsUC
    Private ucStatusByte As StatusByteUC = New StatusByteUC
    Private ucStatusWord As StatusWordUC = New StatusWordUC
    Private ucComboBox As ComboBoxUC = New ComboBoxUC
    Private ucOnOffConfig As OnOffConfigUC = New OnOffConfigUC
    Private ucCapability As CapabilityUC = New CapabilityUC
    Private ucCommonCbo As CommonCboUC = New CommonCboUC
    Private ucCommonNud As CommonNudUC = New CommonNudUC
    Private ucCommonTxt As CommonTxtUC = New CommonTxtUC
    Private ucMfrSpecific10 As SierraMfrSpecific10UC = New SierraMfrSpecific10UC
    Private ucMfrSpecific44 As SierraMfrSpecific44UC = New SierraMfrSpecific44UC

    ''' <summary>
    ''' Set while a bus transaction runs from the timer, Read Once, Read or Write. The timer and
    ''' Read Once skip their work when it is set, while Read and Write wait for it to clear; each
    ''' path clears it in a Finally block or at its end.
    ''' </summary>
    Private PMBusBusy As Boolean = False
    ''' <summary>
    ''' Labels built at run time by AddStatusLabel for the two status panels, indexed by loop and
    ''' bit like the arrays above; UpdateStatus recolors them from the cached status registers.
    ''' </summary>
    Private lblStatusInput(1, 7) As Label
    Private lblStatusIout(1, 7) As Label
    Private lblStatusVout(1, 7) As Label
    Private lblStatusWord(1, 15) As Label
    Private lblStatusTemp(1, 7) As Label
    Private lblStatusCML(1, 7) As Label
    Private lblStatusMFR(1, 7) As Label

    ''' <summary>
    ''' Holds the designer panels for loop A and loop B so AddStatusLabel can fill both with one
    ''' outer loop.
    ''' </summary>
    Private pnlStatus(1) As Panel

    Const CONST_CML As String = "CML"
    Const CONST_TEMPERATURE As String = "TEMPERATURE"
    Const CONST_INPUT As String = "INPUT"
    Const CONST_IOUT As String = "IOUT"
    Const CONST_MFR_SPECIFIC As String = "MFR_SPECIFIC"
    Const CONST_VOUT As String = "VOUT"
    Const CONST_WORD As String = "WORD"
    Const CONST_BYTE As String = "BYTE"

    ''' <summary>
    ''' Captions for the sixteen status word labels. Element 0 labels bit 15 and element 15 labels
    ''' bit 0, because AddStatusLabel picks StatusWord(15 - J) for bit J. The eight-entry arrays
    ''' below follow the same reversed order, with element 0 labelling bit 7.
    ''' </summary>
    Private StatusWord() As String = {"Vout Fault/Warning", _
                                     "Iout Fault/Warning", _
                                     "Vin Fault/Warning", _
                                     "MFR Fault", _
                                     "Negated Power Good", _
                                     "Not Supported", _
                                     "Not Supported", _
                                     "Not Supported", _
                                     "Not Supported", _
                                     "No Power to Output", _
                                     "OOVP Fault/Warning", _
                                     "OCP Fault/Warning", _
                                     "Vin Fault/Warning", _
                                     "OTP Fault", _
                                     "CML Fault", _
                                     "None of Above"}

    Private StatusByte() As String = {"Not Supported", _
                                    "No Power to Output", _
                                    "OOVP Fault/Warning", _
                                    "OCP Fault/Warning", _
                                    "Vin Fault/Warning", _
                                    "OTP Fault", _
                                    "CML Fault", _
                                    "None of Above"}

    Private StatusVout() As String = {"VOUT_OV_FAULT", _
                                      "Not Supported", _
                                      "Not Supported", _
                                      "VOUT_UV_FAULT", _
                                      "VOUT_MAX Warning", _
                                      "Not Supported", _
                                      "Not Supported", _
                                      "Not Supported"}

    Private StatusIout() As String = {"IOUT OC Fault", _
                                      "Not Supported", _
                                      "IOUT OC Warning", _
                                      "Not Supported", _
                                      "Phase Current Imbalance", _
                                      "Not Supported", _
                                      "Not Supported", _
                                      "Not Supported"}

    Private StatusInput() As String = {"IOVP Fault", _
                                       "Not Supported", _
                                       "Not Supported", _
                                       "IUVP Fault", _
                                       "Unit Off for Low Vin", _
                                       "Not Supported", _
                                       "IIN_OC_FAULT", _
                                       "Not Supported"}

    Private StatusTemp() As String = {"OT Fault", _
                                      "OT Warning", _
                                      "Not Supported", _
                                      "Not Supported", _
                                      "Not Supported", _
                                      "Not Supported", _
                                      "Not Supported", _
                                      "Not Supported"}

    Private StatusCml() As String = {"Invalid/Unsupported Cmd", _
                                     "Range Error on Data", _
                                     "PEC Fault Detected", _
                                     "CRC or OTP Fault", _
                                     "Not Supported", _
                                     "Not Supported", _
                                     "i2c Read/Write Fault", _
                                     "Not Supported"}

    Private StatusMfrSpecific() As String = {"Not Supported", _
                                     "Not Supported", _
                                     "Not Supported", _
                                     "Not Supported", _
                                     "Not Supported", _
                                     "Not Supported", _
                                     "Driver Fault", _
                                     "Not Supported"}

    ''' <summary>
    ''' Command names compared against stPMBusCommand.Command in the Select Case blocks of
    ''' SetupControl, UpdateControl, UpdatePMBusRegister and PMBusDecode, so each must equal the
    ''' name in the command list character for character or that command falls through to no branch.
    ''' </summary>
    Const PMB_OPERATION = "OPERATION"

    Const PMB_WRITE_PROTECT = "WRITE_PROTECT"
    Const PMB_ON_OFF_CONFIG = "ON_OFF_CONFIG"
    Const PMB_CAPABILITY = "CAPABILITY"
    Const PMB_VOUT_MODE = "VOUT_MODE"
    Const PMB_VIN_ON = "VIN_ON"
    Const PMB_VIN_OFF = "VIN_OFF"
    Const PMB_TON_DELAY = "TON_DELAY"
    Const PMB_VOUT_OV_FAULT_LIMIT = "VOUT_OV_FAULT_LIMIT"
    Const PMB_VOUT_UV_FAULT_LIMIT = "VOUT_UV_FAULT_LIMIT"
    Const PMB_MFR_SPECIFIC_08 = "MFR_SPECIFIC_08"
    Const PMB_VOUT_DROP = "VOUT_DROP"
    Const PMB_MAX_DUTY = "MAX_DUTY"
    Const PMB_VOUT_TRANSITION_RATE = "VOUT_TRANSITION_RATE"

    Const PMB_VOUT_OV_FAULT_RESPONSE = "VOUT_OV_FAULT_RESPONSE"
    Const PMB_VOUT_UV_FAULT_RESPONSE = "VOUT_UV_FAULT_RESPONSE"
    Const PMB_IOUT_OC_FAULT_RESPONSE = "IOUT_OC_FAULT_RESPONSE"
    Const PMB_OT_FAULT_RESPONSE = "OT_FAULT_RESPONSE"
    Const PMB_VIN_OV_FAULT_RESPONSE = "VIN_OV_FAULT_RESPONSE"
    Const PMB_VIN_UV_FAULT_RESPONSE = "VIN_UV_FAULT_RESPONSE"

    Const PMB_VIN_OV_FAULT_LIMIT = "VIN_OV_FAULT_LIMIT"
    Const PMB_VIN_UV_FAULT_LIMIT = "VIN_UV_FAULT_LIMIT"
    Const PMB_IIN_OC_WARN_LIMIT = "IIN_OC_WARN_LIMIT"

    ''' <summary>
    ''' Set at the end of PMBusLoop_Load; until then the VisibleChanged handler does not refresh,
    ''' because the control arrays, the summary list and the status labels would not exist yet.
    ''' </summary>
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' Holds the main form in a WithEvents field so its PropertyChanged event reaches
    ''' RegisterUpdate_Event through the Handles clause.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' Copies of the global selection taken in RefreshForm. Every register lookup and PMBusData
    ''' access in this form uses these copies, so a new global selection takes effect only at the
    ''' next refresh.
    ''' </summary>
    Private SelectedDeviceIndex As Int32 = 0
    Private SelectedGroupIndex As Int32 = 0

    ''' <summary>
    ''' Used by btnSaveConfig_Click to seed the save dialog's starting folder and file name.
    ''' </summary>
    Private recentlyLoadedRegMap As String
    Private recentlyLoadedHexFile As String


    'the following events deal with the Registers form that are necessary to maintain synchronization between forms
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Only the "Sierra" notification triggers a refresh; btnWrite_Click passes that same name
        ' after a successful write.
        If e.PropertyName = "Sierra" Then
            RefreshForm()
        End If
    End Sub

    Private Sub SierraPMBus_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' The form is hidden rather than closed (see OnFormClosing), so each time it is shown
        ' again it rereads the device. FormLoaded keeps this from running before PMBusLoop_Load
        ' has finished building the controls.
        If Me.Visible = True Then
            If FormLoaded Then
                RefreshForm()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs once per form instance. Order matters: the arrays and panels must exist before
    ''' LoadPMBusCommandByCode, whose SelectedIndex change runs SetupControl and UpdateControl; the
    ''' list must exist before RefreshForm fills it; pnlStatus must be set before AddStatusLabel
    ''' adds labels to it; and the labels must exist before RefreshForm colors them.
    ''' </summary>
    Private Sub PMBusLoop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loop A always goes to index 0 and loop B to index 1, the same order PMBusData uses for
        ' its first index.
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

        ' Each label is stored under its own bit number so UpdateControl and UpdatePMBusRegister
        ' can address it as lblControlBit(loop, bit).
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
        ' lblStatusByte has no loop index: its captions are shared by both loops and are rewritten
        ' by SetupControl for whichever status command is selected.
        lblStatusByte(7) = ucStatusByte.lblStatusByte7
        lblStatusByte(6) = ucStatusByte.lblStatusByte6
        lblStatusByte(5) = ucStatusByte.lblStatusByte5
        lblStatusByte(4) = ucStatusByte.lblStatusByte4
        lblStatusByte(3) = ucStatusByte.lblStatusByte3
        lblStatusByte(2) = ucStatusByte.lblStatusByte2
        lblStatusByte(1) = ucStatusByte.lblStatusByte1
        lblStatusByte(0) = ucStatusByte.lblStatusByte0

        ' All sixteen control-bit labels share one handler, which toggles the clicked label's text
        ' between 0 and 1.
        For I = 0 To 7
            AddHandler lblControlBit(0, I).Click, AddressOf lblControlBit_Click
            AddHandler lblControlBit(1, I).Click, AddressOf lblControlBit_Click
        Next I

        ' Every panel gets the same location, so they stack on top of each other and SetupControl
        ' decides which one is visible.
        ucNumericUpDown.Location = New Point(12, 50)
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

        ' Fills the command combo in code order; setting its SelectedIndex there raises
        ' SelectedIndexChanged, which runs SetupControl and UpdateControl against the panels added
        ' above.
        Call LoadPMBusCommandByCode()
        Call AddlvwSummary()

        ' pnlStatus must be filled before AddStatusLabel, which adds its labels to pnlStatus(I).
        pnlStatus(0) = pnlLoopAStatus
        pnlStatus(1) = pnlLoopBStatus
        Call AddStatusLabel()

        ' First read of the device; FormLoaded is set only after this, so the VisibleChanged
        ' handler does not repeat the read during loading.
        RefreshForm()
        FormLoaded = True
    End Sub

    ''' <summary>
    ''' Adds one extended window style bit to the ones the base form requests. CreateParams is read
    ''' when the window handle is created, so the bit applies to the window from its creation.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim n As System.Windows.Forms.CreateParams
            n = MyBase.CreateParams
            n.ExStyle = n.ExStyle Or &H2000000
            Return n
        End Get
    End Property

    ''' <summary>
    ''' A user close becomes a hide, so the form keeps its controls and state and can be shown
    ''' again; only a Windows shutdown, an Application.Exit call or the owner closing lets the close
    ''' go ahead.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)

        If (e.CloseReason <> System.Windows.Forms.CloseReason.WindowsShutDown _
            AndAlso e.CloseReason <> System.Windows.Forms.CloseReason.ApplicationExitCall _
            AndAlso e.CloseReason <> System.Windows.Forms.CloseReason.FormOwnerClosing) Then
            e.Cancel = True 'Prevents the form from being disposed when MDI child form is closing
        End If
        ' The base call still raises FormClosing for any other handlers, with Cancel already set;
        ' Hide then runs on every path.
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Takes the current global device selection, puts its address in the title, rebuilds the
    ''' summary rows, reads every register into the list and then reads the selected command alone
    ''' to refresh its editor and the status labels. PopulateSummary must come before ReadOnce,
    ''' which writes into rows by position.
    ''' </summary>
    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' In 8-bit mode the stored address is doubled, shifting it left one place, so a stored 30
        ' (hex) shows as 0x60. PadLeft keeps two hex digits, so an address of 8 shows as 0x08.
        If GlobalVariables.Use8BitAddress Then
            Me.Text = "PMBus - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
        Else
            Me.Text = "PMBus - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If
        PopulateSummary()
        ReadOnce()

        'Update Form and set enable or disable form
        If UsbCommandModule.ReadPMBusRegister(SelectedGroupIndex, SelectedDeviceIndex, GlobalVariables.SelectedPMBusCommand, False) = 0 Then
            ' UpdateControl and UpdateStatus run only when the single read returns 0; otherwise
            ' the editor and the status labels keep what they last showed.
            UpdateControl()
            UpdateStatus()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the summary list with one row per readable command of SierraPMBusCommandByCode that
    ''' passes the customer and enable-flag filter, in that list's order. Each row gets its code and
    ''' name now and two empty value cells, which ReadOnce and the timer fill later by row position.
    ''' The filter and order here must therefore stay the same as theirs.
    ''' </summary>
    Public Sub PopulateSummary()
        Dim I As Integer
        Dim Code As String
        ' Rows alternate between white and a light green; Index flips between 0 and 1 after each
        ' row that is added.
        Dim BackColors() As Color = {Color.White, _
                                     Color.FromArgb(222, 252, 222)}
        Dim Index As Integer = 0
        Dim PMBusData1(,) As String = {{"01", PMB_OPERATION, "RW", "1"}, _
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

        Dim C1 As New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_01", _
                                                     209, _
                                                     2, _
                                                     "BRW", _
                                                     False, _
                                                     1.0, 0, 0, 0, 0, "BRIRARA", "global", "CommonTxt", "", "The MFR_SPECIFIC_01 command provides access control for configuration register writes, reg_password[15;0].  ")
        Dim C2 As New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_01", _
                                                         209, _
                                                         1, _
                                                         "RW_1", _
                                                         False, _
                                                         1.0, 0, 0, 0, 0, "IXVEVO", "loop", "CommonTxt", "", "In IXVEVO Mode, the MFR_SPECIFIC_01 command provides access of the IOUT SCALE feature for SVID reporting.  \n\l mfr_specific_01[3:0] = iout_scale[3:0] \n\l mfr_specific_01[7:4] = unused \n\l  This feature is only enabled in IXVEVO Mode \n\l ")
        ' The enable flags are read once per call. If PMB_TORRITIX_EN or PMB_HP_EN change,
        ' PopulateSummary has to run again before the next ReadOnce so the number of rows still
        ' matches.
        Dim hp_en As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.PMB_HP_EN)
        Dim torritix_en As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.PMB_TORRITIX_EN)
        Dim sixPhases = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_NPH_MAX)

        ' Clearing first means a second call replaces the rows rather than appending to them,
        ' which is what allows this to run again after an enable flag changes.
        lvwSummary.Items.Clear()
        For Each PMBusCommand In SierraPMBusCommandList.SierraPMBusCommandByCode
            With PMBusCommand
                ' Only commands whose Type contains R get a row. The combo lists have no such
                ' test, so the list and the combo can differ in length and order of positions.
                If .Type.Contains("R") Then
                    ' Commands with no customer or with BRIRARA are shown every time; TORRITIX
                    ' ones are shown only when PMB_TORRITIX_EN reads 1.
                    If .Customer = "" Or .Customer = "BRIRARA" Or (.Customer = "TORRITIX" And torritix_en = 1) Then
                        ' The code is shown in hex padded to two digits, so code 1 shows as 01 and
                        ' 209 as D1; lvwSummary_click turns this text back into a number.
                        Code = Hex(PMBusCommand.Code).PadLeft(2, "0")
                        Dim li = lvwSummary.Items.Add(Code)
                        li.SubItems.Add(PMBusCommand.Command)
                        li.SubItems.Add("")
                        li.SubItems.Add("")

                        li.BackColor = BackColors(Index)
                        li.SubItems(0).BackColor = BackColors(Index)
                        li.SubItems(1).BackColor = BackColors(Index)
                        ' Index advances only when a row is added, so the banding alternates over
                        ' the rows shown, not over the entries of the list.
                        Index = ((Index + 1) Mod 2)

                    ' A IXVEVO entry still takes exactly one row, shown with C2's code and name.
                    ' This keeps the row count in step with the IXVEVO term in ReadOnce's filter.
                    ElseIf .Customer = "IXVEVO" And hp_en = 1 Then
                        ' PMBusCommand is the loop variable, so this assignment changes only what
                        ' this row displays. The list entry itself stays the same, and ReadOnce
                        ' later decodes this row from the original entry, not from C2.
                        PMBusCommand = C2
                        Code = Hex(PMBusCommand.Code).PadLeft(2, "0")
                        Dim li = lvwSummary.Items.Add(Code)
                        li.SubItems.Add(PMBusCommand.Command)
                        li.SubItems.Add("")
                        li.SubItems.Add("")

                        li.BackColor = BackColors(Index)
                        li.SubItems(0).BackColor = BackColors(Index)
                        li.SubItems(1).BackColor = BackColors(Index)
                        Index = ((Index + 1) Mod 2)
                    End If
                End If
            End With
        Next
    End Sub

    ''' <summary>
    ''' Creates the summary list view in code and places it in pnlPMBusList. Its four columns are
    ''' the code, the command name and one value column per loop: 37 + 179 + 156 + 156 = 528 pixels
    ''' wide inside a control 553 pixels wide before scaling.
    ''' </summary>
    Private Sub AddlvwSummary()
        Const Loop0 As Integer = 0
        Const Loop1 As Integer = 1

        Dim lvw = New FlickerFreeListView
        lvw.Columns.Add("Code", CInt(1 * 37), HorizontalAlignment.Center)
        lvw.Columns.Add("Command", CInt(1 * 179), HorizontalAlignment.Center)
        lvw.Columns.Add("LoopA Value", CInt(1 * 156), HorizontalAlignment.Center)
        lvw.Columns.Add("LoopB Value", CInt(1 * 156), HorizontalAlignment.Center)

        lvw.Location = New Point(0, 0)
        lvw.Name = "lvwSummary"
        ' Width and height are multiplied by xUnit and yUnit, which are 1.0, giving 553 by 433.
        lvw.Size = New Size(CInt(553 * xUnit), CInt(433 * yUnit))
        lvw.View = View.Details
        lvw.FullRowSelect = True
        lvw.GridLines = True
        lvw.HeaderStyle = ColumnHeaderStyle.Nonclickable

        ' Assigning the new view to the WithEvents field is what connects lvwSummary_click through
        ' its Handles clause; adding the control to the panel alone would not wire the click.
        lvwSummary = lvw

        pnlPMBusList.Controls.Add(lvw)
    End Sub

    ''' <summary>
    ''' Set by AddlvwSummary; PopulateSummary, ReadOnce and the timer all reach the list through
    ''' this field, so none of them can run before it is set.
    ''' </summary>
    Private WithEvents lvwSummary As FlickerFreeListView

    ''' <summary>
    ''' Moves the command combo to the command of the clicked row. It reads the row's hex code and
    ''' then counts through the same list, with the same filter, that the combo was filled from. The
    ''' count at the moment the code matches is the combo index, and setting SelectedIndex raises
    ''' SelectedIndexChanged, which selects the command and rebuilds the editor.
    ''' </summary>
    Private Sub lvwSummary_click(ByVal sender As Object, ByVal e As EventArgs) Handles lvwSummary.Click
        Dim index As Integer = 0
        Dim torritix_en = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.PMB_TORRITIX_EN)
        Dim hp_en = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.PMB_HP_EN)
        Try
            If lvwSummary.SelectedItems.Count > 0 Then
                ' Hex2Int turns the two-digit text written by PopulateSummary back into the
                ' numeric code, so D1 becomes 209.
                Dim Code As Integer = Hex2Int(lvwSummary.SelectedItems(0).SubItems(0).Text)
                ' "123" on the button means the combo holds the by-name order, so the search walks
                ' the same list, with the same customer filter, that the combo was filled from.
                If btnSortCommand.Text = "123" Then
                    For Each ci In SierraPMBusCommandList.SierraPMBusCommandByName
                        ' index grows only for entries that pass the filter, because only those
                        ' were added to the combo. A matching entry ends the walk before index is
                        ' advanced. If no entry matches, the combo keeps its current selection.
                        If ci.Customer = "" Or ci.Customer = "BRIRARA" Or (ci.Customer = "TORRITIX" And torritix_en = 1) Or (ci.Customer = "IXVEVO" And hp_en = 1) Then
                            If ci.Code = Code Then
                                cboPMBcommand.SelectedIndex = index
                                Exit For
                            End If
                            index += 1
                        End If
                    Next
                Else
                    ' When the button reads A-Z, the combo was last filled by
                    ' LoadPMBusCommandByCode, so the walk follows the code-ordered list.
                    For Each ci In SierraPMBusCommandList.SierraPMBusCommandByCode
                        If ci.Customer = "" Or ci.Customer = "BRIRARA" Or (ci.Customer = "TORRITIX" And torritix_en = 1) Or (ci.Customer = "IXVEVO" And hp_en = 1) Then
                            If ci.Code = Code Then
                                cboPMBcommand.SelectedIndex = index
                                Exit For
                            End If
                            index += 1
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            ' Any exception while matching leaves the combo with no selection instead of passing
            ' the error on.
            cboPMBcommand.SelectedIndex = -1
        End Try
    End Sub

    ''' <summary>
    ''' Refills the command combo from SierraPMBusCommandByName with the same customer filter as the
    ''' other lists. Each item is two hex digits, a space and the name;
    ''' cboPMBcommand_SelectedIndexChanged relies on that layout by parsing the first two
    ''' characters.
    ''' </summary>
    Private Sub LoadPMBusCommandByName()
        Dim I As Integer = 0
        Dim Code As String
        Dim torritix_en = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.PMB_TORRITIX_EN)
        Dim hp_en = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.PMB_HP_EN)
        cboPMBcommand.Items.Clear()

        ' "123" marks the combo as holding the by-name order, which lvwSummary_click tests before
        ' choosing which list to walk.
        btnSortCommand.Text = "123"
        ' The loop runs by index up to SierraPMBusCommandCount - 1, so that count must not exceed
        ' the length of either ordered list.
        For I = 0 To SierraPMBusCommandList.SierraPMBusCommandCount - 1
            With SierraPMBusCommandList.SierraPMBusCommandByName(I)
                If .Customer = "" Or .Customer = "BRIRARA" Or (.Customer = "TORRITIX" And torritix_en = 1) Or (.Customer = "IXVEVO" And hp_en = 1) Then
                    Code = Hex(SierraPMBusCommandList.SierraPMBusCommandByName(I).Code).PadLeft(2, "0")
                    cboPMBcommand.Items.Add(Code & " " & SierraPMBusCommandList.SierraPMBusCommandByName(I).Command)
                End If
            End With
        Next

        ' Selecting the first item raises SelectedIndexChanged, which finds the command by its
        ' code and sets up the editor. The next line then assigns the first entry of the full
        ' by-name list directly.
        cboPMBcommand.SelectedIndex = 0
        SelectedPMBusCommand = SierraPMBusCommandList.SierraPMBusCommandByName(0)

    End Sub

    ''' <summary>
    ''' Works like LoadPMBusCommandByName but over SierraPMBusCommandByCode, and it marks the button
    ''' A-Z; PMBusLoop_Load calls it, so code order is the starting order.
    ''' </summary>
    Public Sub LoadPMBusCommandByCode()
        Dim I As Integer = 0
        Dim Code As String
        Dim torritix_en = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.PMB_TORRITIX_EN)
        Dim hp_en = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.PMB_HP_EN)
        cboPMBcommand.Items.Clear()

        btnSortCommand.Text = "A-Z"
        For I = 0 To SierraPMBusCommandList.SierraPMBusCommandCount - 1
            With SierraPMBusCommandList.SierraPMBusCommandByCode(I)
                If .Customer = "" Or .Customer = "BRIRARA" Or (.Customer = "TORRITIX" And torritix_en = 1) Or (.Customer = "IXVEVO" And hp_en = 1) Then
                    Code = Hex(SierraPMBusCommandList.SierraPMBusCommandByCode(I).Code).PadLeft(2, "0")
                    cboPMBcommand.Items.Add(Code & " " & SierraPMBusCommandList.SierraPMBusCommandByCode(I).Command)
                End If
            End With
        Next

        cboPMBcommand.SelectedIndex = 0
        SelectedPMBusCommand = SierraPMBusCommandList.SierraPMBusCommandByCode(0)
    End Sub

    ''' <summary>
    ''' Builds the status labels for both loops at run time: eight per status byte and sixteen for
    ''' the status word. They sit in three columns of each panel: VOUT, IOUT and temperature at x
    ''' 20, the word at x 225, and input, MFR and CML at x 413. Within a block bit 7 sits on top and
    ''' each lower bit is 14 pixels further down, and each label is kept under its bit number so
    ''' UpdateStatus can color it.
    ''' </summary>
    Public Sub AddStatusLabel()
        Dim I As Integer
        Dim J As Integer
        Dim Index = 0

        Dim POSFlags(7) As String

        Dim ControlBitsFlag(7) As Boolean

        Dim lbl As Label

        For I = 0 To 1

            For J = 7 To 0 Step -1
                lbl = New Label()
                lbl.AutoSize = True
                lbl.Font = New Font("Calibri", 8, FontStyle.Regular)
                lbl.BorderStyle = BorderStyle.None
                lbl.BackColor = Color.Transparent

                ' For J = 7 the label is at y 30 and reads StatusVout(0); for J = 5 it is at 30 +
                ' 2 × 14 = 58 and reads StatusVout(2).
                lbl.Location = New Point(CInt(20 * xUnit), CInt((30 + (7 - J) * 14) * yUnit))
                lbl.Text = StatusVout(7 - J)
                lblStatusVout(I, J) = lbl
                Me.pnlStatus(I).Controls.Add(lbl)
            Next J

            For J = 7 To 0 Step -1
                lbl = New Label()
                lbl.AutoSize = True
                lbl.Font = New Font("Calibri", 8, FontStyle.Regular)
                lbl.BorderStyle = BorderStyle.None
                lbl.BackColor = Color.Transparent

                lbl.Location = New Point(CInt(20 * xUnit), CInt((180 + (7 - J) * 14) * yUnit))
                lbl.Text = StatusIout(7 - J)
                lblStatusIout(I, J) = lbl
                Me.pnlStatus(I).Controls.Add(lbl)
            Next J

            For J = 7 To 0 Step -1
                lbl = New Label()
                lbl.AutoSize = True
                lbl.Font = New Font("Calibri", 8, FontStyle.Regular)
                lbl.BorderStyle = BorderStyle.None
                lbl.BackColor = Color.Transparent

                lbl.Location = New Point(CInt(20 * xUnit), CInt((327 + (7 - J) * 14) * yUnit))
                lbl.Text = StatusTemp(7 - J)
                lblStatusTemp(I, J) = lbl
                Me.pnlStatus(I).Controls.Add(lbl)
            Next J

            ' The word is laid out in two runs. Bits 15 to 8 start at y 30 and use captions 0 to
            ' 7, and bits 7 to 0 start at y 200 and use captions 8 to 15, both chosen by
            ' StatusWord(15 - J).
            For J = 15 To 8 Step -1
                lbl = New Label()
                lbl.AutoSize = True
                lbl.Font = New Font("Calibri", 8, FontStyle.Regular)
                lbl.BorderStyle = BorderStyle.None
                lbl.BackColor = Color.Transparent

                lbl.Location = New Point(CInt(225 * xUnit), CInt((30 + (15 - J) * 14) * yUnit))
                lbl.Text = StatusWord(15 - J)
                lblStatusWord(I, J) = lbl
                Me.pnlStatus(I).Controls.Add(lbl)
            Next J

            For J = 7 To 0 Step -1
                lbl = New Label()
                lbl.AutoSize = True
                lbl.Font = New Font("Calibri", 8, FontStyle.Regular)
                lbl.BorderStyle = BorderStyle.None
                lbl.BackColor = Color.Transparent

                lbl.Location = New Point(CInt(225 * xUnit), CInt((200 + (7 - J) * 14) * yUnit))
                ' For J = 7 this gives StatusWord(8), the caption for bit 7 of the word, placed at
                ' y 200.
                lbl.Text = StatusWord(15 - J)
                lblStatusWord(I, J) = lbl
                Me.pnlStatus(I).Controls.Add(lbl)
            Next J

            For J = 7 To 0 Step -1
                lbl = New Label()
                lbl.AutoSize = True
                lbl.Font = New Font("Calibri", 8, FontStyle.Regular)
                lbl.BorderStyle = BorderStyle.None
                lbl.BackColor = Color.Transparent

                lbl.Location = New Point(CInt(413 * xUnit), CInt((30 + (7 - J) * 14) * yUnit))
                lbl.Text = StatusInput(7 - J)
                lblStatusInput(I, J) = lbl
                Me.pnlStatus(I).Controls.Add(lbl)
            Next J

            For J = 7 To 0 Step -1
                lbl = New Label()
                lbl.AutoSize = True
                lbl.Font = New Font("Calibri", 8, FontStyle.Regular)
                lbl.BorderStyle = BorderStyle.None
                lbl.BackColor = Color.Transparent

                lbl.Location = New Point(CInt(413 * xUnit), CInt((178 + (7 - J) * 14) * yUnit))
                lbl.Text = StatusMfrSpecific(7 - J)
                lblStatusMFR(I, J) = lbl
                Me.pnlStatus(I).Controls.Add(lbl)
            Next J

            For J = 7 To 0 Step -1
                lbl = New Label()
                lbl.AutoSize = True
                lbl.Font = New Font("Calibri", 8, FontStyle.Regular)
                lbl.BorderStyle = BorderStyle.None
                lbl.BackColor = Color.Transparent

                lbl.Location = New Point(CInt(413 * xUnit), CInt((327 + (7 - J) * 14) * yUnit))
                lbl.Text = StatusCml(7 - J)
                lblStatusCML(I, J) = lbl
                Me.pnlStatus(I).Controls.Add(lbl)
            Next J

        Next I


    End Sub

    ''' <summary>
    ''' Colors each status label red when its bit is set and black when it is clear, for both loops.
    ''' The values come from the cached hex strings in PMBusData at codes &amp;H79 to &amp;H7E and
    ''' &amp;H80. It does no bus traffic itself, so a read must come first for the colors to be
    ''' current.
    ''' </summary>
    Private Sub UpdateStatus()

        Dim Value As String

        For I = 0 To 1
            ' The loop reads sixteen characters from the Hex2Bin result, the first being the most
            ' significant, so character J belongs to bit 15 - J. The byte registers below read
            ' eight characters and use bit 7 - J.
            Value = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, &H79), 4)
            For J = 0 To 15
                ' The one-character string is compared with the number 0, so VB converts it to a
                ' number first; a character of 0 keeps the label black.
                If (Value.Substring(J, 1)) = 0 Then
                    lblStatusWord(I, 15 - J).ForeColor = Color.Black
                Else
                    lblStatusWord(I, 15 - J).ForeColor = Color.Red
                End If
            Next J

            ' &H7A drives the VOUT labels; the blocks after it pair &H7B, &H7C, &H7D, &H7E and
            ' &H80 with the IOUT, input, temperature, CML and MFR labels in the same way.
            Value = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, &H7A), 2)
            For J = 0 To 7
                If (Value.Substring(J, 1)) = 0 Then
                    lblStatusVout(I, 7 - J).ForeColor = Color.Black
                Else
                    lblStatusVout(I, 7 - J).ForeColor = Color.Red
                End If
            Next J

            Value = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, &H7B), 2)
            For J = 0 To 7
                If (Value.Substring(J, 1)) = 0 Then
                    lblStatusIout(I, 7 - J).ForeColor = Color.Black
                Else
                    lblStatusIout(I, 7 - J).ForeColor = Color.Red
                End If
            Next J

            Value = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, &H7C), 2)
            For J = 0 To 7
                If (Value.Substring(J, 1)) = 0 Then
                    lblStatusInput(I, 7 - J).ForeColor = Color.Black
                Else
                    lblStatusInput(I, 7 - J).ForeColor = Color.Red
                End If
            Next J

            Value = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, &H7D), 2)
            For J = 0 To 7
                If (Value.Substring(J, 1)) = 0 Then
                    lblStatusTemp(I, 7 - J).ForeColor = Color.Black
                Else
                    lblStatusTemp(I, 7 - J).ForeColor = Color.Red
                End If
            Next J

            Value = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, &H7E), 2)
            For J = 0 To 7
                If (Value.Substring(J, 1)) = 0 Then
                    lblStatusCML(I, 7 - J).ForeColor = Color.Black
                Else
                    lblStatusCML(I, 7 - J).ForeColor = Color.Red
                End If
            Next J

            Value = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, &H80), 2)
            For J = 0 To 7
                If (Value.Substring(J, 1)) = 0 Then
                    lblStatusMFR(I, 7 - J).ForeColor = Color.Black
                Else
                    lblStatusMFR(I, 7 - J).ForeColor = Color.Red
                End If
            Next J
        Next
    End Sub

    ''' <summary>
    ''' The button text names the order a click switches to. With 123 showing, the combo is in name
    ''' order and a click reloads it by code, and the other way round. Each load routine sets the
    ''' text again itself.
    ''' </summary>
    Private Sub btnSortCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSortCommand.Click
        If btnSortCommand.Text = "123" Then
            btnSortCommand.Text = "A-Z"
            LoadPMBusCommandByCode()
        Else
            btnSortCommand.Text = "123"
            LoadPMBusCommandByName()
        End If
    End Sub

    ''' <summary>
    ''' Finds the command whose code matches the first two hex characters of the chosen item, so "D1
    ''' ..." gives &amp;HD1 = 209, taking the first match in the code-ordered list. SetupControl
    ''' must run before UpdateControl, because it shows the right panel and sets the limits,
    ''' increments and combo items that UpdateControl then fills.
    ''' </summary>
    Private Sub cboPMBcommand_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPMBcommand.SelectedIndexChanged
        Dim PMBusCommand As GlobalVariables.stPMBusCommand

        For Each PMBusCommand In SierraPMBusCommandList.SierraPMBusCommandByCode
            ' If no entry has that code, SelectedPMBusCommand keeps the previous command.
            If PMBusCommand.Code = CByte("&H" & cboPMBcommand.SelectedItem.ToString.Substring(0, 2)) Then
                SelectedPMBusCommand = PMBusCommand
                Exit For
            End If
        Next

        SetupControl()
        UpdateControl()
    End Sub

    ''' <summary>
    ''' Continuous update rereads all registers and refreshes both value columns and the status
    ''' labels. It uses the same device checks as ReadOnce, and PMBusBusy keeps it from overlapping
    ''' a button action. The timer is stopped while the work runs, so ticks cannot pile up behind a
    ''' slow read.
    ''' </summary>
    Private Sub tmrPMBus_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPMBus.Tick
        Dim PMBusCommand As GlobalVariables.stPMBusCommand
        Dim Index As Integer = 0
        Dim torritix_en = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.PMB_TORRITIX_EN)
        Dim hp_en = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.PMB_HP_EN)
        Dim sixphases = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_NPH_MAX)
        Dim it As ListViewItem

        ' The guard requires a selected device, a device whose i2cOK equals
        ' stDorvavex.DORVAVEX_FAMILY, and at least one device. Only the first test short-circuits;
        ' the And inside the parentheses evaluates both of its sides.
        If Not (SelectedDeviceIndex = -1) AndAlso _
            (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = stDorvavex.DORVAVEX_FAMILY And _
            TotalDevices > 0) Then
            If Not (PMBusBusy) Then
                PMBusBusy = True
                tmrPMBus.Stop()

                Try
                    ' The list cells are rewritten only when the bulk read returns 0; otherwise
                    ' they keep their last values, while the status labels are still recolored
                    ' from the cache.
                    If UsbCommandModule.ReadPMBusRegisters(SelectedGroupIndex, SelectedDeviceIndex, True) = 0 Then
                        For Each PMBusCommand In SierraPMBusCommandList.SierraPMBusCommandByCode
                            If PMBusCommand.Type.Contains("R") Then
                                ' This filter must select the same entries as PopulateSummary,
                                ' because Index walks the rows by position; any difference would
                                ' put values in the wrong rows.
                                If PMBusCommand.Customer = "" Or PMBusCommand.Customer = "BRIRARA" Or (PMBusCommand.Customer = "TORRITIX" And torritix_en = 1) Or (PMBusCommand.Customer = "IXVEVO" And hp_en = 1) Then
                                    it = lvwSummary.Items.Item(Index)
                                    it.SubItems(2).Text = PMBusDecode(0, PMBusCommand, Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, PMBusCommand.Code))

                                    ' When LP1_NPH_MAX reads 0, the loop B column is blanked for
                                    ' every row. Otherwise loop B is decoded for every row except
                                    ' MFR_SPECIFIC_10, whose loop B cell is left as it was.
                                    If sixphases = 0 Then
                                        it.SubItems(3).Text = ""
                                    Else
                                        If PMBusCommand.Command <> "MFR_SPECIFIC_10" Then
                                            it.SubItems(3).Text = PMBusDecode(1, PMBusCommand, Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(1, PMBusCommand.Code))
                                        End If
                                    End If
                                    Index = Index + 1
                                End If
                            End If
                        Next
                    End If

                    UpdateStatus()
                    ' A tick that throws leaves the timer stopped, so its error shows once; the button starts it again.
                    tmrPMBus.Start()
                Finally
                    ' Cleared even when the read throws, so Read and Write, which wait on this
                    ' flag, are released.
                    PMBusBusy = False
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs one bulk read and a status update, but is skipped outright if another transaction holds
    ''' PMBusBusy, rather than waiting as Read and Write do.
    ''' </summary>
    Private Sub btnReadOnce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadOnce.Click
        If Not (PMBusBusy) Then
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
    ''' Reads every register of the selected device in one bulk call and writes the decoded loop A
    ''' and loop B values into the summary rows by position. Returns the bulk read's result, with 0
    ''' meaning success. When the device checks fail, no read happens and the function returns
    ''' Integer's default of 0.
    ''' </summary>
    Private Function ReadOnce() As Integer
        Dim PMBusCommand As GlobalVariables.stPMBusCommand
        Dim Index As Integer = 0
        Dim ret As Integer
        Dim torritix_en = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.PMB_TORRITIX_EN)
        Dim hp_en = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.PMB_HP_EN)
        Dim sixphases = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_NPH_MAX)
        Dim it As ListViewItem

        If Not (SelectedDeviceIndex = -1) AndAlso _
            (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = stDorvavex.DORVAVEX_FAMILY And _
            TotalDevices > 0) Then

            ' Passes False here, where the timer passes True; the cells are touched only when this
            ' returns 0.
            ret = UsbCommandModule.ReadPMBusRegisters(SelectedGroupIndex, SelectedDeviceIndex, False)
            If ret = 0 Then
                For Each PMBusCommand In SierraPMBusCommandList.SierraPMBusCommandByCode
                    If PMBusCommand.Type.Contains("R") Then
                        If PMBusCommand.Customer = "" Or PMBusCommand.Customer = "BRIRARA" Or (PMBusCommand.Customer = "TORRITIX" And torritix_en = 1) Or (PMBusCommand.Customer = "IXVEVO" And hp_en = 1) Then
                            ' Index counts only rows that pass the same test PopulateSummary used,
                            ' so it lines up with the rows that method built.
                            it = lvwSummary.Items.Item(Index)
                            ' Loop A is decoded from PMBusData(0, code), the cache entry the bulk
                            ' read just filled.
                            it.SubItems(2).Text = PMBusDecode(0, PMBusCommand, Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, PMBusCommand.Code))

                            If sixphases = 0 Then
                                it.SubItems(3).Text = ""
                            Else
                                If PMBusCommand.Command <> "MFR_SPECIFIC_10" Then
                                    it.SubItems(3).Text = PMBusDecode(1, PMBusCommand, Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(1, PMBusCommand.Code))
                                End If
                            End If
                            Index = Index + 1
                        End If
                    End If
                Next
            End If
            ReadOnce = ret
        End If
    End Function

    ''' <summary>
    ''' Prepares the editor for the selected command. It hides every panel, resets the description
    ''' box and the buttons, then shows and configures the panel for the command's Format. Last, it
    ''' shows the description with its \n\l tokens turned into line breaks. It only configures
    ''' controls; UpdateControl fills them with values afterwards.
    ''' </summary>
    Private Sub SetupControl()
        Dim I As Integer
        Dim N As Integer

        Dim BitsStatByte() As String = {"Not Used", _
                                   "Unit is off", _
                                   "VOUT_OV_FAULT", _
                                   "VOUT_OC_FAULT", _
                                   "VIN_UV_FAULT", _
                                   "Temperature Fault", _
                                   "Comm, Memory, Logic Fault", _
                                   "None of the above"}

        Dim BitsStatVout() As String = {"VOUT_OV_FAULT", _
                                   "Not Used", _
                                   "Not Used", _
                                   "VOUT_UV_FAULT", _
                                   "VOUT_MAX_WARNING", _
                                   "Not Used", _
                                   "Not Used", _
                                   "Not Used"}

        Dim BitsStatIout() As String = {"IOUT_OC_FAULT", _
                                   "Not Used", _
                                   "IOUT_OC_WARNING", _
                                   "Not Used", _
                                   "Current Share Fault", _
                                   "Not Used", _
                                   "Not Used", _
                                   "Not Used"}

        Dim BitsStatTemp() As String = {"OT_FAULT", _
                                   "OT_WARNING", _
                                   "Not Used", _
                                   "Not Used", _
                                   "Reserved", _
                                   "Reserved", _
                                   "Reserved", _
                                   "Reserved"}

        Dim BitsStatInput() As String = {"VIN_OV_FAULT", _
                                   "Not Used", _
                                   "Not Used", _
                                   "VIN_UV_FAULT", _
                                   "Unit Off for Low Input Voltage", _
                                   "IIN_OC_FAULT", _
                                   "IIN_OC_WARNING", _
                                   "Not Used"}

        Dim BitsStatCml() As String = {"Invalid or Unsupported Command", _
                                   "Range Error on Data", _
                                   "Packet Error Check Failed", _
                                   "Memory Fault Detected", _
                                   "Not Used", _
                                   "Reserved", _
                                   "Other Faults", _
                                   "Not Used"}

        Dim BitsStatMFR() As String = {"CAL/APC/Startup Timeout", _
                                        "OSP Fault", _
                                        "VDD UVLO Fault", _
                                        "SVID Access Fault/Open SVID Line", _
                                        "VR Hot", _
                                        "OTP Boot Fault", _
                                        "OTP Upload Fault", _
                                        "Balance Offset/Phase Fault"}

        ' The read and write result icons are cleared so an icon from the previous command does
        ' not show against this one.
        picRead.Image = Nothing
        picWrite.Image = Nothing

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

        ' Default position and size of the description box. The Status Byte, ON_OFF_CONFIG and
        ' MFR_SPECIFIC_10 cases move it down to make room for their taller panels, and Status Word
        ' hides it.
        txtPMBus.Visible = True
        txtPMBus.Location = New Point(12, 130)
        txtPMBus.Size = New Size(263, 367)

        ' Both buttons start enabled and Write reads "Write"; the cases below may change this, and
        ' the Type test after the Select has the last word on Write.
        btnRead.Enabled = True
        btnWrite.Enabled = True

        btnWrite.Text = "Write"

        Select Case SelectedPMBusCommand.Format
            Case "Control Bits"
                ucControlBits.Visible = True
            ' A send-byte command has nothing to read back, so Read is disabled.
            Case "Send Byte"
                btnRead.Enabled = False
            ' VID codes are edited as raw hex bytes from 0 to 255 in both loop boxes, and the unit
            ' labels get a fixed 0.000V text.
            Case "VID Table"
                ucNumericUpDown.Visible = True
                For I = 0 To 1
                    nudLoop(I).ReadOnly = False
                    nudLoop(I).Enabled = True
                    nudLoop(I).DecimalPlaces = 0
                    nudLoop(I).Minimum = 0
                    nudLoop(I).Maximum = 255
                    nudLoop(I).Increment = 1
                    nudLoop(I).Hexadecimal = True
                    ucNumericUpDown.lblLoopAUnit.Text = "0.000V"
                    ucNumericUpDown.lblLoopBUnit.Text = "0.000V"
                Next
            Case "Linear Format"
                Select Case SelectedPMBusCommand.Command
                    Case PMB_VIN_ON, PMB_VIN_OFF, PMB_VIN_OV_FAULT_LIMIT, PMB_VIN_UV_FAULT_LIMIT, PMB_IIN_OC_WARN_LIMIT
                        'These are tied together and are common to both loops
                        ucCommonNud.Visible = True

                        ' Decimals, limits and step come from the command's entry, so the box
                        ' accepts only that entry's range; UpdateControl clamps read values to the
                        ' same range.
                        ucCommonNud.nudLoop.DecimalPlaces = SelectedPMBusCommand.DecimalPlaces
                        ucCommonNud.nudLoop.Minimum = SelectedPMBusCommand.Min
                        ucCommonNud.nudLoop.Maximum = SelectedPMBusCommand.Max
                        ucCommonNud.nudLoop.Increment = SelectedPMBusCommand.Delta
                        ucCommonNud.nudLoop.Hexadecimal = False
                        ucCommonNud.lblUnit.Text = SelectedPMBusCommand.Unit

                    Case Else
                        ucNumericUpDown.Visible = True

                        For I = 0 To 1
                            nudLoop(I).DecimalPlaces = SelectedPMBusCommand.DecimalPlaces
                            nudLoop(I).Minimum = SelectedPMBusCommand.Min
                            nudLoop(I).Maximum = SelectedPMBusCommand.Max
                            nudLoop(I).Increment = SelectedPMBusCommand.Delta
                            nudLoop(I).Hexadecimal = False
                            ucNumericUpDown.lblLoopAUnit.Text = SelectedPMBusCommand.Unit
                            ucNumericUpDown.lblLoopBUnit.Text = SelectedPMBusCommand.Unit
                            ' Types R_1 and R_2 are read-only, so the boxes are locked and greyed
                            ' and nothing is taken back from them.
                            If SelectedPMBusCommand.Type = "R_1" Or SelectedPMBusCommand.Type = "R_2" Then
                                nudLoop(I).ReadOnly = True
                                nudLoop(I).Enabled = False
                            Else
                                nudLoop(I).ReadOnly = False
                                nudLoop(I).Enabled = True
                            End If
                        Next
                End Select
            ' Direct values use the entry's Delta as the step. UpdateControl multiplies the raw
            ' count by this Increment and UpdatePMBusRegister divides by it, so the two stay
            ' inverse.
            Case "Direct"
                ucNumericUpDown.Visible = True
                For I = 0 To 1
                    nudLoop(I).DecimalPlaces = SelectedPMBusCommand.DecimalPlaces
                    nudLoop(I).Minimum = SelectedPMBusCommand.Min
                    nudLoop(I).Maximum = SelectedPMBusCommand.Max
                    nudLoop(I).Increment = SelectedPMBusCommand.Delta
                    nudLoop(I).Hexadecimal = False
                    ucNumericUpDown.lblLoopAUnit.Text = SelectedPMBusCommand.Unit
                    ucNumericUpDown.lblLoopBUnit.Text = SelectedPMBusCommand.Unit
                    ' Only ReadOnly is set in this branch; Enabled is left as the previous setup
                    ' left it.
                    If SelectedPMBusCommand.Type = "R_1" Or SelectedPMBusCommand.Type = "R_2" Then
                        nudLoop(I).ReadOnly = True
                    Else
                        nudLoop(I).ReadOnly = False
                    End If
                Next
            ' All status bytes share one panel. The caption table is picked by command name, and
            ' Write becomes Clear Fault, which UpdatePMBusRegister turns into FF for both loops.
            Case Is = "Status Byte"
                ucStatusByte.Visible = True
                txtPMBus.Location = New Point(12, 261)
                txtPMBus.Size = New Size(263, 225)
                Select Case SelectedPMBusCommand.Command
                    Case "STATUS_BYTE"
                        For I = 0 To 7
                            lblStatusByte(7 - I).Text = BitsStatByte(I)
                        Next
                        ' Write is disabled for STATUS_BYTE unless its Type contains W or SEND,
                        ' which the check after this Select tests.
                        btnWrite.Enabled = False
                    Case "STATUS_VOUT"
                        For I = 0 To 7
                            lblStatusByte(7 - I).Text = BitsStatVout(I)
                        Next
                        btnWrite.Text = "Clear Fault"
                    Case "STATUS_IOUT"
                        For I = 0 To 7
                            lblStatusByte(7 - I).Text = BitsStatIout(I)
                        Next
                        btnWrite.Text = "Clear Fault"
                    Case "STATUS_INPUT"
                        For I = 0 To 7
                            lblStatusByte(7 - I).Text = BitsStatInput(I)
                        Next
                        btnWrite.Text = "Clear Fault"
                    Case "STATUS_TEMPERATURE"
                        For I = 0 To 7
                            lblStatusByte(7 - I).Text = BitsStatTemp(I)
                        Next
                        btnWrite.Text = "Clear Fault"
                    Case "STATUS_CML"
                        For I = 0 To 7
                            lblStatusByte(7 - I).Text = BitsStatCml(I)
                        Next
                        btnWrite.Text = "Clear Fault"
                    Case "STATUS_MFR_SPECIFIC"
                        For I = 0 To 7
                            lblStatusByte(7 - I).Text = BitsStatMFR(I)
                        Next
                        btnWrite.Text = "Clear Fault"
                End Select
            ' The word panel takes the description area, so the text box is hidden.
            Case Is = "Status Word"
                btnWrite.Enabled = False
                ucStatusWord.Visible = True
                txtPMBus.Visible = False
            ' Varies covers commands with their own encoding. Each picks a panel and fills its
            ' items in the order that UpdateControl and UpdatePMBusRegister translate to and from
            ' register values, so item positions here must not change on their own.
            Case "Varies"
                ' The shared loop combos are emptied first, so items from an earlier command never
                ' remain, even when this command uses a different panel.
                cboLoop(0).Items.Clear()
                cboLoop(1).Items.Clear()
                cboLoop(0).Text = ""
                cboLoop(1).Text = ""
                Select Case SelectedPMBusCommand.Command
                    Case PMB_OPERATION
                        ' Order matters here: in UpdatePMBusRegister position 0 is written as 00,
                        ' 1 as 80, 2 as 94, 3 as 98, 4 as A4 and 5 as A8.
                        Dim Items() As String = {"Unit Off", _
                                                 "VOUT_COMMAND", _
                                                 "MARGIN_LOW ignore faults", _
                                                 "MARGIN_LOW act on faults", _
                                                 "MARGIN_HIGH ignore faults", _
                                                 "MARGIN_HIGH act on faults"}
                        ucComboBox.Visible = True
                        For Each element As String In Items
                            cboLoop(0).Items.Add(element)
                            cboLoop(1).Items.Add(element)
                        Next
                    Case PMB_ON_OFF_CONFIG
                        ucOnOffConfig.Visible = True
                        txtPMBus.Location = New Point(12, 162)
                        txtPMBus.Size = New Size(263, 335)
                    Case PMB_WRITE_PROTECT
                        ' Positions 0 to 3 are written as 00, 20, 40 and 80, to both loops at
                        ' once.
                        Dim Items() As String = {"Enable all commands", _
                                                 "Disable all commands except 00, 01, 02, 10, 21", _
                                                 "Disable all commands except 00, 01, 10", _
                                                 "Disable all commands except 10"}
                        ucCommonCbo.Visible = True
                        ucCommonCbo.cboLoop.Items.Clear()
                        For Each element As String In Items
                            ucCommonCbo.cboLoop.Items.Add(element)
                        Next
                    Case PMB_CAPABILITY
                        ucCapability.Visible = True
                    Case PMB_VOUT_MODE
                        ' Position 0 is written as 21 and position 1 as 22.
                        Dim Items() As String = {"VR12 VID table", _
                                                 "VR12.5 VID table"}
                        ucComboBox.Visible = True
                        For Each element As String In Items
                            cboLoop(0).Items.Add(element)
                            cboLoop(1).Items.Add(element)
                        Next
                    Case PMB_TON_DELAY
                        ' There are 31 entries, and position i pairs with
                        ' TonDelayRegisterValues(i) in UpdateControl and UpdatePMBusRegister, so
                        ' the two lists must keep the same length and order.
                        Dim Items() As String = {"0.2ms", _
                                                 "0.4ms", _
                                                 "0.6ms", _
                                                 "0.8ms", _
                                                 "1.0ms", _
                                                 "1.2ms", _
                                                 "1.4ms", _
                                                 "1.6ms", _
                                                 "2.0ms", _
                                                 "2.4ms", _
                                                 "2.8ms", _
                                                 "3.2ms", _
                                                 "4.0ms", _
                                                 "4.8ms", _
                                                 "5.6ms", _
                                                 "6.4ms", _
                                                 "8.0ms", _
                                                 "9.6ms", _
                                                 "11.2ms", _
                                                 "12.8ms", _
                                                 "16.0ms", _
                                                 "19.2ms", _
                                                 "22.4ms", _
                                                 "25.6ms", _
                                                 "32.0ms", _
                                                 "38.4ms", _
                                                 "44.8ms", _
                                                 "51.2ms", _
                                                 "64.0ms", _
                                                 "76.75ms", _
                                                 "89.6ms"}
                        ucComboBox.Visible = True
                        For Each element As String In Items
                            cboLoop(0).Items.Add(element)
                            cboLoop(1).Items.Add(element)
                        Next
                    Case PMB_VOUT_OV_FAULT_LIMIT
                        ' Eight levels whose values are repeated in the Limits array of
                        ' UpdatePMBusRegister and as the range breaks in UpdateControl and
                        ' PMBusDecode.
                        Dim Items() As String = {"1.2V", _
                                                 "1.5V", _
                                                 "1.8V", _
                                                 "2.1V", _
                                                 "2.4V", _
                                                 "2.8V", _
                                                 "3.1V", _
                                                 "3.45V"}
                        ucComboBox.Visible = True
                        For Each element As String In Items
                            cboLoop(0).Items.Add(element)
                            cboLoop(1).Items.Add(element)
                        Next
                    Case PMB_VOUT_UV_FAULT_LIMIT
                        ' Position i stands for (i + 1) × 0.1 V; UpdateControl computes the index
                        ' as value / 0.1 - 1.
                        Dim Items() As String = {"0.1V", _
                                                 "0.2V", _
                                                 "0.3V", _
                                                 "0.4V", _
                                                 "0.5V", _
                                                 "0.6V", _
                                                 "0.7V", _
                                                 "0.8V"}
                        ucComboBox.Visible = True
                        For Each element As String In Items
                            cboLoop(0).Items.Add(element)
                            cboLoop(1).Items.Add(element)
                        Next
                    ' These commands share one combo for both loops. Positions 0 to 2 are written
                    ' as 00, 80 and B9, or as 00, C0 and F9 for IOUT_OC_FAULT_RESPONSE.
                    Case PMB_VOUT_OV_FAULT_RESPONSE, PMB_VOUT_UV_FAULT_RESPONSE, PMB_IOUT_OC_FAULT_RESPONSE, PMB_OT_FAULT_RESPONSE, PMB_VIN_OV_FAULT_RESPONSE
                        Dim Items() As String = {"No shutdown", _
                                                 "Latched shutdown", _
                                                 "hiccup shutdown"}
                        ' The common combo is not cleared with the loop combos above, so it is
                        ' cleared here before filling.
                        ucCommonCbo.cboLoop.Items.Clear()
                        ucCommonCbo.Visible = True
                        For Each element As String In Items
                            ucCommonCbo.cboLoop.Items.Add(element)
                        Next

                    ' Only one choice is offered, which UpdateControl selects when the byte reads
                    ' B9.
                    Case PMB_VIN_UV_FAULT_RESPONSE
                        ucCommonCbo.cboLoop.Items.Clear()
                        ucCommonCbo.Visible = True
                        ucCommonCbo.cboLoop.Items.Add("hiccup shutdown")

                    Case PMB_MFR_SPECIFIC_08
                        ' Position i is written as its own index in hex, and a read value maps
                        ' back through Mod 8, so 0B shows as position 3, 50%.
                        Dim Items() As String = {"0%", _
                                                 "20%", _
                                                 "40%", _
                                                 "50%", _
                                                 "60%", _
                                                 "75%", _
                                                 "90%", _
                                                 "100%"}
                        ucComboBox.Visible = True
                        For Each element As String In Items
                            cboLoop(0).Items.Add(element)
                            cboLoop(1).Items.Add(element)
                        Next
                    Case "MFR_SPECIFIC_10"
                        ucMfrSpecific10.Visible = True
                        txtPMBus.Location = New Point(12, 197)
                        txtPMBus.Size = New Size(263, 300)
                    Case "MFR_SPECIFIC_44"
                        ucMfrSpecific44.Visible = True
                End Select
            ' Both formats use the free-text panel; UpdateControl decides whether it can be
            ' edited.
            Case "CommonTxt", "read only"
                ucCommonTxt.Visible = True
                ucCommonTxt.txtBox.Text = ""

        End Select

        ' This test runs last, so it overrides any Enabled setting above: a Type containing W or
        ' SEND enables Write, and any other Type disables it.
        If SelectedPMBusCommand.Type.Contains("W") Or SelectedPMBusCommand.Type.Contains("SEND") Then
            btnWrite.Enabled = True
        Else
            btnWrite.Enabled = False
        End If

        Dim strDescriptionIn As String
        Dim strDescriptionOut As String
        Dim Index As Integer

        strDescriptionIn = SelectedPMBusCommand.Description
        strDescriptionOut = ""
        'This replaces the \n\l tokens in the description with line breaks

        While strDescriptionIn <> ""
            ' The token is the four literal characters \n\l, so the text after it starts at Index
            ' + 4. For "A\n\lB" the first pass appends "A" and a line break and keeps "B"; the
            ' second pass finds no token, appends "B" and stops. A description ending in the token
            ' leaves an empty remainder, which ends the loop at its condition.
            Index = strDescriptionIn.IndexOf("\n\l")

            If Index <> -1 Then
                strDescriptionOut += strDescriptionIn.Substring(0, Index) & vbNewLine
            Else
                strDescriptionOut += strDescriptionIn

                Exit While
            End If

            strDescriptionIn = strDescriptionIn.Substring(Index + 4)
        End While

        txtPMBus.Text = strDescriptionOut
    End Sub

    ''' <summary>
    ''' Fills the visible editor with the cached value of the selected command from PMBusData,
    ''' decoding it by Format and command. It relies on the limits, increments and combo items that
    ''' SetupControl set for this command. Values outside a box's Minimum to Maximum are clamped
    ''' first, because assigning an out-of-range Value to a NumericUpDown raises an exception.
    ''' </summary>
    Private Sub UpdateControl()
        Dim I As Integer
        Dim J As Integer
        Dim K As Integer
        Dim EXPONENT As Single
        Dim MANTISSA As Single
        Dim Value As Single
        Dim V As String
        Dim VidCode As Integer

        Dim LoopA_Vid_Table As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_VID_TABLE)
        Dim LoopB_Vid_Table As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_VID_TABLE)

        Dim Vid_Table() As Integer = {LoopA_Vid_Table, LoopB_Vid_Table}

        Select Case SelectedPMBusCommand.Format
            Case "Control Bits"
                For I = 0 To 1
                    ' The characters are taken most significant first, so character J sets the
                    ' label of bit 7 - J; for A5 the labels from bit 7 down read 1, 0, 1, 0, 0, 1,
                    ' 0, 1.
                    V = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, SelectedPMBusCommand.Code), -1)
                    For J = 0 To 7
                        lblControlBit(I, 7 - J).Text = V.Substring(J, 1)
                    Next
                Next
            Case "Send Byte"
            Case "VID Table"
                For I = 0 To 1
                    ' Hex2Int turns the cached text into the code, so 33 becomes 51, and the
                    ' hexadecimal box shows it as 33 again.
                    VidCode = Hex2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, SelectedPMBusCommand.Code))
                    nudLoop(I).Value = VidCode
                Next

            Case "Linear Format"
                Select Case SelectedPMBusCommand.Command
                    Case PMB_VIN_ON, PMB_VIN_OFF, PMB_VIN_OV_FAULT_LIMIT, PMB_VIN_UV_FAULT_LIMIT, PMB_IIN_OC_WARN_LIMIT
                        V = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code), -1)
                        ' A common value is read from loop A only and shown in the one shared box.
                        ' For E860 the upper five bits 11101 give -3 and the lower eleven bits
                        ' 00001100000 give 96, so the box shows 96 × 2^-3 = 12.
                        MANTISSA = Sbin2Sng(V.Substring(5))
                        EXPONENT = Sbin2Sng(V.Substring(0, 5))
                        Value = MANTISSA * 2 ^ EXPONENT
                        If Value < ucCommonNud.nudLoop.Minimum Then
                            ucCommonNud.nudLoop.Value = ucCommonNud.nudLoop.Minimum
                        ElseIf Value > ucCommonNud.nudLoop.Maximum Then
                            ucCommonNud.nudLoop.Value = ucCommonNud.nudLoop.Maximum
                        Else
                            ucCommonNud.nudLoop.Value = Value
                        End If
                    Case "MFR_SPECIFIC_04"
                        For I = 0 To 1
                            V = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, SelectedPMBusCommand.Code), -1)
                            ' MFR_SPECIFIC_04 has no exponent field: all sixteen bits form the
                            ' value, scaled by a fixed 2^-9, so a raw 512 shows as 1.0.
                            Dim Raw As Single = Sbin2Sng(V)
                            EXPONENT = -9
                            Value = Raw * 2 ^ EXPONENT
                            If Value < nudLoop(I).Minimum Then
                                nudLoop(I).Value = nudLoop(I).Minimum
                            ElseIf Value > nudLoop(I).Maximum Then
                                nudLoop(I).Value = nudLoop(I).Maximum
                            Else
                                nudLoop(I).Value = Value
                            End If
                        Next
                    Case Else
                        'Upper 5 bits are the exponent and lower 11 bits the mantissa
                        For I = 0 To 1
                            V = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, SelectedPMBusCommand.Code), -1)
                            MANTISSA = Sbin2Sng(V.Substring(5))
                            EXPONENT = Sbin2Sng(V.Substring(0, 5))
                            ' For D3C0 the exponent bits 11010 give -6 and the mantissa is 960, so
                            ' the value is 960 × 2^-6 = 15.
                            Value = MANTISSA * 2 ^ EXPONENT
                            If Value < nudLoop(I).Minimum Then
                                nudLoop(I).Value = nudLoop(I).Minimum
                            ElseIf Value > nudLoop(I).Maximum Then
                                nudLoop(I).Value = nudLoop(I).Maximum
                            Else

                                nudLoop(I).Value = Value
                            End If
                        Next
                End Select


            Case "Direct"
                For I = 0 To 1
                    V = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, SelectedPMBusCommand.Code), -1)
                    ' The raw signed count is multiplied by the step set from Delta, so with Delta
                    ' 0.01 a raw 150 becomes 1.5.
                    Value = Sbin2Sng(V) * nudLoop(I).Increment

                    If Value < nudLoop(I).Minimum Then
                        nudLoop(I).Value = nudLoop(I).Minimum
                    ElseIf Value > nudLoop(I).Maximum Then
                        nudLoop(I).Value = nudLoop(I).Maximum
                    Else

                        nudLoop(I).Value = Value
                    End If
                Next
            Case "Status Byte"
                For I = 0 To 1
                    ' Set bits show salmon and clear bits white; eight characters are read, the
                    ' first being bit 7.
                    V = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, SelectedPMBusCommand.Code), 2)
                    For J = 0 To 7
                        If V.Substring(J, 1) = 0 Then
                            lblByte(I, 7 - J).BackColor = Color.White
                        Else
                            lblByte(I, 7 - J).BackColor = Color.Salmon
                        End If
                    Next
                Next
            Case "Status Word"
                For I = 0 To 1
                    V = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, SelectedPMBusCommand.Code), 4)
                    For J = 0 To 15
                        If V.Substring(J, 1) = 0 Then
                            lblWord(I, 15 - J).BackColor = Color.White
                        Else
                            lblWord(I, 15 - J).BackColor = Color.Salmon
                        End If
                    Next
                Next
            Case "Varies"
                Select Case SelectedPMBusCommand.Command
                    Case PMB_OPERATION
                        For I = 0 To 1
                            V = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, SelectedPMBusCommand.Code), -1)
                            ' Bits 7:6 choose off (00) or on (10). With 10, bits 5:4 of 00 mean
                            ' VOUT_COMMAND, and otherwise bits 5:2 pick a margin entry. For 94,
                            ' which is 10010100, the top pair is 10 and bits 5:2 are 0101, so
                            ' index 2. Any other pattern clears the selection with -1.
                            If V.Substring(0, 2) = "00" Then
                                cboLoop(I).SelectedIndex = 0
                            ElseIf V.Substring(0, 2) = "10" Then
                                If V.Substring(2, 2) = "00" Then
                                    cboLoop(I).SelectedIndex = 1
                                Else
                                    Select Case V.Substring(2, 4)
                                        Case "0101"
                                            cboLoop(I).SelectedIndex = 2
                                        Case "0110"
                                            cboLoop(I).SelectedIndex = 3
                                        Case "1001"
                                            cboLoop(I).SelectedIndex = 4
                                        Case "1010"
                                            cboLoop(I).SelectedIndex = 5
                                        Case Else
                                            cboLoop(I).SelectedIndex = -1
                                    End Select
                                End If
                            Else
                                cboLoop(I).SelectedIndex = -1
                            End If
                        Next
                    Case PMB_WRITE_PROTECT
                        ' Compared as raw text from loop A only. The expected strings 00, 20, 40
                        ' and 80 are the ones UpdatePMBusRegister writes; text in another case or
                        ' width does not match and clears the combo.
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
                        ' Uses loop A's byte only: bit 7 is packet error checking, bits 6:5 the
                        ' bus speed and bit 4 the SMBALERT pin. PMBusDecode builds the same three
                        ' lines for the summary.
                        V = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code), -1)
                        If V.Substring(0, 1) = "0" Then
                            ucCapability.lblCapability1.Text = "1. Packet error checking is not supported"
                        Else
                            ucCapability.lblCapability1.Text = "1. Packet error checking is supported"
                        End If
                        Select Case V.Substring(1, 2)
                            Case "00"
                                ucCapability.lblCapability2.Text = "2. Maximum supported bus speed is 100 KH"
                            Case "01"
                                ucCapability.lblCapability2.Text = "2. Maximum supported bus speed is 400 KH"
                            Case Else
                                ucCapability.lblCapability2.Text = "2. Reserved"
                        End Select

                        If V.Substring(3, 1) = "0" Then
                            ucCapability.lblCapability3.Text = "3. The device does not have a SMBALERT pin"
                        Else
                            ucCapability.lblCapability3.Text = "3. The device does have a SMBALERT pin"
                        End If
                    Case PMB_VOUT_MODE
                        For I = 0 To 1
                            ' 21 selects the first item and 22 the second, mirroring what
                            ' UpdatePMBusRegister writes; anything else clears the combo.
                            Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, SelectedPMBusCommand.Code)
                                Case "21"
                                    cboLoop(I).SelectedIndex = 0
                                Case "22"
                                    cboLoop(I).SelectedIndex = 1
                                Case Else
                                    cboLoop(I).SelectedIndex = -1
                            End Select
                        Next
                    Case PMB_TON_DELAY
                        Dim TonDelayRegisterValues() As String = {"E801", _
                                        "E803", _
                                        "E805", _
                                        "E806", _
                                        "E808", _
                                        "E809", _
                                        "E80B", _
                                        "E80D", _
                                        "E810", _
                                        "E813", _
                                        "E816", _
                                        "E819", _
                                        "E820", _
                                        "E826", _
                                        "E82D", _
                                        "E833", _
                                        "E840", _
                                        "E84D", _
                                        "E859", _
                                        "E866", _
                                        "E880", _
                                        "E899", _
                                        "E8B3", _
                                        "E8CD", _
                                        "E900", _
                                        "E933", _
                                        "E966", _
                                        "E999", _
                                        "EA00", _
                                        "EA66", _
                                        "EACD"}

                        For I = 0 To 1
                            Dim SierraPMBusDataByThisLoop As String = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, SelectedPMBusCommand.Code)
                            ' Array.IndexOf needs an exact, case-sensitive string match. A stored
                            ' E8CD selects position 23, 25.6ms, and any unlisted value gives -1,
                            ' which clears the combo.
                            cboLoop(I).SelectedIndex = Array.IndexOf(TonDelayRegisterValues, SierraPMBusDataByThisLoop)
                        Next
                    Case PMB_VOUT_OV_FAULT_LIMIT
                        For I = 0 To 1
                            V = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, SelectedPMBusCommand.Code), -1)

                            'Upper 5 bits are the exponent and lower 11 bits the mantissa
                            EXPONENT = Sbin2Sng(V.Substring(0, 5))
                            MANTISSA = Sbin2Sng(V.Substring(5))
                            Value = Math.Round(MANTISSA * 2 ^ EXPONENT, 2)

                            ' Value is rounded to two decimals first, so a level stored slightly
                            ' low, such as 614/256 = 2.398, still selects it. For example,
                            ' 2.0 selects index 2 (1.8V), and anything from 3.4 up selects 3.45V.
                            ' These ranges must stay the same as in PMBusDecode.
                            Select Case Value
                                Case Is < 1.5F
                                    cboLoop(I).SelectedIndex = 0
                                Case Is < 1.8F
                                    cboLoop(I).SelectedIndex = 1
                                Case Is < 2.1F
                                    cboLoop(I).SelectedIndex = 2
                                Case Is < 2.4F
                                    cboLoop(I).SelectedIndex = 3
                                Case Is < 2.8F
                                    cboLoop(I).SelectedIndex = 4
                                Case Is < 3.1F
                                    cboLoop(I).SelectedIndex = 5
                                Case Is < 3.4F
                                    cboLoop(I).SelectedIndex = 6
                                Case Else
                                    cboLoop(I).SelectedIndex = 7
                            End Select
                        Next
                    Case PMB_VOUT_UV_FAULT_LIMIT
                        For I = 0 To 1
                            V = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, SelectedPMBusCommand.Code), -1)
                            EXPONENT = Sbin2Sng(V.Substring(0, 5))
                            MANTISSA = Sbin2Sng(V.Substring(5))
                            ' Rounding to one decimal before dividing means a stored 77/256 =
                            ' 0.3008, which is what 0.3 is written as, becomes 0.3 and index 3 - 1
                            ' = 2. A value of 0 gives index -1 and clears the combo.
                            Value = Math.Round(MANTISSA * 2 ^ EXPONENT, 1)
                            cboLoop(I).SelectedIndex = CInt(Value / 0.1) - 1
                        Next

                    Case PMB_VOUT_OV_FAULT_RESPONSE, PMB_VOUT_UV_FAULT_RESPONSE, PMB_OT_FAULT_RESPONSE, PMB_VIN_OV_FAULT_RESPONSE
                        V = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code), -1)
                        ' Bits 7:6 of 00 mean no shutdown whatever the low bits hold. The other
                        ' two choices need the exact bytes 80 and B9 that UpdatePMBusRegister
                        ' writes; IOUT_OC_FAULT_RESPONSE below uses C0 and F9 instead.
                        If V.Substring(0, 2) = "00" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 0
                        ElseIf V = "10000000" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 1
                        ElseIf V = "10111001" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 2
                        Else
                            ucCommonCbo.cboLoop.SelectedIndex = -1
                        End If

                    Case PMB_IOUT_OC_FAULT_RESPONSE
                        V = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code), -1)
                        If V.Substring(0, 2) = "00" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 0
                        ElseIf V = "11000000" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 1
                        ElseIf V = "11111001" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 2
                        Else
                            ucCommonCbo.cboLoop.SelectedIndex = -1
                        End If
                    Case PMB_VIN_UV_FAULT_RESPONSE
                        ' Both loops set the same common combo, so the loop B result is the one
                        ' left showing.
                        For I = 0 To 1
                            V = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, SelectedPMBusCommand.Code), -1)
                            If V = "10111001" Then
                                ucCommonCbo.cboLoop.SelectedIndex = 0
                            Else
                                ucCommonCbo.cboLoop.SelectedIndex = -1
                            End If
                        Next
                    Case PMB_MFR_SPECIFIC_08
                        For I = 0 To 1
                            V = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, SelectedPMBusCommand.Code), -1)
                            ' Only the low three bits pick the item, so 0B (11) selects 3, 50%.
                            K = Bin2Int(V, False) Mod 8
                            cboLoop(I).SelectedIndex = K
                        Next

                    Case PMB_ON_OFF_CONFIG
                        For I = 0 To 1
                            V = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, SelectedPMBusCommand.Code), -1)
                            ' String index 3 is bit 4: 0 means start when power is present, and 1
                            ' lets bits 3:2 choose the on/off source. Bit 1 picks the EN logic. A
                            ' written 19, which is 00011001, reads back as item 1 with EN logic
                            ' low.
                            If V.Substring(3, 1) = "0" Then
                                cboOnOffConfig(I).SelectedIndex = 0
                            Else
                                Select Case V.Substring(4, 2)
                                    Case "10"
                                        cboOnOffConfig(I).SelectedIndex = 1
                                    Case "01"
                                        cboOnOffConfig(I).SelectedIndex = 2
                                    Case "11"
                                        cboOnOffConfig(I).SelectedIndex = 3
                                    Case Else
                                        cboOnOffConfig(I).SelectedIndex = -1
                                End Select
                            End If

                            If V.Substring(6, 1) = "0" Then
                                cboEnLogic(I).SelectedIndex = 0
                            Else
                                cboEnLogic(I).SelectedIndex = 1
                            End If
                        Next

                    Case "MFR_SPECIFIC_10"
                        V = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code), -1)
                        ' Sixteen bits from loop A: bit 14 drives the enable check box, bits 13:11
                        ' the window, bit 10 the mask and bits 9:0 the threshold.
                        ' UpdatePMBusRegister packs them in the same order and writes the result
                        ' to both loops.
                        ucMfrSpecific10.chkImaxEventEnable.Checked = Str2Bln(V.Substring(1, 1))
                        ucMfrSpecific10.nudIoutAcqWindow.Value = Bin2Int(V.Substring(2, 3), False)
                        ucMfrSpecific10.radMask.Checked = Str2Bln(V.Substring(5, 1))
                        ucMfrSpecific10.nudIoutAlertThresh.Value = Bin2Int(V.Substring(6), False)
                    Case "MFR_SPECIFIC_44"
                        ' The first two hex digits, one byte, are read as a signed count scaled by
                        ' 2^-9 for Vout. The next two digits are split into a five-bit exponent,
                        ' with the remaining bits as mantissa, for Iout. Loop B repeats this from
                        ' PMBusData(1, code).
                        V = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code).Substring(0, 2), -1)
                        Dim foo As Single = Sbin2Sng(V)
                        EXPONENT = -9
                        Value = foo * 2 ^ EXPONENT
                        ucMfrSpecific44.txtLoopAVout.Text = Format(Value, "0.000")

                        V = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code).Substring(2, 2), -1)
                        MANTISSA = Sbin2Sng(V.Substring(5))
                        EXPONENT = Sbin2Sng(V.Substring(0, 5))
                        Value = MANTISSA * 2 ^ EXPONENT
                        ucMfrSpecific44.txtLoopAIout.Text = Format(Value, "0")

                        V = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(1, SelectedPMBusCommand.Code).Substring(0, 2), -1)
                        Dim bar As Single = Sbin2Sng(V)
                        EXPONENT = -9
                        Value = bar * 2 ^ EXPONENT
                        ucMfrSpecific44.txtLoopBVout.Text = Format(Value, "0.000")

                        V = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(1, SelectedPMBusCommand.Code).Substring(2, 2), -1)
                        MANTISSA = Sbin2Sng(V.Substring(5))
                        EXPONENT = Sbin2Sng(V.Substring(0, 5))
                        Value = MANTISSA * 2 ^ EXPONENT
                        ucMfrSpecific44.txtLoopBIout.Text = Format(Value, "0")

                End Select
            ' Shows loop A's raw hex text with the panel disabled.
            Case "read only"
                ucCommonTxt.Enabled = False
                ucCommonTxt.txtBox.Text = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code)
            Case "CommonTxt"
                ucCommonTxt.Enabled = True
                ucCommonTxt.txtBox.MaxLength = SelectedPMBusCommand.NumberOfBytes * 2
                ucCommonTxt.txtBox.Text = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, SelectedPMBusCommand.Code).PadLeft(SelectedPMBusCommand.NumberOfBytes * 2, "0")
        End Select
    End Sub

    ''' <summary>
    ''' Turns one loop's cached hex string into the text shown in the summary list and written to
    ''' the CSV. Most branches decode data; VOUT_MODE looks up PMBusData(loopIndex, code) instead,
    ''' which equals data for every caller here. A Varies command with no branch returns the empty
    ''' string, and CommonTxt and unknown formats return the raw hex with 0x in front.
    ''' </summary>
    Private Function PMBusDecode(ByVal loopIndex As Integer, ByVal pmbCommand As GlobalVariables.stPMBusCommand, ByVal data As String) As String
        Dim Exponent As Single
        Dim Mantissa As Single
        Dim V As Single
        Dim Index As Integer

        ' These are read on each call; only the VID Table branch uses them.
        Dim LoopA_Vid_Table As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_VID_TABLE)
        Dim LoopB_Vid_Table As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_VID_TABLE)

        Dim Vid_Table() As Integer = {LoopA_Vid_Table, LoopB_Vid_Table}

        PMBusDecode = ""
        With pmbCommand
            Select Case .Format
                Case "Varies"
                    Index = 0
                    Select Case .Command
                        Case PMB_OPERATION
                            Dim s As String = Hex2Bin(data, -1)
                            If s.Substring(0, 2) = "00" Then
                                PMBusDecode = "Unit Off"
                            ElseIf s.Substring(0, 2) = "10" Then
                                If s.Substring(2, 2) = "00" Then
                                    PMBusDecode = "VOUT_COMMAND"
                                Else
                                    Select Case s.Substring(2, 4)
                                        Case "0101"
                                            PMBusDecode = "MARGIN_LOW ignore faults"
                                        Case "0110"
                                            PMBusDecode = "MARGIN_LOW act on faults"
                                        Case "1001"
                                            PMBusDecode = "MARGIN_HIGH ignore faults"
                                        Case "1010"
                                            PMBusDecode = "MARGIN_HIGH act on faults"
                                        Case Else
                                            PMBusDecode = "Invalid register values"
                                    End Select
                                End If
                            Else
                                PMBusDecode = "Invalid register values"
                            End If
                        Case PMB_ON_OFF_CONFIG

                            Dim d As String
                            Dim s As String = Hex2Bin(data, -1)
                            If s.Substring(3, 1) = "0" Then
                                d = "Start when Power present"
                            Else
                                Select Case s.Substring(4, 2)
                                    Case "10"
                                        d = "Respond to Operation on/off only"
                                    Case "01"
                                        d = "Respond to EN pin only"
                                    Case "11"
                                        d = "Respond to Operation on/off AND EN pin"
                                    Case Else
                                        d = "Invalid register value"
                                End Select
                            End If

                            If s.Substring(6, 1) = "0" Then
                                d += "; EN logic low"
                            Else
                                d += "; EN logic high"
                            End If
                            PMBusDecode = d

                        Case PMB_WRITE_PROTECT
                            Select Case data
                                Case "00"
                                    PMBusDecode = "Enable writes to all commands"
                                Case "20"
                                    PMBusDecode = "Disable all excep 0x00, 0x01, 0x02, 0x10, 0x21"
                                Case "40"
                                    PMBusDecode = "Disable all excep 0x00, 0x01, 0x10"
                                Case "80"
                                    PMBusDecode = "Disable all commands excep 0x10"
                                Case Else
                                    PMBusDecode = "Invalid register values"
                            End Select
                        Case PMB_CAPABILITY
                            Dim d As String
                            Dim s As String = Hex2Bin(data, -1)
                            If s.Substring(0, 1) = "0" Then
                                d = "1. Packet error checking is not supported" & vbNewLine

                            Else
                                d = "1. Packet error checking is supported" & vbNewLine
                            End If

                            Select Case s.Substring(1, 2)
                                Case "00"
                                    d += "2. Maximum supported bus speed is 100 KH" & vbNewLine
                                Case "01"
                                    d += "2. Maximum supported bus speed is 400 KH" & vbNewLine
                                Case Else
                                    d += "2. Reserved" & vbNewLine
                            End Select

                            If s.Substring(3, 1) = "0" Then
                                d += "3. The device does not have a SMBALERT pin"
                            Else
                                d += "3. The device does have a SMBALERT pin"
                            End If
                            PMBusDecode = d

                        Case PMB_VOUT_MODE
                            Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(loopIndex, .Code)
                                Case "21"
                                    PMBusDecode = "VR12 VID table"
                                Case "22"
                                    PMBusDecode = "VR12.5 VID table"
                                Case Else
                                    PMBusDecode = "Invalid register values"
                            End Select
                        Case PMB_TON_DELAY
                            Dim Items() As String = {"0.2ms", _
                                                 "0.4ms", _
                                                 "0.6ms", _
                                                 "0.8ms", _
                                                 "1.0ms", _
                                                 "1.2ms", _
                                                 "1.4ms", _
                                                 "1.6ms", _
                                                 "2.0ms", _
                                                 "2.4ms", _
                                                 "2.8ms", _
                                                 "3.2ms", _
                                                 "4.0ms", _
                                                 "4.8ms", _
                                                 "5.6ms", _
                                                 "6.4ms", _
                                                 "8.0ms", _
                                                 "9.6ms", _
                                                 "11.2ms", _
                                                 "12.8ms", _
                                                 "16.0ms", _
                                                 "19.2ms", _
                                                 "22.4ms", _
                                                 "25.6ms", _
                                                 "32.0ms", _
                                                 "38.4ms", _
                                                 "44.8ms", _
                                                 "51.2ms", _
                                                 "64.0ms", _
                                                 "76.8ms", _
                                                 "89.6ms"}

                            Dim TonDelayRegisterValues() As String = {"E801", _
                                        "E803", _
                                        "E805", _
                                        "E806", _
                                        "E808", _
                                        "E809", _
                                        "E80B", _
                                        "E80D", _
                                        "E810", _
                                        "E813", _
                                        "E816", _
                                        "E819", _
                                        "E820", _
                                        "E826", _
                                        "E82D", _
                                        "E833", _
                                        "E840", _
                                        "E84D", _
                                        "E859", _
                                        "E866", _
                                        "E880", _
                                        "E899", _
                                        "E8B3", _
                                        "E8CD", _
                                        "E900", _
                                        "E933", _
                                        "E966", _
                                        "E999", _
                                        "EA00", _
                                        "EA66", _
                                        "EACD"}

                            ' A value missing from the table decodes as 0ms rather than as error
                            ' text; otherwise the label at the same position is returned, so E801
                            ' gives 0.2ms.
                            Dim Ret As Integer = Array.IndexOf(TonDelayRegisterValues, data)
                            If Ret = -1 Then
                                PMBusDecode = "0ms"
                            Else
                                PMBusDecode = Items(Ret)
                            End If
                        Case PMB_VOUT_OV_FAULT_LIMIT
                            Dim V1 As String = Hex2Bin(data, -1)
                            Dim Exp As Single = Sbin2Sng(V1.Substring(0, 5))
                            Dim Man As Single = Sbin2Sng(V1.Substring(5))
                            Dim ArrayOfFailtLimits() As Single = {1.2, 1.5, 1.8, 2.1, 2.4, 2.8, 3.1, 3.45}
                            ' Rounded to two decimals and put into the same bands UpdateControl
                            ' uses, so the text matches the combo selection for the same value.
                            Dim ReadBackFailtLimit As Single = Math.Round(Man * 2 ^ Exp, 2)
                            Dim Ret As Single = ReadBackFailtLimit
                            Select Case Ret
                                Case Is < 1.5F
                                    PMBusDecode = "1.2V"
                                Case Is < 1.8F
                                    PMBusDecode = "1.5V"
                                Case Is < 2.1F
                                    PMBusDecode = "1.8V"
                                Case Is < 2.4F
                                    PMBusDecode = "2.1V"
                                Case Is < 2.8F
                                    PMBusDecode = "2.4V"
                                Case Is < 3.1F
                                    PMBusDecode = "2.8V"
                                Case Is < 3.4F
                                    PMBusDecode = "3.1V"
                                Case Else
                                    PMBusDecode = "3.45V"
                            End Select
                        Case PMB_VOUT_UV_FAULT_LIMIT
                            Dim V1 As String = Hex2Bin(data, -1)
                            Dim Exp As Single = Sbin2Sng(V1.Substring(0, 5))
                            ' Shown with one decimal and no fixed format, so 0.3 prints as 0.3V
                            ' and 0 prints as 0V.
                            Dim UnderVoltAsFloats As Single = Math.Round(Sbin2Sng(V1.Substring(5)) * 2 ^ Exp, 1)
                            PMBusDecode = UnderVoltAsFloats.ToString & "V"

                        Case PMB_VOUT_OV_FAULT_RESPONSE, PMB_VOUT_UV_FAULT_RESPONSE, PMB_OT_FAULT_RESPONSE, PMB_VIN_OV_FAULT_RESPONSE
                            Dim V1 As String = Hex2Bin(data, -1)
                            If V1.Substring(0, 2) = "00" Then
                                PMBusDecode = "No shutdown"
                            ElseIf V1 = "10000000" Then
                                PMBusDecode = "Latched shutdown"
                            ElseIf V1 = "10111001" Then
                                PMBusDecode = "Hiccup shutdown"
                            Else
                                PMBusDecode = "Invalid setting"
                            End If

                        Case PMB_IOUT_OC_FAULT_RESPONSE
                            Dim V1 As String = Hex2Bin(data, -1)
                            If V1.Substring(0, 2) = "00" Then
                                PMBusDecode = "No shutdown"
                            ElseIf V1 = "11000000" Then
                                PMBusDecode = "Latched shutdown"
                            ElseIf V1 = "11111001" Then
                                PMBusDecode = "Hiccup shutdown"
                            Else
                                PMBusDecode = "Invalid setting"
                            End If

                        Case PMB_VIN_UV_FAULT_RESPONSE
                            If Hex2Bin(data, -1) = "10111001" Then
                                PMBusDecode = "Hiccup shutdown"
                            Else
                                PMBusDecode = "Invalid setting"
                            End If

                        Case PMB_MFR_SPECIFIC_08

                            Dim Items() As String = {"0%", _
                                                 "20%", _
                                                 "40%", _
                                                 "50%", _
                                                 "60%", _
                                                 "75%", _
                                                 "90%", _
                                                 "100%"}

                            ' The hex text is parsed with the &H prefix, and only its low three
                            ' bits pick the label.
                            Index = CInt("&H" & data) Mod 8

                            PMBusDecode = Items(Index)

                    End Select
                Case "VID Table"
                    Dim mfrVdac As Integer = CInt("&H" & data)
                    ' Vid_Table selects each loop's voltage scale. Each of these worked codes
                    ' gives 1.000: table 0 code 51 (0.5 + 50 × 0.01), table 1 code 151 (0.25 + 150
                    ' × 0.005), table 2 code 88 ((248 - 88) × 0.00625) and table 3 code 81 (0.2 +
                    ' 80 × 0.01). Code 0, or for table 2 any code above 247, reads as 0.000. A
                    ' table value other than 0..3 leaves the result empty.
                    Select Case Vid_Table(loopIndex)
                        Case Is = 0

                            If mfrVdac = 0 Then
                                PMBusDecode = "0.000" & .Unit
                            Else
                                PMBusDecode = Format(0.5 + (mfrVdac - 1) * 0.01, "0.000") & .Unit
                            End If
                        Case 1
                            If mfrVdac = 0 Then
                                PMBusDecode = "0.000" & .Unit
                            Else
                                PMBusDecode = Format(0.25 + (mfrVdac - 1) * 0.005, "0.000") & .Unit
                            End If
                        Case 2
                            If mfrVdac > 247 Then
                                PMBusDecode = "0.000" & .Unit
                            Else
                                PMBusDecode = Format((248 - mfrVdac) * 0.00625, "0.000") & .Unit
                            End If
                        Case 3
                            If mfrVdac = 0 Then
                                PMBusDecode = "0.000" & .Unit
                            Else
                                PMBusDecode = Format(0.2 + (mfrVdac - 1) * 0.01, "0.000") & .Unit
                            End If
                    End Select
                Case "Linear Format"
                    Dim V1 As String = Hex2Bin(data, -1)
                    'Upper 5 bits are the exponent and lower 11 bits the mantissa
                    Exponent = Sbin2Sng(V1.Substring(0, 5))
                    Mantissa = Sbin2Sng(V1.Substring(5))
                    V = Mantissa * 2 ^ Exponent
                    ' The entry's DecimalPlaces chooses the format, so with 1, E860 decodes to
                    ' 12.0 followed by the unit; more than 3 places falls back to whole numbers.
                    Select Case .DecimalPlaces
                        Case 0
                            PMBusDecode = Format(V, "0") & .Unit
                        Case 1
                            PMBusDecode = Format(V, "0.0") & .Unit
                        Case 2
                            PMBusDecode = Format(V, "0.00") & .Unit
                        Case 3
                            PMBusDecode = Format(V, "0.000") & .Unit
                        Case Else
                            PMBusDecode = Format(V, "0") & .Unit
                    End Select

                Case "Direct"
                    ' The signed raw count is multiplied by the entry's Delta and shown with two
                    ' decimals, so raw 150 with Delta 0.01 gives 1.50.
                    V = Sbin2Sng(Hex2Bin(data, -1)) * .Delta

                    PMBusDecode = Format(V, "0.00") & .Unit
                Case "CommonTxt"
                    ' CommonTxt and any other format show the raw hex with a 0x prefix.
                    PMBusDecode = "0x" & data
                Case Else
                    PMBusDecode = "0x" & data
            End Select
        End With

    End Function

    ''' <summary>
    ''' Toggles only the label text; nothing reaches the device until Write, where
    ''' UpdatePMBusRegister joins each loop's eight labels into a byte.
    ''' </summary>
    Private Sub lblControlBit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lbl As Label = CType(sender, Label)
        If lbl.Text = "0" Then
            lbl.Text = "1"
        Else
            lbl.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Reads only the selected command. Unlike Read Once, it waits for a running transaction to
    ''' finish, pumping messages with DoEvents so the timer or another handler can complete and
    ''' clear the flag.
    ''' </summary>
    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        While PMBusBusy = True
            Application.DoEvents()
        End While
        PMBusBusy = True

        picRead.Image = Nothing
        picWrite.Image = Nothing

        Try
            ' Any exception from the read is caught below and shown as a failed read.
            If UsbCommandModule.ReadPMBusRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedPMBusCommand, False) = 0 Then
                UpdateControl()
                picRead.Image = My.Resources.Ok
            Else
                picRead.Image = My.Resources.Close
            End If

        Catch ex As Exception
            picRead.Image = My.Resources.Close
        End Try

        ' Resets the button color and releases the flag; a success or failure icon has been set on
        ' every path.
        btnRead.BackColor = Color.White
        PMBusBusy = False
    End Sub

    ''' <summary>
    ''' Copies the editor into PMBusData, writes the selected command and, on success, notifies the
    ''' main form and rereads all registers. ret is reused: a failed write keeps its nonzero code,
    ''' so the read icon shows failure too, and after a successful write it holds ReadOnce's result.
    ''' </summary>
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        Dim ret As Integer

        While PMBusBusy = True
            Application.DoEvents()
        End While
        PMBusBusy = True
        Try

            ' Runs first so the PMBusData cache holds the edited value when WritePMBusRegister is
            ' called.
            UpdatePMBusRegister()

            picRead.Image = Nothing
            picWrite.Image = Nothing

            ret = UsbCommandModule.WritePMBusRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedPMBusCommand, False)
            If ret = 0 Then
                picWrite.Image = My.Resources.Ok
                ' Passes the same name that RegisterUpdate_Event reacts to.
                frmMain.NotifyPropertyChanged("Sierra")
                ret = ReadOnce()
            Else
                picWrite.Image = My.Resources.Close
            End If

            If ret = 0 Then
                picRead.Image = My.Resources.Ok
                ' The editor is refilled from the cache after the reread.
                UpdateControl()
            Else
                picRead.Image = My.Resources.Close
            End If

            btnRead.BackColor = Color.White
            btnWrite.BackColor = Color.White
        Finally
            PMBusBusy = False
        End Try

    End Sub

    ''' <summary>
    ''' Encodes the editor's contents into hex strings in PMBusData for both loops of the selected
    ''' command, the reverse of UpdateControl; it sends nothing itself. Formats and commands without
    ''' a branch leave the cache as it was.
    ''' </summary>
    Private Sub UpdatePMBusRegister()
        Dim I As Integer
        Dim K As Integer
        Dim s As String
        Dim EXPONENT As Integer
        Dim MANTISSA As Integer

        Dim LoopA_Vid_Table As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_VID_TABLE)
        Dim LoopB_Vid_Table As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_VID_TABLE)

        Dim Vid_Table() As Integer = {LoopA_Vid_Table, LoopB_Vid_Table}

        Select Case SelectedPMBusCommand.Format
            Case "Control Bits"
                For I = 0 To 1
                    s = ""
                    For K = 0 To 7
                        ' Bit 7's label comes first, so the string reads most significant bit
                        ' first; labels reading 1, 0, 1, 0, 0, 1, 0, 1 from bit 7 down become A5.
                        s = s & lblControlBit(I, 7 - K).Text
                    Next
                    GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, SelectedPMBusCommand.Code) = Bin2Hex(s)
                Next
            Case "Send Byte"

            Case "VID Table"
                Dim vdac As Integer

                For I = 0 To 1
                    vdac = nudLoop(I).Value
                    ' The hex box value is written as two hex digits, so 51 is stored as 33.
                    GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, SelectedPMBusCommand.Code) = Int2Hex(nudLoop(I).Value).PadLeft(2, "0")
                Next

            Case "Linear Format"
                ' Each command has a fixed exponent, written as five two's-complement bits, and
                ' the mantissa is the value divided by 2^exponent. For VIN_ON at 12 with exponent
                ' -3 (11101), the mantissa is 96, giving 1110100001100000 and the cache text E860.
                ' The common-box commands write the same value for both loops.
                For I = 0 To 1
                    Select Case SelectedPMBusCommand.Command
                        Case PMB_VOUT_TRANSITION_RATE, "IOUT_OC_FAULT_LIMIT", "IOUT_OC_WARN_LIMIT", "OT_FAULT_LIMIT", "OT_WARN_LIMIT"
                            EXPONENT = 0
                            s = "00000"
                            MANTISSA = nudLoop(I).Value / (2 ^ EXPONENT)

                        Case PMB_IIN_OC_WARN_LIMIT
                            EXPONENT = -1
                            s = "11111"
                            MANTISSA = ucCommonNud.nudLoop.Value / (2 ^ EXPONENT)

                        Case "IOUT_CAL_OFFSET"
                            EXPONENT = -2
                            s = "11110"
                            MANTISSA = nudLoop(I).Value / (2 ^ EXPONENT)

                        Case PMB_VIN_ON, PMB_VIN_OFF, PMB_VIN_OV_FAULT_LIMIT, PMB_VIN_UV_FAULT_LIMIT
                            EXPONENT = -3
                            s = "11101"
                            ' Assigning the quotient to an Integer rounds it, so detail finer than
                            ' the step 2^exponent is lost: 12.3 with exponent -3 gives 98.4,
                            ' stored as 98 and read back as 12.25.
                            MANTISSA = ucCommonNud.nudLoop.Value / (2 ^ EXPONENT)

                        Case PMB_MAX_DUTY
                            EXPONENT = -4
                            s = "11100"
                            MANTISSA = nudLoop(I).Value / (2 ^ EXPONENT)

                        Case PMB_VOUT_OV_FAULT_LIMIT, PMB_VOUT_UV_FAULT_LIMIT
                            EXPONENT = -8
                            s = "11000"
                            MANTISSA = nudLoop(I).Value / (2 ^ EXPONENT)

                        Case "VOUT_DROOP"
                            ' VOUT_DROOP picks a finer exponent for smaller values: from 2 up it
                            ' uses -5, from 0.123 up to 2 it uses -9, and below that -13. So 0.5
                            ' becomes mantissa 256 with exponent bits 10111.
                            If nudLoop(I).Value >= 2 Then
                                EXPONENT = -5
                                s = "11011"
                            ElseIf nudLoop(I).Value >= 0.123 Then
                                EXPONENT = -9
                                s = "10111"
                            Else
                                EXPONENT = -13
                                s = "10011"
                            End If
                            MANTISSA = nudLoop(I).Value / (2 ^ EXPONENT)
                    End Select

                    s = s & Int2Bin(MANTISSA, 11)

                    ' The sixteen bits are split into two bytes and each is turned into hex, high
                    ' byte first.
                    GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, SelectedPMBusCommand.Code) = Bin2Hex(s.Substring(0, 8)) & Bin2Hex(s.Substring(8, 8))
                Next
            Case "Direct"
                For I = 0 To 1
                    ' The value is divided by the step and rounded to the nearest integer by
                    ' Convert.ToInt32, so 1.50 with step 0.01 gives 150, the inverse of
                    ' UpdateControl's multiply.
                    MANTISSA = Convert.ToInt32(Decimal.Divide(nudLoop(I).Value, nudLoop(I).Increment))
                    s = Bin2Hex(Int2Bin(MANTISSA, -1))
                    GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, SelectedPMBusCommand.Code) = s
                Next

            Case "Status Byte"
                ' All ones for both loops is what the Clear Fault button sends for the status
                ' bytes.
                GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = "FF"
                GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(1, SelectedPMBusCommand.Code) = "FF"
            Case "read only"

            Case "CommonTxt"
                ' The typed text is stored as it is for both loops.
                GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = ucCommonTxt.txtBox.Text
                GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(1, SelectedPMBusCommand.Code) = ucCommonTxt.txtBox.Text
            Case "Varies"
                Select Case SelectedPMBusCommand.Command
                    Case PMB_OPERATION
                        For I = 0 To 1
                            ' Each combo position becomes the byte that UpdateControl decodes back
                            ' to the same position; no selection writes 00, the same byte as Unit
                            ' Off.
                            Select Case cboLoop(I).SelectedIndex
                                Case 0
                                    s = "00"
                                Case 1
                                    s = "80"
                                Case 2
                                    s = "94"
                                Case 3
                                    s = "98"
                                Case 4
                                    s = "A4"
                                Case 5
                                    s = "A8"
                                Case Else
                                    s = "00"
                            End Select
                            GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, SelectedPMBusCommand.Code) = s
                        Next
                    Case PMB_ON_OFF_CONFIG
                        Dim Bits As String
                        For I = 0 To 1
                            ' Bits 7:5 are written as 000, followed by three bits from the mode
                            ' and two from the EN logic. Mode 1 with logic low gives 000 110 01,
                            ' which is 19.
                            Bits = "000"
                            Select Case cboOnOffConfig(I).SelectedIndex
                                Case 0
                                    Bits = Bits & "000"
                                Case 1
                                    Bits = Bits & "110"
                                Case 2
                                    Bits = Bits & "101"
                                Case 3
                                    Bits = Bits & "111"
                                Case Else
                                    Bits = Bits & "000"
                            End Select
                            If cboEnLogic(I).SelectedIndex = 0 Then
                                Bits = Bits & "01"
                            Else
                                Bits = Bits & "11"
                            End If
                            ' PadLeft keeps two hex digits, so a mode of 0 with logic low,
                            ' 00000001, is stored as 01.
                            s = Bin2Hex(Bits).PadLeft(2, "0")
                            GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, SelectedPMBusCommand.Code) = s
                        Next
                    Case PMB_WRITE_PROTECT
                        ' One common choice is written to both loops.
                        Select Case ucCommonCbo.cboLoop.SelectedIndex
                            Case 0
                                s = "00"
                            Case 1
                                s = "20"
                            Case 2
                                s = "40"
                            Case 3
                                s = "80"
                            Case Else
                                s = "00"
                        End Select
                        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = s
                        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(1, SelectedPMBusCommand.Code) = s
                    Case PMB_CAPABILITY

                    ' With no selection the first table, 21, is written.
                    Case PMB_VOUT_MODE
                        For I = 0 To 1
                            Select Case cboLoop(I).SelectedIndex
                                Case 0
                                    s = "21"
                                Case 1
                                    s = "22"
                                Case Else
                                    s = "21"
                            End Select
                            GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, SelectedPMBusCommand.Code) = s
                        Next
                    Case PMB_TON_DELAY
                        Dim TonDelayRegisterValues() As String = {"E801", _
                                        "E803", _
                                        "E805", _
                                        "E806", _
                                        "E808", _
                                        "E809", _
                                        "E80B", _
                                        "E80D", _
                                        "E810", _
                                        "E813", _
                                        "E816", _
                                        "E819", _
                                        "E820", _
                                        "E826", _
                                        "E82D", _
                                        "E833", _
                                        "E840", _
                                        "E84D", _
                                        "E859", _
                                        "E866", _
                                        "E880", _
                                        "E899", _
                                        "E8B3", _
                                        "E8CD", _
                                        "E900", _
                                        "E933", _
                                        "E966", _
                                        "E999", _
                                        "EA00", _
                                        "EA66", _
                                        "EACD"}
                        For I = 0 To 1
                            ' The selected combo index is used directly as the table position; a
                            ' loop with no selection keeps the value it holds.
                            If cboLoop(I).SelectedIndex = -1 Then Continue For
                            GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, SelectedPMBusCommand.Code) = TonDelayRegisterValues(cboLoop(I).SelectedIndex)
                        Next
                    Case PMB_VOUT_OV_FAULT_LIMIT
                        ' Each level is multiplied by 256 (exponent -8) and rounded to an Integer:
                        ' 3.45 gives 883.2, stored as 883, which reads back as 3.449 and lands in
                        ' the 3.45V band.
                        Dim Limits() As Single = {1.2, 1.5, 1.8, 2.1, 2.4, 2.8, 3.1, 3.45}
                        EXPONENT = -8
                        For I = 0 To 1
                            MANTISSA = Limits(cboLoop(I).SelectedIndex) / (2 ^ EXPONENT)
                            s = "11000" & Int2Bin(MANTISSA, 11)
                            GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, SelectedPMBusCommand.Code) = Bin2Hex(s.Substring(0, 8)) & Bin2Hex(s.Substring(8, 8))
                        Next
                    Case PMB_VOUT_UV_FAULT_LIMIT
                        Dim Limits() As Single = {0.1, 0.2, 0.3, 0.4, 0.5, 0.6, 0.7, 0.8}
                        EXPONENT = -8
                        For I = 0 To 1
                            ' A loop with nothing chosen keeps its cached value; 0.3 gives 76.8,
                            ' stored as 77 behind the exponent bits 11000.
                            If cboLoop(I).SelectedIndex = -1 Then Continue For
                            MANTISSA = Limits(cboLoop(I).SelectedIndex) / (2 ^ EXPONENT)
                            s = "11000" & Int2Bin(MANTISSA, 11)
                            GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, SelectedPMBusCommand.Code) = Bin2Hex(s.Substring(0, 8)) & Bin2Hex(s.Substring(8, 8))
                        Next
                    Case PMB_VOUT_OV_FAULT_RESPONSE, PMB_VOUT_UV_FAULT_RESPONSE, PMB_OT_FAULT_RESPONSE, PMB_VIN_OV_FAULT_RESPONSE
                        ' Positions 0 to 2 become 00, 80 and B9, and both loops get the same byte.
                        Select Case ucCommonCbo.cboLoop.SelectedIndex
                            Case 0
                                s = "00"
                            Case 1
                                s = "80"
                            Case 2
                                s = "B9"
                            Case Else
                                s = "00"
                        End Select
                        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = s
                        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(1, SelectedPMBusCommand.Code) = s
                    Case PMB_IOUT_OC_FAULT_RESPONSE
                        Select Case ucCommonCbo.cboLoop.SelectedIndex
                            Case 0
                                s = "00"
                            Case 1
                                s = "C0"
                            Case 2
                                s = "F9"
                            Case Else
                                s = "00"
                        End Select
                        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = s
                        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(1, SelectedPMBusCommand.Code) = s
                    Case PMB_VIN_UV_FAULT_RESPONSE
                        For I = 0 To 1
                            ' Position 0 of each loop combo becomes B9; any other position, or
                            ' none, writes 00.
                            Select Case cboLoop(I).SelectedIndex
                                Case 0
                                    s = "B9"
                                Case Else
                                    s = "00"
                            End Select
                            GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, SelectedPMBusCommand.Code) = s
                        Next
                    Case PMB_MFR_SPECIFIC_08
                        For I = 0 To 1
                            ' The position itself becomes the byte, so position 5 (75%) is stored
                            ' as 05.
                            s = Hex(cboLoop(I).SelectedIndex).PadLeft(2, "0")
                            GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(I, SelectedPMBusCommand.Code) = s
                        Next
                    Case "MFR_SPECIFIC_10"
                        ' Packed most significant bit first into sixteen bits: a fixed 0, the
                        ' enable bit, three window bits, the mask bit and ten threshold bits. The
                        ' result is converted to hex and stored for both loops.
                        s = "0"
                        s = s & Bln2Str(ucMfrSpecific10.chkImaxEventEnable.Checked)
                        s = s & Int2Bin(Convert.ToInt32(ucMfrSpecific10.nudIoutAcqWindow.Value), 3)
                        s = s & Bln2Str(ucMfrSpecific10.radMask.Checked)
                        s = s & Int2Bin(Convert.ToInt32(ucMfrSpecific10.nudIoutAlertThresh.Value), 10)
                        s = Bin2Hex(s)
                        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = s
                        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(1, SelectedPMBusCommand.Code) = s
                End Select

        End Select
    End Sub

    ''' <summary>
    ''' Starts or stops the continuous timer and locks Read Once while the timer runs; the button
    ''' text shows which action a click will take.
    ''' </summary>
    Private Sub btnContinuous_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinuous.Click
        If btnContinuous.Text = "Stop Updating" Then
            btnContinuous.Text = "Continuous Update"
            btnReadOnce.Enabled = True

            tmrPMBus.Enabled = False
            tmrPMBus.Stop()
        Else
            btnContinuous.Text = "Stop Updating"
            btnReadOnce.Enabled = False

            tmrPMBus.Enabled = True
            tmrPMBus.Start()
        End If
    End Sub

    ''' <summary>
    ''' Saves one CSV line per readable command that passes the usual filter, using the values
    ''' already cached in PMBusData; it does not read the device first. Each line holds the code,
    ''' the name, loop A raw and decoded, and then loop B raw and decoded.
    ''' </summary>
    Private Sub btnSaveConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveConfig.Click
        Dim data As String
        Dim PMBusData As String
        Dim decode As String
        Dim sVoltage As String
        Dim registerValue As String
        Dim PMBusCommand As GlobalVariables.stPMBusCommand
        Dim Index As Integer
        Dim strLine As String
        Dim torritix_en = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.PMB_TORRITIX_EN)
        Dim hp_en = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.PMB_HP_EN)
        Dim six_phase = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_NPH_MAX)
        Dim MyStream As StreamWriter

        Dim SaveFileDialog As New SaveFileDialog

        With SaveFileDialog
            .DefaultExt = "csv"
            .Filter = "Comma Separated Vaule (*.csv)|*.csv|All files (*.*)|*.*"
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "Save File"
            ' A Nothing string compares equal to "" in VB, so an unset path skips this.
            If recentlyLoadedRegMap <> "" Then
                .InitialDirectory = Path.GetDirectoryName(recentlyLoadedRegMap)
                .FileName = Path.GetFileName(recentlyLoadedRegMap)
            End If
        End With

        If SaveFileDialog.ShowDialog = DialogResult.OK Then

            ' The writer is closed in the Finally block, so the file is released even when writing
            ' a line throws.
            MyStream = New StreamWriter(SaveFileDialog.FileName)
            Try
                MyStream.WriteLine("Code,Command,Loop A,Value,Loop B,Value")
                For Each PMBusCommand In SierraPMBusCommandList.SierraPMBusCommandByCode
                    If PMBusCommand.Type.Contains("R") Then
                        If PMBusCommand.Customer = "" Or PMBusCommand.Customer = "BRIRARA" Or (PMBusCommand.Customer = "TORRITIX" And torritix_en = 1) Or (PMBusCommand.Customer = "IXVEVO" And hp_en = 1) Then
                            PMBusData = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, PMBusCommand.Code)
                            decode = PMBusDecode(0, PMBusCommand, PMBusData)
                            If PMBusCommand.Command = PMB_CAPABILITY Then
                                ' The capability text contains line breaks, which become ". " so
                                ' the value stays on one CSV line; commas in any decoded text
                                ' become semicolons so they do not split columns.
                                decode = decode.Replace(vbNewLine, ". ")
                            End If
                            decode = decode.Replace(",", ";")
                            ' When LP1_NPH_MAX reads 0, or for MFR_SPECIFIC_10, both loop B
                            ' columns are left empty.
                            If six_phase = 0 Or (PMBusCommand.Command = "MFR_SPECIFIC_10") Then
                                sVoltage = ""
                                registerValue = ""

                                strLine = "0x" & Hex(PMBusCommand.Code).PadLeft(2, "0") & "," & PMBusCommand.Command & ",0x" & PMBusData & "," & decode & "," & sVoltage & "," & registerValue

                            Else
                                registerValue = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(1, PMBusCommand.Code)

                                sVoltage = PMBusDecode(1, PMBusCommand, registerValue)
                                If PMBusCommand.Command = PMB_CAPABILITY Then
                                    sVoltage = sVoltage.Replace(vbNewLine, ". ")
                                End If
                                sVoltage = sVoltage.Replace(",", ";")

                                strLine = "0x" & Hex(PMBusCommand.Code).PadLeft(2, "0") & "," & PMBusCommand.Command & ",0x" & PMBusData & "," & decode & ",0x" & registerValue & "," & sVoltage

                            End If
                            MyStream.WriteLine(strLine)
                        End If

                    End If
                Next
            Finally
                MyStream.Close()
            End Try
        End If

        ' The dialog is disposed whether or not the user confirmed the save.
        SaveFileDialog.Dispose()
        SaveFileDialog = Nothing
    End Sub

End Class
