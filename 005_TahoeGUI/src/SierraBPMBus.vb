''' <summary>
''' Shows and edits the PMBus command values of the selected device for two loops, A and B, working
''' from a per-device table of cached hex strings in GlobalVariables.Board. After a bus read through
''' ReadPMBusRegisters or ReadPMBusRegister returns 0, the code decodes that cache. PopulateSummary
''' builds one list row per readable command that passes the customer filter, and ReadOnce or the
''' timer then fills those rows by position, so all three must apply the same filter. Choosing a
''' command in cboPMBcommand, directly or by clicking a row, runs SetupControl to show one of the
''' overlapping user controls and UpdateControl to load cached values into it; UpdatePMBusRegister
''' does the reverse before btnWrite_Click sends. The PMBusBusy flag stops the button handlers and
''' timer ticks that check it from starting a bus operation while another one is running.
''' </summary>
Public Class SierraBPMBus

    Const CONST_CML = "CML"
    Const CONST_TEMPERATURE = "TEMPERATURE"
    Const CONST_INPUT = "INPUT"
    Const CONST_IOUT = "IOUT"
    Const CONST_MFR_SPECIFIC = "MFR_SPECIFIC"
    Const CONST_VOUT = "VOUT"
    Const CONST_WORD = "WORD"
    Const CONST_BYTE = "BYTE"

    ''' <summary>
    ''' Label grids indexed as (loop, bit). The first index is 0 for loop A and 1 for loop B; the
    ''' second is the bit number, 15 down to 0 for words and 7 down to 0 for bytes. PMBusLoop_Load
    ''' fills them with labels owned by the user controls, so later code can address any bit by
    ''' number.
    ''' </summary>
    Private lblWord(1, 15) As Label
    Private lblByte(1, 7) As Label
    ''' <summary>
    ''' Bit-name labels of the status byte control, one per bit from 7 to 0, shared by both loops.
    ''' SetupControl rewrites their text for whichever STATUS_ command is selected.
    ''' </summary>
    Private lblStatusByte(7) As Label
    Private lblControlBit(1, 7) As Label
    ''' <summary>
    ''' Two-element arrays, index 0 for loop A and 1 for loop B. They point at controls inside the
    ''' user controls below, so SetupControl, UpdateControl and UpdatePMBusRegister can run one loop
    ''' body for both loops.
    ''' </summary>
    Private nudLoop(1) As NumericUpDown
    Private cboLoop(1) As ComboBox
    Private cboOnOffConfig(1) As ComboBox
    Private cboEnLogic(1) As ComboBox
    Private lblUnit(1) As Label
    Private lblReadonly(1) As Label
    ''' <summary>
    ''' Scale factors multiplied into the list view size and the status label positions. At 1, the
    ''' pixel numbers written in AddlvwSummary and AddStatusLabel are used unchanged.
    ''' </summary>
    Private xUnit As Single = 1
    Private yUnit As Single = 1
    ''' <summary>
    ''' Each of these user controls edits one kind of command value. PMBusLoop_Load places them all
    ''' at the same point, one on top of another, and SetupControl hides them all and then shows the
    ''' one that fits the selected command's Format.
    ''' </summary>
    Private ucNumericUpDown As New NumericUpDownUC
    Private ucControlBits As New ControlBitsUC
    Private ucStatusByte As New StatusByteUC
    Private ucStatusWord As New StatusWordUC
    Private ucComboBox As New ComboBoxUC
    Private ucOnOffConfig As New OnOffConfigUC
    Private ucCapability As New CapabilityUC
    Private ucCommonCbo As New CommonCboUC
    Private ucCommonNud As New CommonNudUC
    Private ucCommonTxt As New CommonTxtUC
    Private ucMfrSpecific10 As New SierraMfrSpecific10UC
    Private ucMfrSpecific44 As New SierraMfrSpecific44UC
    ''' <summary>
    ''' Set while a bus read or write runs from this form. btnReadOnce_Click and the timer skip
    ''' their work while it is set, btnRead_Click and btnWrite_Click wait for it to clear, and each
    ''' of them clears it again when done.
    ''' </summary>
    Private PMBusBusy As Boolean = False
    ''' <summary>
    ''' Status-page labels for each loop's panel, indexed (loop, bit) like the grids above.
    ''' AddStatusLabel creates them and UpdateStatus colours them from the cached status command
    ''' values.
    ''' </summary>
    Private lblStatusInput(1, 7) As Label
    Private lblStatusIout(1, 7) As Label
    Private lblStatusVout(1, 7) As Label
    Private lblStatusWord(1, 15) As Label
    Private lblStatusTemp(1, 7) As Label
    Private lblStatusCML(1, 7) As Label
    Private lblStatusMFR(1, 7) As Label
    Private pnlStatus(1) As Panel
    ''' <summary>
    ''' Bit names for the status panels, listed from the highest bit down. Element 0 names bit 15 of
    ''' the word, or bit 7 of a byte, so AddStatusLabel picks the text for bit i as StatusWord(15 -
    ''' i), or element 7 - i of a byte array.
    ''' </summary>
    Private StatusWord() As String = {"Vout Fault/Warning", "Iout Fault/Warning", "Vin Fault/Warning", "MFR Fault", "Negated Power Good", _
                                      "Not Supported", "Not Supported", "Not Supported", "Not Supported", "No Power to Output", "OOVP Fault/Warning", _
                                      "OCP Fault/Warning", "Vin Fault/Warning", "OTP Fault", "CML Fault", "None of Above"}
    Private StatusByte() As String = {"Not Supported", "No Power to Output", "OOVP Fault/Warning", "OCP Fault/Warning", "Vin Fault/Warning", "OTP Fault", _
                                      "CML Fault", "None of Above"}
    Private StatusVout() As String = {"VOUT_OV_FAULT", "Not Supported", "Not Supported", "VOUT_UV_FAULT", "VOUT_MAX Warning", "Not Supported", _
                                      "Not Supported", "Not Supported"}
    Private StatusIout() As String = {"IOUT OC Fault", "Not Supported", "IOUT OC Warning", "Not Supported", "Phase Current Imbalance", "Not Supported", _
                                      "Not Supported", "Not Supported"}
    Private StatusInput() As String = {"IOVP Fault", "Not Supported", "Not Supported", "IUVP Fault", "Unit Off for Low Vin", "Not Supported", _
                                       "IIN_OC_FAULT", "Not Supported"}
    Private StatusTemp() As String = {"OT Fault", "OT Warning", "Not Supported", "Not Supported", "Not Supported", "Not Supported", "Not Supported", _
                                      "Not Supported"}
    Private StatusCml() As String = {"Invalid/Unsupported Cmd", "Range Error on Data", "PEC Fault Detected", "CRC or OTP Fault", "Not Supported", "Not Supported", _
                                     "i2c Read/Write Fault", "Not Supported"}
    Private StatusMfrSpecific() As String = {"Not Supported", "Not Supported", "Not Supported", "Not Supported", "Not Supported", "Not Supported", _
                                             "Driver Fault", "Not Supported"}

    ''' <summary>
    ''' Command names as they appear in the Command field of the command list. The Select Case
    ''' blocks in SetupControl, UpdateControl, PMBusDecode and UpdatePMBusRegister compare against
    ''' these strings, so a command whose name changes no longer reaches its branch.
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
    ''' Set at the end of PMBusLoop_Load. Until then SierraBPMBus_VisibleChanged does not refresh,
    ''' because the label grids, list view and status labels that RefreshForm uses are not built
    ''' yet.
    ''' </summary>
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' Holds the main form with its events wired, so RegisterUpdate_Event receives its
    ''' PropertyChanged notices. btnWrite_Click calls frmMain.NotifyPropertyChanged with the name
    ''' SierraB after a successful write.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' Copies of the global selection, taken by RefreshForm. Every read, decode and write in this
    ''' class indexes Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex), and a device
    ''' index of -1 means nothing is selected.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0
    ''' <summary>
    ''' When not empty, btnSaveConfig opens its save dialog in this path's folder with this file
    ''' name already filled in.
    ''' </summary>
    Private recentlyLoadedRegMap As String
    Private recentlyLoadedHexFile As String


    ''' <summary>
    ''' Any change notice named SierraB from the main form re-reads the device and redraws this
    ''' form. Other property names are ignored.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "SierraB" Then RefreshForm()
    End Sub

    ''' <summary>
    ''' Re-reads the device each time the form becomes visible again, because closing only hides the
    ''' form and the values it shows may be old. FormLoaded keeps this from running before Load has
    ''' built the controls.
    ''' </summary>
    Private Sub SierraBPMBus_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Wires the label and control arrays to the labels inside the user controls, stacks every user
    ''' control at (12, 50), and then builds the command combo, the summary list and the status
    ''' labels before the first RefreshForm. The order matters. LoadPMBusCommandByCode selects index
    ''' 0, which runs SetupControl and UpdateControl through cboPMBcommand_SelectedIndexChanged and
    ''' needs the arrays already filled. RefreshForm needs the list view and the status labels to
    ''' exist.
    ''' </summary>
    Private Sub PMBusLoop_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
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

        ' Control-bit labels are stored by bit number, bit 7 first, so lblControlBit(loop, n) is
        ' the label for bit n of that loop's byte.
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

        ' add click event
        For i = 0 To 7
            ' Both loops' bit labels share one handler, which toggles the clicked label between 0
            ' and 1. Nothing is written until btnWrite_Click reads the labels back.
            AddHandler lblControlBit(0, i).Click, AddressOf lblControlBit_Click
            AddHandler lblControlBit(1, i).Click, AddressOf lblControlBit_Click
        Next i

        ' All user controls share this position and overlap. Only their visibility, set in
        ' SetupControl, decides which one the user sees.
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

        ' Fills the combo in code order and selects its first entry, which already runs
        ' SetupControl and UpdateControl through the SelectedIndexChanged handler.
        LoadPMBusCommandByCode()
        ' Creates the list view before RefreshForm, because PopulateSummary, ReadOnce and the
        ' timer ticks all write rows into it.
        AddlvwSummary()

        ' The status panels must be set before AddStatusLabel runs, since it adds its labels to
        ' pnlStatus(0) and pnlStatus(1).
        pnlStatus(0) = pnlLoopAStatus
        pnlStatus(1) = pnlLoopBStatus

        AddStatusLabel()

        RefreshForm()

        ' Only after this flag is set does a later show of the form start RefreshForm from
        ' SierraBPMBus_VisibleChanged.
        FormLoaded = True


    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            'Activate double buffering at the form level.  All child controls will be double buffered as well.
            Dim cp As CreateParams = MyBase.CreateParams
            ' ORing the flag in keeps the extended styles the base class has already set.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' A close requested by the user, or for any reason other than these three, is cancelled
        ' and the form is only hidden. The same instance then keeps its controls and state for the
        ' next show. The base handler still runs with the Cancel value set here.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso _
           e.CloseReason <> CloseReason.ApplicationExitCall AndAlso _
           e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True 'don't cancel closing if we are shutting down Windows or terminating the program
        End If

        MyBase.OnFormClosing(e)

        ' Hide runs for every close request, including the ones that are allowed to go ahead.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Reloads everything for the currently selected device: the title, the summary rows, a full
    ''' read of all commands, and then a read of the selected command alone to refresh its editor
    ''' and the status panels. Nothing happens when no device is selected, that is, when the index
    ''' is -1.
    ''' </summary>
    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex <> -1 Then
            ' Address is displayed in 8-bit
            If Use8BitAddress Then
                ' The stored address is the 7-bit form, and doubling it shifts it left by one bit,
                ' so an address of 0x40 shows as 0x80. PadLeft keeps single-digit hex values two
                ' characters wide, so the 7-bit branch shows 0x05 rather than 0x5.
                Me.Text = "PMBus - 0x" + Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else ' I2C address is displayed in 7-bit
                Me.Text = "PMBus - 0x" + Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If

            ' PopulateSummary must run before ReadOnce. It rebuilds the rows that ReadOnce then
            ' fills strictly by position.
            PopulateSummary()
            ReadOnce()

            ' UpdateControl and UpdateStatus both decode cached values, so they run only when this
            ' read of the selected command returns 0. Any other result leaves the editor and the
            ' status panels as they were.
            If UsbCommandModule.ReadPMBusRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedPMBusCommand, False) = 0 Then
                UpdateControl()
                UpdateStatus()
            End If

        End If
    End Sub
#Region "lvwsummary"
    ''' <summary>
    ''' Rebuilds the summary list with one row per readable command that passes the customer filter,
    ''' taking the commands in code order. Each row holds the code as two hex digits, the name, and
    ''' two empty value cells that ReadOnce and tmrPMBus_Tick fill later. Row backgrounds alternate
    ''' between white and light green.
    ''' </summary>
    Public Sub PopulateSummary()
        Dim arrayPMbByCode As Array = SierraBPMBusCommandList.SierraBPMBusCommandByCode
        Dim CodeText As String
        Dim colorIndex As Integer = 0
        Dim RowColor() As Color = {Color.White, Color.FromArgb(222, 252, 222)}

        ' Fixed MFR_SPECIFIC_01 entry at code 0xD1, used to label the rows of IXVEVO commands.
        ' Only its Code and Command are read in this method.
        Dim optHpPMBusCommand As New GlobalVariables.stPMBusCommand("MFR_SPECIFIC_01", &HD1S, 1, "RW_1", False, 1, 0, 0, 0, 0, "IXVEVO", "loop", "CommonTxt", "", "In IXVEVO Mode, the MFR_SPECIFIC_01 command provides access of the IOUT SCALE feature for SVID reporting.  \n\l mfr_specific_01[3:0] = iout_scale[3:0] \n\l mfr_specific_01[7:4] = unused \n\l  This feature is only enabled in IXVEVO Mode \n\l ")

        ' The enable registers are read through GetRegisterValue on every rebuild, so a change to
        ' them shows up in the list at the next RefreshForm.
        Dim PMB_HP_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PMB_HP_EN)
        Dim PMB_TORRITIX_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PMB_TORRITIX_EN)
        Dim LP1_NPH_MAX As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX)
        lvwSummary.Items.Clear()

        For Each optCommand As GlobalVariables.stPMBusCommand In arrayPMbByCode
            With optCommand
                If .Type.Contains("R") Then ' include Read and RW 
                    ' Customer filter. Entries with no customer or with BRIRARA always appear.
                    ' TORRITIX entries appear only when PMB_TORRITIX_EN reads 1, and IXVEVO
                    ' entries only when PMB_HP_EN reads 1. ReadOnce, tmrPMBus_Tick, both combo
                    ' loaders and btnSaveConfig repeat this test, and the first two rely on it
                    ' selecting exactly the same commands.
                    If .Customer = "" Or .Customer = "BRIRARA" Or (.Customer = "TORRITIX" And PMB_TORRITIX_EN = 1) Then
                        ' Hex adds no leading zero, so a code of 3 would show as 3; PadLeft turns
                        ' it into 03.
                        CodeText = Hex(.Code).PadLeft(2, "0")
                        With lvwSummary.Items.Add(CodeText)
                            .SubItems.Add(optCommand.Command)
                            .SubItems.Add("")
                            .SubItems.Add("")
                            .BackColor = RowColor(colorIndex)
                            .SubItems(0).BackColor = RowColor(colorIndex)
                            .SubItems(1).BackColor = RowColor(colorIndex)
                        End With
                        ' colorIndex flips between 0 and 1 after each added row, so neighbouring
                        ' rows get different backgrounds however many commands the filter skips.
                        colorIndex = (colorIndex + 1) Mod 2
                    ElseIf (.Customer = "IXVEVO" And PMB_HP_EN = 1) Then

                        ' Each IXVEVO entry still becomes exactly one row, as it does in ReadOnce
                        ' and tmrPMBus_Tick, so row positions stay aligned. The row is labelled
                        ' with the fixed 0xD1 entry instead of the listed command.
                        optCommand = optHpPMBusCommand
                        CodeText = Hex(optCommand.Code).PadLeft(2, "0")
                        With lvwSummary.Items.Add(CodeText)
                            .SubItems.Add(optCommand.Command)
                            .SubItems.Add("")
                            .SubItems.Add("")
                            .BackColor = RowColor(colorIndex)
                            .SubItems(0).BackColor = RowColor(colorIndex)
                            .SubItems(1).BackColor = RowColor(colorIndex)

                        End With
                        colorIndex = (colorIndex + 1) Mod 2

                    End If
                End If
            End With
        Next
    End Sub

    ''' <summary>
    ''' Builds the summary list view in code and places it in pnlPMBusList. Its four columns are
    ''' Code, Command and one value column per loop, matching the four cells PopulateSummary creates
    ''' for each row.
    ''' </summary>
    Private Sub AddlvwSummary()
        Dim Listview As New FlickerFreeListView
        ' Add column
        Listview.Columns.Add("Code", 37, HorizontalAlignment.Center)
        Listview.Columns.Add("Command", 179, HorizontalAlignment.Center)
        Listview.Columns.Add("LoopA Value", 156, HorizontalAlignment.Center)
        Listview.Columns.Add("LoopB Value", 156, HorizontalAlignment.Center)
        Listview.Location = New Point(0, 0)
        Listview.Name = "lvwSummary"
        Listview.Size = New System.Drawing.Size(553 * xUnit, 433 * yUnit)
        Listview.View = System.Windows.Forms.View.Details
        Listview.FullRowSelect = True
        Listview.GridLines = True
        Listview.HeaderStyle = ColumnHeaderStyle.Nonclickable
        ' Storing the new list in the WithEvents field attaches lvwSummary_click to it through
        ' that method's Handles clause. The list must exist before any method that uses lvwSummary
        ' runs.
        lvwSummary = Listview
        pnlPMBusList.Controls.Add(Listview)
    End Sub

    Private WithEvents lvwSummary As FlickerFreeListView
    ''' <summary>
    ''' Selects in cboPMBcommand the command of the clicked row, which then shows that command's
    ''' editor through cboPMBcommand_SelectedIndexChanged. The combo index is found by walking the
    ''' command list in the order the combo was filled and counting entries until the row's code
    ''' matches. Any exception clears the combo selection.
    ''' </summary>
    Private Sub lvwSummary_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwSummary.Click
        Dim itemIndex As Integer = 0
        Dim PMB_TORRITIX_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PMB_TORRITIX_EN)
        Dim PMB_HP_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PMB_HP_EN)
        Try
            If lvwSummary.SelectedItems.Count > 0 Then
                Dim commandCodeItemText As String = lvwSummary.SelectedItems(0).SubItems(0).Text
                ' The first cell holds the code as hex text, for example D1, which converts to 209
                ' for comparison with each entry's Code.
                Dim commandcode As Integer = UtilityModule.Hex2Int(commandCodeItemText)

                ' LoadPMBusCommandByName sets the button text to 123 and LoadPMBusCommandByCode
                ' sets it to A-Z, so 123 means the combo currently lists the commands by name.
                If btnSortCommand.Text = "123" Then
                    ' Only the commands the combo was filled with are counted, under the same customer filter.
                    For Each optPMBusCommand As GlobalVariables.stPMBusCommand In SierraBPMBusCommandList.SierraBPMBusCommandByName
                        If optPMBusCommand.Customer = "" Or optPMBusCommand.Customer = "BRIRARA" Or (optPMBusCommand.Customer = "TORRITIX" And PMB_TORRITIX_EN = 1) Or (optPMBusCommand.Customer = "IXVEVO" And PMB_HP_EN = 1) Then
                            If optPMBusCommand.Code = commandcode Then
                                cboPMBcommand.SelectedIndex = itemIndex
                                Exit For
                            End If
                            ' The counter moves on only for entries that pass the filter, so it
                            ' always equals the combo position of the entry being tested. If the
                            ' match is the fifth passing entry, for example, the combo selects
                            ' index 4.
                            itemIndex += 1
                        End If
                    Next
                Else
                    For Each optPMBusCommand As GlobalVariables.stPMBusCommand In SierraBPMBusCommandList.SierraBPMBusCommandByCode
                        If optPMBusCommand.Customer = "" Or optPMBusCommand.Customer = "BRIRARA" Or (optPMBusCommand.Customer = "TORRITIX" And PMB_TORRITIX_EN = 1) Or (optPMBusCommand.Customer = "IXVEVO" And PMB_HP_EN = 1) Then
                            If optPMBusCommand.Code = commandcode Then
                                cboPMBcommand.SelectedIndex = itemIndex
                                Exit For
                            End If
                            itemIndex += 1
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            cboPMBcommand.SelectedIndex = -1
        End Try
    End Sub

#End Region
#Region "Combobox"

    ''' <summary>
    ''' Fills cboPMBcommand from the name-sorted command list with every command that passes the
    ''' customer filter, whatever its read or write type. Each item is shown as two hex digits, a
    ''' space and the name. cboPMBcommand_SelectedIndexChanged parses that code prefix to find the
    ''' command.
    ''' </summary>
    Private Sub LoadPMBusCommandByName()
        Dim i As Integer = 0
        Dim CodeText As String

        Dim PMB_TORRITIX_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PMB_TORRITIX_EN)
        Dim PMB_HP_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PMB_HP_EN)

        cboPMBcommand.Items.Clear()
        ' The button shows the order a click would switch to. lvwSummary_click reads this text to
        ' learn which order the combo holds.
        btnSortCommand.Text = "123"
        Dim k As Integer = SierraBPMBusCommandList.SierraBPMBusCommandCount - 1
        For i = 0 To k
            If (SierraBPMBusCommandList.SierraBPMBusCommandByName(i).Customer = "" Or _
                SierraBPMBusCommandList.SierraBPMBusCommandByName(i).Customer = "BRIRARA") Or _
               (SierraBPMBusCommandList.SierraBPMBusCommandByName(i).Customer = "TORRITIX" And PMB_TORRITIX_EN = 1) Or _
               (SierraBPMBusCommandList.SierraBPMBusCommandByName(i).Customer = "IXVEVO" And PMB_HP_EN = 1) Then

                CodeText = Hex(SierraBPMBusCommandList.SierraBPMBusCommandByName(i).Code).PadLeft(2, "0")
                cboPMBcommand.Items.Add(CodeText & " " & SierraBPMBusCommandList.SierraBPMBusCommandByName(i).Command)
            End If

        Next
        ' Selecting index 0 raises SelectedIndexChanged, which sets SelectedPMBusCommand from the
        ' first item's code and rebuilds the editor. The next line then assigns the first entry of
        ' the full list.
        cboPMBcommand.SelectedIndex = 0
        SelectedPMBusCommand = SierraBPMBusCommandList.SierraBPMBusCommandByName(0)

    End Sub

    ''' <summary>
    ''' Works like LoadPMBusCommandByName but takes its entries from the code-sorted list. It sets
    ''' the button to A-Z so that the next click switches to name order. PMBusLoop_Load calls it to
    ''' build the first combo.
    ''' </summary>
    Public Sub LoadPMBusCommandByCode()
        Dim i As Integer = 0
        Dim CodeText As String
        Dim PMB_TORRITIX_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PMB_TORRITIX_EN)
        Dim PMB_HP_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PMB_HP_EN)

        cboPMBcommand.Items.Clear()
        btnSortCommand.Text = "A-Z"
        Dim k As Integer = SierraBPMBusCommandList.SierraBPMBusCommandCount - 1
        For i = 0 To k
            If (SierraBPMBusCommandList.SierraBPMBusCommandByCode(i).Customer = "" Or _
                SierraBPMBusCommandList.SierraBPMBusCommandByCode(i).Customer = "BRIRARA") Or _
               (SierraBPMBusCommandList.SierraBPMBusCommandByCode(i).Customer = "TORRITIX" And PMB_TORRITIX_EN = 1) Or _
               (SierraBPMBusCommandList.SierraBPMBusCommandByCode(i).Customer = "IXVEVO" And PMB_HP_EN = 1) Then

                CodeText = Hex(SierraBPMBusCommandList.SierraBPMBusCommandByCode(i).Code).PadLeft(2, "0")
                cboPMBcommand.Items.Add(CodeText + " " + SierraBPMBusCommandList.SierraBPMBusCommandByCode(i).Command)
            End If
        Next
        cboPMBcommand.SelectedIndex = 0
        SelectedPMBusCommand = SierraBPMBusCommandList.SierraBPMBusCommandByCode(0)
    End Sub

#End Region
#Region "Status Control"
    ''' <summary>
    ''' For each loop panel, creates one label per status bit, in seven groups. The left column
    ''' holds the VOUT, IOUT and temperature bits, the middle column the high and low bytes of the
    ''' status word, and the right column the input, MFR-specific and CML bits. Within a group the
    ''' highest bit is on top and each lower bit sits 14 pixels further down. The labels are stored
    ''' by loop and bit so UpdateStatus can colour them.
    ''' </summary>
    Public Sub AddStatusLabel()
        Dim lbl As Label
        Dim i As Integer
        For k = 0 To 1
            For i = 7 To 0 Step -1
                lbl = New Label
                lbl.AutoSize = True
                lbl.Font = New Font("Calibri", 8, FontStyle.Regular)
                lbl.BorderStyle = BorderStyle.None
                lbl.BackColor = Color.Transparent
                ' Positions in this group run from bit 7 at y = 30 and bit 6 at y = 44 down to bit
                ' 0 at y = 30 + 7 * 14 = 128, all scaled by yUnit. The text for bit i is element 7
                ' - i, so array element 0 names the top bit.
                lbl.Location = New Point(20 * xUnit, (30 + (7 - i) * 14) * yUnit)
                lbl.Text = StatusVout(7 - i)

                lblStatusVout(k, i) = lbl
                pnlStatus(k).Controls.Add(lbl)
            Next

            For i = 7 To 0 Step -1
                lbl = New Label
                lbl.AutoSize = True
                lbl.Font = New Font("Calibri", 8, FontStyle.Regular)
                lbl.BorderStyle = BorderStyle.None
                lbl.BackColor = Color.Transparent
                lbl.Location = New Point(20 * xUnit, (180 + (7 - i) * 14) * yUnit)
                lbl.Text = StatusIout(7 - i)
                lblStatusIout(k, i) = lbl
                pnlStatus(k).Controls.Add(lbl)
            Next
            For i = 7 To 0 Step -1
                lbl = New Label
                lbl.AutoSize = True
                lbl.Font = New Font("Calibri", 8, FontStyle.Regular)
                lbl.BorderStyle = BorderStyle.None
                lbl.BackColor = Color.Transparent
                lbl.Location = New Point(20 * xUnit, (327 + (7 - i) * 14) * yUnit)
                lbl.Text = StatusTemp(7 - i)
                lblStatusTemp(k, i) = lbl
                pnlStatus(k).Controls.Add(lbl)
            Next

            ' The status word is split into two columns of eight. This loop covers bits 15 to 8
            ' from y = 30 with the texts StatusWord(0) to StatusWord(7). The next loop covers bits
            ' 7 to 0 from y = 200 with StatusWord(8) to StatusWord(15), through the same 15 - i
            ' index.
            For i = 15 To 8 Step -1
                lbl = New Label
                lbl.AutoSize = True
                lbl.Font = New Font("Calibri", 8, FontStyle.Regular)
                lbl.BorderStyle = BorderStyle.None
                lbl.BackColor = Color.Transparent
                lbl.Location = New Point(225 * xUnit, (30 + (15 - i) * 14) * yUnit)
                lbl.Text = StatusWord(15 - i)
                lblStatusWord(k, i) = lbl
                pnlStatus(k).Controls.Add(lbl)
            Next
            For i = 7 To 0 Step -1
                lbl = New Label
                lbl.AutoSize = True
                lbl.Font = New Font("Calibri", 8, FontStyle.Regular)
                lbl.BorderStyle = BorderStyle.None
                lbl.BackColor = Color.Transparent
                lbl.Location = New Point(225 * xUnit, (200 + (7 - i) * 14) * yUnit)
                lbl.Text = StatusWord(15 - i)
                lblStatusWord(k, i) = lbl
                pnlStatus(k).Controls.Add(lbl)
            Next

            For i = 7 To 0 Step -1
                lbl = New Label
                lbl.AutoSize = True
                lbl.Font = New Font("Calibri", 8, FontStyle.Regular)
                lbl.BorderStyle = BorderStyle.None
                lbl.BackColor = Color.Transparent
                lbl.Location = New Point(413 * xUnit, (30 + (7 - i) * 14) * yUnit)
                lbl.Text = StatusInput(7 - i)
                lblStatusInput(k, i) = lbl
                pnlStatus(k).Controls.Add(lbl)
            Next

            For i = 7 To 0 Step -1
                lbl = New Label
                lbl.AutoSize = True
                lbl.Font = New Font("Calibri", 8, FontStyle.Regular)
                lbl.BorderStyle = BorderStyle.None
                lbl.BackColor = Color.Transparent
                lbl.Location = New Point(413 * xUnit, (178 + (7 - i) * 14) * yUnit)
                lbl.Text = StatusMfrSpecific(7 - i)
                lblStatusMFR(k, i) = lbl
                pnlStatus(k).Controls.Add(lbl)
            Next
            For i = 7 To 0 Step -1
                lbl = New Label
                lbl.AutoSize = True
                lbl.Font = New Font("Calibri", 8, FontStyle.Regular)
                lbl.BorderStyle = BorderStyle.None
                lbl.BackColor = Color.Transparent
                lbl.Location = New Point(413 * xUnit, (327 + (7 - i) * 14) * yUnit)
                lbl.Text = StatusCml(7 - i)
                lblStatusCML(k, i) = lbl
                pnlStatus(k).Controls.Add(lbl)
            Next

        Next
    End Sub

    ''' <summary>
    ''' Colours each status label of both loops from the cached values: red when its bit is 1, black
    ''' when it is 0. It reads the PMBus status commands STATUS_WORD (0x79), STATUS_VOUT (0x7A),
    ''' STATUS_IOUT (0x7B), STATUS_INPUT (0x7C), STATUS_TEMPERATURE (0x7D), STATUS_CML (0x7E) and
    ''' STATUS_MFR_SPECIFIC (0x80) from the cache only, so it shows whatever the last read stored.
    ''' </summary>
    Private Sub UpdateStatus()
        Dim iBit As Integer = 0
        Dim temp As String = ""
        For iPage As Integer = 0 To 1
            ' The word is turned into a 16-character bit string whose first character is bit 15,
            ' hence the 15 - iBit index. A cached 8000, for example, turns only bit 15 red.
            temp = Hex2Bin(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(iPage, &H79), 4)
            For iBit = 0 To 15
                If temp.Substring(iBit, 1) = 0 Then
                    lblStatusWord(iPage, 15 - iBit).ForeColor = Color.Black
                Else
                    lblStatusWord(iPage, 15 - iBit).ForeColor = Color.Red
                End If
            Next

            ' Byte groups use an 8-character string whose character 0 is bit 7, so character iBit
            ' lights the label for bit 7 - iBit.
            temp = Hex2Bin(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(iPage, &H7A), 2)
            For iBit = 0 To 7
                If temp.Substring(iBit, 1) = 0 Then
                    lblStatusVout(iPage, 7 - iBit).ForeColor = Color.Black
                Else
                    lblStatusVout(iPage, 7 - iBit).ForeColor = Color.Red
                End If
            Next

            temp = Hex2Bin(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(iPage, &H7B), 2)
            For iBit = 0 To 7
                If temp.Substring(iBit, 1) = 0 Then
                    lblStatusIout(iPage, 7 - iBit).ForeColor = Color.Black
                Else
                    lblStatusIout(iPage, 7 - iBit).ForeColor = Color.Red
                End If
            Next
            temp = Hex2Bin(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(iPage, &H7C), 2)
            For iBit = 0 To 7
                If temp.Substring(iBit, 1) = 0 Then
                    lblStatusInput(iPage, 7 - iBit).ForeColor = Color.Black
                Else
                    lblStatusInput(iPage, 7 - iBit).ForeColor = Color.Red
                End If
            Next

            temp = Hex2Bin(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(iPage, &H7D), 2)
            For iBit = 0 To 7
                If temp.Substring(iBit, 1) = 0 Then
                    lblStatusTemp(iPage, 7 - iBit).ForeColor = Color.Black
                Else
                    lblStatusTemp(iPage, 7 - iBit).ForeColor = Color.Red
                End If
            Next
            temp = Hex2Bin(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(iPage, &H7E), 2)
            For iBit = 0 To 7
                If temp.Substring(iBit, 1) = 0 Then
                    lblStatusCML(iPage, 7 - iBit).ForeColor = Color.Black
                Else
                    lblStatusCML(iPage, 7 - iBit).ForeColor = Color.Red
                End If
            Next
            temp = Hex2Bin(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(iPage, &H80), 2)
            For iBit = 0 To 7
                If temp.Substring(iBit, 1) = 0 Then
                    lblStatusMFR(iPage, 7 - iBit).ForeColor = Color.Black
                Else
                    lblStatusMFR(iPage, 7 - iBit).ForeColor = Color.Red
                End If
            Next
        Next
    End Sub
#End Region
    ''' <summary>
    ''' Switches the combo between code order and name order. Each loader also resets the button
    ''' text and selects its first entry, so the current selection is lost on every switch.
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
    ''' Finds the chosen command by parsing the two hex digits at the start of each combo item, for
    ''' example D1 from D1 MFR_SPECIFIC_01, and taking the first entry of the code-sorted list with
    ''' that code. If no entry matches, SelectedPMBusCommand keeps its earlier value. The editor is
    ''' then rebuilt and loaded from the cache without a bus read.
    ''' </summary>
    Private Sub cboPMBcommand_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPMBcommand.SelectedIndexChanged
        For Each optPMBusCommand As GlobalVariables.stPMBusCommand In SierraBPMBusCommandList.SierraBPMBusCommandByCode
            If optPMBusCommand.Code = CByte("&H" + (cboPMBcommand.SelectedItem.ToString.Substring(0, 2))) Then
                SelectedPMBusCommand = optPMBusCommand
                Exit For
            End If
        Next
        SetupControl()
        UpdateControl()
    End Sub

    ''' <summary>
    ''' Polls the whole device while continuous update is on and refreshes each summary row by
    ''' position. Loop B cells are blanked when LP1_NPH_MAX reads 0, and left as they are for
    ''' MFR_SPECIFIC_10.
    ''' </summary>
    Private Sub tmrPMBus_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPMBus.Tick
        Dim optPMBusCommand As GlobalVariables.stPMBusCommand
        Dim item As ListViewItem
        Dim itemIndex As Integer = 0
        Dim registerCode As Integer
        Dim PMB_TORRITIX_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PMB_TORRITIX_EN)
        Dim PMB_HP_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PMB_HP_EN)
        Dim LP1_NPH_MAX As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX)

        If SelectedDeviceIndex <> -1 Then
            ' Polling needs a selected device whose i2cOK field is 2, and a positive TotalDevices;
            ' ReadOnce makes the same checks.
            If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 And TotalDevices > 0 Then
                If Not PMBusBusy Then
                    PMBusBusy = True
                    ' Stopping the timer first keeps ticks from piling up behind a slow bus
                    ' access. The interval only starts again from the Start call after this tick's
                    ' work is done.
                    tmrPMBus.Stop()


                    Try
                        If ReadPMBusRegisters(SelectedGroupIndex, SelectedDeviceIndex, True) = 0 Then
                            For Each optPMBusCommand In SierraBPMBusCommandList.SierraBPMBusCommandByCode
                                If optPMBusCommand.Type.Contains("R") Then ' include Read and RW 
                                    If optPMBusCommand.Customer = "" Or optPMBusCommand.Customer = "BRIRARA" Or (optPMBusCommand.Customer = "TORRITIX" And PMB_TORRITIX_EN = 1) Or (optPMBusCommand.Customer = "IXVEVO" And PMB_HP_EN = 1) Then

                                        ' Rows are taken by counter, not by code, so row n belongs
                                        ' to the n-th command that passes both the type test and
                                        ' the customer filter.
                                        item = lvwSummary.Items(itemIndex)
                                        registerCode = optPMBusCommand.Code
                                        ' Each cell shows the value decoded for its loop, from
                                        ' cache row 0 for loop A and row 1 for loop B, at the
                                        ' command's code.
                                        item.SubItems(2).Text = PMBusDecode(0, optPMBusCommand, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, registerCode))
                                        If LP1_NPH_MAX = 0 Then
                                            item.SubItems(3).Text = ""
                                        ElseIf optPMBusCommand.Command = "MFR_SPECIFIC_10" Then
                                        Else
                                            item.SubItems(3).Text = PMBusDecode(1, optPMBusCommand, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(1, registerCode))
                                        End If

                                        itemIndex += 1
                                    End If
                                End If
                            Next
                        End If
                        ' The status panels are redrawn even when the read fails, from whatever
                        ' the cache then holds.
                        UpdateStatus()
                        ' A tick that throws leaves the timer stopped, so its error shows once; the button starts it again.
                        tmrPMBus.Start()
                    Finally
                        ' The flag is cleared in Finally, so an exception does not lock out later
                        ' ticks and button reads.
                        PMBusBusy = False
                    End Try
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads every command once and refreshes the list and the status panels. The click is ignored
    ''' while another operation holds PMBusBusy, and btnContinuous_Click disables this button while
    ''' polling runs.
    ''' </summary>
    Private Sub btnReadOnce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadOnce.Click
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
    ''' Reads all commands from the device and, when the read returns 0, writes each decoded value
    ''' into its summary row by position, as tmrPMBus_Tick does. It returns the read result. When no
    ''' device is selected or the device checks fail, no read happens and the function returns its
    ''' default of 0.
    ''' </summary>
    Private Function ReadOnce() As Integer
        Dim optPMBusCommand As GlobalVariables.stPMBusCommand
        Dim item As ListViewItem
        Dim itemIndex As Integer = 0
        Dim registerCode As Integer
        Dim result As Integer
        Dim PMB_TORRITIX_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PMB_TORRITIX_EN)
        Dim PMB_HP_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PMB_HP_EN)
        Dim LP1_NPH_MAX As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX)

        If SelectedDeviceIndex <> -1 Then
            If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 And TotalDevices > 0 Then
                result = ReadPMBusRegisters(SelectedGroupIndex, SelectedDeviceIndex, False)
                If result = 0 Then ' Read PMBUS register
                    For Each optPMBusCommand In SierraBPMBusCommandList.SierraBPMBusCommandByCode
                        If optPMBusCommand.Type.Contains("R") Then ' include Read and RW 
                            If (optPMBusCommand.Customer = "" Or optPMBusCommand.Customer = "BRIRARA") Or _
                               (optPMBusCommand.Customer = "TORRITIX" And PMB_TORRITIX_EN = 1) Or _
                               (optPMBusCommand.Customer = "IXVEVO" And PMB_HP_EN = 1) Then

                                item = lvwSummary.Items(itemIndex)
                                registerCode = optPMBusCommand.Code

                                item.SubItems(2).Text = PMBusDecode(0, optPMBusCommand, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, registerCode))
                                If LP1_NPH_MAX = 0 Then
                                    item.SubItems(3).Text = ""
                                ElseIf optPMBusCommand.Command = "MFR_SPECIFIC_10" Then
                                Else
                                    item.SubItems(3).Text = PMBusDecode(1, optPMBusCommand, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(1, registerCode))
                                End If
                                itemIndex += 1
                            End If
                        End If

                    Next
                End If
                ' The result is returned even when it is not 0, so btnWrite_Click can show the
                ' outcome of the read-back.
                ReadOnce = result
            End If
        End If
    End Function

    ''' <summary>
    ''' Prepares the editor area for SelectedPMBusCommand. It clears the read and write icons, hides
    ''' every user control and restores the help text box, then shows and sets up the control that
    ''' fits the command's Format and, for Varies, its name. Afterwards the write button follows the
    ''' command type, and the description is copied into the help text. UpdateControl must run after
    ''' it to fill the shown control with cached values.
    ''' </summary>
    Private Sub SetupControl()
        Dim i As Integer
        ' Bit names for the status byte control, one array per STATUS_ command, each listed from
        ' bit 7 down. The loops below store element i in lblStatusByte(7 - i).
        Dim arrdefaultStatusByte() As String = {"Not Used", "Unit is off", "VOUT_OV_FAULT", "VOUT_OC_FAULT", "VIN_UV_FAULT", "Temperature Fault", "Comm, Memory, Logic Fault", "None of the above"}
        Dim arrdefaultStatusWord() As String = {"VOUT_OV_FAULT", "Not Used", "Not Used", "VOUT_UV_FAULT", "VOUT_MAX_WARNING", "Not Used", "Not Used", "Not Used"}
        Dim arrdefaultStatusIout() As String = {"IOUT_OC_FAULT", "Not Used", "IOUT_OC_WARNING", "Not Used", "Current Share Fault", "Not Used", "Not Used", "Not Used"}
        Dim arrdefaultStatusTemp() As String = {"OT_FAULT", "OT_WARNING", "Not Used", "Not Used", "Reserved", "Reserved", "Reserved", "Reserved"}
        Dim arrdefaultStatusInput() As String = {"VIN_OV_FAULT", "Not Used", "Not Used", "VIN_UV_FAULT", "Unit Off for Low Input Voltage", "IIN_OC_FAULT", _
                                                 "IIN_OC_WARNING", "Not Used"}
        Dim arrStatusCML() As String = {"Invalid or Unsupported Command", "Range Error on Data", "Packet Error Check Failed", "Memory Fault Detected", "Not Used", "Reserved", _
                                        "Other Faults", "Not Used"}
        Dim arrStatusMfrSpecific() As String = {"Not Used", "Not Used", "Not Used", "Not Used", "Not Used", "Not Used", _
                                        "Driver Fault", "Not Used"}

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
        ' These are defaults that some formats change below. The help box shrinks or hides for
        ' status commands and some Varies commands, and the buttons may be hidden or relabelled.
        txtPMBus.Visible = True
        txtPMBus.Location = New Point(12, 130)
        txtPMBus.Size = New Size(263, 367)
        btnRead.Visible = True
        btnWrite.Visible = True
        btnWrite.Text = "Write"

        Select Case SelectedPMBusCommand.Format
            Case "Control Bits"
                ucControlBits.Visible = True
            Case "Send Byte"
                btnRead.Visible = False
            Case "VID Table"
                ucNumericUpDown.Visible = True
                ' VID Table commands are edited as a raw code. The spin boxes accept 0 to 255 in
                ' whole steps and show hexadecimal, so the value written is the code itself, not a
                ' voltage.
                For i = 0 To 1
                    nudLoop(i).ReadOnly = False
                    nudLoop(i).Enabled = True
                    nudLoop(i).DecimalPlaces = 0
                    nudLoop(i).Minimum = 0
                    nudLoop(i).Maximum = 255
                    nudLoop(i).Increment = 1
                    nudLoop(i).Hexadecimal = True
                    ucNumericUpDown.lblLoopAUnit.Text = "0.000V"
                    ucNumericUpDown.lblLoopBUnit.Text = "0.000V"
                Next


            Case "Linear Format"
                Select Case SelectedPMBusCommand.Command
                    ' IIN_OC_WARN_LIMIT uses the single shared spin box, with its upper bound
                    ' fixed at 2047 rather than taken from the command's Max.
                    Case PMB_IIN_OC_WARN_LIMIT
                        ucCommonNud.Visible = True
                        ucCommonNud.nudLoop.DecimalPlaces = SelectedPMBusCommand.DecimalPlaces
                        ucCommonNud.nudLoop.Minimum = SelectedPMBusCommand.Min
                        ucCommonNud.nudLoop.Maximum = 2047
                        ucCommonNud.nudLoop.Increment = SelectedPMBusCommand.Delta
                        ucCommonNud.nudLoop.Hexadecimal = False
                        ucCommonNud.lblUnit.Text = SelectedPMBusCommand.Unit
                    ' These input settings are edited in the single common spin box rather than
                    ' the per-loop pair. UpdateControl loads it from loop A only, and
                    ' UpdatePMBusRegister writes its value for both loops.
                    Case PMB_VIN_ON, PMB_VIN_OFF, PMB_VIN_OV_FAULT_LIMIT, PMB_VIN_UV_FAULT_LIMIT
                        ucCommonNud.Visible = True
                        ucCommonNud.nudLoop.DecimalPlaces = SelectedPMBusCommand.DecimalPlaces
                        ucCommonNud.nudLoop.Minimum = SelectedPMBusCommand.Min
                        ucCommonNud.nudLoop.Maximum = SelectedPMBusCommand.Max
                        ucCommonNud.nudLoop.Increment = SelectedPMBusCommand.Delta
                        ucCommonNud.nudLoop.Hexadecimal = False
                        ucCommonNud.lblUnit.Text = SelectedPMBusCommand.Unit
                    Case Else ' All others including VOUT_MAX, VOUT_SCALE_LOOP, etc
                        ucNumericUpDown.Visible = True
                        For i = 0 To 1
                            nudLoop(i).DecimalPlaces = SelectedPMBusCommand.DecimalPlaces
                            nudLoop(i).Minimum = SelectedPMBusCommand.Min
                            nudLoop(i).Maximum = SelectedPMBusCommand.Max
                            nudLoop(i).Increment = SelectedPMBusCommand.Delta
                            nudLoop(i).Hexadecimal = False
                            ucNumericUpDown.lblLoopAUnit.Text = SelectedPMBusCommand.Unit
                            ucNumericUpDown.lblLoopBUnit.Text = SelectedPMBusCommand.Unit
                            ' Read-only types R_1 and R_2 lock and grey out both spin boxes; all
                            ' other types stay editable.
                            If SelectedPMBusCommand.Type = "R_1" Or SelectedPMBusCommand.Type = "R_2" Then
                                nudLoop(i).ReadOnly = True
                                nudLoop(i).Enabled = False
                            Else
                                nudLoop(i).ReadOnly = False
                                nudLoop(i).Enabled = True
                            End If

                        Next
                End Select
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
                    ' Unlike Linear Format, read-only Direct commands keep the spin boxes enabled
                    ' and only make them read-only.
                    If SelectedPMBusCommand.Type = "R_1" Or SelectedPMBusCommand.Type = "R_2" Then
                        nudLoop(i).ReadOnly = True
                    Else
                        nudLoop(i).ReadOnly = False
                    End If
                Next

            ' Status byte commands show per-bit indicators, with the help box shrunk below them.
            ' STATUS_BYTE hides Write, while the other STATUS_ commands relabel it Clear Fault,
            ' and UpdatePMBusRegister stores FF for them.
            Case "Status Byte"
                ucStatusByte.Visible = True
                txtPMBus.Location = New Point(12, 261)
                txtPMBus.Size = New Size(263, 225)

                Select Case SelectedPMBusCommand.Command
                    Case "STATUS_BYTE"
                        For i = 0 To 7
                            lblStatusByte(7 - i).Text = arrdefaultStatusByte(i)
                        Next
                        btnWrite.Visible = False
                    Case "STATUS_VOUT"
                        For i = 0 To 7
                            lblStatusByte(7 - i).Text = arrdefaultStatusWord(i)
                        Next
                        btnWrite.Text = "Clear Fault"
                    Case "STATUS_IOUT"
                        For i = 0 To 7
                            lblStatusByte(7 - i).Text = arrdefaultStatusIout(i)
                        Next
                        btnWrite.Text = "Clear Fault"
                    Case "STATUS_INPUT"
                        For i = 0 To 7
                            lblStatusByte(7 - i).Text = arrdefaultStatusInput(i)
                        Next
                        btnWrite.Text = "Clear Fault"
                    Case "STATUS_TEMPERATURE"
                        For i = 0 To 7
                            lblStatusByte(7 - i).Text = arrdefaultStatusTemp(i)
                        Next
                        btnWrite.Text = "Clear Fault"
                    Case "STATUS_CML"
                        For i = 0 To 7
                            lblStatusByte(7 - i).Text = arrStatusCML(i)
                        Next
                        btnWrite.Text = "Clear Fault"
                    Case "STATUS_MFR_SPECIFIC"
                        For i = 0 To 7
                            lblStatusByte(7 - i).Text = arrStatusMfrSpecific(i)
                        Next
                        btnWrite.Text = "Clear Fault"
                End Select

            ' Commands in Status Word format show the 16-bit indicator grid, with no write button
            ' and no help text.
            Case "Status Word"
                btnWrite.Visible = False
                ucStatusWord.Visible = True
                txtPMBus.Visible = False
            Case "Varies"
                ' The shared per-loop combos are emptied first because several Varies commands
                ' below fill them with different option lists. Each list's order is the index
                ' order that UpdateControl selects and UpdatePMBusRegister encodes.
                cboLoop(0).Items.Clear()
                cboLoop(1).Items.Clear()
                cboLoop(0).Text = ""
                cboLoop(1).Text = ""
                Select Case SelectedPMBusCommand.Command
                    Case PMB_OPERATION ' Operation
                        ' Option order matters. UpdatePMBusRegister writes 00 for index 0, 80 for
                        ' index 1 and 94, 98, A4 and A8 for indexes 2 to 5, and UpdateControl maps
                        ' those bytes back to the same indexes.
                        Dim strModeList() As String = New String() {"Unit Off", "VOUT_COMMAND", "MARGIN_LOW ignore faults", "MARGIN_LOW act on faults", "MARGIN_HIGH ignore faults", _
                                                                        "MARGIN_HIGH act on faults"}
                        ucComboBox.Visible = True
                        For Each cboItemText In strModeList
                            cboLoop(0).Items.Add(cboItemText)
                            cboLoop(1).Items.Add(cboItemText)
                        Next
                    Case PMB_ON_OFF_CONFIG
                        ucOnOffConfig.Visible = True
                        txtPMBus.Location = New Point(12, 162)
                        txtPMBus.Size = New Size(263, 335)
                    Case PMB_WRITE_PROTECT ' WRITE_PROTECT
                        ' Write protection is one value for the device, so it uses the single
                        ' common combo; indexes 0 to 3 stand for the bytes 00, 20, 40 and 80.
                        Dim strModeList() As String = New String() {"Enable all commands", "Disable all commands except 00, 01, 02, 10, 21", _
                                                                    "Disable all commands except 00, 01, 10", "Disable all commands except 10"}

                        ucCommonCbo.Visible = True
                        ucCommonCbo.cboLoop.Items.Clear()
                        For Each cboItemText In strModeList
                            ucCommonCbo.cboLoop.Items.Add(cboItemText)
                        Next

                    Case PMB_CAPABILITY
                        ucCapability.Visible = True
                    Case PMB_VOUT_MODE
                        Dim strModeList() As String = New String() {"VR12 VID table", "VR12.5 VID table"}

                        ucComboBox.Visible = True
                        For Each cboItemText In strModeList
                            cboLoop(0).Items.Add(cboItemText)
                            cboLoop(1).Items.Add(cboItemText)
                        Next
                    Case PMB_TON_DELAY
                        ' The 31 entries here line up one to one with the hex codes in
                        ' UpdateControl, PMBusDecode and UpdatePMBusRegister. Inserting or
                        ' reordering an entry in one list breaks the mapping in the others.
                        Dim strModeList() As String = New String() {"0.2ms", "0.4ms", "0.6ms", "0.8ms", "1.0ms", "1.2ms", "1.4ms", "1.6ms", "2.0ms", "2.4ms", "2.8ms", "3.2ms", _
                                                                        "4.0ms", "4.8ms", "5.6ms", "6.4ms", "8.0ms", "9.6ms", "11.2ms", "12.8ms", "16.0ms", "19.2ms", "22.4ms", "25.6ms", _
                                                                        "32.0ms", "38.4ms", "44.8ms", "51.2ms", "64.0ms", "76.75ms", "89.6ms"}
                        ucComboBox.Visible = True
                        For Each cboItemText In strModeList
                            cboLoop(0).Items.Add(cboItemText)
                            cboLoop(1).Items.Add(cboItemText)
                        Next
                    Case PMB_VOUT_OV_FAULT_LIMIT
                        ' UpdatePMBusRegister writes option index n from the n-th voltage of its
                        ' own eight-value array, and UpdateControl selects the option back through
                        ' thresholds, so all three must keep the same order.
                        Dim strModeList() As String = New String() {"1.2V", "1.5V", "1.8V", "2.1V", "2.4V", "2.8V", "3.1V", "3.45V"}
                        ucComboBox.Visible = True
                        For Each cboItemText In strModeList
                            cboLoop(0).Items.Add(cboItemText)
                            cboLoop(1).Items.Add(cboItemText)
                        Next

                    Case PMB_VOUT_UV_FAULT_LIMIT
                        ' Eight steps of 0.1 V. UpdateControl selects index value / 0.1 - 1, so
                        ' 0.3 V shows as index 2.
                        Dim strModeList() As String = New String() {"0.1V", "0.2V", "0.3V", "0.4V", "0.5V", "0.6V", "0.7V", "0.8V"}
                        ucComboBox.Visible = True
                        For Each cboItemText In strModeList
                            cboLoop(0).Items.Add(cboItemText)
                            cboLoop(1).Items.Add(cboItemText)
                        Next
                    ' These responses are one setting for both loops, kept in the common combo.
                    ' Index 0 writes 00, index 1 writes 80 and index 2 writes B9, except for
                    ' IOUT_OC_FAULT_RESPONSE, which uses C0 and F9 for the last two.
                    Case PMB_VOUT_OV_FAULT_RESPONSE, PMB_VOUT_UV_FAULT_RESPONSE, PMB_IOUT_OC_FAULT_RESPONSE, PMB_OT_FAULT_RESPONSE, PMB_VIN_OV_FAULT_RESPONSE
                        Dim strModeList() As String = New String() {"No shutdown", "Latched shutdown", "hiccup shutdown"}
                        ucCommonCbo.cboLoop.Items.Clear()
                        ucCommonCbo.Visible = True
                        For Each cboItemText In strModeList
                            ucCommonCbo.cboLoop.Items.Add(cboItemText)
                        Next
                    ' Only one option is offered, and UpdateControl always selects it. PMBusDecode
                    ' likewise reports this command as Hiccup shutdown whatever is cached.
                    Case PMB_VIN_UV_FAULT_RESPONSE
                        ucCommonCbo.cboLoop.Items.Clear()
                        ucCommonCbo.Visible = True
                        ucCommonCbo.cboLoop.Items.Add("Hiccup shutdown")
                    Case PMB_MFR_SPECIFIC_08
                        ' Index n is stored directly as the byte n, so 85% is written as 05 and
                        ' read back as the value mod 8.
                        Dim strModeList() As String = New String() {"0%", "20%", "50%", "60%", "70%", "85%", "90%", "100%"}
                        ucComboBox.Visible = True
                        For Each cboItemText In strModeList
                            cboLoop(0).Items.Add(cboItemText)
                            cboLoop(1).Items.Add(cboItemText)
                        Next

                    Case "MFR_SPECIFIC_10"
                        ucMfrSpecific10.Visible = True
                        txtPMBus.Location = New Point(12, 197)
                        txtPMBus.Size = New Size(263, 300)
                    Case "MFR_SPECIFIC_44"
                        ucMfrSpecific44.Visible = True

                End Select

            ' Both formats use the free text box. UpdateControl fills it and enables it only for
            ' CommonTxt.
            Case "CommonTxt", "read only"
                ucCommonTxt.Visible = True
                ucCommonTxt.txtBox.Text = ""

        End Select

        ' The command type decides the write button last, overriding the choices made above: types
        ' containing W or SEND show it, and all others hide it.
        If SelectedPMBusCommand.Type.Contains("W") Or SelectedPMBusCommand.Type.Contains("SEND") Then
            btnWrite.Visible = True
        Else
            btnWrite.Visible = False
        End If
        Dim strSource As String = SelectedPMBusCommand.Description
        Dim strDestination As String = ""
        Dim index As Integer
        ' Splits the description at each four-character \n\l marker. For the description a\n\lb,
        ' the loop appends a and a line break, skips past the marker with index + 4, then appends
        ' b and stops. An empty description leaves the text box empty.
        Do Until strSource = ""
            index = strSource.IndexOf("\n\l")
            If index <> -1 Then
                strDestination &= strSource.Substring(0, index) + vbNewLine
            Else
                strDestination &= strSource
                Exit Do
            End If
            strSource = strSource.Substring(index + 4)
        Loop
        txtPMBus.Text = strDestination
    End Sub

    ''' <summary>
    ''' Loads the cached values of SelectedPMBusCommand into the control SetupControl showed,
    ''' without bus access. Cache row 0 is loop A and row 1 is loop B; commands shared by both loops
    ''' read row 0 only. Decoded numbers are clamped to the spin box range before being assigned,
    ''' because setting a NumericUpDown Value outside Minimum to Maximum throws an exception.
    ''' </summary>
    Private Sub UpdateControl()
        Dim i As Integer
        Dim LoopAbytehex As String
        Dim PMB_LP0_VID_TABLE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VID_TABLE)
        Dim PMB_LP1_VID_TABLE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VID_TABLE)
        Dim N As Single
        Dim LoopAdesiredValue As Single
        Dim LoopAdesiredInt As Integer
        Dim LoopAbyteValue As String
        Dim ExpectedValue As Single
        Dim LoopIndex As Integer = 0

        Select Case SelectedPMBusCommand.Format
            Case "Control Bits"
                For LoopIndex = 0 To 1
                    ' Hex2Bin with -1 is used throughout for the whole bit string of a value.
                    ' Character i is bit 7 - i, so a cached 81 shows 1 on bits 7 and 0.
                    LoopAbyteValue = Hex2Bin(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(LoopIndex, SelectedPMBusCommand.Code), -1)
                    For i = 0 To 7
                        lblControlBit(LoopIndex, 7 - i).Text = LoopAbyteValue.Substring(i, 1)
                    Next
                Next
            Case "Send Byte"
            Case "VID Table"
                For LoopIndex = 0 To 1
                    ' The raw VID code goes straight into the hexadecimal spin box. Unlike
                    ' PMBusDecode, no voltage conversion happens here.
                    LoopAdesiredInt = Hex2Int(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(LoopIndex, SelectedPMBusCommand.Code))
                    nudLoop(LoopIndex).Value = LoopAdesiredInt
                Next

            Case "Linear Format"
                Select Case SelectedPMBusCommand.Command
                    ' Linear values use the first five bits of the 16-bit string as the signed
                    ' exponent N and the other eleven as the mantissa. For example, E860 is 11101
                    ' followed by 00001100000, so N = -3 and the mantissa is 96, giving 96 * 2^-3
                    ' = 12. These shared settings read loop A only, into the common spin box.
                    Case PMB_VIN_ON, PMB_VIN_OFF, PMB_VIN_OV_FAULT_LIMIT, PMB_VIN_UV_FAULT_LIMIT, PMB_IIN_OC_WARN_LIMIT
                        LoopAbyteValue = Hex2Bin(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code), -1)
                        Dim LoopAdecimal As Single = Sbin2Sng(LoopAbyteValue.Substring(5))
                        N = Sbin2Sng(LoopAbyteValue.Substring(0, 5))
                        LoopAdesiredValue = LoopAdecimal * 2 ^ N
                        ' Clamping stops the assignment from throwing; a decoded 3000 against an
                        ' upper bound of 2047 shows 2047.
                        If LoopAdesiredValue < ucCommonNud.nudLoop.Minimum Then
                            ucCommonNud.nudLoop.Value = ucCommonNud.nudLoop.Minimum
                        ElseIf LoopAdesiredValue > ucCommonNud.nudLoop.Maximum Then
                            ucCommonNud.nudLoop.Value = ucCommonNud.nudLoop.Maximum
                        Else
                            ucCommonNud.nudLoop.Value = LoopAdesiredValue
                        End If
                    ' MFR_SPECIFIC_04 has no exponent field. The whole value is the mantissa with
                    ' a fixed N of -9, so a cached 0200, which is 512, shows as 512 / 512 = 1.
                    Case "MFR_SPECIFIC_04"
                        For LoopIndex = 0 To 1
                            LoopAbyteValue = Hex2Bin(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(LoopIndex, SelectedPMBusCommand.Code), -1)
                            Dim LoopAdecimal As Single = Sbin2Sng(LoopAbyteValue)
                            N = -9
                            LoopAdesiredValue = LoopAdecimal * 2 ^ N
                            If LoopAdesiredValue < nudLoop(LoopIndex).Minimum Then
                                nudLoop(LoopIndex).Value = nudLoop(LoopIndex).Minimum
                            ElseIf LoopAdesiredValue > nudLoop(LoopIndex).Maximum Then
                                nudLoop(LoopIndex).Value = nudLoop(LoopIndex).Maximum
                            Else
                                nudLoop(LoopIndex).Value = LoopAdesiredValue
                            End If
                        Next
                    Case Else
                        For LoopIndex = 0 To 1
                            LoopAbyteValue = Hex2Bin(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(LoopIndex, SelectedPMBusCommand.Code), -1)
                            Dim LoopAdecimal As Single = Sbin2Sng(LoopAbyteValue.Substring(5))
                            N = Sbin2Sng(LoopAbyteValue.Substring(0, 5))
                            LoopAdesiredValue = LoopAdecimal * 2 ^ N
                            If LoopAdesiredValue < nudLoop(LoopIndex).Minimum Then
                                nudLoop(LoopIndex).Value = nudLoop(LoopIndex).Minimum
                            ElseIf LoopAdesiredValue > nudLoop(LoopIndex).Maximum Then
                                nudLoop(LoopIndex).Value = nudLoop(LoopIndex).Maximum
                            Else
                                nudLoop(LoopIndex).Value = LoopAdesiredValue
                            End If
                        Next
                End Select
            ' A Direct value is the raw integer times the spin box step that SetupControl copied
            ' from the command's Delta. With a step of 0.5, a raw value of 20 shows as 10.
            Case "Direct"
                For LoopIndex = 0 To 1
                    LoopAbytehex = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(LoopIndex, SelectedPMBusCommand.Code)
                    LoopAbyteValue = Hex2Bin(LoopAbytehex, -1)
                    LoopAdesiredValue = Sbin2Sng(LoopAbyteValue) * nudLoop(LoopIndex).Increment
                    If LoopAdesiredValue < nudLoop(LoopIndex).Minimum Then
                        nudLoop(LoopIndex).Value = nudLoop(LoopIndex).Minimum
                    ElseIf LoopAdesiredValue > nudLoop(LoopIndex).Maximum Then
                        nudLoop(LoopIndex).Value = nudLoop(LoopIndex).Maximum
                    Else
                        nudLoop(LoopIndex).Value = LoopAdesiredValue
                    End If
                Next

            ' Set bits are shaded salmon and clear bits white; character i of the 8-bit string is
            ' bit 7 - i.
            Case "Status Byte"
                For LoopIndex = 0 To 1
                    LoopAbyteValue = Hex2Bin(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(LoopIndex, SelectedPMBusCommand.Code), 2)
                    For i = 0 To 7
                        If LoopAbyteValue.Substring(i, 1) = 0 Then
                            lblByte(LoopIndex, 7 - i).BackColor = Color.White
                        Else
                            lblByte(LoopIndex, 7 - i).BackColor = Color.Salmon
                        End If
                    Next
                Next

            Case "Status Word"
                For LoopIndex = 0 To 1
                    LoopAbyteValue = Hex2Bin(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(LoopIndex, SelectedPMBusCommand.Code), 4)
                    For i = 0 To 15
                        If LoopAbyteValue.Substring(i, 1) = 0 Then
                            lblWord(LoopIndex, 15 - i).BackColor = Color.White
                        Else
                            lblWord(LoopIndex, 15 - i).BackColor = Color.Salmon
                        End If
                    Next
                Next

            ' Read-only text shows loop A's cached hex exactly as stored, with the control
            ' disabled.
            Case "read only"
                ucCommonTxt.Enabled = False
                ucCommonTxt.txtBox.Text = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code)

            Case "CommonTxt"
                ucCommonTxt.Enabled = True
                ' Two hex characters are allowed per byte, so a 2-byte command takes four
                ' characters and a cached 5 shows as 0005. LoopIndex is still 0 here, so loop A's
                ' value is the one shown.
                ucCommonTxt.txtBox.MaxLength = SelectedPMBusCommand.NumberOfBytes * 2
                ucCommonTxt.txtBox.Text = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(LoopIndex, SelectedPMBusCommand.Code).PadLeft(SelectedPMBusCommand.NumberOfBytes * 2, "0"c)

            Case "Varies"
                Select Case SelectedPMBusCommand.Command
                    Case PMB_OPERATION
                        For LoopIndex = 0 To 1
                            LoopAbytehex = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(LoopIndex, SelectedPMBusCommand.Code)
                            LoopAbyteValue = Hex2Bin(LoopAbytehex, -1)
                            ' The top two bits decide the mode. 00 is off; 10 followed by 00 is
                            ' VOUT_COMMAND; 10 followed by one of four 4-bit patterns is a margin
                            ' mode. For example, 94 is 10010100, whose bits after the first two
                            ' read 0101, so index 2 is selected. Any other pattern clears the
                            ' selection.
                            If LoopAbyteValue.Substring(0, 2) = "00" Then
                                cboLoop(LoopIndex).SelectedIndex = 0
                            ElseIf LoopAbyteValue.Substring(0, 2) = "10" Then
                                If LoopAbyteValue.Substring(2, 2) = "00" Then
                                    cboLoop(LoopIndex).SelectedIndex = 1
                                Else
                                    Select Case LoopAbyteValue.Substring(2, 4)
                                        Case "0101"
                                            cboLoop(LoopIndex).SelectedIndex = 2
                                        Case "0110"
                                            cboLoop(LoopIndex).SelectedIndex = 3
                                        Case "1001"
                                            cboLoop(LoopIndex).SelectedIndex = 4
                                        Case "1010"
                                            cboLoop(LoopIndex).SelectedIndex = 5
                                        Case Else
                                            cboLoop(LoopIndex).SelectedIndex = -1
                                    End Select
                                End If
                            Else
                                cboLoop(LoopIndex).SelectedIndex = -1
                            End If
                        Next
                    Case PMB_WRITE_PROTECT
                        ' The cached value is compared as text, so only the exact strings 00, 20,
                        ' 40 and 80 select an option; anything else clears the selection.
                        Select Case GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code)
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
                        ' CAPABILITY is read from loop A only. Bit 7 reports packet error
                        ' checking, bits 6 and 5 the bus speed (00 and 01 are named, other
                        ' patterns are reported as reserved) and bit 4 the SMBALERT pin.
                        LoopAbytehex = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code)
                        Dim LoopAByteBinary As String = Hex2Bin(LoopAbytehex, -1)
                        If LoopAByteBinary.Substring(0, 1) = "0" Then
                            ucCapability.lblCapability1.Text = "1. Packet error checking is not supported"
                        Else
                            ucCapability.lblCapability1.Text = "1. Packet error checking is supported"
                        End If

                        Select Case LoopAByteBinary.Substring(1, 2)
                            Case "00"
                                ucCapability.lblCapability2.Text = "2. Maximum supported bus speed is 100 KH"
                            Case "01"
                                ucCapability.lblCapability2.Text = "2. Maximum supported bus speed is 400 KH"
                            Case Else
                                ucCapability.lblCapability2.Text = "2. Reserved"
                        End Select
                        If LoopAByteBinary.Substring(3, 1) = "0" Then
                            ucCapability.lblCapability3.Text = "3. The device does not have a SMBALERT pin"
                        Else
                            ucCapability.lblCapability3.Text = "3. The device does have a SMBALERT pin"
                        End If
                    Case PMB_VOUT_MODE
                        For LoopIndex = 0 To 1
                            ' The cached text 21 selects the first option and 22 the second; any
                            ' other text clears the selection.
                            Select Case GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(LoopIndex, SelectedPMBusCommand.Code)
                                Case "21"
                                    cboLoop(LoopIndex).SelectedIndex = 0
                                Case "22"
                                    cboLoop(LoopIndex).SelectedIndex = 1
                                Case Else
                                    cboLoop(LoopIndex).SelectedIndex = -1
                            End Select
                        Next
                    Case PMB_TON_DELAY
                        Dim arrModeIndex() As String = New String() {"E801", "E803", "E805", "E806", "E808", "E809", "E80B", "E80D", "E810", "E813", "E816", "E819", _
                                                                    "E820", "E826", "E82D", "E833", "E840", "E84D", "E859", "E866", "E880", "E899", _
                                                                    "E8B3", "E8CD", "E900", "E933", "E966", "E999", "EA00", "EA66", "EACD"}
                        For LoopIndex = 0 To 1
                            LoopAbyteValue = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(LoopIndex, SelectedPMBusCommand.Code)
                            ' Array.IndexOf returns -1 when the cached code is not in the table,
                            ' which clears the combo selection rather than picking a wrong delay.
                            ' The code must match an entry exactly as text.
                            cboLoop(LoopIndex).SelectedIndex = Array.IndexOf(Of String)(arrModeIndex, LoopAbyteValue)

                        Next

                    Case PMB_VOUT_OV_FAULT_LIMIT
                        For LoopIndex = 0 To 1
                            LoopAbytehex = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(LoopIndex, SelectedPMBusCommand.Code)
                            LoopAbyteValue = Hex2Bin(LoopAbytehex, -1)
                            N = Sbin2Sng(LoopAbyteValue.Substring(0, 5))
                            ' The limit is decoded like other linear values, rounded to two places
                            ' and mapped through thresholds, each option covering its own voltage
                            ' up to the next one. For example, the written code C133 has exponent
                            ' -8 and mantissa 307, and 307 / 256 rounds to 1.20, below 1.5, so
                            ' index 0 (1.2V) is selected. 2.8 V is stored as 717, and 717 / 256
                            ' rounds to 2.80, which is not below 2.8 but is below 3.1, so index 5
                            ' is selected.
                            ExpectedValue = Math.Round(Sbin2Sng(LoopAbyteValue.Substring(5)) * 2 ^ N, 2)
                            Select Case ExpectedValue
                                Case Is < 1.5
                                    cboLoop(LoopIndex).SelectedIndex = 0
                                Case Is < 1.8
                                    cboLoop(LoopIndex).SelectedIndex = 1
                                Case Is < 2.1
                                    cboLoop(LoopIndex).SelectedIndex = 2
                                Case Is < 2.4
                                    cboLoop(LoopIndex).SelectedIndex = 3
                                Case Is < 2.8
                                    cboLoop(LoopIndex).SelectedIndex = 4
                                Case Is < 3.1
                                    cboLoop(LoopIndex).SelectedIndex = 5
                                Case Is < 3.4
                                    cboLoop(LoopIndex).SelectedIndex = 6
                                Case Else
                                    cboLoop(LoopIndex).SelectedIndex = 7
                            End Select
                        Next

                    Case PMB_VOUT_UV_FAULT_LIMIT
                        For LoopIndex = 0 To 1
                            LoopAbytehex = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(LoopIndex, SelectedPMBusCommand.Code)
                            LoopAbyteValue = Hex2Bin(LoopAbytehex, -1)
                            N = Sbin2Sng(LoopAbyteValue.Substring(0, 5))
                            ExpectedValue = Math.Round(Sbin2Sng(LoopAbyteValue.Substring(5)) * 2 ^ N, 1)
                            ' Rounded to one place, the voltage gives its option directly: 0.3 V
                            ' gives 0.3 / 0.1 = 3, minus 1, so index 2. A decoded 0 gives -1 and
                            ' clears the selection.
                            cboLoop(LoopIndex).SelectedIndex = CInt(ExpectedValue / 0.1) - 1
                        Next

                    Case PMB_VOUT_OV_FAULT_RESPONSE, PMB_VOUT_UV_FAULT_RESPONSE, PMB_OT_FAULT_RESPONSE, PMB_VIN_OV_FAULT_RESPONSE
                        LoopAbytehex = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code)
                        LoopAbyteValue = Hex2Bin(LoopAbytehex, -1)
                        ' Only the exact bytes UpdatePMBusRegister writes select options 1 and 2:
                        ' 10000000 for latched and 10111001 for hiccup. Any value whose top two
                        ' bits are 00 counts as no shutdown.
                        If LoopAbyteValue.Substring(0, 2) = "00" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 0
                        ElseIf LoopAbyteValue = "10000000" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 1
                        ElseIf LoopAbyteValue = "10111001" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 2
                        Else
                            ucCommonCbo.cboLoop.SelectedIndex = -1

                        End If
                    Case PMB_IOUT_OC_FAULT_RESPONSE
                        LoopAbytehex = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code)
                        LoopAbyteValue = Hex2Bin(LoopAbytehex, -1)
                        ' Same scheme, with the current-fault bytes 11000000 and 11111001.
                        If LoopAbyteValue.Substring(0, 2) = "00" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 0
                        ElseIf LoopAbyteValue = "11000000" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 1
                        ElseIf LoopAbyteValue = "11111001" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 2
                        Else
                            ucCommonCbo.cboLoop.SelectedIndex = -1

                        End If
                    Case PMB_VIN_UV_FAULT_RESPONSE
                        ucCommonCbo.cboLoop.SelectedIndex = 0

                    Case PMB_MFR_SPECIFIC_08 ' 0%, 20%, 50%, 60%, 70%, 85%, 90%, 100%
                        For LoopIndex = 0 To 1
                            LoopAbytehex = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(LoopIndex, SelectedPMBusCommand.Code)
                            LoopAbyteValue = Hex2Bin(LoopAbytehex, -1)
                            ' The value mod 8 is the option index, matching UpdatePMBusRegister,
                            ' which writes the index itself; a cached 05 selects 85%.
                            N = Bin2Int(LoopAbyteValue, False) Mod 8
                            cboLoop(LoopIndex).SelectedIndex = N
                        Next
                    Case PMB_ON_OFF_CONFIG
                        For LoopIndex = 0 To 1
                            LoopAbytehex = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(LoopIndex, SelectedPMBusCommand.Code)
                            LoopAbyteValue = Hex2Bin(LoopAbytehex, -1)
                            ' Bit 4 (character 3) clear means start when power is present, option
                            ' 0. When it is set, bits 3 and 2 choose between operation only (10),
                            ' EN pin only (01) and both (11). Bit 1 (character 6) picks the EN
                            ' logic option. For example, 19 is 00011001: bit 4 set, bits 3 and 2
                            ' are 10, and bit 1 is 0, so options 1 and 0 are selected.
                            If LoopAbyteValue.Substring(3, 1) = "0" Then
                                cboOnOffConfig(LoopIndex).SelectedIndex = 0
                            Else
                                Select Case LoopAbyteValue.Substring(4, 2)
                                    Case "10"
                                        cboOnOffConfig(LoopIndex).SelectedIndex = 1
                                    Case "01"
                                        cboOnOffConfig(LoopIndex).SelectedIndex = 2
                                    Case "11"
                                        cboOnOffConfig(LoopIndex).SelectedIndex = 3
                                    Case Else
                                        cboOnOffConfig(LoopIndex).SelectedIndex = -1
                                End Select
                            End If
                            If LoopAbyteValue.Substring(6, 1) = "0" Then
                                cboEnLogic(LoopIndex).SelectedIndex = 0
                            Else
                                cboEnLogic(LoopIndex).SelectedIndex = 1
                            End If
                        Next
                    Case "MFR_SPECIFIC_10"
                        ' MFR_SPECIFIC_10 is one 16-bit value for both loops, read from loop A.
                        ' Character 1 is the event enable flag, characters 2 to 4 the 3-bit
                        ' acquisition window, character 5 the mask option and the last ten
                        ' characters the alert threshold. UpdatePMBusRegister packs the same
                        ' layout.
                        Dim loop1byteHex As String = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code)
                        Dim loop1byteBin As String = UtilityModule.Hex2Bin(loop1byteHex, -1)
                        ucMfrSpecific10.chkImaxEventEnable.Checked = Str2Bln(loop1byteBin.Substring(1, 1))
                        ucMfrSpecific10.nudIoutAcqWindow.Value = Bin2Int(loop1byteBin.Substring(2, 3), False)
                        ucMfrSpecific10.radMask.Checked = Str2Bln(loop1byteBin.Substring(5, 1))
                        ucMfrSpecific10.nudIoutAlertThresh.Value = Bin2Int(loop1byteBin.Substring(6), False)
                    Case "MFR_SPECIFIC_44"
                        Dim ExpoBin As String
                        Dim decimalInt As Single
                        'VOUT

                        ' LoopAVoutLimit
                        LoopAbytehex = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code)
                        ' MFR_SPECIFIC_44 holds two bytes per loop. The first byte is a voltage
                        ' with a fixed exponent of -9, so 40, which is 64, shows as 64 / 512 =
                        ' 0.125. The second byte is a small linear value with a five-bit exponent
                        ' and a three-bit mantissa, so 0A, read as 00001 and 010, shows as 2 * 2^1
                        ' = 4.
                        ExpoBin = Hex2Bin(LoopAbytehex.Substring(0, 2), -1)
                        decimalInt = Sbin2Sng(ExpoBin)
                        N = -9
                        LoopAdesiredValue = decimalInt * 2 ^ N
                        ucMfrSpecific44.txtLoopAVout.Text = Format(LoopAdesiredValue, "0.000")


                        LoopAbytehex = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code)
                        Dim tempDescriptionbin As String = Hex2Bin(LoopAbytehex.Substring(2, 2), -1)
                        Dim loopAdecimalInt As Single = Sbin2Sng(tempDescriptionbin.Substring(5))
                        N = Sbin2Sng(tempDescriptionbin.Substring(0, 5))
                        LoopAdesiredValue = loopAdecimalInt * 2 ^ N
                        ucMfrSpecific44.txtLoopAIout.Text = Format(LoopAdesiredValue, "0")

                        ' Loop B's two bytes are decoded the same way from cache row 1.
                        LoopAbytehex = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(1, SelectedPMBusCommand.Code)
                        ExpoBin = Hex2Bin(LoopAbytehex.Substring(0, 2), -1)
                        decimalInt = Sbin2Sng(ExpoBin)
                        N = -9
                        LoopAdesiredValue = decimalInt * 2 ^ N
                        ucMfrSpecific44.txtLoopBVout.Text = Format(LoopAdesiredValue, "0.000")

                        LoopAbytehex = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(1, SelectedPMBusCommand.Code)
                        tempDescriptionbin = Hex2Bin(LoopAbytehex.Substring(2, 2), -1)
                        loopAdecimalInt = Sbin2Sng(tempDescriptionbin.Substring(5))
                        N = Sbin2Sng(tempDescriptionbin.Substring(0, 5))
                        LoopAdesiredValue = loopAdecimalInt * 2 ^ N
                        ucMfrSpecific44.txtLoopBIout.Text = Format(LoopAdesiredValue, "0")

                End Select

        End Select
    End Sub

    ''' <summary>
    ''' Turns one cached hex value into display text for the summary list and the saved CSV,
    ''' following the command's Format and, for Varies, its name. loopIndex matters only where a
    ''' per-loop setting is read: the VID table choice, and VOUT_MODE, which reads the cache for
    ''' that loop instead of data. Unknown formats and CommonTxt return 0x followed by the raw hex,
    ''' while a Varies command with no branch here returns an empty string.
    ''' </summary>
    Private Function PMBusDecode(ByVal loopIndex As Integer, ByVal pmbCommand As GlobalVariables.stPMBusCommand, ByVal data As String) As String
        Dim strDecode As String = ""
        ' Both VID table selections are read on every call, one per loop, and
        ' arrVidtable(loopIndex) picks the one that applies.
        Dim PMB_LP0_VID_TABLE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VID_TABLE)
        Dim PMB_LP1_VID_TABLE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VID_TABLE)
        Dim arrVidtable() As Integer = {PMB_LP0_VID_TABLE, PMB_LP1_VID_TABLE}
        Dim dataValue As Single
        Dim vidCode As Integer
        Dim strDescription As String
        Dim strBin As String
        Dim N As Single
        Dim ExpectedValue As Single
        Dim modeIndex As Integer = 0

        Select Case pmbCommand.Format
            Case "Varies"
                Select Case pmbCommand.Command
                    Case PMB_OPERATION
                        strBin = Hex2Bin(data, -1)
                        ' Uses the same bit tests as UpdateControl's OPERATION case, giving the
                        ' option names as text, and Invalid register values wherever the combo
                        ' would show no selection.
                        If strBin.Substring(0, 2) = "00" Then
                            strDecode = "Unit Off"
                        ElseIf strBin.Substring(0, 2) = "10" Then
                            If strBin.Substring(2, 2) = "00" Then
                                strDecode = "VOUT_COMMAND"
                            Else
                                Select Case strBin.Substring(2, 4)
                                    Case "0101"
                                        strDecode = "MARGIN_LOW ignore faults"
                                    Case "0110"
                                        strDecode = "MARGIN_LOW act on faults"
                                    Case "1001"
                                        strDecode = "MARGIN_HIGH ignore faults"
                                    Case "1010"
                                        strDecode = "MARGIN_HIGH act on faults"
                                    Case Else
                                        strDecode = "Invalid register values"
                                End Select
                            End If
                        Else
                            strDecode = "Invalid register values"
                        End If

                    Case PMB_ON_OFF_CONFIG
                        strBin = Hex2Bin(data, -1)
                        ' Builds two parts, the start mode and the EN logic, joined by a
                        ' semicolon. For example, 19 decodes to Respond to Operation on/off only;
                        ' EN logic low.
                        If strBin.Substring(3, 1) = "0" Then
                            strDescription = "Start when Power present"
                        Else
                            Select Case strBin.Substring(4, 2)
                                Case "10"
                                    strDescription = "Respond to Operation on/off only"
                                Case "01"
                                    strDescription = "Respond to EN pin only"
                                Case "11"
                                    strDescription = "Respond to Operation on/off AND EN pin"
                                Case Else
                                    strDescription = "Invalid register value"
                            End Select
                        End If
                        If strBin.Substring(6, 1) = "0" Then
                            strDescription &= "; EN logic low"
                        Else
                            strDescription &= "; EN logic high"
                        End If
                        strDecode = strDescription

                    ' Same byte-to-option mapping as UpdateControl's WRITE_PROTECT case, compared
                    ' as text.
                    Case PMB_WRITE_PROTECT
                        Select Case data
                            Case "00"
                                strDecode = "Enable writes to all commands"
                            Case "20"
                                strDecode = "Disable all excep 0x00, 0x01, 0x02, 0x10, 0x21"
                            Case "40"
                                strDecode = "Disable all excep 0x00, 0x01, 0x10"
                            Case "80"
                                strDecode = "Disable all commands excep 0x10"
                            Case Else
                                strDecode = "Invalid register values"
                        End Select

                    Case PMB_CAPABILITY
                        strBin = Hex2Bin(data, -1)
                        ' Uses the same bit layout as UpdateControl's CAPABILITY case, but joins
                        ' the three lines with CR LF. btnSaveConfig replaces those breaks with a
                        ' full stop and a space to keep one CSV line per command.
                        If strBin.Substring(0, 1) = "0" Then
                            strDescription = "1. Packet error checking is not supported" & vbCrLf
                        Else
                            strDescription = "1. Packet error checking is supported" & vbCrLf
                        End If
                        Select Case strBin.Substring(1, 2)
                            Case "00"
                                strDescription &= "2. Maximum supported bus speed is 100 KH" & vbCrLf
                            Case "01"
                                strDescription &= "2. Maximum supported bus speed is 400 KH" & vbCrLf
                            Case Else
                                strDescription &= "2. Reserved" & vbCrLf
                        End Select
                        If strBin.Substring(3, 1) = "0" Then
                            strDescription &= "3. The device does not have a SMBALERT pin"
                        Else
                            strDescription &= "3. The device does have a SMBALERT pin"
                        End If
                        strDecode = strDescription

                    Case PMB_VOUT_MODE
                        Select Case GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(loopIndex, pmbCommand.Code)
                            Case "21"
                                strDecode = "VR12 VID table"
                            Case "22"
                                strDecode = "VR12.5 VID table"
                            Case Else
                                strDecode = "Invalid register values"
                        End Select

                    Case PMB_TON_DELAY
                        Dim arrModeText() As String = New String() {"0.2ms", "0.4ms", "0.6ms", "0.8ms", "1.0ms", "1.2ms", "1.4ms", "1.6ms", "2.0ms", "2.4ms", "2.8ms", "3.2ms", _
                                                                    "4.0ms", "4.8ms", "5.6ms", "6.4ms", "8.0ms", "9.6ms", "11.2ms", "12.8ms", "16.0ms", "19.2ms", "22.4ms", "25.6ms", _
                                                                    "32.0ms", "38.4ms", "44.8ms", "51.2ms", "64.0ms", "76.8ms", "89.6ms"}
                        Dim arrModeCode() As String = New String() {"E801", "E803", "E805", "E806", "E808", "E809", "E80B", "E80D", "E810", "E813", "E816", "E819", _
                                                                    "E820", "E826", "E82D", "E833", "E840", "E84D", "E859", "E866", "E880", "E899", _
                                                                    "E8B3", "E8CD", "E900", "E933", "E966", "E999", "EA00", "EA66", "EACD"}
                        ' A code missing from the table decodes as 0ms. The text list and the code
                        ' list must keep the same length and order, so that index n of one names
                        ' index n of the other.
                        If Array.IndexOf(Of String)(arrModeCode, data) = -1 Then
                            strDecode = "0ms"
                        Else
                            strDecode = arrModeText(Array.IndexOf(Of String)(arrModeCode, data))
                        End If

                    Case PMB_VOUT_OV_FAULT_LIMIT
                        strBin = Hex2Bin(data, -1)
                        N = Sbin2Sng(strBin.Substring(0, 5))
                        Dim mantissa As Single = Sbin2Sng(strBin.Substring(5))
                        ' Decoded as a linear value rounded to two places, then reported as the
                        ' option it falls into, with the same thresholds as UpdateControl. The
                        ' list therefore shows the option name rather than the exact voltage.
                        ExpectedValue = Math.Round(mantissa * 2 ^ N, 2)
                        Select Case ExpectedValue
                            Case Is < 1.5
                                strDecode = "1.2V"
                            Case Is < 1.8
                                strDecode = "1.5V"
                            Case Is < 2.1
                                strDecode = "1.8V"
                            Case Is < 2.4
                                strDecode = "2.1V"
                            Case Is < 2.8
                                strDecode = "2.4V"
                            Case Is < 3.1
                                strDecode = "2.8V"
                            Case Is < 3.4
                                strDecode = "3.1V"
                            Case Else
                                strDecode = "3.45V"
                        End Select

                    Case PMB_VOUT_UV_FAULT_LIMIT
                        strBin = Hex2Bin(data, -1)
                        N = Sbin2Sng(strBin.Substring(0, 5))
                        ' Unlike the OV limit, the UV limit is shown as the rounded value itself,
                        ' for example 0.3V.
                        ExpectedValue = Math.Round(Sbin2Sng(strBin.Substring(5)) * 2 ^ N, 1)
                        strDecode = ExpectedValue.ToString & "V"

                    Case PMB_VOUT_OV_FAULT_RESPONSE, PMB_VOUT_UV_FAULT_RESPONSE, PMB_OT_FAULT_RESPONSE, PMB_VIN_OV_FAULT_RESPONSE
                        ' Recognises the same bytes as UpdateControl; any other value with a
                        ' nonzero top two bits decodes as Invalid setting.
                        strBin = Hex2Bin(data, -1)
                        If strBin.Substring(0, 2) = "00" Then
                            strDecode = "No shutdown"
                        ElseIf strBin = "10000000" Then
                            strDecode = "Latched shutdown"
                        ElseIf strBin = "10111001" Then
                            strDecode = "Hiccup shutdown"
                        Else
                            strDecode = "Invalid setting"
                        End If

                    Case PMB_IOUT_OC_FAULT_RESPONSE
                        strBin = Hex2Bin(data, -1)
                        ' The current-fault version, with 11000000 and 11111001.
                        If strBin.Substring(0, 2) = "00" Then
                            strDecode = "No shutdown"
                        ElseIf strBin = "11000000" Then
                            strDecode = "Latched shutdown"
                        ElseIf strBin = "11111001" Then
                            strDecode = "Hiccup shutdown"
                        Else
                            strDecode = "Invalid setting"
                        End If

                    Case PMB_VIN_UV_FAULT_RESPONSE
                        ' The cached value is not examined.
                        strDecode = "Hiccup shutdown"

                    Case PMB_MFR_SPECIFIC_08
                        Dim arrModeText() As String = New String() {"0%", "20%", "50%", "60%", "70%", "85%", "90%", "100%"}
                        ' The byte mod 8 indexes the eight percentages, so a cached 0D, which is
                        ' 13, shows 85%.
                        modeIndex = CInt("&H" & data) Mod 8
                        strDecode = arrModeText(modeIndex)
                End Select

            Case "VID Table"
                ' Only the low byte of the value is used as the VID code, so a cached 0164 gives
                ' code 100 (0x64).
                vidCode = CInt("&H" & data) Mod 256
                ' The VID table is chosen per loop: LP0_VID_TABLE for LoopA and LP1_VID_TABLE for
                ' LoopB. A table number other than 0 to 3 leaves the result empty.
                Select Case arrVidtable(loopIndex)
                    Case 0
                        ' Table 0 starts at 0.5 V at code 1 and adds 10 mV per step, so code 100
                        ' gives 0.5 + 99 * 0.01 = 1.490. Code 0 shows 0.000.
                        If vidCode = 0 Then
                            strDecode = "0.000" & pmbCommand.Unit
                        Else
                            strDecode = Format(0.5 + (vidCode - 1) * 0.01, "0.000") & pmbCommand.Unit
                        End If
                    Case 1
                        ' Table 1 uses 5 mV steps from 0.25 V at code 1, so code 100 gives 0.25 +
                        ' 99 * 0.005 = 0.745.
                        If vidCode = 0 Then
                            strDecode = "0.000" & pmbCommand.Unit
                        Else
                            strDecode = Format(0.25 + CSng(vidCode - 1) * 0.005, "0.000") & pmbCommand.Unit
                        End If
                    Case 2
                        ' Table 2 counts down: the voltage is (248 - code) * 6.25 mV, so code 0
                        ' gives 1.550, and code 248 or above gives 0.
                        If vidCode > 247 Then
                            strDecode = "0.000" & pmbCommand.Unit
                        Else
                            strDecode = Format(CSng(248 - vidCode) * 0.00625, "0.000") & pmbCommand.Unit
                        End If
                    Case 3
                        ' Table 3 uses 10 mV steps from 0.2 V at code 1, so code 100 gives 1.190.
                        If vidCode = 0 Then
                            strDecode = "0.000" & pmbCommand.Unit
                        Else
                            strDecode = Format(0.2 + CSng(vidCode - 1) * 0.01, "0.000") & pmbCommand.Unit
                        End If
                End Select

            Case "Linear Format"
                ' Linear decode uses a five-bit exponent N and an eleven-bit mantissa, giving the
                ' value mantissa * 2^N. It is printed with the command's DecimalPlaces, from 0 to
                ' 3, and any other count is printed as 0. E860 with one decimal place prints 12.0
                ' followed by the unit.
                strBin = Hex2Bin(data, -1)
                N = Sbin2Sng(strBin.Substring(0, 5))
                dataValue = Sbin2Sng(strBin.Substring(5)) * 2 ^ N
                Select Case pmbCommand.DecimalPlaces
                    Case 0
                        strDecode = Format(dataValue, "0") & pmbCommand.Unit
                    Case 1
                        strDecode = Format(dataValue, "0.0") & pmbCommand.Unit
                    Case 2
                        strDecode = Format(dataValue, "0.00") & pmbCommand.Unit
                    Case 3
                        strDecode = Format(dataValue, "0.000") & pmbCommand.Unit
                    Case Else
                        strDecode = Format(dataValue, "0") & pmbCommand.Unit
                End Select

            Case "Direct"
                ' Direct decode multiplies the raw value by Delta, the same step UpdateControl
                ' applies through the spin box Increment, and always prints two decimals.
                dataValue = Sbin2Sng(Hex2Bin(data, -1)) * pmbCommand.Delta
                strDecode = Format(dataValue, "0.00") & pmbCommand.Unit

            Case "CommonTxt"
                strDecode = "0x" & data

            Case Else
                strDecode = "0x" & data
        End Select

        Return strDecode
    End Function


#Region "ControlBits"
    ''' <summary>
    ''' Toggles a control-bit label between 0 and 1 on click. The change stays only on screen until
    ''' btnWrite_Click packs the labels into the cache and sends them.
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
    ''' Reads only the selected command and reloads its editor. It waits, while still handling
    ''' window messages, until no other operation holds PMBusBusy, and then takes the flag. The read
    ''' icon shows Ok on a 0 result and Close otherwise. Exceptions are swallowed, leaving the icons
    ''' cleared, and the flag is released afterwards.
    ''' </summary>
    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        While PMBusBusy ' this is to ensure that user does not multiple click btnWrite during the last button write was still busy
            Application.DoEvents()
        End While
        PMBusBusy = True
        picRead.Image = Nothing
        picWrite.Image = Nothing

        Try
            ' Only the selected command is read here, so the summary list keeps its older values
            ' until the next full read.
            If ReadPMBusRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedPMBusCommand, False) = 0 Then
                UpdateControl()
                picRead.Image = My.Resources.Ok
            Else
                picRead.Image = My.Resources.Close
            End If
        Catch ex As Exception

        End Try
        btnRead.BackColor = Color.White
        PMBusBusy = False
    End Sub

    ''' <summary>
    ''' Writes the selected command. On success, the main form is notified with the name SierraB,
    ''' the name RegisterUpdate_Event checks for, and every command is read back; the read icon and
    ''' the editor then show that read. A failed write skips the read-back and marks both icons
    ''' Close, because the write result is reused for the read check.
    ''' </summary>
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        Dim result As Integer
        While PMBusBusy ' this is to ensure that user does not multiple click btnWrite during the last button write was still busy
            Application.DoEvents()
        End While
        PMBusBusy = True
        Try
            ' Fills the cache entries for the selected command from the controls; the write call
            ' that follows is given no value of its own.
            UpdatePMBusRegister()

            picRead.Image = Nothing
            picWrite.Image = Nothing
            result = WritePMBusRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedPMBusCommand, False)
            If result = 0 Then
                picWrite.Image = My.Resources.Ok
                frmMain.NotifyPropertyChanged("SierraB")
                ' ReadOnce re-reads every command so the summary list shows what the device now
                ' reports. Its result replaces the write result.
                result = ReadOnce()
            Else
                picWrite.Image = My.Resources.Close
            End If
            If result = 0 Then
                picRead.Image = My.Resources.Ok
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
    ''' Encodes the editor's current values into the cache rows for SelectedPMBusCommand, loop A in
    ''' row 0 and loop B in row 1, as hex text. Settings the editor shows once for the whole device
    ''' are written the same into both rows. The Send Byte and read only formats have nothing to
    ''' encode and leave the cache unchanged.
    ''' </summary>
    Private Sub UpdatePMBusRegister()
        Dim index As Integer
        Dim N As Integer
        Dim LoopAdesiredInt As Integer
        Dim tempResult As String
        Dim LoopIndex As Integer
        Dim rangeIndex As Integer
        Dim PMB_LP0_VID_TABLE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VID_TABLE)
        Dim PMB_LP1_VID_TABLE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VID_TABLE)
        Select Case SelectedPMBusCommand.Format
            Case "Control Bits"
                For LoopIndex = 0 To 1
                    tempResult = ""
                    For rangeIndex = 0 To 7
                        ' The labels are read from bit 7 down, so the string has its most
                        ' significant bit first. Labels reading 1,0,0,0,0,0,0,1 give 10000001,
                        ' which converts to 81.
                        tempResult &= lblControlBit(LoopIndex, 7 - rangeIndex).Text
                    Next
                    GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(LoopIndex, SelectedPMBusCommand.Code) = Bin2Hex(tempResult)
                Next

            Case "Send Byte"

            Case "VID Table"
                For LoopIndex = 0 To 1
                    ' The spin box value is the raw VID code. 100 is stored as 64, and the result
                    ' is padded to two digits, so a code such as 5 becomes 05.
                    GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(LoopIndex, SelectedPMBusCommand.Code) = Int2Hex(CInt(nudLoop(LoopIndex).Value)).PadLeft(2, "0")
                Next

            Case "Linear Format"
                For LoopIndex = 0 To 1
                    Select Case SelectedPMBusCommand.Command
                        ' Each linear command gets a fixed exponent, and its five-bit
                        ' two's-complement form starts the string. The mantissa is the value
                        ' divided by 2^N, rounded by CInt. For VIN_ON at 12 V, N = -3 gives 12 /
                        ' 0.125 = 96, which becomes 11101 followed by 00001100000 and is stored as
                        ' E860.
                        Case PMB_VOUT_TRANSITION_RATE, "IOUT_OC_FAULT_LIMIT", "IOUT_OC_WARN_LIMIT", "OT_FAULT_LIMIT", "OT_WARN_LIMIT"
                            N = 0
                            tempResult = "00000"
                            LoopAdesiredInt = CInt(nudLoop(LoopIndex).Value / 2 ^ N)
                        Case PMB_IIN_OC_WARN_LIMIT
                            N = -1
                            tempResult = "11111"
                            LoopAdesiredInt = CInt(ucCommonNud.nudLoop.Value / 2 ^ N)
                        Case "IOUT_CAL_OFFSET"
                            N = -2
                            tempResult = "11110"
                            LoopAdesiredInt = CInt(nudLoop(LoopIndex).Value / 2 ^ N)
                        Case PMB_VIN_ON, PMB_VIN_OFF, PMB_VIN_OV_FAULT_LIMIT, PMB_VIN_UV_FAULT_LIMIT
                            N = -3
                            tempResult = "11101"
                            LoopAdesiredInt = CInt(ucCommonNud.nudLoop.Value / 2 ^ N)
                        Case PMB_MAX_DUTY
                            N = -4
                            tempResult = "11100"
                            LoopAdesiredInt = CInt(nudLoop(LoopIndex).Value / 2 ^ N)
                        Case PMB_VOUT_OV_FAULT_LIMIT, PMB_VOUT_UV_FAULT_LIMIT
                            N = -8
                            tempResult = "11000"
                            LoopAdesiredInt = CInt(nudLoop(LoopIndex).Value / 2 ^ N)
                        Case "VOUT_DROOP"
                            ' VOUT_DROOP picks its exponent from the size of the value: N = -5
                            ' above 1.992, N = -9 above 0.117, and N = -13 otherwise, so smaller
                            ' values keep more fractional bits in the eleven-bit mantissa. For
                            ' 0.5, N = -9 gives a mantissa of 256.
                            If nudLoop(LoopIndex).Value > 1.992 Then
                                N = -5
                                tempResult = "11011"
                            ElseIf nudLoop(LoopIndex).Value > 0.117 Then
                                N = -9
                                tempResult = "10111"
                            Else
                                N = -13
                                tempResult = "10011"
                            End If
                            LoopAdesiredInt = CInt(nudLoop(LoopIndex).Value / 2 ^ N)
                    End Select
                    ' The 5-bit exponent and the 11-bit mantissa make 16 bits, split into two
                    ' bytes for Bin2Hex, high byte first.
                    tempResult &= Int2Bin(LoopAdesiredInt, 11)
                    GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(LoopIndex, SelectedPMBusCommand.Code) = Bin2Hex(tempResult.Substring(0, 8)) + Bin2Hex(tempResult.Substring(8, 8))
                Next

            Case "Direct"
                For LoopIndex = 0 To 1
                    ' The raw value is the spin box value divided by its step, the reverse of
                    ' UpdateControl. 10 with a step of 0.5 is stored as 20, which is 14 in hex.
                    LoopAdesiredInt = CInt(nudLoop(LoopIndex).Value / nudLoop(LoopIndex).Increment)
                    tempResult = Bin2Hex(Int2Bin(LoopAdesiredInt, -1))
                    GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(LoopIndex, SelectedPMBusCommand.Code) = tempResult
                Next

            Case "Status Byte"
                ' Status commands reach this branch through the Clear Fault button. FF, with every
                ' bit set, is stored for both loops before the write.
                GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = "FF"
                GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(1, SelectedPMBusCommand.Code) = "FF"

            Case "read only"

            Case "CommonTxt"
                ' The text is copied as typed into both loop rows; the MaxLength that
                ' UpdateControl sets limits it to two hex characters per byte.
                GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = ucCommonTxt.txtBox.Text
                GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(1, SelectedPMBusCommand.Code) = ucCommonTxt.txtBox.Text

            Case "Varies"
                Select Case SelectedPMBusCommand.Command
                    Case PMB_OPERATION
                        Dim strLoopAbyteData As String

                        For LoopIndex = 0 To 1
                            ' Each option index becomes the byte that UpdateControl decodes back
                            ' to the same index; index 2, for example, becomes 94 (10010100). No
                            ' selection writes 00, the same as Unit Off.
                            index = cboLoop(LoopIndex).SelectedIndex
                            Select Case index
                                Case 0
                                    strLoopAbyteData = "00"
                                Case 1
                                    strLoopAbyteData = "80"
                                Case 2
                                    strLoopAbyteData = "94"
                                Case 3
                                    strLoopAbyteData = "98"
                                Case 4
                                    strLoopAbyteData = "A4"
                                Case 5
                                    strLoopAbyteData = "A8"
                                Case Else
                                    strLoopAbyteData = "00"
                            End Select
                            GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(LoopIndex, SelectedPMBusCommand.Code) = strLoopAbyteData
                        Next
                    Case PMB_ON_OFF_CONFIG
                        Dim str_OnOffEn As String
                        Dim str_OnOffEnHex As String

                        For LoopIndex = 0 To 1
                            ' The byte is built bit by bit: three zero bits, three bits for the
                            ' start mode, then two bits for the EN logic. Index 1 with EN logic 0
                            ' gives 000, 110 and 01, which is 19 in hex, and UpdateControl reads
                            ' bit 4 and bits 3 and 2 back from it.
                            str_OnOffEnHex = "000"
                            index = cboOnOffConfig(LoopIndex).SelectedIndex
                            Select Case index
                                Case 0
                                    str_OnOffEnHex = str_OnOffEnHex & "000"
                                Case 1
                                    str_OnOffEnHex = str_OnOffEnHex & "110"
                                Case 2
                                    str_OnOffEnHex = str_OnOffEnHex & "101"
                                Case 3
                                    str_OnOffEnHex = str_OnOffEnHex & "111"
                                Case Else
                                    str_OnOffEnHex = str_OnOffEnHex & "000"
                            End Select

                            If cboEnLogic(LoopIndex).SelectedIndex = 0 Then
                                str_OnOffEnHex = str_OnOffEnHex & "01"
                            Else
                                str_OnOffEnHex = str_OnOffEnHex & "11"
                            End If

                            str_OnOffEn = Bin2Hex(str_OnOffEnHex).PadLeft(2, "0")
                            GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(LoopIndex, SelectedPMBusCommand.Code) = str_OnOffEn
                        Next
                    Case PMB_WRITE_PROTECT
                        ' A single setting, written the same for both loops; no selection writes
                        ' 00.
                        Select Case ucCommonCbo.cboLoop.SelectedIndex
                            Case 0
                                tempResult = "00"
                            Case 1
                                tempResult = "20"
                            Case 2
                                tempResult = "40"
                            Case 3
                                tempResult = "80"
                            Case Else
                                tempResult = "00"
                        End Select
                        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = tempResult
                        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(1, SelectedPMBusCommand.Code) = tempResult
                    Case PMB_VOUT_MODE
                        For LoopIndex = 0 To 1
                            index = cboLoop(LoopIndex).SelectedIndex
                            ' No selection writes 21, the first option.
                            Select Case index
                                Case 0
                                    tempResult = "21"
                                Case 1
                                    tempResult = "22"
                                Case Else
                                    tempResult = "21"
                            End Select
                            GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(LoopIndex, SelectedPMBusCommand.Code) = tempResult
                        Next
                    Case PMB_TON_DELAY
                        Dim arrModeIndex() As String = New String() {"E801", "E803", "E805", "E806", "E808", "E809", "E80B", "E80D", "E810", "E813", "E816", "E819", _
                                                 "E820", "E826", "E82D", "E833", "E840", "E84D", "E859", "E866", "E880", "E899", "E8B3", _
                                                 "E8CD", "E900", "E933", "E966", "E999", "EA00", "EA66", "EACD"}

                        For LoopIndex = 0 To 1
                            ' A loop with no delay selected is skipped and keeps its cached code.
                            If cboLoop(LoopIndex).SelectedIndex = -1 Then Continue For
                            GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(LoopIndex, SelectedPMBusCommand.Code) = arrModeIndex(cboLoop(LoopIndex).SelectedIndex)
                        Next
                    Case PMB_VOUT_OV_FAULT_LIMIT
                        Dim arrVBoostVoltage() As Single = {1.2, 1.5, 1.8, 2.1, 2.4, 2.8, 3.1, 3.45}
                        Dim strLoopAData As String
                        N = -8
                        For LoopIndex = 0 To 1
                            ' The chosen voltage is encoded with N = -8, so 1.2 V becomes 1.2 *
                            ' 256 = 307.2, which rounds to 307 and is stored as C133.
                            LoopAdesiredInt = CInt(arrVBoostVoltage(cboLoop(LoopIndex).SelectedIndex) / 2 ^ N)
                            strLoopAData = "11000" & Int2Bin(LoopAdesiredInt, 11)
                            GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(LoopIndex, SelectedPMBusCommand.Code) = Bin2Hex(strLoopAData.Substring(0, 8)) + Bin2Hex(strLoopAData.Substring(8, 8))
                        Next

                    Case PMB_VOUT_UV_FAULT_LIMIT
                        Dim arrModeIndex() As Single = {0.1, 0.2, 0.3, 0.4, 0.5, 0.6, 0.7, 0.8}
                        Dim strLoopAData As String
                        N = -8
                        For LoopIndex = 0 To 1
                            If cboLoop(LoopIndex).SelectedIndex = -1 Then Continue For
                            ' Encoded like the OV limit, with N = -8. 0.3 V becomes 76.8, which
                            ' rounds to 77 and reads back as about 0.30 V. Loops with no selection
                            ' keep their cached value.
                            LoopAdesiredInt = CInt(arrModeIndex(cboLoop(LoopIndex).SelectedIndex) / 2 ^ N)
                            strLoopAData = "11000" & Int2Bin(LoopAdesiredInt, 11)
                            GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(LoopIndex, SelectedPMBusCommand.Code) = Bin2Hex(strLoopAData.Substring(0, 8)) + Bin2Hex(strLoopAData.Substring(8, 8))

                        Next
                    Case PMB_VOUT_OV_FAULT_RESPONSE, PMB_VOUT_UV_FAULT_RESPONSE, PMB_OT_FAULT_RESPONSE, PMB_VIN_OV_FAULT_RESPONSE
                        ' Indexes 1 and 2 give the latched and hiccup bytes that UpdateControl and
                        ' PMBusDecode recognise; no selection writes 00.
                        Select Case ucCommonCbo.cboLoop.SelectedIndex
                            Case 0
                                tempResult = "00"
                            Case 1
                                tempResult = "80"
                            Case 2
                                tempResult = "B9"
                            Case Else
                                tempResult = "00"
                        End Select
                        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = tempResult
                        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(1, SelectedPMBusCommand.Code) = tempResult
                    Case PMB_IOUT_OC_FAULT_RESPONSE
                        Select Case ucCommonCbo.cboLoop.SelectedIndex
                            Case 0
                                tempResult = "00"
                            Case 1
                                tempResult = "C0"
                            Case 2
                                tempResult = "F9"
                            Case Else
                                tempResult = "00"
                        End Select
                        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = tempResult
                        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(1, SelectedPMBusCommand.Code) = tempResult

                    Case PMB_MFR_SPECIFIC_08
                        For LoopIndex = 0 To 1
                            ' The option index itself is the stored byte, so 85%, which is index
                            ' 5, is stored as 05.
                            tempResult = Hex(cboLoop(LoopIndex).SelectedIndex).PadLeft(2, "0")
                            GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(LoopIndex, SelectedPMBusCommand.Code) = tempResult
                        Next
                    Case "MFR_SPECIFIC_10"
                        ' Packs a leading 0 and the four fields in the bit order UpdateControl
                        ' unpacks: 1 + 1 + 3 + 1 + 10 = 16 bits. The result is converted to hex
                        ' and stored for both loops.
                        tempResult = "0"
                        tempResult = tempResult & Bln2Str(ucMfrSpecific10.chkImaxEventEnable.Checked)
                        tempResult = tempResult & Int2Bin(CInt(ucMfrSpecific10.nudIoutAcqWindow.Value), 3)
                        tempResult = tempResult & Bln2Str(ucMfrSpecific10.radMask.Checked)
                        tempResult = tempResult & Int2Bin(CInt(ucMfrSpecific10.nudIoutAlertThresh.Value), 10)

                        tempResult = Bin2Hex(tempResult)
                        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = tempResult
                        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(1, SelectedPMBusCommand.Code) = tempResult
                    Case "MFR_SPECIFIC_44"


                End Select

        End Select
    End Sub

#End Region
    ''' <summary>
    ''' Starts or stops periodic polling by tmrPMBus, using the button text as the state. While
    ''' polling runs, the read-once button is disabled.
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
    ''' Saves the cached value of every readable command that passes the customer filter to a CSV
    ''' file with six columns: code, command, loop A hex, loop A text, loop B hex and loop B text.
    ''' No device read happens, so the file holds what the last read left in the cache. Entries
    ''' enabled by PMB_HP_EN are written under their own code and name, not under the fixed 0xD1
    ''' label the list view shows.
    ''' </summary>
    Private Sub btnSaveConfig_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSaveConfig.Click
        Dim writer As System.IO.StreamWriter
        Dim strData As String
        Dim optPMBusCommand As GlobalVariables.stPMBusCommand
        Dim defLoopAData As String
        Dim defLoopADecode As String
        Dim defLoopBData As String
        Dim defLoopBDecode As String
        Dim PMB_TORRITIX_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PMB_TORRITIX_EN)
        Dim PMB_HP_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PMB_HP_EN)
        Dim LP1_NPH_MAX As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX)

        Dim choose As New SaveFileDialog
        With choose
            .DefaultExt = "csv"
            .Filter = "Comma Separated Vaule (*.csv)|*.csv|All files (*.*)|*.*"
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "Save File"
            ' When recentlyLoadedRegMap holds a path, the dialog opens in its folder with its file
            ' name filled in. Otherwise the dialog's own defaults apply.
            If recentlyLoadedRegMap <> "" Then
                .InitialDirectory = IO.Path.GetDirectoryName(recentlyLoadedRegMap)
                .FileName = IO.Path.GetFileName(recentlyLoadedRegMap)

            End If
        End With

        ' Show Save File dialog
        If choose.ShowDialog = Windows.Forms.DialogResult.OK Then
            writer = New System.IO.StreamWriter(choose.FileName) 'create a file
            Try
                writer.WriteLine("Code" & "," & "Command" & "," & "Loop A" & "," & "Value" & "," & "Loop B" & "," & "Value")
                For Each optPMBusCommand In SierraBPMBusCommandList.SierraBPMBusCommandByCode
                    With optPMBusCommand
                        If .Type.Contains("R") Then ' include Read and RW 
                            If (.Customer = "" Or .Customer = "BRIRARA") Or _
                               (.Customer = "TORRITIX" And PMB_TORRITIX_EN = 1) Or _
                               (.Customer = "IXVEVO" And PMB_HP_EN = 1) Then

                                defLoopAData = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, optPMBusCommand.Code)
                                defLoopADecode = PMBusDecode(0, optPMBusCommand, defLoopAData)
                                If optPMBusCommand.Command = PMB_CAPABILITY Then
                                    ' CAPABILITY text spans three lines, and joining them with a
                                    ' full stop keeps each command on one CSV line. Any comma
                                    ' becomes a semicolon, so the column count stays at six.
                                    defLoopADecode = defLoopADecode.Replace(Chr(13) & Chr(10), ". ")
                                End If
                                defLoopADecode = defLoopADecode.Replace(",", ";")

                                ' When LP1_NPH_MAX reads 0, and for MFR_SPECIFIC_10, the loop B
                                ' cells are left empty, as the summary list leaves them.
                                If LP1_NPH_MAX = 0 Or optPMBusCommand.Command = "MFR_SPECIFIC_10" Then
                                    defLoopBDecode = ""
                                    defLoopBData = ""
                                    strData = "0x" & Hex(optPMBusCommand.Code).PadLeft(2, "0") & "," & optPMBusCommand.Command & ",0x" & defLoopAData & "," & defLoopADecode & "," & defLoopBDecode & "," & defLoopBData
                                Else
                                    defLoopBData = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(1, optPMBusCommand.Code)
                                    defLoopBDecode = PMBusDecode(1, optPMBusCommand, defLoopBData)
                                    If optPMBusCommand.Command = PMB_CAPABILITY Then
                                        defLoopBDecode = defLoopBDecode.Replace(Chr(13) & Chr(10), ". ")
                                    End If
                                    defLoopBDecode = defLoopBDecode.Replace(",", ";")
                                    strData = "0x" & Hex(optPMBusCommand.Code).PadLeft(2, "0") & "," & optPMBusCommand.Command & ",0x" & defLoopAData & "," & defLoopADecode & ",0x" & defLoopBData & "," & defLoopBDecode
                                End If
                                writer.WriteLine(strData)
                            End If

                        End If

                    End With
                Next
            Finally
                ' Closing in Finally releases the file even when a write throws.
                writer.Close()
            End Try
        End If
        ' The dialog is disposed whether or not a file was chosen.
        choose.Dispose()
        choose = Nothing

    End Sub


End Class
