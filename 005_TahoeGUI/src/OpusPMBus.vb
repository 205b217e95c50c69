''' <summary>
''' Shows and edits the PMBus command values of the selected device in a window that holds a summary
''' list and a per-command editor. On load, the editor panels' controls are mapped into per-loop
''' arrays, the command combo and summary list are filled, and the form refreshes. A refresh reads
''' every register into Board.Group(...).Device(...).PMBusData and decodes the rows through
''' PMBusDecode. Picking a command runs SetupControl to shape one panel, then UpdateControl to load
''' it from PMBusData. Write runs UpdatePMBusRegister, then WritePMBusRegister, then a re-read.
''' PMBusBusy keeps the timer, Read Once, Read and Write from overlapping.
''' </summary>
Public Class OpusPMBus

    ' DeviceClass.i2cOK of a device that answers.
    Private Enum I2C
        succeeded = 2
    End Enum

    ''' <summary>
    ''' Status-word bit labels indexed [loop 0..2, bit 0..15]. UpdateControl gives bit 15 the
    ''' leftmost character of the decoded bit string, so the first dimension picks loop A, B or C
    ''' and the second the bit number.
    ''' </summary>
    Private lblWord(2, 15) As Label
    ''' <summary>
    ''' Status-byte bit labels indexed [loop, bit 0..7], coloured per bit by UpdateControl. The
    ''' caption for each bit row is shared by all loops and lives in lblStatusByte.
    ''' </summary>
    Private lblByte(2, 7) As Label
    ''' <summary>
    ''' Captions for the eight status bits, shared by the three loops. SetupControl fills index 7
    ''' from element 0 of the chosen caption array, so each caption array lists bits from the most
    ''' significant down.
    ''' </summary>
    Private lblStatusByte(7) As Label
    ''' <summary>
    ''' Clickable per-loop bit labels whose text is "0" or "1". On Write, UpdatePMBusRegister reads
    ''' these texts back to build the byte, so the labels are the only source of a Control Bits
    ''' value.
    ''' </summary>
    Private lblControlBit(2, 7) As Label
    ''' <summary>
    ''' Per-loop editors, where index 0, 1 and 2 stand for loops A, B and C. They are filled from
    ''' the panels in Load, and every handler that runs SetupControl or UpdateControl needs them
    ''' filled first.
    ''' </summary>
    Private nudLoop(2) As NumericUpDown
    Private cboLoop(2) As ComboBox
    Private cboOnOffConfig(2) As ComboBox
    Private cboEnLogic(2) As ComboBox
    Private lblUnit(2) As Label
    Private lblReadonly(2) As Label
    ''' <summary>
    ''' Scale factors for the summary list size in AddlvwSummary. At 1 the list is 709 by 433
    ''' pixels.
    ''' </summary>
    Private xUnit As Single = 1
    Private yUnit As Single = 1
    ''' <summary>
    ''' Editor panels. Load places them all at the same point, and SetupControl hides every one of
    ''' them before showing the single panel the command's Format calls for.
    ''' </summary>
    Private ucNumericUpDown As New OpusNumericUpDownUC
    Private ucControlBits As New OpusControlBitsUC
    Private ucStatusByte As New OpusStatusByteUC
    Private ucStatusWord As New OpusStatusWordUC
    Private ucComboBox As New OpusComboBoxUC
    Private ucOnOffConfig As New OpusOnOffConfigUC
    Private ucCapability As New CapabilityUC
    Private ucCommonCbo As New CommonCboUC
    Private ucCommonNud As New CommonNudUC
    Private ucCommonTxt As New CommonTxtUC
    Private ucMfrSpecific10 As New SierraMfrSpecific10UC
    Private ucMfrSpecific44 As New SierraMfrSpecific44UC
    ''' <summary>
    ''' Set while a device transfer or a list refresh runs. The timer and Read Once skip their work
    ''' while it is set; Read and Write wait for it to clear.
    ''' </summary>
    Private PMBusBusy As Boolean = False
    ''' <summary>
    ''' Command names are compared against stPMBusCommand.Command in the Select Case blocks below.
    ''' They must match the command table's spelling exactly, or the command falls through to no
    ''' case and its panel stays empty.
    ''' </summary>
    Private Const PMB_OPERATION As String = "OPERATION"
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
    ''' <summary>
    ''' Set only at the very end of Load, so VisibleChanged cannot refresh before the control arrays
    ''' and the summary list exist.
    ''' </summary>
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' Subscribes to the main form's PropertyChanged event. btnWrite_Click raises the "Opus"
    ''' notification itself, so a successful write also refreshes this form through
    ''' RegisterUpdate_Event.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' Copies of the global selection, taken again in RefreshForm. Every register access in this
    ''' class uses these copies, so a change of the global selection takes effect only at the next
    ''' refresh.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0

    ''' <summary>
    ''' Ignores every property name except "Opus". Any "Opus" change re-reads the device and
    ''' rebuilds the summary.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "Opus" Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' The form is hidden rather than closed, so it comes back as the same instance. Each time it
    ''' becomes visible again after Load, it re-reads the device, in case the selection or the
    ''' registers changed while it was hidden.
    ''' </summary>
    Private Sub OpusPMBus_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        If Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Order matters here. The control arrays must be filled before LoadPMBusCommandByCode, the
    ''' summary list must exist before RefreshForm, and FormLoaded is set last.
    ''' </summary>
    Private Sub PMBusLoop_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Dim i As Integer

        ' Loops A, B and C map to indexes 0, 1 and 2 in every array filled below. The encode and
        ' decode loops rely on that index for each loop's slot in PMBusData.
        cboLoop(0) = ucComboBox.cboLoopA
        cboLoop(1) = ucComboBox.cboLoopB
        cboLoop(2) = ucComboBox.cboLoopC
        nudLoop(0) = ucNumericUpDown.nudLoopA
        nudLoop(1) = ucNumericUpDown.nudLoopB
        nudLoop(2) = ucNumericUpDown.nudLoopC
        lblUnit(0) = ucNumericUpDown.lblLoopAUnit
        lblUnit(1) = ucNumericUpDown.lblLoopBUnit
        lblUnit(2) = ucNumericUpDown.lblLoopCUnit
        cboOnOffConfig(0) = ucOnOffConfig.cboLoopAOnOffConfig
        cboEnLogic(0) = ucOnOffConfig.cboLoopAEnLogic
        cboOnOffConfig(1) = ucOnOffConfig.cboLoopBOnOffConfig
        cboEnLogic(1) = ucOnOffConfig.cboLoopBEnLogic
        cboOnOffConfig(2) = ucOnOffConfig.cboLoopCOnOffConfig
        cboEnLogic(2) = ucOnOffConfig.cboLoopCEnLogic
        ' The second index equals the number in the label's name, so lblControlBit(i, 7) is the
        ' most significant bit of loop i's byte. UpdateControl and UpdatePMBusRegister both depend
        ' on this.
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
        lblControlBit(1, 2) = ucControlBits.lblLoopBControlBit2
        lblControlBit(1, 1) = ucControlBits.lblLoopBControlBit1
        lblControlBit(1, 0) = ucControlBits.lblLoopBControlBit0
        lblControlBit(2, 7) = ucControlBits.lblLoopCControlBit7
        lblControlBit(2, 6) = ucControlBits.lblLoopCControlBit6
        lblControlBit(2, 5) = ucControlBits.lblLoopCControlBit5
        lblControlBit(2, 4) = ucControlBits.lblLoopCControlBit4
        lblControlBit(2, 3) = ucControlBits.lblLoopCControlBit3
        lblControlBit(2, 2) = ucControlBits.lblLoopCControlBit2
        lblControlBit(2, 1) = ucControlBits.lblLoopCControlBit1
        lblControlBit(2, 0) = ucControlBits.lblLoopCControlBit0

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
        lblWord(2, 15) = ucStatusWord.lblLoopCWord15
        lblWord(2, 14) = ucStatusWord.lblLoopCWord14
        lblWord(2, 13) = ucStatusWord.lblLoopCWord13
        lblWord(2, 12) = ucStatusWord.lblLoopCWord12
        lblWord(2, 11) = ucStatusWord.lblLoopCWord11
        lblWord(2, 10) = ucStatusWord.lblLoopCWord10
        lblWord(2, 9) = ucStatusWord.lblLoopCWord9
        lblWord(2, 8) = ucStatusWord.lblLoopCWord8
        lblWord(2, 7) = ucStatusWord.lblLoopCWord7
        lblWord(2, 6) = ucStatusWord.lblLoopCWord6
        lblWord(2, 5) = ucStatusWord.lblLoopCWord5
        lblWord(2, 4) = ucStatusWord.lblLoopCWord4
        lblWord(2, 3) = ucStatusWord.lblLoopCWord3
        lblWord(2, 2) = ucStatusWord.lblLoopCWord2
        lblWord(2, 1) = ucStatusWord.lblLoopCWord1
        lblWord(2, 0) = ucStatusWord.lblLoopCWord0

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
        lblByte(2, 7) = ucStatusByte.lblLoopCbyte7
        lblByte(2, 6) = ucStatusByte.lblLoopCbyte6
        lblByte(2, 5) = ucStatusByte.lblLoopCbyte5
        lblByte(2, 4) = ucStatusByte.lblLoopCbyte4
        lblByte(2, 3) = ucStatusByte.lblLoopCbyte3
        lblByte(2, 2) = ucStatusByte.lblLoopCbyte2
        lblByte(2, 1) = ucStatusByte.lblLoopCbyte1
        lblByte(2, 0) = ucStatusByte.lblLoopCbyte0
        lblStatusByte(7) = ucStatusByte.lblStatusByte7
        lblStatusByte(6) = ucStatusByte.lblStatusByte6
        lblStatusByte(5) = ucStatusByte.lblStatusByte5
        lblStatusByte(4) = ucStatusByte.lblStatusByte4
        lblStatusByte(3) = ucStatusByte.lblStatusByte3
        lblStatusByte(2) = ucStatusByte.lblStatusByte2
        lblStatusByte(1) = ucStatusByte.lblStatusByte1
        lblStatusByte(0) = ucStatusByte.lblStatusByte0

        ' Every control-bit label of all three loops shares one click handler, which toggles the
        ' label's text. Nothing reaches the device until Write.
        For i = 0 To 7
            AddHandler lblControlBit(0, i).Click, AddressOf lblControlBit_Click
            AddHandler lblControlBit(1, i).Click, AddressOf lblControlBit_Click
            AddHandler lblControlBit(2, i).Click, AddressOf lblControlBit_Click
        Next

        ' All twelve panels share one location, so only their visibility decides which one is
        ' seen.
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

        ' This must follow the array setup. Setting the combo's SelectedIndex to 0 inside it
        ' raises SelectedIndexChanged, whose SetupControl and UpdateControl index nudLoop, cboLoop
        ' and the label arrays.
        LoadPMBusCommandByCode()

        ' Creates lvwSummary before RefreshForm, because the PopulateSummary and ReadOnce calls
        ' inside RefreshForm add and fill its rows.
        AddlvwSummary()

        RefreshForm()
        FormLoaded = True
    End Sub

    'Prevent flickering
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            ' Starts from the base creation parameters and ORs one extended-style bit into them,
            ' leaving every other style as inherited.
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Only Windows shutdown, an application exit call, or the owner closing lets the form actually
    ''' close. Any other reason, such as the user clicking the close box, is cancelled. Hide runs in
    ''' every case, so the instance and its panels survive to be shown again.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            ' Prevent form from closing
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        ' Hide instead
        Hide()
    End Sub

    ''' <summary>
    ''' Re-syncs the selection, the title, the summary and the current editor, in that order.
    ''' PopulateSummary rebuilds the rows for the current enable registers and ReadOnce fills them.
    ''' The selected command is then read once more and loaded into its editor only if that read
    ''' returned 0.
    ''' </summary>
    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' With 8-bit addressing the stored address is doubled, so 0x40 shows as "0x80". PadLeft
        ' keeps small addresses two digits wide, so 0x05 shows as "0x05".
        If Use8BitAddress = True Then
            Me.Text = "PMBus - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
        Else
            Me.Text = "PMBus - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If

        PopulateSummary()

        ReadOnce()

        Dim ret As Integer
        ret = ReadOpusPMBusRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedPMBusCommand, False)
        If ret = 0 Then
            UpdateControl()
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds lvwSummary with one row per readable command that passes the customer filter,
    ''' putting the code in column 0 and the name in column 1. The value columns start empty.
    ''' ReadOnce and tmrPMBus_Tick fill rows by a running index, not by code, so rows here must keep
    ''' the same order and filter as those loops.
    ''' </summary>
    Public Sub PopulateSummary()
        Dim CommandCode As String
        ' Rows alternate between white and light green. BackColorIndex flips 0, 1, 0, ... only
        ' when a row is actually added, so hidden commands do not break the stripes.
        Dim BackColorArray() As Color = {Color.White, Color.FromArgb(222, 252, 222)}
        Dim BackColorIndex As Integer = 0
        Dim OpusPMBusMainCommands(,) As String = {{"01", PMB_OPERATION, "RW", "1"}, _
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

        Dim MfrSpecific01 As New stPMBusCommand("MFR_SPECIFIC_01", &HD1, 2, "BRW", False, 1, 0, 0, 0, 0, "BRIRARA", "global", "CommonTxt", "", "The MFR_SPECIFIC_01 command provides access control for configuration register writes, reg_password[15;0].  ")
        Dim MfrSpecific01HP As New stPMBusCommand("MFR_SPECIFIC_01", &HD1, 1, "RW_1", False, 1, 0, 0, 0, 0, "IXVEVO", "loop", "CommonTxt", "", "In IXVEVO Mode, the MFR_SPECIFIC_01 command provides access of the IOUT SCALE feature for SVID reporting.  \n\l mfr_specific_01[3:0] = iout_scale[3:0] \n\l mfr_specific_01[7:4] = unused \n\l  This feature is only enabled in IXVEVO Mode \n\l ")

        ' These enable registers, read from the device's register store, decide which
        ' customer-gated commands get rows. Any value other than 1 hides the gated commands.
        Dim pmb_hp_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Opus.PMB_HP_EN)
        Dim pmb_torritix_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Opus.PMB_TORRITIX_EN)
        Dim lp1_npm_max As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Opus.LP1_NPH_MAX)
        lvwSummary.Items.Clear()
        For Each cmd As stPMBusCommand In OpusPMBusCommandByCode
            ' Only commands whose Type contains "R" get a row, so write-only and send-only
            ' commands never appear in the summary.
            If cmd.Type.Contains("R") Then
                If cmd.Customer = "" Or cmd.Customer = "BRIRARA" Or (cmd.Customer = "TORRITIX" And pmb_torritix_en = 1) Then
                    ' Hex code padded to two digits, so code &H1 becomes "01". lvwSummary_click
                    ' parses this text back into the code.
                    CommandCode = Hex(cmd.Code).PadLeft(2, "0")
                    Dim lvi As ListViewItem = lvwSummary.Items.Add(CommandCode) 'add a new item to the ListView
                    lvi.SubItems.Add(cmd.Command) 'add the SubItem to the end of the new item.
                    lvi.SubItems.Add("")
                    lvi.SubItems.Add("")
                    lvi.BackColor = BackColorArray(BackColorIndex)
                    lvi.SubItems(0).BackColor = BackColorArray(BackColorIndex)
                    lvi.SubItems(1).BackColor = BackColorArray(BackColorIndex)
                    BackColorIndex = (BackColorIndex + 1) Mod 2
                ElseIf cmd.Customer = "IXVEVO" And pmb_hp_en = 1 Then
                    cmd = MfrSpecific01HP
                    CommandCode = Hex(cmd.Code).PadLeft(2, "0")
                    Dim lvi As ListViewItem = lvwSummary.Items.Add(CommandCode) 'add a new item to the ListView
                    lvi.SubItems.Add(cmd.Command) 'add the SubItem to the end of the new item.
                    lvi.SubItems.Add("")
                    lvi.SubItems.Add("")
                    lvi.BackColor = BackColorArray(BackColorIndex)
                    lvi.SubItems(0).BackColor = BackColorArray(BackColorIndex)
                    lvi.SubItems(1).BackColor = BackColorArray(BackColorIndex)
                    BackColorIndex = (BackColorIndex + 1) Mod 2
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Builds the summary list in code and assigns it to the WithEvents field, which attaches
    ''' lvwSummary_click. Columns 2, 3 and 4 hold the loop A, B and C values, at sub-item indexes 2,
    ''' 3 and 4.
    ''' </summary>
    Private Sub AddlvwSummary()
        Dim lvw As New FlickerFreeListView

        lvw.Columns.Add("Code", 37, HorizontalAlignment.Center)
        lvw.Columns.Add("Command", 179, HorizontalAlignment.Center)
        lvw.Columns.Add("LoopA Value", 156, HorizontalAlignment.Center)
        lvw.Columns.Add("LoopB Value", 156, HorizontalAlignment.Center)
        lvw.Columns.Add("LoopC Value", 156, HorizontalAlignment.Center)

        lvw.Location = New System.Drawing.Point(0, 0)
        lvw.Name = "lvwSummary"
        ' At unit scale the list is 709 wide, and the columns sum to 37 + 179 + 3 × 156 = 684, so
        ' all five columns fit without scrolling.
        lvw.Size = New System.Drawing.Size(709 * xUnit, 433 * yUnit)
        lvw.View = System.Windows.Forms.View.Details
        lvw.FullRowSelect = True
        lvw.GridLines = True
        lvw.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        lvwSummary = lvw
        Me.pnlPMBusList.Controls.Add(lvw)

    End Sub

    ''' <summary>
    ''' Assigned only in AddlvwSummary. The Handles clause on lvwSummary_click attaches to whatever
    ''' list is assigned here.
    ''' </summary>
    Private WithEvents lvwSummary As FlickerFreeListView

    ''' <summary>
    ''' Moves the command combo to the clicked row's command by finding the entry that starts with
    ''' the row's two hex digits and a space, such as "21 ". That selection raises
    ''' cboPMBcommand_SelectedIndexChanged, which loads the editor.
    ''' </summary>
    Private Sub lvwSummary_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwSummary.Click
        Dim commandCode As Integer

        Try
            If lvwSummary.SelectedItems.Count > 0 Then
                commandCode = Hex2Int(lvwSummary.SelectedItems(0).SubItems(0).Text)
                ' Button text "123" means the combo is in name order, so the name table is
                ' searched. In both orders the combo entry is found by the same code prefix.
                If btnSortCommand.Text = "123" Then
                    For Each cmd As stPMBusCommand In OpusPMBusCommandByName
                        If cmd.Code = commandCode Then
                            cboPMBcommand.SelectedIndex = cboPMBcommand.FindString(Hex(commandCode).PadLeft(2, "0") & " ")
                            Exit For
                        End If
                    Next
                Else
                    For Each cmd As stPMBusCommand In OpusPMBusCommandByCode
                        If cmd.Code = commandCode Then
                            cboPMBcommand.SelectedIndex = cboPMBcommand.FindString(Hex(commandCode).PadLeft(2, "0") & " ")
                            Exit For
                        End If
                    Next
                End If

            End If
        Catch ex As Exception
            ' Any failure, such as code text that does not parse as hex, clears the combo
            ' selection instead of leaving a stale one.
            cboPMBcommand.SelectedIndex = -1
        End Try
    End Sub

    ''' <summary>
    ''' Refills the combo from the name-ordered table with entries of the form "XX NAME". It labels
    ''' the sort button "123", the text other handlers read to tell which order is showing.
    ''' </summary>
    Private Sub LoadPMBusCommandByName()
        Dim i As Integer = 0
        Dim CommandCode As String

        Dim pmb_torritix_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Opus.PMB_TORRITIX_EN)
        Dim pmb_hp_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Opus.PMB_HP_EN)
        cboPMBcommand.Items.Clear()
        btnSortCommand.Text = "123"
        For i = 0 To OpusPMBusCommandCount - 1
            ' Commands with no customer or BRIRARA are always listed. TORRITIX and IXVEVO ones
            ' are listed only when their enable register is 1.
            If OpusPMBusCommandByName(i).Customer = "" Or OpusPMBusCommandByName(i).Customer = "BRIRARA" Or (OpusPMBusCommandByName(i).Customer = "TORRITIX" And pmb_torritix_en = 1) Or (OpusPMBusCommandByName(i).Customer = "IXVEVO" And pmb_hp_en = 1) Then
                ' A fixed two-digit code prefix is needed because
                ' cboPMBcommand_SelectedIndexChanged reads Substring(0, 2) and lvwSummary_click
                ' searches for the digits plus a space.
                CommandCode = Hex(OpusPMBusCommandByName(i).Code).PadLeft(2, "0")
                cboPMBcommand.Items.Add(CommandCode & " " & OpusPMBusCommandByName(i).Command)
            End If
        Next
        ' Setting SelectedIndex raises SelectedIndexChanged, which shapes and loads the editor for
        ' the first listed entry. On an empty combo, index 0 is out of range and the assignment
        ' throws.
        cboPMBcommand.SelectedIndex = 0
        SelectedPMBusCommand = OpusPMBusCommandByName(0)
    End Sub

    ''' <summary>
    ''' Same as LoadPMBusCommandByName, but it uses the code-ordered table and labels the button
    ''' "A-Z". Load calls this one, so the form starts in code order.
    ''' </summary>
    Public Sub LoadPMBusCommandByCode()
        Dim i As Integer = 0
        Dim CommandCode As String

        Dim pmb_torritix_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Opus.PMB_TORRITIX_EN)
        Dim pmb_hp_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Opus.PMB_HP_EN)
        cboPMBcommand.Items.Clear()
        btnSortCommand.Text = "A-Z"
        For i = 0 To OpusPMBusCommandCount - 1
            If OpusPMBusCommandByCode(i).Customer = "" Or OpusPMBusCommandByCode(i).Customer = "BRIRARA" Or (OpusPMBusCommandByCode(i).Customer = "TORRITIX" And pmb_torritix_en = 1) Or (OpusPMBusCommandByCode(i).Customer = "IXVEVO" And pmb_hp_en = 1) Then
                CommandCode = Hex(OpusPMBusCommandByCode(i).Code).PadLeft(2, "0")
                cboPMBcommand.Items.Add(CommandCode & " " & OpusPMBusCommandByCode(i).Command)
            End If
        Next
        cboPMBcommand.SelectedIndex = 0
        SelectedPMBusCommand = OpusPMBusCommandByCode(0)
    End Sub

    ''' <summary>
    ''' The Load methods set the same button text that is assigned here. That text then records
    ''' which order the combo shows for lvwSummary_click and for the next click.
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
    ''' Finds the command by the two hex digits that start the selected entry; "D1 MFR_SPECIFIC_01"
    ''' gives &amp;HD1, which is 209. The code table is searched whatever the display order.
    ''' SetupControl must run before UpdateControl, because it sets the ranges and combo items that
    ''' UpdateControl's values and indexes are checked against.
    ''' </summary>
    Private Sub cboPMBcommand_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPMBcommand.SelectedIndexChanged
        ' Clearing the combo's items passes through a null selection. That event is ignored, so no
        ' command lookup runs on an empty list.
        If cboPMBcommand.SelectedItem Is Nothing Then Exit Sub
        For Each cmd As stPMBusCommand In OpusPMBusCommandByCode
            If cmd.Code = CByte("&H" & (cboPMBcommand.SelectedItem.ToString.Substring(0, 2))) Then
                SelectedPMBusCommand = cmd
                Exit For
            End If
        Next
        SetupControl()
        UpdateControl()
    End Sub

    ''' <summary>
    ''' Re-reads every register of the selected device and refreshes the summary value columns. The
    ''' timer is stopped while the read runs, so ticks cannot queue up behind a slow transfer, and
    ''' PMBusBusy keeps the read from overlapping Read, Write or Read Once.
    ''' </summary>
    Private Sub tmrPMBus_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPMBus.Tick
        Dim idx As Integer = 0
        Dim PMBusCommand As stPMBusCommand
        Dim lvi As ListViewItem
        ' The enable registers are read once per tick, before the device checks, and decide which
        ' rows the loop below treats as present.
        Dim pmb_torritix_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Opus.PMB_TORRITIX_EN)
        Dim pmb_hp_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Opus.PMB_HP_EN)
        Dim lp1_npm_max As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Opus.LP1_NPH_MAX)

        'Do not update if Group/Device number can't be determined
        If SelectedDeviceIndex <> -1 Then
            ' Skips the tick when the device did not answer (i2cOK is not 2) or no devices are
            ' known. The timer keeps running, so polling resumes once the device answers.
            If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = I2C.succeeded And TotalDevices > 0 Then
                If PMBusBusy = False Then
                    PMBusBusy = True
                    tmrPMBus.Stop()

                    Try
                        Dim ret As Integer
                        ' The read flag is True here and False in ReadOnce; otherwise the two
                        ' decode loops match.
                        ret = ReadOpusPMBusRegisters(SelectedGroupIndex, SelectedDeviceIndex, True)
                        If ret = 0 Then
                            ' Walks the code table in the same order, and with the same Type and
                            ' customer filter, as PopulateSummary, so idx stays in step with the
                            ' list rows. A command that passes this filter but has no row would
                            ' push every later value one row down.
                            For Each PMBusCommand In OpusPMBusCommandByCode
                                If PMBusCommand.Type.Contains("R") = True Then
                                    If PMBusCommand.Customer = "" Or PMBusCommand.Customer = "BRIRARA" Or (PMBusCommand.Customer = "TORRITIX" And pmb_torritix_en = 1) Or (PMBusCommand.Customer = "IXVEVO" And pmb_hp_en = 1) Then
                                        lvi = lvwSummary.Items(idx)
                                        ' Column 2 shows loop A, decoded from loop index 0 of the
                                        ' cached data for this command code.
                                        lvi.SubItems(2).Text = PMBusDecode(0, PMBusCommand, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(0, PMBusCommand.Code))
                                        ' When the LP1_NPH_MAX register reads 0, the loop B column
                                        ' is blanked. For MFR_SPECIFIC_10 the loop B cell is left
                                        ' as it was. The loop C column is never written by this
                                        ' loop.
                                        If lp1_npm_max = 0 Then
                                            lvi.SubItems(3).Text = ""
                                        ElseIf PMBusCommand.Command <> "MFR_SPECIFIC_10" Then
                                            lvi.SubItems(3).Text = PMBusDecode(1, PMBusCommand, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(1, PMBusCommand.Code))
                                        End If
                                        idx = idx + 1
                                    End If
                                End If
                            Next
                        End If
                        ' A tick that throws leaves the timer stopped, so its error shows once; the button starts it again.
                        tmrPMBus.Start()
                    Finally
                        PMBusBusy = False
                    End Try
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs ReadOnce only when no other bus work is in progress. A click while busy does nothing,
    ''' whereas Read and Write wait for the flag to clear.
    ''' </summary>
    Private Sub btnReadOnce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadOnce.Click
        If PMBusBusy = False Then
            PMBusBusy = True
            Try
                ReadOnce()
            Finally
                PMBusBusy = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Reads all registers of the selected device, without the flag the timer passes, and decodes
    ''' each summary row the same way the timer does. It returns the read status, or returns 0
    ''' without reading when no device is selected or the device did not answer.
    ''' </summary>
    Private Function ReadOnce() As Integer
        Dim idx As Integer = 0
        Dim PMBusCommand As stPMBusCommand
        Dim lvi As ListViewItem
        Dim pmb_torritix_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Opus.PMB_TORRITIX_EN)
        Dim pmb_hp_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Opus.PMB_HP_EN)
        Dim lp1_npm_max As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Opus.LP1_NPH_MAX)

        If SelectedDeviceIndex <> -1 Then
            If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = I2C.succeeded And TotalDevices > 0 Then
                Dim ret As Integer = ReadOpusPMBusRegisters(SelectedGroupIndex, SelectedDeviceIndex, False)
                If ret = 0 Then
                    For Each PMBusCommand In OpusPMBusCommandByCode
                        If PMBusCommand.Type.Contains("R") = True Then
                            If PMBusCommand.Customer = "" Or PMBusCommand.Customer = "BRIRARA" Or (PMBusCommand.Customer = "TORRITIX" And pmb_torritix_en = 1) Or (PMBusCommand.Customer = "IXVEVO" And pmb_hp_en = 1) Then
                                lvi = lvwSummary.Items(idx)
                                lvi.SubItems(2).Text = PMBusDecode(0, PMBusCommand, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(0, PMBusCommand.Code))
                                If lp1_npm_max = 0 Then
                                    lvi.SubItems(3).Text = ""
                                ElseIf PMBusCommand.Command <> "MFR_SPECIFIC_10" Then
                                    lvi.SubItems(3).Text = PMBusDecode(1, PMBusCommand, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(1, PMBusCommand.Code))
                                End If
                                idx = idx + 1
                            End If
                        End If
                    Next
                End If

                ' A non-zero read status leaves the summary values as they were and is passed back
                ' to btnWrite_Click, which shows it on the read icon.
                Return ret
            End If
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Shapes the editor for SelectedPMBusCommand. It hides every panel, shows the one its Format
    ''' (and, for some formats, its Command) needs, sets ranges or combo items, places txtPMBus
    ''' below the panel, and fills txtPMBus with the description. It sets no values; UpdateControl
    ''' does that next.
    ''' </summary>
    Private Sub SetupControl()
        Dim i As Integer
        ' In every caption array, element i labels bit 7 - i, so each array lists its captions
        ' from the most significant bit down to bit 0.
        Dim StatusByte() As String = {"Not Used", "Unit is off", "VOUT_OV_FAULT", "VOUT_OC_FAULT", "VIN_UV_FAULT", "Temperature Fault", "Comm, Memory, Logic Fault", "None of the above"}
        Dim StatusByteVout() As String = {"VOUT_OV_FAULT", "Not Used", "Not Used", "VOUT_UV_FAULT", "VOUT_MAX_WARNING", "Not Used", "Not Used", "Not Used"}
        Dim StatusByteIout() As String = {"IOUT_OC_FAULT", "Not Used", "IOUT_OC_WARNING", "Not Used", "Current Share Fault", "Not Used", "Not Used", "Not Used"}
        Dim StatusByteTemp() As String = {"OT_FAULT", "OT_WARNING", "Not Used", "Not Used", "Reserved", "Reserved", "Reserved", "Reserved"}
        Dim StatusByteInput() As String = {"VIN_OV_FAULT", "Not Used", "Not Used", "VIN_UV_FAULT", "Unit Off for Low Input Voltage", "IIN_OC_FAULT", "IIN_OC_WARNING", "Not Used"}
        Dim StatusByteCML() As String = {"Invalid or Unsupported Command", "Range Error on Data", "Packet Error Check Failed", "Memory Fault Detected", "Not Used", "Reserved", "Other Faults", "Not Used"}
        Dim StatusByteMfr() As String = {"Not Used", "Not Used", "Not Used", "Not Used", "Not Used", "Not Used", "Driver Fault", "Not Used"}
        Dim txt As String
        Dim Descriptions As String

        ' Clears the read and write result icons, so a result from the previous command does not
        ' carry over to the new one.
        picRead.Image = Nothing
        picWrite.Image = Nothing

        'Hide all control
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
        ' Default position and size of the description box. Status Byte, ON_OFF_CONFIG and
        ' MFR_SPECIFIC_10 move it lower to clear their taller panels, and Status Word hides it.
        txtPMBus.Visible = True
        txtPMBus.Location = New Drawing.Point(12, 160)
        txtPMBus.Size = New Drawing.Size(263, 317)

        'Setup default control
        btnRead.Enabled = True
        btnWrite.Enabled = True
        btnWrite.Text = "Write"


        Select Case SelectedPMBusCommand.Format
            Case "Control Bits"
                'Show control bits control
                ucControlBits.Visible = True
            Case "Send Byte"
                ' A Send Byte command has no data to read back, so Read is disabled. Write stays
                ' governed by the Type check below.
                btnRead.Enabled = False
            ' VID codes are edited as raw hex from 00 to FF with a step of 1. The unit labels are
            ' set to the fixed text 0.000V rather than a computed voltage.
            Case "VID Table"
                'Show numeric up and down control
                ucNumericUpDown.Visible = True
                For i = 0 To 2
                    nudLoop(i).ReadOnly = False
                    nudLoop(i).Enabled = True
                    nudLoop(i).DecimalPlaces = 0
                    nudLoop(i).Minimum = 0
                    nudLoop(i).Maximum = 255
                    nudLoop(i).Increment = 1
                    nudLoop(i).Hexadecimal = True
                    ucNumericUpDown.lblLoopAUnit.Text = "0.000V"
                    ucNumericUpDown.lblLoopBUnit.Text = "0.000V"
                    ucNumericUpDown.lblLoopCUnit.Text = "0.000V"
                Next
            Case "Linear Format"
                Select Case SelectedPMBusCommand.Command
                    ' These five commands use the single-value panel ucCommonNud. UpdateControl
                    ' and UpdatePMBusRegister read ucCommonNud for the same commands, so these
                    ' lists must stay in step.
                    Case PMB_VIN_ON, PMB_VIN_OFF, PMB_VIN_OV_FAULT_LIMIT, PMB_VIN_UV_FAULT_LIMIT, PMB_IIN_OC_WARN_LIMIT
                        ucCommonNud.Visible = True
                        ' Min, Max, Delta and DecimalPlaces come from the command table.
                        ' UpdateControl clamps values to these limits, so they must be in place
                        ' before it runs.
                        ucCommonNud.nudLoop.DecimalPlaces = SelectedPMBusCommand.DecimalPlaces
                        ucCommonNud.nudLoop.Minimum = SelectedPMBusCommand.Min
                        ucCommonNud.nudLoop.Maximum = SelectedPMBusCommand.Max
                        ucCommonNud.nudLoop.Increment = SelectedPMBusCommand.Delta
                        ucCommonNud.nudLoop.Hexadecimal = False
                        ucCommonNud.lblUnit.Text = SelectedPMBusCommand.Unit
                    Case Else
                        ucNumericUpDown.Visible = True
                        For i = 0 To 2
                            nudLoop(i).DecimalPlaces = SelectedPMBusCommand.DecimalPlaces
                            nudLoop(i).Minimum = SelectedPMBusCommand.Min
                            nudLoop(i).Maximum = SelectedPMBusCommand.Max
                            nudLoop(i).Increment = SelectedPMBusCommand.Delta
                            nudLoop(i).Hexadecimal = False
                            ucNumericUpDown.lblLoopAUnit.Text = SelectedPMBusCommand.Unit
                            ucNumericUpDown.lblLoopBUnit.Text = SelectedPMBusCommand.Unit
                            ucNumericUpDown.lblLoopCUnit.Text = SelectedPMBusCommand.Unit
                            ' Types R_1 and R_2 make the fields read-only and disabled; every
                            ' other type leaves them editable.
                            If SelectedPMBusCommand.Type = "R_1" Or SelectedPMBusCommand.Type = "R_2" Then
                                nudLoop(i).ReadOnly = True
                                nudLoop(i).Enabled = False
                            Else
                                nudLoop(i).ReadOnly = False
                                nudLoop(i).Enabled = True
                            End If
                        Next
                End Select
            ' Increment doubles as the scale factor. UpdateControl multiplies the raw signed value
            ' by it and UpdatePMBusRegister divides by it, so the table's Delta is both the step
            ' and the resolution.
            Case "Direct"
                'Show numeric up and down control
                ucNumericUpDown.Visible = True
                For i = 0 To 2
                    nudLoop(i).DecimalPlaces = SelectedPMBusCommand.DecimalPlaces
                    nudLoop(i).Minimum = SelectedPMBusCommand.Min
                    nudLoop(i).Maximum = SelectedPMBusCommand.Max
                    nudLoop(i).Increment = SelectedPMBusCommand.Delta
                    nudLoop(i).Hexadecimal = False
                    ucNumericUpDown.lblLoopAUnit.Text = SelectedPMBusCommand.Unit
                    ucNumericUpDown.lblLoopBUnit.Text = SelectedPMBusCommand.Unit
                    ucNumericUpDown.lblLoopCUnit.Text = SelectedPMBusCommand.Unit
                    If SelectedPMBusCommand.Type = "R_1" Or SelectedPMBusCommand.Type = "R_2" Then
                        nudLoop(i).ReadOnly = True
                        nudLoop(i).Enabled = False
                    Else
                        nudLoop(i).ReadOnly = False
                        nudLoop(i).Enabled = True
                    End If
                Next
            Case "Status Byte"
                ucStatusByte.Visible = True
                ' The status-byte panel is taller, so the description box starts lower and is
                ' shorter, keeping the same bottom edge as the default placement.
                txtPMBus.Location = New Drawing.Point(12, 261)
                txtPMBus.Size = New Drawing.Size(263, 225)
                With SelectedPMBusCommand
                    Select Case .Command
                        ' STATUS_BYTE has no Clear Fault caption. The other status bytes relabel
                        ' Write as Clear Fault, which UpdatePMBusRegister turns into FF written to
                        ' each loop.
                        Case "STATUS_BYTE"
                            For i = 0 To 7
                                lblStatusByte(7 - i).Text = StatusByte(i)
                            Next
                            btnWrite.Enabled = False
                        Case "STATUS_VOUT"
                            For i = 0 To 7
                                lblStatusByte(7 - i).Text = StatusByteVout(i)
                            Next
                            btnWrite.Text = "Clear Fault"
                        Case "STATUS_IOUT"
                            For i = 0 To 7
                                lblStatusByte(7 - i).Text = StatusByteIout(i)
                            Next
                            btnWrite.Text = "Clear Fault"
                        Case "STATUS_INPUT"
                            For i = 0 To 7
                                lblStatusByte(7 - i).Text = StatusByteInput(i)
                            Next
                            btnWrite.Text = "Clear Fault"
                        Case "STATUS_TEMPERATURE"
                            For i = 0 To 7
                                lblStatusByte(7 - i).Text = StatusByteTemp(i)
                            Next
                            btnWrite.Text = "Clear Fault"
                        Case "STATUS_CML"
                            For i = 0 To 7
                                lblStatusByte(7 - i).Text = StatusByteCML(i)
                            Next
                            btnWrite.Text = "Clear Fault"
                        Case "STATUS_MFR_SPECIFIC"
                            For i = 0 To 7
                                lblStatusByte(7 - i).Text = StatusByteMfr(i)
                            Next
                            btnWrite.Text = "Clear Fault"
                    End Select
                End With
            ' A status word has no write action here, and its 16-bit panel takes the room of the
            ' description box.
            Case "Status Word"
                btnWrite.Enabled = False
                'Show Status word control
                ucStatusWord.Visible = True
                txtPMBus.Visible = False
            ' The per-loop combos are emptied first so items from a previous command do not pile
            ' up. The single-combo panel is cleared inside each case that uses it.
            Case "Varies"
                cboLoop(0).Items.Clear()
                cboLoop(1).Items.Clear()
                cboLoop(2).Items.Clear()
                cboLoop(0).Text = ""
                cboLoop(1).Text = ""
                cboLoop(2).Text = ""

                Select Case SelectedPMBusCommand.Command
                    ' Item order is the index that UpdateControl selects and UpdatePMBusRegister
                    ' encodes: 0 is off, 1 is nominal output, and 2 to 5 are the margin modes.
                    Case PMB_OPERATION
                        'Show Operation command
                        Dim OperationText() As String = {"Unit Off", "VOUT_COMMAND", "MARGIN_LOW ignore faults", "MARGIN_LOW act on faults", "MARGIN_HIGH ignore faults", "MARGIN_HIGH act on faults"}
                        ucComboBox.Visible = True
                        For Each txt In OperationText
                            cboLoop(0).Items.Add(txt)
                            cboLoop(1).Items.Add(txt)
                            cboLoop(2).Items.Add(txt)
                        Next
                    ' The ON_OFF_CONFIG panel keeps its own combo items, so only the description
                    ' box is moved below it.
                    Case PMB_ON_OFF_CONFIG
                        ucOnOffConfig.Visible = True
                        txtPMBus.Location = New Drawing.Point(12, 244)
                        txtPMBus.Size = New Drawing.Size(263, 233)
                    ' Four levels, index 0 to 3, encoded as "00", "20", "40" and "80" by
                    ' UpdatePMBusRegister and decoded the same way by UpdateControl.
                    Case PMB_WRITE_PROTECT
                        'Show Write Protect
                        Dim WriteProtectText() As String = {"Enable all commands", "Disable all commands except 00, 01, 02, 10, 21", "Disable all commands except 00, 01, 10", "Disable all commands except 10"}
                        ucCommonCbo.Visible = True
                        ucCommonCbo.cboLoop.Items.Clear()
                        For Each txt In WriteProtectText
                            ucCommonCbo.cboLoop.Items.Add(txt)
                        Next
                    Case PMB_CAPABILITY
                        ucCapability.Visible = True
                    ' Index 0 maps to the data byte "21" and index 1 to "22", in UpdateControl and
                    ' UpdatePMBusRegister alike.
                    Case PMB_VOUT_MODE
                        'Show Vout Mode
                        Dim VoutModeText() As String = {"VR12 VID table", "VR12.5 VID table"}
                        ucComboBox.Visible = True
                        For Each txt In VoutModeText
                            cboLoop(0).Items.Add(txt)
                            cboLoop(1).Items.Add(txt)
                            cboLoop(2).Items.Add(txt)
                        Next
                    ' 31 entries whose positions match the TonDelayCode arrays in UpdateControl,
                    ' PMBusDecode and UpdatePMBusRegister. Adding or removing one here without the
                    ' others shifts every mapping after it.
                    Case PMB_TON_DELAY
                        'Show Ton Delay
                        Dim TonDelayText() As String = {"0.2ms", "0.4ms", "0.6ms", "0.8ms", "1.0ms", "1.2ms", "1.4ms", "1.6ms", "2.0ms", "2.4ms", "2.8ms", "3.2ms", "4.0ms", "4.8ms", "5.6ms", "6.4ms", "8.0ms", "9.6ms", "11.2ms", "12.8ms", "16.0ms", "19.2ms", "22.4ms", "25.6ms", "32.0ms", "38.4ms", "44.8ms", "51.2ms", "64.0ms", "76.75ms", "89.6ms"}
                        ucComboBox.Visible = True
                        For Each txt In TonDelayText
                            cboLoop(0).Items.Add(txt)
                            cboLoop(1).Items.Add(txt)
                            cboLoop(2).Items.Add(txt)
                        Next
                    ' Eight choices whose order matches VoutOVFaultLimitData in
                    ' UpdatePMBusRegister and the buckets in UpdateControl.
                    Case PMB_VOUT_OV_FAULT_LIMIT
                        ' Show combobox
                        Dim VoutOVFaultLimitText() As String = {"1.2V", "1.5V", "1.8V", "2.1V", "2.4V", "2.8V", "3.1V", "3.45V"}
                        ucComboBox.Visible = True
                        For Each txt In VoutOVFaultLimitText
                            cboLoop(0).Items.Add(txt)
                            cboLoop(1).Items.Add(txt)
                            cboLoop(2).Items.Add(txt)
                        Next
                    ' Eight choices 0.1 V apart, so UpdateControl selects index value / 0.1 - 1;
                    ' 0.3 V selects index 2.
                    Case PMB_VOUT_UV_FAULT_LIMIT
                        ' Show Control
                        Dim VoutUVFaultLimitText() As String = {"0.1V", "0.2V", "0.3V", "0.4V", "0.5V", "0.6V", "0.7V", "0.8V"}
                        ucComboBox.Visible = True
                        For Each txt In VoutUVFaultLimitText
                            cboLoop(0).Items.Add(txt)
                            cboLoop(1).Items.Add(txt)
                            cboLoop(2).Items.Add(txt)
                        Next
                    ' Same three choices for all five responses, but the IOUT_OC_FAULT_RESPONSE
                    ' command uses its own codes, C0 and F9, where the others use 80 and B9.
                    Case PMB_VOUT_OV_FAULT_RESPONSE, PMB_VOUT_UV_FAULT_RESPONSE, PMB_IOUT_OC_FAULT_RESPONSE, PMB_OT_FAULT_RESPONSE, PMB_VIN_OV_FAULT_RESPONSE
                        Dim FaultResponseText() As String = {"No shutdown", "Latched shutdown", "hiccup shutdown"}
                        ucCommonCbo.cboLoop.Items.Clear()
                        ucCommonCbo.Visible = True
                        For Each txt In FaultResponseText
                            ucCommonCbo.cboLoop.Items.Add(txt)
                        Next
                    ' A single choice, so index 0 is the only valid selection and stands for code
                    ' B9.
                    Case PMB_VIN_UV_FAULT_RESPONSE
                        ucCommonCbo.cboLoop.Items.Clear()
                        ucCommonCbo.Visible = True
                        ucCommonCbo.cboLoop.Items.Add("hiccup shutdown")
                    ' Eight duty choices, selected by the low three bits of the register in
                    ' UpdateControl and written back as the index itself.
                    Case PMB_MFR_SPECIFIC_08
                        'Show Max duty cycle
                        Dim TonDelayText() As String = {"0%", "20%", "40%", "50%", "60%", "75%", "90%", "100%"}
                        ucComboBox.Visible = True
                        For Each txt In TonDelayText
                            cboLoop(0).Items.Add(txt)
                            cboLoop(1).Items.Add(txt)
                            cboLoop(2).Items.Add(txt)
                        Next
                    Case "MFR_SPECIFIC_10"
                        ucMfrSpecific10.Visible = True
                        txtPMBus.Location = New Drawing.Point(12, 197)
                        txtPMBus.Size = New Drawing.Size(263, 300)
                    Case "MFR_SPECIFIC_44"
                        ucMfrSpecific44.Visible = True
                End Select
            ' Both text formats share one panel. UpdateControl fills it and enables it for
            ' CommonTxt but disables it for read only.
            Case "CommonTxt", "read only"
                ucCommonTxt.Visible = True
                ucCommonTxt.txtBox.Text = ""
            Case Else
        End Select

        ' Write follows the command Type alone: a Type containing "W" or "SEND" enables it, so
        ' "RW" enables Write and "R_1" disables it.
        If SelectedPMBusCommand.Type.Contains("W") Or SelectedPMBusCommand.Type.Contains("SEND") Then
            btnWrite.Enabled = True
        Else
            btnWrite.Enabled = False
        End If

        'format description
        Descriptions = SelectedPMBusCommand.Description
        Dim delimeterIndex As Integer
        Dim nDescriptions As String = ""
        Do While Descriptions <> ""
            delimeterIndex = Descriptions.IndexOf("\n\l")
            If delimeterIndex <> -1 Then
                nDescriptions += Descriptions.Substring(0, delimeterIndex) + vbCrLf
            Else
                nDescriptions += Descriptions
                Exit Do
            End If
            ' Adding 4 skips the marker itself. The loop ends when the rest of the text is empty
            ' or holds no more markers.
            Descriptions = Descriptions.Substring(delimeterIndex + 4)
        Loop
        txtPMBus.Text = nDescriptions

    End Sub

    ''' <summary>
    ''' Loads the panel shown by SetupControl from the selected device's cached PMBusData strings,
    ''' one hex string per loop and command code, without touching the bus. Linear values are
    ''' computed as mantissa × 2^exponent, taking the first five bits as the exponent. NumericUpDown
    ''' values are clamped to the ranges SetupControl set, because a value outside them would throw.
    ''' </summary>
    Private Sub UpdateControl()
        Dim i As Integer
        Dim j As Integer
        Dim VidCode As Integer
        Dim Exponent As Single
        Dim Mantissa As Single
        Dim Binary As String
        Dim Voltage As Single
        Dim Current As Single
        Dim DutyIndex As Integer = 0

        Dim lp0_vid_table As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Opus.LP0_VID_TABLE)
        Dim lp1_vid_table As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Opus.LP1_VID_TABLE)

        Dim VIDTABLE() As Integer = {lp0_vid_table, lp1_vid_table}
        Select Case SelectedPMBusCommand.Format
            Case "Control Bits"
                ' Character j of the bit string, most significant bit first, goes to bit 7 - j;
                ' data "81" sets labels 7 and 0 to 1 and the rest to 0.
                For i = 0 To 2
                    Binary = Hex2Bin(Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code), -1)
                    For j = 0 To 7
                        lblControlBit(i, 7 - j).Text = Binary.Substring(j, 1)
                    Next
                Next
            Case "Send Byte"
            Case "VID Table"
                For i = 0 To 2
                    ' The raw code goes into the hex field unchanged, so data "64" shows as 64,
                    ' which is 100 decimal.
                    VidCode = Hex2Int(Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code))
                    nudLoop(i).Value = VidCode
                Next
            Case "Varies"
                Select Case SelectedPMBusCommand.Command
                    Case PMB_OPERATION
                        'Display Operation command
                        For i = 0 To 2
                            Binary = Hex2Bin(Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code), -1)
                            ' The top two bits choose off (00) or on (10); when on, the next four
                            ' choose the mode. "94" is 10010100: top bits 10, next two 01, four
                            ' bits 0101, so index 2. "80" has 00 after the top bits, so index 1.
                            If Binary.Substring(0, 2) = "00" Then
                                cboLoop(i).SelectedIndex = 0
                            ElseIf Binary.Substring(0, 2) = "10" Then
                                If Binary.Substring(2, 2) = "00" Then
                                    cboLoop(i).SelectedIndex = 1
                                Else
                                    Select Case Binary.Substring(2, 4)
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
                        'Show Write Protect
                        Select Case Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code)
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
                        'Show Capability 
                        Binary = Hex2Bin(Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code), -1)
                        If Binary.Substring(0, 1) = "0" Then
                            ucCapability.lblCapability1.Text = "1. Packet error checking is not supported"
                        Else
                            ucCapability.lblCapability1.Text = "1. Packet error checking is supported"
                        End If
                        Select Case Binary.Substring(1, 2)
                            Case "00"
                                ucCapability.lblCapability2.Text = "2. Maximum supported bus speed is 100 KH"
                            Case "01"
                                ucCapability.lblCapability2.Text = "2. Maximum supported bus speed is 400 KH"
                            Case Else
                                ucCapability.lblCapability2.Text = "2. Reserved"
                        End Select
                        If Binary.Substring(3, 1) = "0" Then
                            ucCapability.lblCapability3.Text = "3. The device does not have a SMBALERT pin"
                        Else
                            ucCapability.lblCapability3.Text = "3. The device does have a SMBALERT pin"
                        End If
                    Case PMB_VOUT_MODE
                        'Show Vout Mode
                        For i = 0 To 2
                            ' Only "21" and "22" select an item; any other value clears that
                            ' loop's combo.
                            Select Case Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code)
                                Case "21"
                                    cboLoop(i).SelectedIndex = 0
                                Case "22"
                                    cboLoop(i).SelectedIndex = 1
                                Case Else
                                    cboLoop(i).SelectedIndex = -1
                            End Select
                        Next
                    Case PMB_TON_DELAY
                        'Show Ton Delay
                        Dim TonDelayCode() As String = {"E801", "E803", "E805", "E806", "E808", "E809", "E80B", "E80D", "E810", "E813", "E816", "E819", "E820", "E826", "E82D", "E833", "E840", "E84D", "E859", "E866", "E880", "E899", "E8B3", "E8CD", "E900", "E933", "E966", "E999", "EA00", "EA66", "EACD"}
                        For i = 0 To 2
                            Dim s = Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code)
                            ' IndexOf returns -1 for a code not in the table, which clears that
                            ' loop's combo instead of picking a wrong delay.
                            cboLoop(i).SelectedIndex = Array.IndexOf(TonDelayCode, s)
                        Next
                    Case PMB_VOUT_OV_FAULT_LIMIT
                        Dim VoutValue As Single
                        ' Show combobox
                        For i = 0 To 2
                            Binary = Hex2Bin(Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code), -1)
                            ' Rounded to two decimals, then bucketed down to the nearest choice at
                            ' or below it. 2.2 V is below 2.4, so index 3 (2.1V) shows; 3.4 V and
                            ' above select 3.45V.
                            Exponent = Sbin2Sng(Binary.Substring(0, 5))

                            Mantissa = Sbin2Sng(Binary.Substring(5))
                            VoutValue = Math.Round(Mantissa * (2 ^ Exponent), 2)

                            ''Find the closest value
                            Select Case VoutValue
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
                        Dim VoutValue As Single
                        ' Show Control
                        For i = 0 To 2
                            Binary = Hex2Bin(Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code), -1)
                            Exponent = Sbin2Sng(Binary.Substring(0, 5))
                            Mantissa = Sbin2Sng(Binary.Substring(5))
                            VoutValue = Math.Round(Mantissa * (2 ^ Exponent), 1)
                            ' Rounded to one decimal, then divided by 0.1. 0.3 V gives 3, so index
                            ' 2 (0.3V); a value of 0 gives -1, which clears the combo.
                            cboLoop(i).SelectedIndex = CInt(VoutValue / 0.1) - 1
                        Next
                    Case PMB_VOUT_OV_FAULT_RESPONSE, PMB_VOUT_UV_FAULT_RESPONSE, PMB_OT_FAULT_RESPONSE, PMB_VIN_OV_FAULT_RESPONSE
                        ' Any value whose top two bits are 00 counts as no shutdown. Only the
                        ' exact patterns for 80 and B9 select latched or hiccup; other values
                        ' clear the selection.
                        Binary = Hex2Bin(Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code), -1)
                        If Binary.Substring(0, 2) = "00" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 0 'No shutdown
                        ElseIf Binary = "10000000" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 1 'Latched shutdown 
                        ElseIf Binary = "10111001" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 2 'Hiccup mode
                        Else
                            ucCommonCbo.cboLoop.SelectedIndex = -1
                        End If
                    Case PMB_IOUT_OC_FAULT_RESPONSE
                        ' Same scheme as the other responses, but latched is C0 (11000000) and
                        ' hiccup is F9 (11111001), matching what UpdatePMBusRegister writes.
                        Binary = Hex2Bin(Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code), -1)
                        If Binary.Substring(0, 2) = "00" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 0 'No shutdown
                        ElseIf Binary = "11000000" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 1 'Latched shutdown 
                        ElseIf Binary = "11111001" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 2 'Hiccup mode
                        Else
                            ucCommonCbo.cboLoop.SelectedIndex = -1
                        End If
                    Case PMB_VIN_UV_FAULT_RESPONSE
                        Binary = Hex2Bin(Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code), -1)
                        ' Only the B9 pattern is recognised, because the panel offers hiccup as
                        ' its single choice.
                        If Binary = "10111001" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 0 'Hiccup mode
                        Else
                            ucCommonCbo.cboLoop.SelectedIndex = -1
                        End If
                    Case PMB_MFR_SPECIFIC_08
                        ' Show combobox
                        For i = 0 To 2
                            Binary = Hex2Bin(Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code), -1)
                            ' Only the low three bits choose among the eight duty settings; "0D"
                            ' is 13, and 13 Mod 8 = 5, shown as 75%.
                            DutyIndex = Bin2Int(Binary, False) Mod 8
                            cboLoop(i).SelectedIndex = DutyIndex
                        Next
                    Case PMB_ON_OFF_CONFIG
                        For i = 0 To 2
                            Binary = Hex2Bin(Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code), -1)
                            ' Character 3 (bit 4) at 0 means always on, index 0. Otherwise
                            ' characters 4 and 5 choose the source, and character 6 gives the EN
                            ' logic. "19" is 00011001, which gives source index 1 and EN logic
                            ' index 0.
                            If Binary.Substring(3, 1) = "0" Then
                                cboOnOffConfig(i).SelectedIndex = 0
                            Else
                                Select Case Binary.Substring(4, 2)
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
                            If Binary.Substring(6, 1) = "0" Then
                                cboEnLogic(i).SelectedIndex = 0
                            Else
                                cboEnLogic(i).SelectedIndex = 1
                            End If
                        Next
                    Case "MFR_SPECIFIC_10"
                        ' Only loop 0's value is shown. The 16 bits are read as an unused bit, the
                        ' enable bit, three window bits, the mask bit, and ten threshold bits, the
                        ' same layout UpdatePMBusRegister writes.
                        Binary = Hex2Bin(Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code), -1)
                        ucMfrSpecific10.chkImaxEventEnable.Checked = Str2Bln(Binary.Substring(1, 1))
                        ucMfrSpecific10.nudIoutAcqWindow.Value = Bin2Int(Binary.Substring(2, 3), False)
                        ucMfrSpecific10.radMask.Checked = Str2Bln(Binary.Substring(5, 1))
                        ucMfrSpecific10.nudIoutAlertThresh.Value = Bin2Int(Binary.Substring(6), False)
                    Case "MFR_SPECIFIC_44"
                        'Loop A
                        Binary = Hex2Bin(Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code).Substring(0, 2), -1)
                        Mantissa = Sbin2Sng(Binary)
                        Exponent = -9
                        Voltage = Mantissa * (2 ^ Exponent)
                        ucMfrSpecific44.txtLoopAVout.Text = Format(Voltage, "0.000")
                        Binary = Hex2Bin(Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code).Substring(2, 2), -1)
                        ' The next two hex digits hold the current, with the first five bits as
                        ' the exponent and the rest as the mantissa, shown without decimals.
                        Mantissa = Sbin2Sng(Binary.Substring(5))
                        Exponent = Sbin2Sng(Binary.Substring(0, 5))
                        Current = Mantissa * (2 ^ Exponent)
                        ucMfrSpecific44.txtLoopAIout.Text = Format(Current, "0")
                        'Loop B
                        Binary = Hex2Bin(Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(1, SelectedPMBusCommand.Code).Substring(0, 2), -1)
                        Mantissa = Sbin2Sng(Binary)
                        Exponent = -9
                        Voltage = Mantissa * (2 ^ Exponent)
                        ucMfrSpecific44.txtLoopBVout.Text = Format(Voltage, "0.000")
                        Binary = Hex2Bin(Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(1, SelectedPMBusCommand.Code).Substring(2, 2), -1)
                        Mantissa = Sbin2Sng(Binary.Substring(5))
                        Exponent = Sbin2Sng(Binary.Substring(0, 5))
                        Current = Mantissa * (2 ^ Exponent)
                        ucMfrSpecific44.txtLoopBIout.Text = Format(Current, "0")
                End Select
            Case "Linear Format"
                Select Case SelectedPMBusCommand.Command
                    ' These commands show a single value taken from loop 0 in ucCommonNud. The
                    ' value is clamped to that control's range before it is assigned.
                    Case PMB_VIN_ON, PMB_VIN_OFF, PMB_VIN_OV_FAULT_LIMIT, PMB_VIN_UV_FAULT_LIMIT, PMB_IIN_OC_WARN_LIMIT
                        'General linear format
                        Binary = Hex2Bin(Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code), -1)
                        Mantissa = Sbin2Sng(Binary.Substring(5))
                        Exponent = Sbin2Sng(Binary.Substring(0, 5))
                        Current = Mantissa * (2 ^ Exponent)
                        If Current < ucCommonNud.nudLoop.Minimum Then
                            ucCommonNud.nudLoop.Value = ucCommonNud.nudLoop.Minimum
                        ElseIf Current > ucCommonNud.nudLoop.Maximum Then
                            ucCommonNud.nudLoop.Value = ucCommonNud.nudLoop.Maximum
                        Else
                            ucCommonNud.nudLoop.Value = Current
                        End If
                    ' The whole word is the mantissa, with a fixed exponent of -9; a raw 512 reads
                    ' as 1.
                    Case "MFR_SPECIFIC_04"
                        For i = 0 To 2
                            Binary = Hex2Bin(Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code), -1)
                            Mantissa = Sbin2Sng(Binary)
                            Exponent = -9
                            Current = Mantissa * (2 ^ Exponent)
                            If Current < nudLoop(i).Minimum Then
                                nudLoop(i).Value = nudLoop(i).Minimum
                            ElseIf Current > nudLoop(i).Maximum Then
                                nudLoop(i).Value = nudLoop(i).Maximum
                            Else
                                nudLoop(i).Value = Current
                            End If
                        Next
                    Case Else
                        'General linear format
                        For i = 0 To 2
                            Binary = Hex2Bin(Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code), -1)
                            Mantissa = Sbin2Sng(Binary.Substring(5))
                            Exponent = Sbin2Sng(Binary.Substring(0, 5))
                            Current = Mantissa * (2 ^ Exponent)
                            If Current < nudLoop(i).Minimum Then
                                nudLoop(i).Value = nudLoop(i).Minimum
                            ElseIf Current > nudLoop(i).Maximum Then
                                nudLoop(i).Value = nudLoop(i).Maximum
                            Else
                                nudLoop(i).Value = Current
                            End If
                        Next
                End Select
            Case "Direct"
                For i = 0 To 2
                    Binary = Hex2Bin(Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code), -1)
                    ' The raw signed value times the step: 123 with a step of 0.01 shows 1.23,
                    ' clamped to the range.
                    Voltage = Sbin2Sng(Binary) * nudLoop(i).Increment
                    If Voltage < nudLoop(i).Minimum Then
                        nudLoop(i).Value = nudLoop(i).Minimum
                    ElseIf Voltage > nudLoop(i).Maximum Then
                        nudLoop(i).Value = nudLoop(i).Maximum
                    Else
                        nudLoop(i).Value = Voltage
                    End If
                Next
            Case "Status Byte"
                For i = 0 To 2
                    ' A set bit turns its label salmon and a clear bit white; character j of the
                    ' string goes to bit 7 - j.
                    Binary = Hex2Bin(Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code), 2)
                    For j = 0 To 7
                        If Binary.Substring(j, 1) = 0 Then
                            lblByte(i, 7 - j).BackColor = Color.White
                        Else
                            lblByte(i, 7 - j).BackColor = Color.Salmon
                        End If
                    Next
                Next
            Case "Status Word"
                For i = 0 To 2
                    ' Same colouring as the status byte, over sixteen characters; character j goes
                    ' to bit 15 - j.
                    Binary = Hex2Bin(Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code), 4)
                    For j = 0 To 15
                        If Binary.Substring(j, 1) = 0 Then
                            lblWord(i, 15 - j).BackColor = Color.White
                        Else
                            lblWord(i, 15 - j).BackColor = Color.Salmon
                        End If
                    Next
                Next
            ' Shows loop 0's raw hex as is, with the panel disabled so it cannot be edited.
            Case "read only"
                ucCommonTxt.Enabled = False
                ucCommonTxt.txtBox.Text = Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code)
            Case "CommonTxt"
                ucCommonTxt.Enabled = True
                ' Two hex characters per byte. The value is left-padded with zeros to that width,
                ' so for two bytes "1F" shows as "001F".
                ucCommonTxt.txtBox.MaxLength = SelectedPMBusCommand.NumberOfBytes * 2
                ucCommonTxt.txtBox.Text = Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code).PadLeft(SelectedPMBusCommand.NumberOfBytes * 2, "0")
            Case Else
        End Select


    End Sub

    ''' <summary>
    ''' Turns one loop's cached hex string into summary text for a command, choosing by Format and,
    ''' for Varies, by Command. Its mappings mirror UpdateControl's. Formats without a case show the
    ''' raw hex with a 0x prefix; Varies commands without a case return Nothing.
    ''' </summary>
    Private Function PMBusDecode(ByVal loopIndex As Integer, ByVal pmbCommand As stPMBusCommand, ByVal data As String) As String
        Dim DecodeMsg As String
        Dim Current As Single
        Dim BinaryData As String
        Dim VidCode As Integer

        Const V10toV100 As Integer = 0
        Const V10toV50 As Integer = 1

        ' Each loop's VID table register chooses the rule that turns a code into a voltage.
        ' loopIndex 0 and 1 index it, and those are the only loops ReadOnce and the timer decode.
        Dim lp0_vid_table As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Opus.LP0_VID_TABLE)
        Dim lp1_vid_table As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Opus.LP1_VID_TABLE)

        Dim VIDTABLE() As Integer = {lp0_vid_table, lp1_vid_table}
        Dim VidTableCode As Integer

        Select Case pmbCommand.Format
            Case "Varies"
                Select Case pmbCommand.Command
                    Case PMB_OPERATION
                        BinaryData = Hex2Bin(data, -1)
                        ' Same bit split as UpdateControl: "A8" is 10101000, with top bits 10 and
                        ' four bits 1010, so it reads "MARGIN_HIGH act on faults".
                        If BinaryData.Substring(0, 2) = "00" Then
                            DecodeMsg = "Unit Off"
                        ElseIf BinaryData.Substring(0, 2) = "10" Then
                            If BinaryData.Substring(2, 2) = "00" Then
                                DecodeMsg = "VOUT_COMMAND"
                            Else
                                Select Case BinaryData.Substring(2, 4)
                                    Case "0101"
                                        DecodeMsg = "MARGIN_LOW ignore faults"
                                    Case "0110"
                                        DecodeMsg = "MARGIN_LOW act on faults"
                                    Case "1001"
                                        DecodeMsg = "MARGIN_HIGH ignore faults"
                                    Case "1010"
                                        DecodeMsg = "MARGIN_HIGH act on faults"
                                    Case Else
                                        DecodeMsg = "Invalid register values"
                                End Select
                            End If
                        Else
                            DecodeMsg = "Invalid register values"
                        End If
                    Case PMB_ON_OFF_CONFIG
                        BinaryData = Hex2Bin(data, -1)
                        ' Character 3 at 0 means the unit starts whenever power is present.
                        ' Otherwise characters 4 and 5 choose the control source. The EN logic
                        ' suffix is appended in every case.
                        If BinaryData.Substring(3, 1) = "0" Then
                            'Start power always
                            DecodeMsg = "Start when Power present"
                        Else
                            Select Case BinaryData.Substring(4, 2)
                                Case "10"
                                    DecodeMsg = "Respond to Operation on/off only"
                                Case "01"
                                    DecodeMsg = "Respond to EN pin only"
                                Case "11"
                                    DecodeMsg = "Respond to Operation on/off AND EN pin"
                                Case Else
                                    DecodeMsg = "Invalid register value"
                            End Select
                        End If
                        If BinaryData.Substring(6, 1) = "0" Then
                            DecodeMsg = DecodeMsg & "; EN logic low"
                        Else
                            DecodeMsg = DecodeMsg & "; EN logic high"
                        End If
                    Case PMB_WRITE_PROTECT
                        'Decode Write Protect
                        Select Case data
                            Case "00"
                                DecodeMsg = "Enable writes to all commands"
                            Case "20"
                                DecodeMsg = "Disable all excep 0x00, 0x01, 0x02, 0x10, 0x21"
                            Case "40"
                                DecodeMsg = "Disable all excep 0x00, 0x01, 0x10"
                            Case "80"
                                DecodeMsg = "Disable all commands excep 0x10"
                            Case Else
                                DecodeMsg = "Invalid register values"
                        End Select
                    Case PMB_CAPABILITY
                        'Decode Capability 
                        BinaryData = Hex2Bin(data, -1)
                        If BinaryData.Substring(0, 1) = "0" Then
                            DecodeMsg = "1. Packet error checking is not supported" & vbCrLf
                        Else
                            DecodeMsg = "1. Packet error checking is supported" & vbCrLf
                        End If
                        Select Case BinaryData.Substring(1, 2)
                            Case "00"
                                DecodeMsg = DecodeMsg & "2. Maximum supported bus speed is 100 KH" & vbCrLf
                            Case "01"
                                DecodeMsg = DecodeMsg & "2. Maximum supported bus speed is 400 KH" & vbCrLf
                            Case Else
                                DecodeMsg = DecodeMsg & "2. Reserved" & vbCrLf
                        End Select
                        If BinaryData.Substring(3, 1) = "0" Then
                            DecodeMsg = DecodeMsg & "3. The device does not have a SMBALERT pin"
                        Else
                            DecodeMsg = DecodeMsg & "3. The device does have a SMBALERT pin"
                        End If
                    Case PMB_VOUT_MODE
                        'Decode Vout Mode
                        Select Case Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(loopIndex, pmbCommand.Code)
                            Case "21"
                                DecodeMsg = "VR12 VID table"
                            Case "22"
                                DecodeMsg = "VR12.5 VID table"
                            Case Else
                                DecodeMsg = "Invalid register values"
                        End Select

                    Case PMB_TON_DELAY
                        'Decode Ton Delay
                        Dim TonDelayText() As String = {"0.2ms", "0.4ms", "0.6ms", "0.8ms", "1.0ms", "1.2ms", "1.4ms", "1.6ms", "2.0ms", "2.4ms", "2.8ms", "3.2ms", "4.0ms", "4.8ms", "5.6ms", "6.4ms", "8.0ms", "9.6ms", "11.2ms", "12.8ms", "16.0ms", "19.2ms", "22.4ms", "25.6ms", "32.0ms", "38.4ms", "44.8ms", "51.2ms", "64.0ms", "76.8ms", "89.6ms"}
                        Dim TonDelayCode() As String = {"E801", "E803", "E805", "E806", "E808", "E809", "E80B", "E80D", "E810", "E813", "E816", "E819", "E820", "E826", "E82D", "E833", "E840", "E84D", "E859", "E866", "E880", "E899", "E8B3", "E8CD", "E900", "E933", "E966", "E999", "EA00", "EA66", "EACD"}
                        ' An unknown code gives index -1 and the text "Invalid register values",
                        ' so the shared text array is never indexed with -1.
                        Dim TonDelayIndex As Integer = Array.IndexOf(TonDelayCode, data)
                        If TonDelayIndex <> -1 Then
                            DecodeMsg = TonDelayText(TonDelayIndex)
                        Else
                            DecodeMsg = "Invalid register values"
                        End If

                    Case PMB_VOUT_OV_FAULT_LIMIT
                        BinaryData = Hex2Bin(data, -1)
                        ' Same linear split and the same two-decimal bucketing as UpdateControl,
                        ' so the summary text and the combo always show the same choice.
                        Dim Exponent = Sbin2Sng(BinaryData.Substring(0, 5))
                        Dim Mantissa = Sbin2Sng(BinaryData.Substring(5))

                        Dim VoutOVFaultLimitData() As Single = {1.2, 1.5, 1.8, 2.1, 2.4, 2.8, 3.1, 3.45}
                        Dim VoutValue As Single = Math.Round(Mantissa * (2 ^ Exponent), 2)
                        ''Find the closest value
                        Select Case VoutValue
                            Case Is < 1.5
                                DecodeMsg = "1.2V"
                            Case Is < 1.8
                                DecodeMsg = "1.5V"
                            Case Is < 2.1
                                DecodeMsg = "1.8V"
                            Case Is < 2.4
                                DecodeMsg = "2.1V"
                            Case Is < 2.8
                                DecodeMsg = "2.4V"
                            Case Is < 3.1
                                DecodeMsg = "2.8V"
                            Case Is < 3.4
                                DecodeMsg = "3.1V"
                            Case Else
                                DecodeMsg = "3.45V"
                        End Select

                    Case PMB_VOUT_UV_FAULT_LIMIT
                        BinaryData = Hex2Bin(data, -1)
                        Dim Exponent = Sbin2Sng(BinaryData.Substring(0, 5))
                        ' Shows the value rounded to one decimal. A mantissa of 77 with exponent
                        ' -8 gives 0.3008, shown as 0.3V.
                        Dim VoutValue As Single = Math.Round(Sbin2Sng(BinaryData.Substring(5)) * (2 ^ Exponent), 1)
                        DecodeMsg = VoutValue.ToString & "V"

                    Case PMB_VOUT_OV_FAULT_RESPONSE, PMB_VOUT_UV_FAULT_RESPONSE, PMB_OT_FAULT_RESPONSE, PMB_VIN_OV_FAULT_RESPONSE
                        BinaryData = Hex2Bin(data, -1)
                        If BinaryData.Substring(0, 2) = "00" Then
                            DecodeMsg = "No shutdown"
                        ElseIf BinaryData = "10000000" Then
                            DecodeMsg = "Latched shutdown"
                        ElseIf BinaryData = "10111001" Then
                            DecodeMsg = "Hiccup shutdown"
                        Else
                            DecodeMsg = "Invalid setting"
                        End If

                    Case PMB_IOUT_OC_FAULT_RESPONSE
                        BinaryData = Hex2Bin(data, -1)
                        If BinaryData.Substring(0, 2) = "00" Then
                            DecodeMsg = "No shutdown"
                        ElseIf BinaryData = "11000000" Then
                            DecodeMsg = "Latched shutdown"
                        ElseIf BinaryData = "11111001" Then
                            DecodeMsg = "Hiccup shutdown"
                        Else
                            DecodeMsg = "Invalid setting"
                        End If

                    Case PMB_VIN_UV_FAULT_RESPONSE
                        BinaryData = Hex2Bin(data, -1)
                        If BinaryData = "10111001" Then
                            DecodeMsg = "Hiccup shutdown"
                        Else
                            DecodeMsg = "Invalid setting"
                        End If

                    Case PMB_MFR_SPECIFIC_08
                        Dim MaxDutyValue() As String = {"0%", "20%", "40%", "50%", "60%", "75%", "90%", "100%"}
                        ' The low three bits pick the text; "0D" gives index 5, which is 75%.
                        VidCode = CInt("&H" & data) Mod 8
                        DecodeMsg = MaxDutyValue(VidCode)

                End Select
            Case "VID Table"

                ' The data is parsed as hex: "64" gives 100. A code of 0 shows 0.000 under every
                ' table.
                VidTableCode = CInt("&H" & data)
                ''VR12.0
                Select Case VIDTABLE(loopIndex)
                    ' Code 1 is 0.500 and each step adds 0.010. 100 gives 0.5 + 99 × 0.01 = 1.490.
                    ' Codes above 206 are flagged invalid; 206 itself gives 2.550.
                    Case V10toV100
                        If VidTableCode = 0 Then
                            DecodeMsg = "0.000" & pmbCommand.Unit
                        ElseIf VidTableCode <= 206 Then
                            DecodeMsg = Format(0.5 + (VidTableCode - 1) * 0.01, "0.000") & pmbCommand.Unit
                        Else
                            DecodeMsg = "Invalid VID code"
                        End If
                    ' Code 1 is 0.250 and each step adds 0.005. 100 gives 0.25 + 99 × 0.005 =
                    ' 0.745, with no upper bound checked.
                    Case V10toV50
                        ''VR12.5
                        If VidTableCode = 0 Then
                            DecodeMsg = "0.000" & pmbCommand.Unit
                        Else
                            DecodeMsg = Format(0.25 + (VidTableCode - 1) * 0.005, "0.000") & pmbCommand.Unit
                        End If
                    ' A plain multiple: 100 × 0.00625 = 0.625.
                    Case 2
                        If VidTableCode = 0 Then
                            DecodeMsg = "0.000" & pmbCommand.Unit
                        Else
                            DecodeMsg = Format(VidTableCode * 0.00625, "0.000") & pmbCommand.Unit
                        End If
                    ' Code 1 is 0.200 and each step adds 0.010. 100 gives 0.2 + 0.99 = 1.190.
                    ' Table values other than 0 to 3 leave the text Nothing.
                    Case 3
                        If VidTableCode = 0 Then
                            DecodeMsg = "0.000" & pmbCommand.Unit
                        Else
                            DecodeMsg = Format(0.2 + (VidTableCode - 1) * 0.01, "0.000") & pmbCommand.Unit
                        End If
                End Select
            Case "Linear Format"

                'General linear format
                BinaryData = Hex2Bin(data, -1)
                Dim Exponent = Sbin2Sng(BinaryData.Substring(0, 5))
                Current = Sbin2Sng(BinaryData.Substring(5)) * (2 ^ Exponent)
                ' The table's DecimalPlaces picks the format, from 0 to 3 places; any other count
                ' shows a whole number.
                Select Case pmbCommand.DecimalPlaces
                    Case 0
                        DecodeMsg = Format(Current, "0") & pmbCommand.Unit
                    Case 1
                        DecodeMsg = Format(Current, "0.0") & pmbCommand.Unit
                    Case 2
                        DecodeMsg = Format(Current, "0.00") & pmbCommand.Unit
                    Case 3
                        DecodeMsg = Format(Current, "0.000") & pmbCommand.Unit
                    Case Else
                        DecodeMsg = Format(Current, "0") & pmbCommand.Unit
                End Select

            Case "Direct"
                ' Raw signed value times Delta, always shown with two decimals whatever
                ' DecimalPlaces says.
                Current = Sbin2Sng(Hex2Bin(data, -1)) * pmbCommand.Delta
                DecodeMsg = Format(Current, "0.00") & pmbCommand.Unit


            Case "CommonTxt"
                DecodeMsg = "0x" & data

            Case Else
                DecodeMsg = "0x" & data
        End Select

        Return DecodeMsg
    End Function

    ''' <summary>
    ''' Flips the clicked label between "0" and "1"; any other text becomes "0". The change stays on
    ''' screen only until Write, where UpdatePMBusRegister rebuilds the byte from the labels.
    ''' </summary>
    Private Sub lblControlBit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lbl As Label
        lbl = sender
        If lbl.Text = "0" Then
            lbl.Text = "1"
        Else
            lbl.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Waits for running bus work by pumping messages, so timer ticks and other handlers keep
    ''' running meanwhile. It then reads only the selected command and reloads the editor, showing
    ''' the Ok image on status 0 and the Close image on any other status or an exception.
    ''' </summary>
    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim ret As Integer

        Do While PMBusBusy
            Application.DoEvents()
        Loop

        PMBusBusy = True
        picRead.Image = Nothing
        picWrite.Image = Nothing
        Try

            ret = ReadOpusPMBusRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedPMBusCommand, False)
            If ret = 0 Then
                UpdateControl()
                picRead.Image = My.Resources.Ok
            Else
                picRead.Image = My.Resources.Close
            End If

        Catch ex As Exception
            picRead.Image = My.Resources.Close
        End Try
        btnRead.BackColor = Color.White
        ' Cleared after the Try block, so the flag is released whether the read returned, failed
        ' or threw.
        PMBusBusy = False
    End Sub

    ''' <summary>
    ''' Encodes the editor into the cache and writes the selected command. On success it raises the
    ''' "Opus" notification and re-reads all registers through ReadOnce. ret then holds the re-read
    ''' status, so the read icon reflects it. If the write fails, ret stays non-zero and both icons
    ''' show Close.
    ''' </summary>
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        Dim ret As Integer
        Do While PMBusBusy = True
            Application.DoEvents()
        Loop

        PMBusBusy = True
        Try
            ' Runs first so WritePMBusRegister sends the values just taken from the panel rather
            ' than the last values read.
            UpdatePMBusRegister()
            picRead.Image = Nothing
            picWrite.Image = Nothing

            ret = WritePMBusRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedPMBusCommand, False)
            If ret = 0 Then
                picWrite.Image = My.Resources.Ok
                ' This form listens to the same notification through RegisterUpdate, so
                ' RefreshForm runs as part of this call.
                frmMain.NotifyPropertyChanged("Opus")
                ret = ReadOnce()

            Else
                picWrite.Image = My.Resources.Close
            End If

            If ret = 0 Then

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
    ''' The reverse of UpdateControl. It builds hex strings from the panel into PMBusData for the
    ''' selected command, per loop, or into loops 0 and 1 only for single-value commands. It changes
    ''' only the cache; WritePMBusRegister sends it. Formats and commands without a case leave the
    ''' cache untouched.
    ''' </summary>
    Private Sub UpdatePMBusRegister()
        Dim i As Integer
        Dim j As Integer
        Dim nData As String
        Dim VoutModeValue As Integer
        Dim Exponent As Integer

        Dim lp0_vid_table As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Opus.LP0_VID_TABLE)
        Dim lp1_vid_table As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Opus.LP1_VID_TABLE)

        Dim VIDTABLE() As Integer = {lp0_vid_table, lp1_vid_table}

        Select Case SelectedPMBusCommand.Format
            Case "Control Bits"
                ' Reads bit 7 first so the string is most significant bit first; labels 7 and 0 at
                ' 1 give "10000001", which is "81".
                For i = 0 To 2
                    nData = ""
                    For j = 0 To 7
                        nData = nData & lblControlBit(i, 7 - j).Text
                    Next
                    Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code) = Bin2Hex(nData)
                Next
            Case "Send Byte"
            Case "VID Table"
                ' The field's value becomes two hex digits; 100 becomes "64", and small values are
                ' left-padded, so 10 becomes "0A".
                For i = 0 To 2
                    VoutModeValue = Convert.ToInt32(nudLoop(i).Value)
                    Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code) = Int2Hex(Convert.ToInt32(nudLoop(i).Value)).PadLeft(2, "0")
                Next
            Case "Linear Format"
                For i = 0 To 2

                    Select Case SelectedPMBusCommand.Command
                        ' Each command has a fixed exponent, and nData starts with that exponent
                        ' as five two's-complement bits (00000 = 0, 11111 = -1, 11110 = -2, 11101
                        ' = -3, 11100 = -4, 11000 = -8). The mantissa is value / 2^exponent,
                        ' rounded on assignment to the Integer. VIN_ON at 12 gives 12 × 8 = 96.
                        Case PMB_VOUT_TRANSITION_RATE, "IOUT_OC_FAULT_LIMIT", "IOUT_OC_WARN_LIMIT", "OT_FAULT_LIMIT", "OT_WARN_LIMIT"
                            Exponent = 0
                            nData = "00000"
                            VoutModeValue = nudLoop(i).Value / (2 ^ Exponent)

                        Case PMB_IIN_OC_WARN_LIMIT
                            Exponent = -1
                            nData = "11111"
                            VoutModeValue = ucCommonNud.nudLoop.Value / (2 ^ Exponent)

                        Case "IOUT_CAL_OFFSET"
                            Exponent = -2
                            nData = "11110"
                            VoutModeValue = nudLoop(i).Value / (2 ^ Exponent)
                        Case PMB_VIN_ON, PMB_VIN_OFF, PMB_VIN_OV_FAULT_LIMIT, PMB_VIN_UV_FAULT_LIMIT
                            Exponent = -3
                            nData = "11101"
                            VoutModeValue = ucCommonNud.nudLoop.Value / (2 ^ Exponent)

                        Case PMB_MAX_DUTY, PMB_TON_DELAY
                            Exponent = -4
                            nData = "11100"
                            VoutModeValue = nudLoop(i).Value / (2 ^ Exponent)
                        Case PMB_VOUT_OV_FAULT_LIMIT, PMB_VOUT_UV_FAULT_LIMIT
                            Exponent = -8
                            nData = "11000"
                            VoutModeValue = nudLoop(i).Value / (2 ^ Exponent)
                        ' A coarser exponent keeps the mantissa near or below 1000: 2 × 2^5 = 64,
                        ' while 1.99 × 2^9 ≈ 1019 and 0.122 × 2^13 ≈ 999. The prefixes 11011,
                        ' 10111 and 10011 are -5, -9 and -13.
                        Case "VOUT_DROOP"
                            If nudLoop(i).Value >= 2 Then
                                Exponent = -5
                                nData = "11011"
                            ElseIf nudLoop(i).Value >= 0.123 Then
                                Exponent = -9
                                nData = "10111"
                            Else
                                Exponent = -13
                                nData = "10011"
                            End If
                            VoutModeValue = nudLoop(i).Value / (2 ^ Exponent)
                    End Select
                    ' The mantissa is appended as eleven bits after the five exponent bits, giving
                    ' the sixteen characters split below.
                    nData &= Int2Bin(VoutModeValue, 11)
                    ' The bits are split into two bytes, high byte first: 1110100001100000 becomes
                    ' "E8" & "60", that is "E860".
                    Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code) = Bin2Hex(nData.Substring(0, 8)) & Bin2Hex(nData.Substring(8, 8))
                Next
            Case "Direct"
                For i = 0 To 2
                    ' Value divided by the step, then stored as an Integer: 1.23 / 0.01 = 123,
                    ' which is then written as hex.
                    VoutModeValue = Decimal.Divide(nudLoop(i).Value, nudLoop(i).Increment)
                    nData = Bin2Hex(Int2Bin(VoutModeValue, -1))
                    Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code) = nData
                Next
            Case "Status Byte"
                For i = 0 To 2
                    ' Clear Fault writes FF to every loop of the selected status command.
                    Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code) = "FF"
                Next
            Case "read only"
            Case "CommonTxt"
                ' The typed hex text goes to loops 0 and 1 exactly as entered, without padding.
                Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = ucCommonTxt.txtBox.Text
                Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(1, SelectedPMBusCommand.Code) = ucCommonTxt.txtBox.Text
            Case "Varies"
                Select Case SelectedPMBusCommand.Command
                    Case PMB_OPERATION
                        ' The inverse of UpdateControl's decode: index 2 becomes "94" (10010100),
                        ' which reads back as index 2. No selection writes "00", which is off.
                        For i = 0 To 2
                            Select Case cboLoop(i).SelectedIndex
                                Case 0
                                    nData = "00"
                                Case 1
                                    nData = "80"
                                Case 2
                                    nData = "94"
                                Case 3
                                    nData = "98"
                                Case 4
                                    nData = "A4"
                                Case 5
                                    nData = "A8"
                                Case Else
                                    nData = "00"
                            End Select
                            Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code) = nData
                        Next
                    Case PMB_ON_OFF_CONFIG
                        For i = 0 To 2
                            ' Builds "000", then three mode bits, then the EN bit, then a final 1.
                            ' Mode index 1 with EN logic index 0 gives 00011001, "19", which
                            ' UpdateControl reads back as those same indexes.
                            nData = "000"

                            Select Case cboOnOffConfig(i).SelectedIndex
                                Case 0
                                    nData = nData & "000"
                                Case 1
                                    nData = nData & "110"
                                Case 2
                                    nData = nData & "101"
                                Case 3
                                    nData = nData & "111"
                                Case Else
                                    nData = nData & "000"
                            End Select
                            If cboEnLogic(i).SelectedIndex = 0 Then
                                nData = nData & "01"
                            Else
                                nData = nData & "11"
                            End If
                            nData = Bin2Hex(nData).PadLeft(2, "0")
                            Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code) = nData
                        Next
                    ' A single value is written to loops 0 and 1; no selection writes "00".
                    Case PMB_WRITE_PROTECT
                        Select Case ucCommonCbo.cboLoop.SelectedIndex
                            Case 0
                                nData = "00"
                            Case 1
                                nData = "20"
                            Case 2
                                nData = "40"
                            Case 3
                                nData = "80"
                            Case Else
                                nData = "00"
                        End Select
                        Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = nData
                        Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(1, SelectedPMBusCommand.Code) = nData
                    Case PMB_VOUT_MODE
                        For i = 0 To 2
                            ' No selection writes "21", the same as index 0.
                            Select Case cboLoop(i).SelectedIndex
                                Case 0
                                    nData = "21"
                                Case 1
                                    nData = "22"
                                Case Else
                                    nData = "21"
                            End Select
                            Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code) = nData
                        Next

                    Case PMB_TON_DELAY
                        Dim TonDelayCode() As String = {"E801", "E803", "E805", "E806", "E808", "E809", "E80B", "E80D", "E810", "E813", "E816", "E819", "E820", "E826", "E82D", "E833", "E840", "E84D", "E859", "E866", "E880", "E899", "E8B3", "E8CD", "E900", "E933", "E966", "E999", "EA00", "EA66", "EACD"}
                        For i = 0 To 2
                            ' A loop with no selection keeps its previously cached code, so only
                            ' chosen loops change.
                            If cboLoop(i).SelectedIndex = -1 Then Continue For
                            Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code) = TonDelayCode(cboLoop(i).SelectedIndex)
                        Next

                    Case PMB_VOUT_OV_FAULT_LIMIT
                        Dim VoutOVFaultLimitData() As Single = {1.2, 1.5, 1.8, 2.1, 2.4, 2.8, 3.1, 3.45}
                        Exponent = -8
                        For i = 0 To 2
                            ' The chosen limit times 256: 1.5 × 256 = 384, written after the
                            ' exponent prefix 11000 (-8).
                            VoutModeValue = VoutOVFaultLimitData(cboLoop(i).SelectedIndex) / (2 ^ Exponent)
                            nData = "11000" & Int2Bin(VoutModeValue, 11)
                            Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code) = Bin2Hex(nData.Substring(0, 8)) & Bin2Hex(nData.Substring(8, 8))
                        Next
                    Case PMB_VOUT_UV_FAULT_LIMIT
                        Dim VoutUVFaultLimitData() As Single = {0.1, 0.2, 0.3, 0.4, 0.5, 0.6, 0.7, 0.8}
                        Exponent = -8
                        For i = 0 To 2
                            If cboLoop(i).SelectedIndex = -1 Then Continue For
                            ' 0.3 × 256 = 76.8, rounded to 77. That reads back as 77 / 256 ≈
                            ' 0.3008, which rounds to 0.3 and selects index 2 again.
                            VoutModeValue = VoutUVFaultLimitData(cboLoop(i).SelectedIndex) / (2 ^ Exponent)
                            nData = "11000" & Int2Bin(VoutModeValue, 11)
                            Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code) = Bin2Hex(nData.Substring(0, 8)) & Bin2Hex(nData.Substring(8, 8))
                        Next
                    Case PMB_VOUT_OV_FAULT_RESPONSE, PMB_VOUT_UV_FAULT_RESPONSE, PMB_OT_FAULT_RESPONSE, PMB_VIN_OV_FAULT_RESPONSE
                        ' The codes match UpdateControl's patterns: 80 is 10000000 and B9 is
                        ' 10111001. No selection writes "00", no shutdown.
                        Select Case ucCommonCbo.cboLoop.SelectedIndex
                            Case 0 'No shutdown
                                nData = "00"
                            Case 1 'Latched shutdown
                                nData = "80"
                            Case 2 'Hiccup mode
                                nData = "B9"
                            Case Else
                                nData = "00"
                        End Select
                        Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = nData
                        Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(1, SelectedPMBusCommand.Code) = nData
                    Case PMB_IOUT_OC_FAULT_RESPONSE
                        Select Case ucCommonCbo.cboLoop.SelectedIndex
                            Case 0 'No shutdown
                                nData = "00"
                            Case 1 'Latched shutdown
                                nData = "C0"
                            Case 2 'Hiccup mode
                                nData = "F9"
                            Case Else
                                nData = "00"
                        End Select
                        Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = nData
                        Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(1, SelectedPMBusCommand.Code) = nData
                    Case PMB_VIN_UV_FAULT_RESPONSE
                        For i = 0 To 2
                            ' Written to all three loops, unlike the other response commands,
                            ' which write loops 0 and 1 only.
                            Select Case ucCommonCbo.cboLoop.SelectedIndex
                                Case 0 'Hiccup mode
                                    nData = "B9"
                                Case Else
                                    nData = "00"
                            End Select
                            Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code) = nData
                        Next
                    Case PMB_MFR_SPECIFIC_08
                        For i = 0 To 2
                            ' The combo index itself is the register value, so index 5 writes
                            ' "05", which UpdateControl reads back as 5 Mod 8 = 5.
                            nData = Hex(cboLoop(i).SelectedIndex).PadLeft(2, "0")
                            Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(i, SelectedPMBusCommand.Code) = nData
                        Next

                    Case "MFR_SPECIFIC_10"
                        ' Sixteen bits: a leading 0, the enable bit, three window bits, the mask
                        ' bit and ten threshold bits, 1 + 1 + 3 + 1 + 10. With enable on, window
                        ' 3, mask off and threshold 100, the result is 0101100001100100, "5864".
                        nData = "0"
                        nData &= Bln2Str(ucMfrSpecific10.chkImaxEventEnable.Checked)
                        nData &= Int2Bin(Convert.ToInt32(ucMfrSpecific10.nudIoutAcqWindow.Value), 3)
                        nData &= Bln2Str(ucMfrSpecific10.radMask.Checked)
                        nData &= Int2Bin(Convert.ToInt32(ucMfrSpecific10.nudIoutAlertThresh.Value), 10)
                        nData = Bin2Hex(nData)
                        Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = nData
                        Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PMBusData(1, SelectedPMBusCommand.Code) = nData
                    Case Else

                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Starting continuous updates disables Read Once and starts the timer; stopping does the
    ''' reverse. The button caption records which state is active.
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

End Class
