''' <summary>
''' Windows form that reads, shows and writes PMBus command values for the selected device, keeping
''' every value as hex text in the device's PMBusData table, indexed by command code. Bus reads
''' through MalibuR1Module fill that table. ReadOnce or the timer then copy decoded values into the
''' summary list, UpdateStatus colours the status-bit labels, and UpdateControl loads the editor for
''' the command chosen in the combo box. Writing runs the other way: UpdatePMBusRegister encodes the
''' editor into the table, the module sends it, the form reads back and mirrors the result into the
''' device Buffer, and it raises the main form's MalibuR1 change so listening views refresh.
''' Choosing a command must run SetupControl before UpdateControl, and the PMBusBusy flag keeps
''' timer reads, single reads and writes from overlapping.
''' </summary>
Public Class MalibuR1PMBus
    ''' <summary>
    ''' Loop A status-word bit cells from ucStatusWord, indexed by bit number so lblWord(15) is the
    ''' top bit; UpdateControl paints each one white or salmon.
    ''' </summary>
    Private lblWord(15) As Label
    ''' <summary>
    ''' Coloured bit cells of ucStatusByte, indexed by bit number; UpdateControl paints them for
    ''' whichever status byte is selected.
    ''' </summary>
    Private lblByte(7) As Label
    ''' <summary>
    ''' Caption labels beside the status-byte cells; SetupControl rewrites their text for each
    ''' status command, with element 7 naming bit 7.
    ''' </summary>
    Private lblStatusByte(7) As Label
    ''' <summary>
    ''' Editable bit labels of the loop A control byte; each click toggles 0/1, and
    ''' UpdatePMBusRegister reads the eight captions back as the byte to write.
    ''' </summary>
    Private lblControlBit(7) As Label
    Private lblControlBitB(7) As Label
    Private lblStatusCheck(7) As Label
    ''' <summary>
    ''' Layout scale factors multiplied into the sizes and positions of controls created at runtime;
    ''' at 1.0 every coordinate is a plain pixel.
    ''' </summary>
    Private xUnit As Single = 1.0
    Private yUnit As Single = 1.0
    ''' <summary>
    ''' Editor panels are created once and added at the same spot in Load; SetupControl shows the
    ''' ones that suit the selected command format and hides the rest.
    ''' </summary>
    Private ucVoutFaultResponse As New VoutFaultResponseUC
    Private ucNumericUpDown As New NumericUpDownUC
    Private ucControlBits As New ControlBitsUC
    Private ucStatusByte As New StatusByteAUC
    Private ucStatusWord As New StatusWordAUC
    Private ucCapability As New CapabilityUC
    Private ucCommonCbo As New CommonCboUC
    Private ucCommonNud As New CommonNudUC
    Private ucCommonTxt As New CommonTxtUC
    Private ucOnOffConfig As New OnOffConfigAUC
    Private ucSmbAlertMask As New SmbAlertMaskUC
    ''' <summary>
    ''' Shared guard that keeps bus traffic serial. The timer and the Read Once button skip their
    ''' work while it is set, and the Read and Write buttons wait for it to clear before claiming
    ''' it.
    ''' </summary>
    Private PMBusBusy As Boolean = False

    'Status labels
    Private lblStatusInput(7) As Label
    ''' <summary>
    ''' Status-panel labels built by AddStatusLabel, one per bit and indexed by bit number;
    ''' UpdateStatus turns a label red when its bit is set and black otherwise.
    ''' </summary>
    Private lblStatusIout(7) As Label
    Private lblStatusVout(7) As Label
    ''' <summary>
    ''' Sixteen labels for STATUS_WORD: bits 15 to 8 fill the upper block of the middle column and
    ''' bits 7 to 0 the block below it.
    ''' </summary>
    Private lblStatusWord(15) As Label
    Private lblStatusTemp(7) As Label
    Private lblStatusCML(7) As Label
    Private lblStatusMFR(7) As Label
    ''' <summary>
    ''' Container for the status labels; Load points it at the designer panel before AddStatusLabel
    ''' runs, because that method adds every label to it.
    ''' </summary>
    Private pnlStatus As Panel

    Private Const CONST_CML As String = "CML"
    Private Const CONST_TEMPERATURE As String = "TEMPERATURE"
    Private Const CONST_INPUT As String = "INPUT"
    Private Const CONST_IOUT As String = "IOUT"
    Private Const CONST_MFR_SPECIFIC As String = "MFR_SPECIFIC"
    Private Const CONST_VOUT As String = "VOUT"
    Private Const CONST_WORD As String = "WORD"
    Private Const CONST_BYTE As String = "BYTE"

    'Malibu R1 Status bit
    Private StatusWord() As String = _
        {"Vout Fault/Warning", _
        "Iout Fault/Warning", _
        "Vin Fault/Warning", _
        "Not Supported", _
        "Negated Power Good", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "No Power to Output", _
        "OOVP Fault/Warning", _
        "OCP Fault/Warning", _
        "VIN_UV Fault/Warning", _
        "OTP Fault", _
        "CML Fault", _
        "None of Above"}

    Private StatusByte() As String = _
        {"Not Supported", _
        "No Power to Output", _
        "OOVP Fault/Warning", _
        "OCP Fault/Warning", _
        "VIN_UV Fault/Warning", _
        "OTP Fault", _
        "CML Fault", _
        "None of Above"}

    ''' <summary>
    ''' Captions read by AddStatusLabel, with element 0 for bit 7 and element 7 for bit 0, so the
    ''' array reads top to bottom in the same order the panel shows it.
    ''' </summary>
    Private StatusVout() As String = _
        {"VOUT_OV_FAULT", _
        "Not Supported", _
        "Not Supported", _
        "VOUT_UV_FAULT", _
        "VOUT_MAX Warning", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported"}

    ''' <summary>
    ''' Same top-to-bottom order as StatusVout: element 0 captions bit 7 of the IOUT status byte.
    ''' </summary>
    Private StatusIout() As String = _
        {"IOUT OC Fault", _
        "Not Supported", _
        "IOUT OC Warning", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported"}

    Private StatusInput() As String = _
        {"VIN_OV_FAULT", _
        "Not Supported", _
        "VIN_UV_WARNING", _
        "Not Supported", _
        "Off due to VIN_UV ", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported"}

    Private StatusTemp() As String = _
        {"OT Fault", _
        "OT Warning", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported"}

    ''' <summary>
    ''' Element 0 captions bit 7 of the CML status byte, which is shown in the lower block of the
    ''' right column.
    ''' </summary>
    Private StatusCml() As String = _
        {"Invalid/Unsupported Cmd", _
        "Range Error on Data", _
        "PEC Fault Detected", _
        "CRC or OTP Fault", _
        "Not Supported", _
        "Not Supported", _
        "i2c Read/Write Fault", _
        "Not Supported"}

    Private StatusMfrSpecific() As String = _
        {"Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported", _
        "Not Supported"}

    'Malibu  R1 PMBus Commands
    Private Const PMB_OPERATION As String = "OPERATION"
    ''' <summary>
    ''' Command names compared with the Command field of the selected or iterated command entry;
    ''' each must match that field's text exactly, because the Select Case branches in SetupControl,
    ''' UpdateControl, PMBusDecode and UpdatePMBusRegister test them as strings.
    ''' </summary>
    Private Const PMB_WRITE_PROTECT As String = "WRITE_PROTECT"
    Private Const PMB_ON_OFF_CONFIG As String = "ON_OFF_CONFIG"
    Private Const PMB_CAPABILITY As String = "CAPABILITY"
    Private Const PMB_SMBALERT_MASK As String = "SMBALERT_MASK"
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
    ''' Set only at the end of Load, so VisibleChanged does not refresh the form while Load is still
    ''' wiring controls.
    ''' </summary>
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' WithEvents reference to the main form; its PropertyChanged event drives
    ''' RegisterUpdate_Event, including the change that btnWrite_Click raises itself.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' Snapshot of the global selection, taken by RefreshForm. Every read, write and decode on this
    ''' form uses these two fields rather than the globals, so the form stays on one device until
    ''' the next refresh.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0
    ''' <summary>
    ''' Path used by the save dialog to preset the folder and file name, when it is not empty.
    ''' </summary>
    Private recentlyLoadedRegMap As String
    Private recentlyLoadedHexFile As String

    ''' <summary>
    ''' Refreshes the form when the main form reports a change named MalibuR1; any other property
    ''' name is ignored.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "MalibuR1" Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Reads the device again each time the hidden form is shown; FormLoaded keeps this from
    ''' running during the first Load.
    ''' </summary>
    Private Sub MalibuR1PMBus_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Builds the form at load time, in an order where each step needs the one before it. It wires
    ''' the label arrays, stacks the editor panels at one location, fills the command combo and
    ''' creates the summary list, builds the status labels, reads the device, and finally selects
    ''' the first command. The summary list and status panel must exist before RefreshForm, which
    ''' fills the list through PopulateSummary and colours the labels through UpdateStatus.
    ''' </summary>
    Private Sub PMBusLoop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The arrays index the designer labels by bit number, so later loops can address bit 7−i
        ' from string position i.
        lblControlBit(7) = ucControlBits.lblLoopAControlBit7
        lblControlBit(6) = ucControlBits.lblLoopAControlBit6
        lblControlBit(5) = ucControlBits.lblLoopAControlBit5
        lblControlBit(4) = ucControlBits.lblLoopAControlBit4
        lblControlBit(3) = ucControlBits.lblLoopAControlBit3
        lblControlBit(2) = ucControlBits.lblLoopAControlBit2
        lblControlBit(1) = ucControlBits.lblLoopAControlBit1
        lblControlBit(0) = ucControlBits.lblLoopAControlBit0

        lblControlBitB(7) = ucControlBits.lblLoopBControlBit7
        lblControlBitB(6) = ucControlBits.lblLoopBControlBit6
        lblControlBitB(5) = ucControlBits.lblLoopBControlBit5
        lblControlBitB(4) = ucControlBits.lblLoopBControlBit4
        lblControlBitB(3) = ucControlBits.lblLoopBControlBit3
        lblControlBitB(2) = ucControlBits.lblLoopBControlBite2
        lblControlBitB(1) = ucControlBits.lblLoopBControlBit1
        lblControlBitB(0) = ucControlBits.lblLoopBControlBit0

        lblWord(15) = ucStatusWord.lblLoopAWord15
        lblWord(14) = ucStatusWord.lblLoopAWord14
        lblWord(13) = ucStatusWord.lblLoopAWord13
        lblWord(12) = ucStatusWord.lblLoopAWord12
        lblWord(11) = ucStatusWord.lblLoopAWord11
        lblWord(10) = ucStatusWord.lblLoopAWord10
        lblWord(9) = ucStatusWord.lblLoopAWord9
        lblWord(8) = ucStatusWord.lblLoopAWord8
        lblWord(7) = ucStatusWord.lblLoopAWord7
        lblWord(6) = ucStatusWord.lblLoopAWord6
        lblWord(5) = ucStatusWord.lblLoopAWord5
        lblWord(4) = ucStatusWord.lblLoopAWord4
        lblWord(3) = ucStatusWord.lblLoopAWord3
        lblWord(2) = ucStatusWord.lblLoopAWord2
        lblWord(1) = ucStatusWord.lblLoopAWord1
        lblWord(0) = ucStatusWord.lblLoopAWord0

        lblByte(7) = ucStatusByte.lblLoopAbyte7
        lblByte(6) = ucStatusByte.lblLoopAbyte6
        lblByte(5) = ucStatusByte.lblLoopAbyte5
        lblByte(4) = ucStatusByte.lblLoopAbyte4
        lblByte(3) = ucStatusByte.lblLoopAbyte3
        lblByte(2) = ucStatusByte.lblLoopAbyte2
        lblByte(1) = ucStatusByte.lblLoopAbyte1
        lblByte(0) = ucStatusByte.lblLoopAbyte0

        lblStatusByte(7) = ucStatusByte.lblStatusByte7
        lblStatusByte(6) = ucStatusByte.lblStatusByte6
        lblStatusByte(5) = ucStatusByte.lblStatusByte5
        lblStatusByte(4) = ucStatusByte.lblStatusByte4
        lblStatusByte(3) = ucStatusByte.lblStatusByte3
        lblStatusByte(2) = ucStatusByte.lblStatusByte2
        lblStatusByte(1) = ucStatusByte.lblStatusByte1
        lblStatusByte(0) = ucStatusByte.lblStatusByte0

        lblStatusCheck(7) = ucStatusByte.lblStatusByte7
        lblStatusCheck(6) = ucStatusByte.lblStatusByte6
        lblStatusCheck(5) = ucStatusByte.lblStatusByte5
        lblStatusCheck(4) = ucStatusByte.lblStatusByte4
        lblStatusCheck(3) = ucStatusByte.lblStatusByte3
        lblStatusCheck(2) = ucStatusByte.lblStatusByte2
        lblStatusCheck(1) = ucStatusByte.lblStatusByte1
        lblStatusCheck(0) = ucStatusByte.lblStatusByte0

        ' ---------------------------- ADD USER CONTROL TO THIS MODULE LEVEL -------------------------------------------------------'
        Dim i As Integer
        ' Only the loop A control bits toggle on click; their captions are what
        ' UpdatePMBusRegister encodes.
        For i = 0 To 7
            AddHandler lblControlBit(i).Click, AddressOf lblControlBit_Click
        Next
        ' for control bits
        ucControlBits.Location = New Point(12, 50)
        ' Every editor panel sits at (12, 50), so the panels overlap; SetupControl decides which
        ' of them is visible.
        Me.Controls.Add(ucControlBits)

        ' for status byte
        ucStatusByte.Location = New Point(12, 50)
        Me.Controls.Add(ucStatusByte)

        ' For status word
        ucStatusWord.Location = New Point(12, 50)
        Me.Controls.Add(ucStatusWord)

        ' For On Off Config
        ucOnOffConfig.Location = New Point(12, 50)
        Me.Controls.Add(ucOnOffConfig)

        ' For Capability
        ucCapability.Location = New Point(12, 50)
        Me.Controls.Add(ucCapability)

        ' For Common CBO
        ucCommonCbo.Location = New Point(12, 50)
        Me.Controls.Add(ucCommonCbo)

        ' For Common NUD
        ucCommonNud.Location = New Point(12, 50)
        Me.Controls.Add(ucCommonNud)

        ' For Common TXT
        ucCommonTxt.Location = New Point(12, 50)
        Me.Controls.Add(ucCommonTxt)

        ' For Smb Alert Mask
        ucSmbAlertMask.Location = New Point(12, 50)
        Me.Controls.Add(ucSmbAlertMask)

        ' for vout fault reponse
        ucVoutFaultResponse.Location = New Point(12, 50)
        Me.Controls.Add(ucVoutFaultResponse)

        ' The combo starts in code order, which also sets the sort button caption to A-Z.
        LoadPMBusCommandByCode()
        ' Creates the list view that PopulateSummary and the read loops address by row index.
        AddlvwSummary()

        ' pnlStatus must be set before AddStatusLabel adds labels to it.
        pnlStatus = pnlLoopAStatus
        AddStatusLabel()

        ' Reads the device and fills the summary before any command is selected.
        RefreshForm()
        ' Setting index 0 fires cboPMBcommand_SelectedIndexChanged, which runs SetupControl and
        ' UpdateControl for the first command.
        cboPMBcommand.SelectedIndex = 0
        SelectedPMBusCommand = MalibuR1PMBusCommandByCode(0)
        ' Set last, so later VisibleChanged events refresh the form.
        FormLoaded = True
    End Sub

    ' required to prevent flickering replace this sub to access the CreateParams property
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            ' Read when the window handle is created, so the extended style applies to the form
            ' and its composited painting covers the child controls.
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000     ' Turn on WS_EX_COMPOSITED
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Turns a user close into a hide, so the form and its state stay alive for the next show.
    ''' Windows shutdown, an application exit call and the owner closing are let through, and Hide
    ''' also runs on those paths before the form goes away.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If Not (e.CloseReason = CloseReason.WindowsShutDown OrElse _
                e.CloseReason = CloseReason.ApplicationExitCall OrElse _
                e.CloseReason = CloseReason.FormOwnerClosing) Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    Private Sub RefreshForm()
        ' With no device selected the form keeps showing the device it last showed.
        If GlobalVariables.SelectedDeviceIndex = -1 Then Exit Sub
        ' Copying the globals here pins later handlers to this device until the next refresh.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If GlobalVariables.Use8BitAddress Then
            ' The title shows the address as at least two hex digits. For example, address 10 is
            ' shown as "0x0A", and as "0x14" in 8-bit form.
            Me.Text = "PMBus - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
        Else
            ' Without 8-bit addressing the stored 7-bit address is shown as it is, so the same
            ' device reads 0x0A here.
            Me.Text = "PMBus - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If
        ' The summary rows are rebuilt before ReadOnce, because ReadOnce writes into them by row
        ' index.
        PopulateSummary()

        ' If PMBus is supported then read register first.
        If ReadOnce() = 0 Then
            ' The editor and status labels are updated only when ReadOnce reports 0, so a failed
            ' read leaves them showing earlier values.
            UpdateControl()
            UpdateStatus()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the summary list with one row per command whose Type contains R, in code order.
    ''' Each row holds the code as two hex digits, the name and an empty Value cell that is filled
    ''' later. Under SMBALERT_MASK it inserts five extra rows with an empty Code cell, one per
    ''' status register whose mask byte the read loops show. This row layout must stay in step with
    ''' ReadOnce and tmrPMBus_Tick, which walk the same list with the same filter and count rows by
    ''' position.
    ''' </summary>
    Public Sub PopulateSummary()
        Dim Index, Row As Integer
        Dim StrCode As String
        Dim item As ListViewItem
        ' Alternating row shades; Row flips between 0 and 1 after each command row.
        Dim backColors() As Color = {Color.White, Color.FromArgb(222, 252, 222)}

        Row = 0
        ' Captions for the five rows under SMBALERT_MASK, in the same order as the stored entries
        ' 122 to 126 that the read loops show beneath them.
        Dim VoutStatus() As String = {"STATUS_VOUT", "STATUS_IOUT", "STATUS_INPUT", "STATUS_TEMPERATURE", "STATUS_CML"}

        lvwSummary.Items.Clear()
        For Each PMBusCommand As GlobalVariables.stPMBusCommand In MalibuR1PMBusCommandByCode
            If PMBusCommand.Type.Contains("R") Then ' Only Add Read
                ' For example, code 27 becomes 1B and code 1 becomes 01.
                StrCode = Hex(PMBusCommand.Code).PadLeft(2, "0")
                item = lvwSummary.Items.Add(StrCode)
                item.SubItems.Add(PMBusCommand.Command)
                item.BackColor = backColors(Row)
                item.SubItems(0).BackColor = backColors(Row)
                item.SubItems(1).BackColor = backColors(Row)
                Row = (Row + 1) Mod 2
                If PMBusCommand.Command = PMB_SMBALERT_MASK Then
                    ' The five inserted rows get no shade of their own, so they keep the list's
                    ' default background.
                    For Index = 0 To 4
                        item = lvwSummary.Items.Add("")
                        item.SubItems.Add(VoutStatus(Index))
                        item.SubItems.Add("")
                    Next
                    ' Shading restarts at the second colour after the inserted block.
                    Row = 1
                Else
                    ' The SMBALERT_MASK row itself gets no third cell. The read loops step over
                    ' that row, which is why they never touch SubItems(2) on it.
                    item.SubItems.Add("")
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Creates the summary list at runtime and places it in pnlPMBusList.
    ''' </summary>
    Private Sub AddlvwSummary()
        Dim lvwSummary As New FlickerFreeListView

        lvwSummary.Columns.Add("Code", 37, HorizontalAlignment.Center)
        lvwSummary.Columns.Add("Command", 179, HorizontalAlignment.Center)
        lvwSummary.Columns.Add("Value", 309, HorizontalAlignment.Center)

        lvwSummary.Location = New Point(0, 0)
        lvwSummary.Name = "lvwSummary"
        ' At the default units this is 550 by 433 pixels, and the three column widths add up to
        ' 525.
        lvwSummary.Size = New Size(550 * xUnit, 433 * yUnit)
        lvwSummary.View = System.Windows.Forms.View.Details
        lvwSummary.FullRowSelect = True
        lvwSummary.GridLines = True
        lvwSummary.HeaderStyle = ColumnHeaderStyle.Nonclickable

        ' Assigning to the WithEvents field is what hooks lvwSummary_click to this list.
        Me.lvwSummary = lvwSummary
        pnlPMBusList.Controls.Add(lvwSummary)
    End Sub

    Private WithEvents lvwSummary As FlickerFreeListView

    ''' <summary>
    ''' Clicking a summary row selects the same command in the combo box, which fires the combo
    ''' handler and loads the editor. Rows with an empty code are the five status rows under
    ''' SMBALERT_MASK, so they select that command. The position is counted through the list that
    ''' matches the combo's current order: ByName when the sort button reads 123 and ByCode
    ''' otherwise. It lands on the right combo item only while the loaders' customer filter left out
    ''' no entry ahead of the match. Any exception clears the selection instead.
    ''' </summary>
    Private Sub lvwSummary_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwSummary.Click
        Dim Code As Integer
        Dim Index As Integer = 0
        Dim cmdCode As String

        Try
            If lvwSummary.SelectedItems.Count > 0 Then
                cmdCode = lvwSummary.SelectedItems(0).SubItems(0).Text
                If cmdCode = "" Then
                    Code = &H1B ' SMBALERT_MASK
                Else
                    ' Hex2Int turns the code text back into the number that PopulateSummary wrote.
                    Code = Hex2Int(cmdCode)
                End If
                If btnSortCommand.Text = "123" Then
                    For Each PMBusCommand As GlobalVariables.stPMBusCommand In MalibuR1PMBusCommandByName
                        If PMBusCommand.Code = Code Then
                            cboPMBcommand.SelectedIndex = Index
                            Exit For
                        End If
                        Index += 1
                    Next
                Else
                    For Each PMBusCommand As GlobalVariables.stPMBusCommand In MalibuR1PMBusCommandByCode
                        If PMBusCommand.Code = Code Then
                            cboPMBcommand.SelectedIndex = Index
                            Exit For
                        End If
                        Index += 1
                    Next

                End If
            End If
        Catch ex As Exception
            cboPMBcommand.SelectedIndex = -1
        End Try
    End Sub

    ''' <summary>
    ''' Fills the combo in name order and marks the sort button 123, which lvwSummary_click and
    ''' btnSortCommand_Click read as the current order. Entries with an empty Customer or the single
    ''' listed customer tag are shown. Each line is the two-digit hex code, a space and the name,
    ''' and cboPMBcommand_SelectedIndexChanged relies on those first two characters.
    ''' </summary>
    Private Sub LoadPMBusCommandByName()
        Dim i As Integer = 0
        Dim Line As String

        cboPMBcommand.Items.Clear()
        btnSortCommand.Text = "123"
        For i = 0 To MalibuR1PMBusCommandCount - 1
            If MalibuR1PMBusCommandByName(i).Customer = "" Or MalibuR1PMBusCommandByName(i).Customer = "BRIRARA" Then
                Line = Hex(MalibuR1PMBusCommandByName(i).Code).PadLeft(2, "0")
                cboPMBcommand.Items.Add(Line & " " & MalibuR1PMBusCommandByName(i).Command)
            End If
        Next
        ' Fires the combo handler for the first entry shown; SelectedPMBusCommand is then set
        ' again to the first entry of the name list.
        cboPMBcommand.SelectedIndex = 0
        SelectedPMBusCommand = MalibuR1PMBusCommandByName(0)

    End Sub

    ''' <summary>
    ''' Works like LoadPMBusCommandByName but in code order with the caption A-Z; it selects no
    ''' item, so the caller picks the starting entry.
    ''' </summary>
    Public Sub LoadPMBusCommandByCode()

        Dim i As Integer = 0
        Dim Line As String

        cboPMBcommand.Items.Clear()
        btnSortCommand.Text = "A-Z"

        For i = 0 To MalibuR1PMBusCommandCount - 1
            If MalibuR1PMBusCommandByCode(i).Customer = "" Or MalibuR1PMBusCommandByCode(i).Customer = "BRIRARA" Then
                Line = Hex(MalibuR1PMBusCommandByCode(i).Code).PadLeft(2, "0")
                cboPMBcommand.Items.Add(Line & " " & MalibuR1PMBusCommandByCode(i).Command)
            End If
        Next
    End Sub


    ''' <summary>
    ''' Builds the status-panel captions in three columns at x 20, 225 and 413 (times xUnit), eight
    ''' rows per block spaced 14 pixels apart, with bit 7 at the top of each block. For bit i the
    ''' row is 7−i and the caption is element 7−i of the caption array, so for i = 7 the label sits
    ''' at the top of the block and shows element 0. Each label is stored by bit number, which is
    ''' how UpdateStatus later finds it.
    ''' </summary>
    Public Sub AddStatusLabel()
        Dim newlabel As Label
        Dim StatusString(7) As String
        Dim StatusWarnings(7) As Boolean
        Dim i As Integer

        'Add status labels dynamically
        For i = 7 To 0 Step -1
            newlabel = New Label
            newlabel.AutoSize = True
            newlabel.Font = New Font("Calibri", 8, FontStyle.Regular)
            newlabel.BorderStyle = BorderStyle.None
            'Malibu R1 PMBus Status Voutput Bit
            newlabel.BackColor = Color.Transparent
            ' For i = 5 the label lands at y = 30 + 2 × 14 = 58.
            newlabel.Location = New Point(20 * xUnit, (30 + (7 - i) * 14) * yUnit)
            newlabel.Text = StatusVout(7 - i)
            lblStatusVout(i) = newlabel
            pnlStatus.Controls.Add(newlabel)
        Next

        For i = 7 To 0 Step -1
            newlabel = New Label
            newlabel.AutoSize = True
            newlabel.Font = New Font("Calibri", 8, FontStyle.Regular)
            newlabel.BorderStyle = BorderStyle.None
            'Malibu R1 PMBus Status Iout Bit
            newlabel.BackColor = Color.Transparent
            newlabel.Location = New Point(20 * xUnit, (180 + (7 - i) * 14) * yUnit)
            newlabel.Text = StatusIout(7 - i)
            lblStatusIout(i) = newlabel
            pnlStatus.Controls.Add(newlabel)
        Next

        For i = 7 To 0 Step -1
            newlabel = New Label
            newlabel.AutoSize = True
            newlabel.Font = New Font("Calibri", 8, FontStyle.Regular)
            newlabel.BorderStyle = BorderStyle.None
            'Malibu R1 PMBus Temperature Bit
            newlabel.BackColor = Color.Transparent
            newlabel.Location = New Point(20 * xUnit, (327 + (7 - i) * 14) * yUnit)
            newlabel.Text = StatusTemp(7 - i)
            lblStatusTemp(i) = newlabel
            pnlStatus.Controls.Add(newlabel)
        Next

        ' Upper byte of STATUS_WORD: bit i sits on row 15−i from y = 30 and shows
        ' StatusWord(15−i), so bit 15 shows element 0.
        For i = 15 To 8 Step -1
            'Malibu R1 PMBus Status Word Bit
            newlabel = New Label
            newlabel.AutoSize = True
            newlabel.Font = New Font("Calibri", 8, FontStyle.Regular)
            newlabel.BorderStyle = BorderStyle.None
            newlabel.BackColor = Color.Transparent
            newlabel.Location = New Point(225 * xUnit, (30 + (15 - i) * 14) * yUnit)
            newlabel.Text = StatusWord(15 - i)
            lblStatusWord(i) = newlabel
            pnlStatus.Controls.Add(newlabel)
        Next

        ' The lower byte of STATUS_WORD starts at y = 200; bit i shows StatusWord(15−i), so bit 7
        ' takes element 8 and bit 0 takes element 15.
        For i = 7 To 0 Step -1
            newlabel = New Label
            newlabel.AutoSize = True
            newlabel.Font = New Font("Calibri", 8, FontStyle.Regular)
            newlabel.BorderStyle = BorderStyle.None
            'Malibu R1 PMBus Status Word Bit
            newlabel.BackColor = Color.Transparent
            newlabel.Location = New Point(225 * xUnit, (200 + (7 - i) * 14) * yUnit)
            newlabel.Text = StatusWord(15 - i)
            lblStatusWord(i) = newlabel
            pnlStatus.Controls.Add(newlabel)
        Next

        For i = 7 To 0 Step -1
            'Malibu R1 PMBus Status Input Bit
            newlabel = New Label
            newlabel.AutoSize = True
            newlabel.Font = New Font("Calibri", 8, FontStyle.Regular)
            newlabel.BorderStyle = BorderStyle.None
            newlabel.BackColor = Color.Transparent
            newlabel.Location = New Point(413 * xUnit, (30 + (7 - i) * 14) * yUnit)
            newlabel.Text = StatusInput(7 - i)
            lblStatusInput(i) = newlabel
            pnlStatus.Controls.Add(newlabel)
        Next

        For i = 7 To 0 Step -1
            'Malibu R1 PMBus Status MFR Bit
            newlabel = New Label
            newlabel.AutoSize = True
            newlabel.Font = New Font("Calibri", 8, FontStyle.Regular)
            newlabel.BorderStyle = BorderStyle.None
            newlabel.BackColor = Color.Transparent
            newlabel.Location = New Point(413 * xUnit, (178 + (7 - i) * 14) * yUnit)
            newlabel.Text = StatusMfrSpecific(7 - i)
            lblStatusMFR(i) = newlabel
            pnlStatus.Controls.Add(newlabel)
        Next

        For i = 7 To 0 Step -1
            'Malibu R1 PMBus Status CML Bit
            newlabel = New Label
            newlabel.AutoSize = True
            newlabel.Font = New Font("Calibri", 8, FontStyle.Regular)
            newlabel.BorderStyle = BorderStyle.None
            newlabel.BackColor = Color.Transparent
            newlabel.Location = New Point(413 * xUnit, (327 + (7 - i) * 14) * yUnit)
            newlabel.Text = StatusCml(7 - i)
            lblStatusCML(i) = newlabel
            pnlStatus.Controls.Add(newlabel)
        Next

    End Sub
    ''' <summary>
    ''' Colours the status panel from the values already stored for the device. It does no bus
    ''' access, so it shows whatever the last read left in PMBusData.
    ''' </summary>
    Private Sub UpdateStatus()

        Dim StatusWordStr As String
        Dim StausByteStr As String

        'Malibu R1 Status Word
        StatusWordStr = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 121), 4)
        ' The 16-character binary string has the most significant bit first, so character i
        ' belongs to bit 15−i; a 1 turns that bit's label red.
        For i As Integer = 0 To 15
            ' The character is compared with the number 0 through VB's implicit conversion, so
            ' only '0' counts as clear.
            If StatusWordStr.Substring(i, 1) = 0 Then
                lblStatusWord(15 - i).ForeColor = Color.Black
            Else
                lblStatusWord(15 - i).ForeColor = Color.Red
            End If
        Next

        'Malibu R1 PMBus Status VOUT
        StausByteStr = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 122).Substring(2, 2), 2)
        ' Entries 122 to 126 hold four hex digits with the status byte in the last two, so
        ' Substring(2, 2) picks it. For example, an entry of FF80 gives 80, which turns only the
        ' bit 7 label red.
        For i As Integer = 0 To 7
            If StausByteStr.Substring(i, 1) = 0 Then
                lblStatusVout(7 - i).ForeColor = Color.Black
            Else
                lblStatusVout(7 - i).ForeColor = Color.Red
            End If
        Next

        ' Malibu R1 Status Iout
        StausByteStr = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 123).Substring(2, 2), 2)
        For i As Integer = 0 To 7
            If StausByteStr.Substring(i, 1) = 0 Then
                lblStatusIout(7 - i).ForeColor = Color.Black
            Else
                lblStatusIout(7 - i).ForeColor = Color.Red

            End If
        Next


        ' Status Input
        StausByteStr = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 124).Substring(2, 2), 2)
        For i As Integer = 0 To 7
            If StausByteStr.Substring(i, 1) = 0 Then
                lblStatusInput(7 - i).ForeColor = Color.Black
            Else
                lblStatusInput(7 - i).ForeColor = Color.Red

            End If
        Next

        ' Status temperature
        StausByteStr = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 125).Substring(2, 2), 2)
        For i As Integer = 0 To 7
            If StausByteStr.Substring(i, 1) = 0 Then
                lblStatusTemp(7 - i).ForeColor = Color.Black
            Else
                lblStatusTemp(7 - i).ForeColor = Color.Red

            End If
        Next

        ' Entry 126 keeps the CML status byte in the same low-byte position.
        StausByteStr = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 126).Substring(2, 2), 2)
        For i As Integer = 0 To 7
            If StausByteStr.Substring(i, 1) = 0 Then
                lblStatusCML(7 - i).ForeColor = Color.Black
            Else
                lblStatusCML(7 - i).ForeColor = Color.Red

            End If
        Next

    End Sub

    ''' <summary>
    ''' Swaps the combo between code order and name order. The caption names the order that a
    ''' further click would switch to, since each loader rewrites it.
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
    ''' Looks up the chosen line by the two hex digits at its start, searching the code-ordered list
    ''' so that either display order finds the same entry, then rebuilds the editor. SetupControl
    ''' must run first: it fills the combos and sets the dial limits that UpdateControl's
    ''' SelectedIndex and Value assignments depend on, and a Value outside those limits would throw.
    ''' </summary>
    Private Sub cboPMBcommand_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPMBcommand.SelectedIndexChanged

        For Each PMBusCommand As GlobalVariables.stPMBusCommand In MalibuR1PMBusCommandByCode
            ' CByte of &H plus the two hex digits gives the code; for example 1B gives 27.
            If (PMBusCommand.Code = CByte("&H" & cboPMBcommand.SelectedItem.ToString.Substring(0, 2))) Then
                SelectedPMBusCommand = PMBusCommand
                Exit For
            End If
        Next
        SetupControl()
        UpdateControl()

    End Sub

    ''' <summary>
    ''' Continuous-update tick. When the device reports i2cOK = 2 and no other transfer is running,
    ''' it reads all registers, rewrites the Value column row by row and then repaints the status
    ''' panel. The timer stops during the read and restarts afterwards, so slow bus reads do not
    ''' stack ticks. Row positions follow the same walk as PopulateSummary: the SMBALERT_MASK row is
    ''' stepped over, and its five sub-rows show the first two digits (the mask byte) of entries 122
    ''' to 126.
    ''' </summary>
    Private Sub tmrPMBus_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPMBus.Tick
        Dim PMBusCommand As GlobalVariables.stPMBusCommand
        Dim RegisterIndex As Integer = 0
        Dim ArrayIndex As Integer
        Dim ReturnData As String
        ' Stored entries of the five status registers, in the order of the rows under
        ' SMBALERT_MASK.
        Dim DataOffset() As Integer = {122, 123, 124, 125, 126}
        Dim numero(6) As Byte

        If SelectedDeviceIndex <> -1 Then
            If ((Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2) And GlobalVariables.TotalDevices > 0) Then
                If PMBusBusy = False Then
                    PMBusBusy = True
                    tmrPMBus.Stop()
                    ' The row walk runs only when the module returns 0; UpdateStatus below still
                    ' runs after a failed read and uses the earlier stored values.
                    If MalibuR1Module.MalibuR1ReadPMBusRegisters(SelectedGroupIndex, SelectedDeviceIndex, True) = 0 Then
                        For Each PMBusCommand In MalibuR1PMBusCommandByCode
                            If PMBusCommand.Type.Contains("R") Then
                                If PMBusCommand.Command = PMB_SMBALERT_MASK Then
                                    ' Steps past the SMBALERT_MASK row itself, which has no Value
                                    ' cell.
                                    RegisterIndex += 1
                                    For ArrayIndex = 0 To 4
                                        With lvwSummary.Items.Item(RegisterIndex)
                                            ReturnData = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, DataOffset(ArrayIndex)).Substring(0, 2)
                                            .SubItems(2).Text = ReturnData
                                            RegisterIndex += 1
                                        End With
                                    Next
                                Else
                                    With lvwSummary.Items.Item(RegisterIndex)
                                        ReturnData = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, PMBusCommand.Code)
                                        ' PMBusDecode formats the raw hex according to the command
                                        ' format, for example a linear value with its unit.
                                        .SubItems(2).Text = PMBusDecode(PMBusCommand, ReturnData)
                                        RegisterIndex += 1
                                    End With
                                End If
                            End If
                        Next
                    End If
                    UpdateStatus()
                    tmrPMBus.Start()
                    PMBusBusy = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Single read on demand. It is ignored while another transfer holds PMBusBusy, and the status
    ''' colours are refreshed whatever ReadOnce returns.
    ''' </summary>
    Private Sub btnReadOnce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadOnce.Click
        If PMBusBusy = False Then
            PMBusBusy = True
            ReadOnce()
            UpdateStatus()
            PMBusBusy = False
        End If
    End Sub

    ''' <summary>
    ''' Reads every register of the selected device, fills the summary Value column and returns the
    ''' module's result code or 0. The bus read happens when i2cOK is 2 or ForceI2cPMBusOk is set,
    ''' and at least one device exists. Otherwise ipmbret keeps its default of 0 and the rows are
    ''' refilled from the stored values. Callers take 0 as the sign to update the editor and status
    ''' views.
    ''' </summary>
    Private Function ReadOnce() As Integer
        Dim PMBusCommand As GlobalVariables.stPMBusCommand
        Dim RegisterIndex As Integer = 0
        Dim ArrayIndex As Integer
        Dim ipmbret As Integer
        Dim ReturnData As String
        Dim DataOffset() As Integer = {122, 123, 124, 125, 126}


        If SelectedDeviceIndex <> -1 Then
            If (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk) And GlobalVariables.TotalDevices > 0 Then
                ipmbret = MalibuR1Module.MalibuR1ReadPMBusRegisters(SelectedGroupIndex, SelectedDeviceIndex, False)
            End If
            If ipmbret = 0 Then
                For Each PMBusCommand In MalibuR1PMBusCommandByCode
                    If PMBusCommand.Type.Contains("R") Then
                        If PMBusCommand.Command = PMB_SMBALERT_MASK Then
                            ' Same row step as in tmrPMBus_Tick: the mask row has no third cell,
                            ' and the next five rows take the mask bytes.
                            RegisterIndex += 1
                            For ArrayIndex = 0 To 4
                                With lvwSummary.Items.Item(RegisterIndex)
                                    ReturnData = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, DataOffset(ArrayIndex)).Substring(0, 2)
                                    .SubItems(2).Text = ReturnData
                                    RegisterIndex += 1
                                End With
                            Next
                        Else
                            With lvwSummary.Items.Item(RegisterIndex)
                                ReturnData = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, PMBusCommand.Code)
                                .SubItems(2).Text = PMBusDecode(PMBusCommand, ReturnData)
                                RegisterIndex += 1
                            End With
                        End If
                    End If

                Next

            End If
        End If
        Return ipmbret
    End Function

    ''' <summary>
    ''' Prepares the editor for SelectedPMBusCommand. It hides every panel, restores the default
    ''' layout of the description box and the Read/Write buttons, then shows and configures the
    ''' panel that matches Format and, for Varies, the command name. Combos get their item lists and
    ''' dials get their limits here, and UpdateControl needs both before it assigns values. Finally,
    ''' Type sets whether the Write button is visible, and the description is copied with its line
    ''' markers turned into line breaks.
    ''' </summary>
    Private Sub SetupControl()
        Dim Index As Integer

        ' Captions for STATUS_BYTE with element 0 for bit 7; the status caption arrays below
        ' follow the same order.
        Dim StatusVoutByte() As String = {"Not Used", _
                                      "Unit is off", _
                                      "VOUT_OV_FAULT", _
                                      "IOUT_OC_FAULT", _
                                      "VIN_UV_FAULT", _
                                      "Temperature Fault", _
                                      "Comm, Memory, Logic Fault", _
                                      "None of the above"}

        Dim StatusVoutLoop() As String = {"VOUT_OV_FAULT", _
              "Not Used", _
              "Not Used", _
              "VOUT_UV_FAULT", _
              "VOUT_MAX_WARNING", _
              "Not Used", _
              "Not Used", _
              "Not Used"}
        Dim StatusAuxByte() As String = {"IOUT_OC_FAULT", _
                                      "Not Used", _
                                      "IOUT_OC_WARNING", _
                                      "Not Used", _
                                      "Not Used", _
                                      "Not Used", _
                                      "Not Used", _
                                      "Not Used"}

        Dim StatusTempByte() As String = {"OT_FAULT", _
                                          "OT_WARNING", _
                                          "Not Used", _
                                          "Not Used", _
                                          "Reserved", _
                                          "Reserved", _
                                          "Reserved", _
                                          "Reserved"}

        Dim StatusInByte() As String = {"VIN_OV_FAULT", _
                                            "Not Used", _
                                            "VIN_UV_WARNING", _
                                            "Not Used", _
                                            "Off due to VIN_UV", _
                                            "Not Used", _
                                            "Not Used", _
                                            "Not Used"}

        Dim StatusCmlByte() As String = {"Invalid or Unsupported Command", _
                                          "Range Error on Data", _
                                          "Packet Error Check Failed", _
                                          "Memory Fault Detected", _
                                          "Not Used", _
                                          "Reserved", _
                                          "Other Faults", _
                                          "Not Used"}

        Dim StatusMfrStringByte() As String = {"Not Used", _
                                                  "Not Used", _
                                                  "Not Used", _
                                                  "Not Used", _
                                                  "Not Used", _
                                                  "Not Used", _
                                                  "Driver Fault", _
                                                  "Not Used"}
        ' Malibu R1 PMBus Status List
        picRead.Image = Nothing
        ' Clearing both result icons keeps an old Ok or fail mark from sitting next to a newly
        ' chosen command.
        picWrite.Image = Nothing

        ucControlBits.Visible = False
        ucStatusWord.Visible = False
        ucNumericUpDown.Visible = False
        ucStatusByte.Visible = False
        ucStatusWord.Visible = False

        ucCommonCbo.Visible = False

        ucCapability.Visible = False
        ucCommonCbo.Visible = False
        ucCommonNud.Visible = False
        ucCommonTxt.Visible = False
        ucOnOffConfig.Visible = False
        ucSmbAlertMask.Visible = False
        ucVoutFaultResponse.Visible = False

        ' Default layout of the description box; taller panels move it further down below.
        txtPMBus.Visible = True
        txtPMBus.Location = New Point(12, 130)
        txtPMBus.Size = New Size(263, 352)

        btnRead.Visible = True
        btnWrite.Visible = True
        btnWrite.Text = "Write"

        ' Format selects the editor; a format with no branch here leaves only the description box
        ' and the buttons.
        Select Case SelectedPMBusCommand.Format
            Case "Control Bits"
                ucControlBits.Visible = True
            Case "Send Byte"
                btnRead.Visible = False
            Case "Vout Mode"
                ucCommonNud.Visible = True
                Select Case SelectedPMBusCommand.Command
                    ' VOUT_OV_FAULT_LIMIT and VOUT_MARGIN_HIGH may reach 5.5 V; the other Vout
                    ' Mode commands stop at 5 V.
                    Case PMB_VOUT_OV_FAULT_LIMIT, "VOUT_MARGIN_HIGH"
                        ucCommonNud.nudLoop.Maximum = 5.5D
                    Case Else
                        ucCommonNud.nudLoop.Maximum = 5
                End Select
                ucCommonNud.nudLoop.ReadOnly = False
                ucCommonNud.nudLoop.Enabled = True

                ' Millivolt resolution: three decimals in 0.001 V steps.
                ucCommonNud.nudLoop.DecimalPlaces = 3
                ucCommonNud.nudLoop.Minimum = 0
                ucCommonNud.nudLoop.Increment = 0.001D
                ucCommonNud.nudLoop.Hexadecimal = False
                ucCommonNud.lblUnit.Text = "V"
            Case "Linear Format"
                ucCommonNud.Visible = True
                ' Linear commands take their display limits, step and unit from the command entry.
                ucCommonNud.nudLoop.DecimalPlaces = SelectedPMBusCommand.DecimalPlaces
                ucCommonNud.nudLoop.Minimum = SelectedPMBusCommand.Min
                ucCommonNud.nudLoop.Maximum = SelectedPMBusCommand.Max
                ucCommonNud.nudLoop.Increment = SelectedPMBusCommand.Delta
                ucCommonNud.nudLoop.Hexadecimal = False
                ucCommonNud.lblUnit.Text = SelectedPMBusCommand.Unit
                ' Read only commands cannot be edited
                If SelectedPMBusCommand.Type = "R_1" Or SelectedPMBusCommand.Type = "R_2" Then
                    ucCommonNud.nudLoop.ReadOnly = True
                    ucCommonNud.nudLoop.Enabled = False
                Else
                    ucCommonNud.nudLoop.ReadOnly = False
                    ucCommonNud.nudLoop.Enabled = True
                End If
            Case "Status Byte"
                ucStatusByte.Visible = True
                ' The status-byte panel takes the top of the area, so the description box moves
                ' down and shrinks.
                txtPMBus.Location = New Point(12, 261)
                txtPMBus.Size = New Size(263, 225)
                ' The status commands other than STATUS_BYTE keep the write button to clear faults
                Select Case SelectedPMBusCommand.Command
                    Case "STATUS_BYTE"
                        For Index = 0 To 7
                            ' Element Index captions bit 7−Index, so element 0 labels bit 7.
                            lblStatusByte(7 - Index).Text = StatusVoutByte(Index)
                        Next
                        btnWrite.Visible = False
                    Case "STATUS_VOUT"
                        For Index = 0 To 7
                            lblStatusByte(7 - Index).Text = StatusVoutLoop(Index)
                        Next
                        btnWrite.Text = "Clear Fault"
                    Case "STATUS_IOUT"
                        For Index = 0 To 7
                            lblStatusByte(7 - Index).Text = StatusAuxByte(Index)
                        Next
                        btnWrite.Text = "Clear Fault"
                    Case "STATUS_INPUT"
                        For Index = 0 To 7
                            lblStatusByte(7 - Index).Text = StatusInByte(Index)
                        Next
                        btnWrite.Text = "Clear Fault"
                    Case "STATUS_TEMPERATURE"
                        For Index = 0 To 7
                            lblStatusByte(7 - Index).Text = StatusTempByte(Index)
                        Next
                        btnWrite.Text = "Clear Fault"
                    Case "STATUS_CML"
                        For Index = 0 To 7
                            lblStatusByte(7 - Index).Text = StatusCmlByte(Index)
                        Next
                        btnWrite.Text = "Clear Fault"
                    Case "STATUS_MFR_SPECIFIC"
                        For Index = 0 To 7
                            lblStatusByte(7 - Index).Text = StatusMfrStringByte(Index)
                        Next
                        btnWrite.Text = "Clear Fault"
                End Select

            ' STATUS_WORD has no editable value and no description box; only the sixteen bit cells
            ' are shown.
            Case "Status Word"
                btnWrite.Visible = False
                ucStatusWord.Visible = True
                txtPMBus.Visible = False

            Case "Varies" ' GET & SET combo

                ' The shared combo is emptied first, so items from an earlier command cannot
                ' remain when a Varies command uses it.
                ucCommonCbo.cboLoop.Items.Clear()
                ucCommonCbo.cboLoop.Text = ""
                Select Case SelectedPMBusCommand.Command
                    ' VOUT_DROOP starts with a range of 0 to 10; UpdateControl raises the limit to
                    ' 50, depending on LOADLINE_RANGE_SEL, before it sets the value.
                    Case "VOUT_DROOP"
                        ucCommonNud.Visible = True
                        ucCommonNud.nudLoop.DecimalPlaces = SelectedPMBusCommand.DecimalPlaces
                        ucCommonNud.nudLoop.Minimum = 0
                        ucCommonNud.nudLoop.Maximum = 10
                        ucCommonNud.nudLoop.Increment = SelectedPMBusCommand.Delta
                        ucCommonNud.nudLoop.Hexadecimal = False
                        ucCommonNud.lblUnit.Text = SelectedPMBusCommand.Unit
                        ucCommonNud.nudLoop.ReadOnly = False
                        ucCommonNud.nudLoop.Enabled = True
                    Case PMB_VOUT_OV_FAULT_RESPONSE, PMB_VOUT_UV_FAULT_RESPONSE
                        ' Two responses for the Vout faults; UpdatePMBusRegister writes the index
                        ' times two into the top two bits, so 0 gives 00 and 1 gives 10.
                        ucVoutFaultResponse.cboResponse.Items.Clear()
                        ucVoutFaultResponse.cboResponse.Items.Add("Ignore")
                        ucVoutFaultResponse.cboResponse.Items.Add("Shutdown/Retry")
                        txtPMBus.Location = New Point(12, 200)
                        txtPMBus.Size = New Size(263, 282)

                        ucVoutFaultResponse.Visible = True
                        ucVoutFaultResponse.cboResponse.SelectedIndex = 0
                        ucVoutFaultResponse.cboRetries.SelectedIndex = 0
                        ucVoutFaultResponse.cboDelay.SelectedIndex = 0

                    Case PMB_OT_FAULT_RESPONSE
                        ' Three responses for over-temperature, which UpdatePMBusRegister encodes
                        ' as 00, 10 and 11 in the top two bits.
                        ucVoutFaultResponse.cboResponse.Items.Clear()
                        ucVoutFaultResponse.cboResponse.Items.Add("Ignore")
                        ucVoutFaultResponse.cboResponse.Items.Add("Shutdown/Retry")
                        ucVoutFaultResponse.cboResponse.Items.Add("Restart when fault condition clears")
                        txtPMBus.Location = New Point(12, 200)
                        txtPMBus.Size = New Size(263, 282)

                        ucVoutFaultResponse.Visible = True
                        ucVoutFaultResponse.cboResponse.SelectedIndex = 0
                        ucVoutFaultResponse.cboRetries.SelectedIndex = 0
                        ucVoutFaultResponse.cboDelay.SelectedIndex = 0


                    ' The order of the OPERATION entries matches the indexes that UpdateControl
                    ' derives from the byte and the codes that UpdatePMBusRegister writes for
                    ' them.
                    Case PMB_OPERATION
                        ' Setup PMB_OPERATION

                        Dim PmbOperation() As String = {"Output Off", _
                                                        "Soft Off", _
                                                        "Output On", _
                                                        "MARGIN_LOW ignore faults", _
                                                        "MARGIN_LOW act on faults", _
                                                        "MARGIN_HIGH ignore faults", _
                                                        "MARGIN_HIGH act on faults"}
                        ucCommonCbo.Visible = True
                        ucCommonCbo.cboLoop.Items.Clear()
                        For Each Item As String In PmbOperation
                            ucCommonCbo.cboLoop.Items.Add(Item)
                        Next
                        ucCommonCbo.cboLoop.SelectedIndex = 0

                    ' ON_OFF_CONFIG uses its own panel with a mode combo and two radio pairs;
                    ' UpdateControl sets them from bits 4 to 0.
                    Case PMB_ON_OFF_CONFIG
                        ' Setup On Off config
                        txtPMBus.Location = New Point(12, 200)
                        txtPMBus.Size = New Size(263, 282)
                        ucOnOffConfig.Visible = True

                    ' The mask panel has five text boxes, one per status register, which
                    ' UpdateControl fills from the high bytes of entries 122 to 126.
                    Case PMB_SMBALERT_MASK
                        'Setup SMBAlert Mask
                        txtPMBus.Location = New Point(12, 260)
                        txtPMBus.Size = New Size(263, 220)
                        ucSmbAlertMask.Visible = True

                    ' The entry order matches the bytes 00, 20, 40 and 80, which UpdateControl and
                    ' UpdatePMBusRegister map to indexes 0 to 3.
                    Case PMB_WRITE_PROTECT
                        ' Setup Write_Protect
                        Dim PmbWriteProtect() As String = {"Enable all commands", _
                                                           "Disable all commands except 00, 01, 02, 10, 21", _
                                                           "Disable all commands except 00, 01, 10", _
                                                           "Disable all commands except 10"}
                        ucCommonCbo.Visible = True
                        ucCommonCbo.cboLoop.Items.Clear()

                        For Each Item As String In PmbWriteProtect
                            ucCommonCbo.cboLoop.Items.Add(Item)
                        Next
                        ucCommonCbo.cboLoop.SelectedIndex = 0

                    Case PMB_CAPABILITY
                        'Setup Capability
                        txtPMBus.Location = New Point(12, 180)
                        txtPMBus.Size = New Size(263, 302)
                        ucCapability.Visible = True

                    Case PMB_VOUT_MODE
                        ' Exponents −8 to −12; index k stands for the raw VOUT_MODE byte 24 − k,
                        ' so index 0 is 18 hex.
                        Dim PmbVoutMode() As String = {"-8", "-9", "-10", "-11", "-12"}
                        ucCommonCbo.Visible = True
                        For Each Item As String In PmbVoutMode
                            ucCommonCbo.cboLoop.Items.Add(Item)
                        Next
                        ucCommonCbo.cboLoop.SelectedIndex = 0

                    Case PMB_VIN_OV_FAULT_RESPONSE
                        Dim PmbFaultResponse() As String = {"Ignore", _
                                                            "Shutdown"}
                        ucCommonCbo.cboLoop.Items.Clear()
                        ucCommonCbo.Visible = True
                        For Each Item As String In PmbFaultResponse
                            ucCommonCbo.cboLoop.Items.Add(Item)
                        Next
                        ucCommonCbo.cboLoop.SelectedIndex = 0

                    Case PMB_IOUT_OC_FAULT_RESPONSE
                        ' The entry order matches the bytes C0, F0 and F8 used when this command
                        ' is read and written.
                        Dim PmbFaultResponse() As String = {"Shutdown. No retry", _
                                                            "Retry 6 times then latch off", _
                                                            "Retry indefinitely"}
                        ucCommonCbo.cboLoop.Items.Clear()
                        ucCommonCbo.Visible = True
                        For Each Item As String In PmbFaultResponse
                            ucCommonCbo.cboLoop.Items.Add(Item)
                        Next
                        ucCommonCbo.cboLoop.SelectedIndex = 0

                    Case "VOUT_SCALE_LOOP"
                        ' UpdatePMBusRegister writes index 0 as E808 and index 1 as E804.
                        Dim VoutScaleLoop() As String = {"1:1", "1:2"}
                        ucCommonCbo.cboLoop.Items.Clear()
                        ucCommonCbo.Visible = True
                        For Each Item As String In VoutScaleLoop
                            ucCommonCbo.cboLoop.Items.Add(Item)
                        Next
                        ucCommonCbo.cboLoop.SelectedIndex = 0
                    ' MFR_FCCM takes its dial limits, step and unit from the command entry, as the
                    ' Linear Format case does.
                    Case "MFR_FCCM"
                        ucCommonNud.Visible = True
                        ucCommonNud.nudLoop.DecimalPlaces = SelectedPMBusCommand.DecimalPlaces
                        ucCommonNud.nudLoop.Minimum = SelectedPMBusCommand.Min
                        ucCommonNud.nudLoop.Maximum = SelectedPMBusCommand.Max
                        ucCommonNud.nudLoop.Increment = SelectedPMBusCommand.Delta
                        ucCommonNud.nudLoop.Hexadecimal = False
                        ucCommonNud.lblUnit.Text = SelectedPMBusCommand.Unit
                End Select
            ' Text editor for CommonTxt and read-only commands; the text is cleared here and
            ' refilled by UpdateControl.
            Case "CommonTxt", "read only"
                ucCommonTxt.Visible = True
                ucCommonTxt.txtBox.Text = ""
                Select Case SelectedPMBusCommand.Command
                    Case "MFR_ID"
                        ' MFR_ID is edited as two characters, one per byte.
                        ucCommonTxt.txtBox.MaxLength = 2
                End Select
        End Select

        ' Type decides the Write button last and overrides what the branches above set; a command
        ' with W or SEND in its Type gets the button.
        If SelectedPMBusCommand.Type.Contains("W") Or SelectedPMBusCommand.Type.Contains("SEND") Then
            btnWrite.Visible = True
        Else
            btnWrite.Visible = False
        End If

        ' Format the description string with crlf
        Dim OriginalString As String
        Dim NewString As String
        Dim Position As Integer

        ' The description marks line breaks with the four characters \n\l, which VB does not treat
        ' as escapes; for example A\n\lB becomes A, a line break, then B. Position + 4 skips the
        ' whole marker.
        OriginalString = SelectedPMBusCommand.Description
        NewString = ""
        While OriginalString <> ""
            Position = OriginalString.IndexOf("\n\l")
            If Position <> -1 Then
                NewString &= OriginalString.Substring(0, Position) & ControlChars.CrLf
            Else
                NewString = NewString & OriginalString
                Exit While
            End If
            OriginalString = OriginalString.Substring(Position + 4)
        End While
        txtPMBus.Text = NewString

    End Sub

    ''' <summary>
    ''' Loads the visible editor with the stored value of SelectedPMBusCommand, decoded by format.
    ''' It reads only PMBusData, so a bus read must come first for the values to be fresh.
    ''' SetupControl must already have prepared the same command, because the dial limits and combo
    ''' items come from there.
    ''' </summary>
    Private Sub UpdateControl()
        Dim Index As Integer
        Dim Exponent As Single
        Dim Mantissa As Single
        Dim Value As Single
        Dim nibble As String

        Select Case SelectedPMBusCommand.Format
            Case "Control Bits"
                ' The eight-character binary string has bit 7 first, so character Index goes to
                ' the label of bit 7−Index.
                nibble = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code), -1)
                For Index = 0 To 7
                    lblControlBit(7 - Index).Text = nibble.Substring(Index, 1)
                Next
            Case "Send Byte"
            Case "Vout Mode"
                ' In this code VOUT_MODE holds the exponent plus 32, so a stored 18 hex (24) gives
                ' −8.
                Exponent = CInt("&H" & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, MalibuR1RegisterModule.MalibuR1.VOUT_MODE)) - 32 'Support 5 Volt

                Mantissa = Hex2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code))
                ' Example: a mantissa of 256 with exponent −8 shows 256 × 2^−8 = 1.000 V.
                ucCommonNud.nudLoop.Value = Mantissa * 2 ^ Exponent
            Case "Linear Format"
                ' PMBus linear word: the top five bits are the signed exponent and the low eleven
                ' bits the signed mantissa. For D0C8 the fields are 11010 and 00011001000, giving
                ' exponent −6 and mantissa 200, so the value is 200/64 = 3.125.
                nibble = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code), 4)
                Mantissa = Sbin2Sng(nibble.Substring(5))
                Exponent = Sbin2Sng(nibble.Substring(0, 5))
                Value = Mantissa * 2 ^ Exponent
                ' The dial throws on a Value outside Minimum..Maximum, so a stored value out of
                ' range is shown clamped to the nearest limit.
                If Value < ucCommonNud.nudLoop.Minimum Then
                    ucCommonNud.nudLoop.Value = ucCommonNud.nudLoop.Minimum
                ElseIf Value > ucCommonNud.nudLoop.Maximum Then
                    ucCommonNud.nudLoop.Value = ucCommonNud.nudLoop.Maximum
                Else
                    ucCommonNud.nudLoop.Value = Value
                End If
                Select Case SelectedPMBusCommand.Command
                    ' Above 1000 the switching frequency is stored with exponent 1, so only even
                    ' values can be represented and the dial steps by 2.
                    Case "FREQUENCY_SWITCH"
                        If Value > 1000 Then
                            ucCommonNud.nudLoop.Increment = 2
                        Else
                            ucCommonNud.nudLoop.Increment = 1
                        End If

                End Select
            Case "Status Byte"
                ' Set bits are shown in salmon. Character i is bit 7−i.
                ' Entries that also hold a mask byte keep the status bits in the low byte.
                nibble = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code)
                If nibble.Length > 2 Then nibble = nibble.Substring(nibble.Length - 2)
                nibble = Hex2Bin(nibble, 2)
                For Index = 0 To 7
                    If (nibble.Substring(Index, 1)) = 0 Then
                        lblByte(7 - Index).BackColor = Color.White
                    Else
                        lblByte(7 - Index).BackColor = Color.Salmon
                    End If
                Next
            Case "Status Word"
                ' Character Index of the 16-bit string is bit 15−Index; set bits are shown in
                ' salmon.
                nibble = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code), 4)
                For Index = 0 To 15
                    If (nibble.Substring(Index, 1)) = 0 Then
                        lblWord(15 - Index).BackColor = Color.White
                    Else
                        lblWord(15 - Index).BackColor = Color.Salmon
                    End If
                Next
            ' Read-only text shows the raw hex with editing turned off.
            Case "read only"
                ucCommonTxt.Enabled = False
                ucCommonTxt.txtBox.Text = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code)
            Case "CommonTxt"
                Select Case SelectedPMBusCommand.Command
                    Case "MFR_ID"
                        ucCommonTxt.Enabled = True
                        ucCommonTxt.txtBox.MaxLength = 2
                        ' Each pair of hex digits becomes one character; for example 4142 shows
                        ' AB.
                        ucCommonTxt.txtBox.Text = Chr(CInt("&H" & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code).Substring(0, 2))) & Chr(CInt("&H" & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code).Substring(2, 2)))
                    Case Else
                        ucCommonTxt.Enabled = True
                        ucCommonTxt.txtBox.MaxLength = SelectedPMBusCommand.NumberOfBytes * 2
                        ' Other text commands show the raw hex padded to two digits per byte, so a
                        ' 2-byte value of 5 shows as 0005.
                        ucCommonTxt.txtBox.Text = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code).PadLeft(SelectedPMBusCommand.NumberOfBytes * 2, "0")
                End Select
            Case "Varies"
                Select Case SelectedPMBusCommand.Command
                    Case "VOUT_DROOP"
                        ' The load-line range register decides the dial's upper limit, which is
                        ' set before Value so the assignment stays inside the range.
                        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1RegisterModule.MalibuR1.LOADLINE_RANGE_SEL) = 0 Then
                            ucCommonNud.nudLoop.Maximum = 10
                        Else
                            ucCommonNud.nudLoop.Maximum = 50
                        End If
                        ' Each unit of the stored value is worth 5/256; for example 0100 hex (256)
                        ' shows 5.000.
                        ucCommonNud.nudLoop.Value = CSng("&H" & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code)) * 5 / 256
                    Case PMB_OPERATION
                        ' The top bits of OPERATION decide the entry: 00 is off, 01 is soft off,
                        ' and 1 followed by 00 is on; otherwise bits 5 to 2 pick a margin mode.
                        ' For A4 the string is 10100100 and bits 5 to 2 are 1001, so the combo
                        ' shows MARGIN_HIGH ignore faults. Patterns not listed clear the
                        ' selection.
                        Dim str As String = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code), -1)

                        If str.Substring(0, 2) = "00" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 0
                        ElseIf str.Substring(0, 2) = "01" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 1
                        ElseIf str.Substring(0, 1) = "1" Then
                            If str.Substring(2, 2) = "00" Then
                                ucCommonCbo.cboLoop.SelectedIndex = 2
                            Else
                                Select Case str.Substring(2, 4)
                                    Case "0101"
                                        ucCommonCbo.cboLoop.SelectedIndex = 3
                                    Case "0110"
                                        ucCommonCbo.cboLoop.SelectedIndex = 4
                                    Case "1001"
                                        ucCommonCbo.cboLoop.SelectedIndex = 5
                                    Case "1010"
                                        ucCommonCbo.cboLoop.SelectedIndex = 6
                                    Case Else
                                        ucCommonCbo.cboLoop.SelectedIndex = -1
                                End Select
                            End If
                        Else
                            ucCommonCbo.cboLoop.SelectedIndex = -1
                        End If

                    Case PMB_SMBALERT_MASK 'smbalert
                        ' Entries 122 to 126 keep the mask byte in their first two digits and the
                        ' status byte in the last two; only the mask part is shown here.
                        ucSmbAlertMask.txtVoutMask.Text = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 122).Substring(0, 2)
                        ucSmbAlertMask.txtIoutMask.Text = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 123).Substring(0, 2)
                        ucSmbAlertMask.txtInputMask.Text = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 124).Substring(0, 2)
                        ucSmbAlertMask.txtTemperatureMask.Text = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 125).Substring(0, 2)
                        ucSmbAlertMask.txtCmlMask.Text = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 126).Substring(0, 2)
                    Case PMB_WRITE_PROTECT
                        Dim hexstring As String = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code)

                        ' The stored text is compared exactly, so only the two-digit forms 00, 20,
                        ' 40 and 80 select an entry.
                        Select Case hexstring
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

                    Case PMB_VOUT_MODE
                        Dim Exponent2 As Integer = CInt("&H" & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code))
                        ' Raw values 20 to 24 map to combo indexes 4 to 0; for example 22 gives
                        ' index 2, which is exponent −10.
                        If Exponent2 >= 20 And Exponent2 <= 24 Then
                            ucCommonCbo.cboLoop.SelectedIndex = 24 - Exponent2
                        Else
                            ucCommonCbo.cboLoop.SelectedIndex = -1
                        End If

                    Case PMB_IOUT_OC_FAULT_RESPONSE
                        ' The value is parsed as a number, so C0 and c0 both select the first
                        ' entry.
                        Dim Response As Integer = CInt("&H" & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code))
                        If Response = &HC0 Then
                            ucCommonCbo.cboLoop.SelectedIndex = 0
                        ElseIf Response = &HF0 Then
                            ucCommonCbo.cboLoop.SelectedIndex = 1
                        ElseIf Response = &HF8 Then
                            ucCommonCbo.cboLoop.SelectedIndex = 2
                        Else
                            ucCommonCbo.cboLoop.SelectedIndex = -1
                        End If

                    Case PMB_VOUT_OV_FAULT_RESPONSE, PMB_VOUT_UV_FAULT_RESPONSE
                        Dim StrResponse As String = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code), -1)
                        ' The top two bits give the response and are halved to get the combo
                        ' index: 00 gives 0 and 10 gives 1. Bits 5–3 are the retry index and bits
                        ' 2–0 the delay index, so 10011010 shows response 1, retries 3 and delay
                        ' 2.
                        Dim Response As Integer = CInt(Bin2Int(StrResponse.Substring(0, 2), False) / 2)

                        ucVoutFaultResponse.cboResponse.SelectedIndex = Response
                        ucVoutFaultResponse.cboRetries.SelectedIndex = Bin2Int(StrResponse.Substring(2, 3), False)
                        ucVoutFaultResponse.cboDelay.SelectedIndex = Bin2Int(StrResponse.Substring(5, 3), False)

                    Case PMB_OT_FAULT_RESPONSE
                        Dim StrResponse As String = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code), -1)
                        ' Bits 00 and 01 map straight to indexes 0 and 1, while 10 and 11 drop by
                        ' one to 1 and 2, so 01 and 10 both show Shutdown/Retry.
                        Dim Response As Integer = Bin2Int(StrResponse.Substring(0, 2), False)
                        If Response > 1 Then Response -= 1

                        ucVoutFaultResponse.cboResponse.SelectedIndex = Response
                        ucVoutFaultResponse.cboRetries.SelectedIndex = Bin2Int(StrResponse.Substring(2, 3), False)
                        ucVoutFaultResponse.cboDelay.SelectedIndex = Bin2Int(StrResponse.Substring(5, 3), False)

                    Case PMB_VIN_OV_FAULT_RESPONSE
                        Dim Response As Integer = CInt("&H" & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code))
                        If Response = &H0 Then
                            ucCommonCbo.cboLoop.SelectedIndex = 0
                        ElseIf Response = &H80 Then
                            ucCommonCbo.cboLoop.SelectedIndex = 1
                        Else
                            ucCommonCbo.cboLoop.SelectedIndex = -1
                        End If

                    Case PMB_ON_OFF_CONFIG
                        ' Character 3 is bit 4: 0 means the unit starts when power is present.
                        ' Otherwise bits 3–2 pick the control source: 10 for the OPERATION
                        ' command, 01 for the EN pin and 11 for both. Bit 1 gives the EN polarity
                        ' and bit 0 the turn-off behaviour. For 1F (00011111) the panel shows
                        ' index 3, active high and immediately.
                        Dim response As String = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code), -1)
                        If response.Substring(3, 1) = "0" Then
                            ucOnOffConfig.cboOnOffConfig.SelectedIndex = 0
                        Else
                            Select Case response.Substring(4, 2)
                                Case "10"
                                    ucOnOffConfig.cboOnOffConfig.SelectedIndex = 1
                                Case "01"
                                    ucOnOffConfig.cboOnOffConfig.SelectedIndex = 2
                                Case "11"
                                    ucOnOffConfig.cboOnOffConfig.SelectedIndex = 3
                                Case Else
                                    ucOnOffConfig.cboOnOffConfig.SelectedIndex = -1
                            End Select
                        End If
                        If response.Substring(6, 1) = "0" Then
                            ucOnOffConfig.radEnActiveLow.Checked = True
                        Else
                            ucOnOffConfig.radEnActiveHigh.Checked = True
                        End If
                        If response.Substring(7, 1) = "0" Then
                            ucOnOffConfig.radProgrammed.Checked = True
                        Else
                            ucOnOffConfig.radImmediately.Checked = True
                        End If
                    Case "VOUT_SCALE_LOOP"
                        Dim response As String = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code)
                        ' Only the exact strings E808 and E804 select an entry; anything else
                        ' clears the combo.
                        Select Case response
                            Case "E808"
                                ucCommonCbo.cboLoop.SelectedIndex = 0
                            Case "E804"
                                ucCommonCbo.cboLoop.SelectedIndex = 1
                            Case Else
                                ucCommonCbo.cboLoop.SelectedIndex = -1
                        End Select
                End Select

        End Select


    End Sub

    ''' <summary>
    ''' Turns a stored hex value into the text shown in the summary list and the saved file,
    ''' choosing the method by format and, for Varies, by command name. Known patterns become words,
    ''' limits and readings become numbers with units, and anything unmatched comes back as 0x
    ''' followed by the raw hex.
    ''' </summary>
    Private Function PMBusDecode(ByVal command As GlobalVariables.stPMBusCommand, ByVal data As String) As String
        Dim Exponent As Integer
        Dim HexStr As String
        Dim Value As Single

        Select Case command.Format
            Case "Varies"
                Select Case command.Command
                    Case "VOUT_DROOP"
                        ' Same scale as the editor, 5/256 per unit, so 0080 hex (128) reads 2.500
                        ' mOhm.
                        Value = CSng("&H" & data) * 5 / 256
                        PMBusDecode = Format(Value, "0.000 mOhm")
                    Case PMB_OPERATION
                        Dim str As String = Hex2Bin(data, -1)

                        ' Same tests as UpdateControl, but the result is the combo's caption as
                        ' text; for 80 the result is Output On.
                        If str.Substring(0, 2) = "00" Then
                            PMBusDecode = "Output Off"
                        ElseIf str.Substring(0, 2) = "01" Then
                            PMBusDecode = "Soft Off"
                        ElseIf str.Substring(0, 1) = "1" Then
                            If str.Substring(2, 2) = "00" Then
                                PMBusDecode = "Output On"
                            Else
                                Select Case str.Substring(2, 4)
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
                        Dim response As String
                        Dim Str As String = Hex2Bin(data, -1)

                        ' Same bit positions as UpdateControl; 18 hex (00011000) gives Respond to
                        ' Operation on/off only; EN active low; Programmed.
                        If Str.Substring(3, 1) = "0" Then
                            response = "Start when Power present"
                        Else
                            Select Case Str.Substring(4, 2)
                                Case "10"
                                    response = "Respond to Operation on/off only"
                                Case "01"
                                    response = "Respond to EN pin only"
                                Case "11"
                                    response = "Respond to Operation on/off AND EN pin"
                                Case Else
                                    response = "Invalid register value"
                            End Select
                        End If
                        If Str.Substring(6, 1) = "0" Then
                            response = response & "; EN active low"
                        Else
                            response = response & "; EN active high"
                        End If
                        If Str.Substring(7, 1) = "0" Then
                            response = response & "; Programmed"
                        Else
                            response = response & "; Immediately"
                        End If
                        PMBusDecode = response

                    Case PMB_WRITE_PROTECT
                        ' Only exact two-digit matches are named; the text mirrors the
                        ' write-protect combo entries.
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

                        ' The capability text is fixed and does not depend on data.
                        PMBusDecode = "- PEC is supported" & ControlChars.CrLf & _
                        "- Maximum bus speed is 1 MHz" & ControlChars.CrLf & _
                        "- The device does not have a SMBALERT# pin" & ControlChars.CrLf & _
                        "- Numeric data is in LINEAR format" & ControlChars.CrLf & _
                        "- AVSBus is not supported"


                    Case PMB_VOUT_MODE
                        Exponent = CInt("&H" & data)
                        If Exponent <= 24 And Exponent >= 20 Then
                            ' Raw values 20 to 24 are shown as exponents −12 to −8; for example 18
                            ' hex (24) shows −8.
                            PMBusDecode = (Exponent - 32).ToString
                        Else
                            PMBusDecode = "Invalid setting"
                        End If
                    Case PMB_VOUT_OV_FAULT_RESPONSE, PMB_VOUT_UV_FAULT_RESPONSE
                        Dim RetryNum() As String = {"0", "1", "2", "3", "4", "5", "6", "Retry forever"}
                        Dim DelayTime() As String = {"1 ms", "2 ms", "3 ms", "4 ms", "5 ms", "6 ms", "7 ms", "8 ms"}
                        ' These two responses are decoded from the stored entry for command.Code
                        ' of the selected device, not from data, so callers passing that same
                        ' entry get matching text.
                        Dim StrResponse As String = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, command.Code), -1)

                        ' A set top bit is shown as Shutdown/Retry alone, without the retry and
                        ' delay fields; otherwise the retries (0 to 6 or forever) and a delay of 1
                        ' to 8 ms follow. For 00011010 the text is Ignore; Retries:3; Delay:3 ms.
                        If StrResponse.Substring(0, 1) = "1" Then
                            PMBusDecode = "Shutdown/Retry"
                            Exit Function
                        End If
                        data = "Ignore; "
                        data &= "Retries:" & RetryNum(Bin2Int(StrResponse.Substring(2, 3), False)) & "; "
                        data &= "Delay:" & DelayTime(Bin2Int(StrResponse.Substring(5, 3), False))

                        PMBusDecode = data

                    Case PMB_OT_FAULT_RESPONSE
                        Dim Response() As String = {"Ignore", "Shutdown/Retry", "Restart when fault condition clears"}
                        Dim RetryNum() As String = {"0", "1", "2", "3", "4", "5", "6", "Retry forever"}
                        Dim DelayTime() As String = {"1 ms", "2 ms", "3 ms", "4 ms", "5 ms", "6 ms", "7 ms", "8 ms"}
                        Dim StrResponse As String = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, command.Code), -1)
                        Dim IntResponse As Integer = Bin2Int(StrResponse.Substring(0, 2), False)

                        ' Same index mapping as UpdateControl: 10 and 11 drop to 1 and 2, so
                        ' response codes 01 and 10 both end as Shutdown/Retry with no detail.
                        If IntResponse > 1 Then IntResponse -= 1
                        If IntResponse = 1 Then
                            PMBusDecode = "Shutdown/Retry"
                            Exit Function
                        End If
                        data = Response(IntResponse) & "; "
                        data &= "Retries:" & RetryNum(Bin2Int(StrResponse.Substring(2, 3), False)) & "; "
                        data &= "Delay:" & DelayTime(Bin2Int(StrResponse.Substring(5, 3), False))

                        PMBusDecode = data

                    Case PMB_VIN_OV_FAULT_RESPONSE
                        Select Case data
                            Case "00"
                                PMBusDecode = "Ignore"
                            Case "80"
                                PMBusDecode = "Shutdown"
                            Case Else
                                PMBusDecode = "Invalid setting"
                        End Select

                    Case PMB_IOUT_OC_FAULT_RESPONSE
                        ' The text must match exactly, so lower-case or single-digit values fall
                        ' to Invalid setting.
                        Select Case data
                            Case "C0"
                                PMBusDecode = "Shutdown. No retry."
                            Case "F0"
                                PMBusDecode = "Retry 6 times then latch off"
                            Case "F8"
                                PMBusDecode = "Retry indefinitely"
                            Case Else
                                PMBusDecode = "Invalid setting"
                        End Select
                    Case "VOUT_SCALE_LOOP"
                        Select Case data
                            ' These match the combo entries, where index 0 (1:1) is written as
                            ' E808 and index 1 (1:2) as E804.
                            Case "E804"
                                PMBusDecode = "1:2"
                            Case "E808"
                                PMBusDecode = "1:1"
                            Case Else
                                PMBusDecode = "Invalid setting"
                        End Select
                    Case Else
                        ' Varies commands not listed here come back as raw hex.
                        PMBusDecode = "0x" & data
                End Select
            Case "Vout Mode"
                ' The stored VOUT_MODE byte supplies the exponent, and data supplies the mantissa.
                Dim VoutMode As Integer = UtilityModule.Hex2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, MalibuR1RegisterModule.MalibuR1.VOUT_MODE))
                Exponent = CInt("&H" & data)
                ' Example: data 0100 with VOUT_MODE 24 gives 256 × 2^−8 = 1.000V.
                PMBusDecode = Format(Exponent * 2 ^ (VoutMode - 32), "0.000V")

            Case "Linear Format"
                ' Same split into a five-bit exponent and an eleven-bit mantissa as in
                ' UpdateControl.
                HexStr = Hex2Bin(data, -1)
                Exponent = Sbin2Sng(HexStr.Substring(0, 5))
                Value = Sbin2Sng(HexStr.Substring(5)) * 2 ^ Exponent

                Select Case command.Command
                    Case "IOUT_CAL_GAIN"
                        ' The calibration values use fixed precision whatever the exponent.
                        PMBusDecode = Format(Value, "0.000000") & command.Unit
                    Case "IOUT_CAL_OFFSET"
                        PMBusDecode = Format(Value, "0.00") & command.Unit
                    Case "FREQUENCY_SWITCH"
                        ' Frequencies outside 400 to 2000 are reported as Invalid setting.
                        If Value < 400 Or Value > 2000 Then
                            PMBusDecode = "Invalid setting"
                        Else
                            PMBusDecode = Format(Value, "0") & command.Unit
                        End If
                    Case Else
                        ' The number of decimals follows the size of the exponent: exponent −3
                        ' shows three decimals, for example 2.125 rather than 2. Sizes above 5
                        ' fall back to whole numbers.
                        command.DecimalPlaces = Math.Abs(Exponent)
                        Select Case command.DecimalPlaces
                            Case 0
                                PMBusDecode = Format(Value, "0") & command.Unit
                            Case 1
                                PMBusDecode = Format(Value, "0.0") & command.Unit
                            Case 2
                                PMBusDecode = Format(Value, "0.00") & command.Unit
                            Case 3
                                PMBusDecode = Format(Value, "0.000") & command.Unit
                            Case 4
                                PMBusDecode = Format(Value, "0.0000") & command.Unit
                            Case 5
                                PMBusDecode = Format(Value, "0.00000") & command.Unit
                            Case Else
                                PMBusDecode = Format(Value, "0") & command.Unit
                        End Select
                End Select
            Case "Directt"
                ' Directt values are a signed binary count times the entry's Delta, shown with two
                ' decimals.
                Value = Sbin2Sng(Hex2Bin(data, -1)) * command.Delta
                PMBusDecode = Format(Value, "0.00") & command.Unit

            Case "CommonTxt"
                Select Case command.Command
                    Case "MFR_ID"
                        ' Two characters from the first four hex digits, as in the editor.
                        PMBusDecode = Chr(CInt("&H" & data.Substring(0, 2))) & Chr(CInt("&H" & data.Substring(2, 2)))
                    Case Else
                        PMBusDecode = "0x" & data
                End Select
            Case Else ' hex direct use
                ' Formats without a branch of their own, such as the status bytes, show raw hex
                ' with a 0x prefix.
                PMBusDecode = "0x" & data
        End Select

    End Function
    ''' <summary>
    ''' Flips a control-bit label between 0 and 1. Nothing is sent until Write, when
    ''' UpdatePMBusRegister reads the eight captions.
    ''' </summary>
    Private Sub lblControlBit_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Label As Label = DirectCast(DirectCast(sender, Control), Label)

        If Label.Text = "0" Then
            Label.Text = "1"
        Else
            Label.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Reads only the selected command from the device, refreshes its editor and marks the result
    ''' with the Ok or Close icon. It waits for PMBusBusy to clear while keeping the UI responsive,
    ''' then holds the flag. Exceptions are swallowed, so the flag is released even when the read
    ''' throws.
    ''' </summary>
    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        ' Application.DoEvents lets a running handler finish and clear the flag; without it, this
        ' loop would block the UI thread that has to clear it.
        Do Until PMBusBusy = False
            Application.DoEvents()
        Loop
        PMBusBusy = True

        ' Update Readback status of Pmbus
        picRead.Image = Nothing
        picWrite.Image = Nothing

        Try
            If MalibuR1Module.MalibuR1ReadPMBusCommand(SelectedGroupIndex, SelectedDeviceIndex, SelectedPMBusCommand, False) = 0 Then
                UpdateControl()
                ' The Buffer mirror below is refreshed only after a successful read.
                picRead.Image = My.Resources.Ok
                ' Mirrors all 256 command slots into Buffer from offset 512, two entries per code
                ' with the low byte first. For example, code 0x21 holding "1234" gives Buffer(578)
                ' = "34" and Buffer(579) = "12". Shorter slots are padded with zeros to four
                ' characters, so a one-byte value goes in the low entry with "00" above it.
                For Index As Integer = 0 To 255
                    Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(512 + Index * 2) = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, Index).PadLeft(4, "0").Substring(2, 2)
                    Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(512 + Index * 2 + 1) = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, Index).PadLeft(4, "0").Substring(0, 2)
                Next
            Else
                picRead.Image = My.Resources.Close
            End If
        Catch ex As Exception
        End Try
        btnRead.BackColor = Color.White
        PMBusBusy = False
    End Sub

    ''' <summary>
    ''' Encodes the editor into PMBusData, sends the selected command, then reads everything back
    ''' and updates the editor. A failure while encoding marks the write as failed and returns
    ''' before anything is sent. After a good write the new value is also mirrored into the device
    ''' Buffer from offset 512, two entries per code, and the MalibuR1 change is raised.
    ''' </summary>
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        Do Until PMBusBusy = False
            Application.DoEvents()
        Loop
        PMBusBusy = True
        Dim Result As Integer

        Try
            UpdatePMBusRegister()
        Catch ex As Exception
            ' An encoding error skips the send and releases the busy flag before leaving.
            picWrite.Image = My.Resources.Close
            PMBusBusy = False
            Exit Sub
        End Try
        picRead.Image = Nothing
        picWrite.Image = Nothing

        ' Sends the value that UpdatePMBusRegister just stored in PMBusData for the selected
        ' command.
        Result = MalibuR1Module.MalibuR1WritePMBusCommand(SelectedGroupIndex, SelectedDeviceIndex, SelectedPMBusCommand, False)
        If Result = 0 Then
            picWrite.Image = My.Resources.Ok
            ' Result now holds the outcome of the read-back, which decides the read icon below.
            Result = ReadOnce()
            ' A one-byte value goes into the low entry with 00 above it; a two-byte value is split
            ' into its four digits with the low byte first, so 1234 becomes 34 then 12.
            If SelectedPMBusCommand.NumberOfBytes = 1 Then
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(512 + SelectedPMBusCommand.Code * 2) = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code)
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(512 + SelectedPMBusCommand.Code * 2 + 1) = "00"
            Else
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(512 + SelectedPMBusCommand.Code * 2) = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code).Substring(2, 2)
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(512 + SelectedPMBusCommand.Code * 2 + 1) = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code).Substring(0, 2)
            End If
            ' Views listening for MalibuR1 refresh, and so does this form through
            ' RegisterUpdate_Event, which reads the device again.
            MainModule.frmMain.NotifyPropertyChanged("MalibuR1")
        Else
            picWrite.Image = My.Resources.Close
        End If

        ' When the write itself failed, Result is non-zero, so the read icon also shows Close.
        If Result = 0 Then
            picRead.Image = My.Resources.Ok
            UpdateControl()
        Else
            picRead.Image = My.Resources.Close
        End If

        btnRead.BackColor = Color.White
        btnWrite.BackColor = Color.White

        PMBusBusy = False
    End Sub

    ''' <summary>
    ''' Encodes the current editor state into the device's PMBusData entry for the selected command,
    ''' as hex text ready for MalibuR1WritePMBusCommand. Parse and conversion errors pass up to
    ''' btnWrite_Click, which then reports a failed write without sending.
    ''' </summary>
    Private Sub UpdatePMBusRegister()
        Dim Exponent As Integer
        Dim Mantissa As Integer
        Dim StrData As String

        Select Case SelectedPMBusCommand.Format
            Case "Control Bits"
                StrData = ""
                For Index As Integer = 0 To 7
                    ' The label text of bit 7 comes first, giving an MSB-first string such as
                    ' 10000000 when only bit 7 is set.
                    StrData = StrData & lblControlBit(7 - Index).Text
                Next
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = Bin2Hex(StrData)
            Case "read only"
            Case "Send Byte"
            Case "Vout Mode"
                Exponent = CInt("&H" & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, MalibuR1RegisterModule.MalibuR1.VOUT_MODE)) - 32 'Support 5 Volts
                ' Exponents outside −8..−12 fall back to −8 for the encoding.
                If Exponent > -8 Or Exponent < -12 Then
                    Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = "18"
                    Exponent = -8
                End If

                ' Example: 1.000 V at exponent −8 gives mantissa 256, stored as 0100.
                Mantissa = ucCommonNud.nudLoop.Value / 2 ^ Exponent
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = Hex(Mantissa).PadLeft(4, "0")
            Case "Linear Format"
                Dim MantissaStr As String
                Dim ExponentStr As String
                Dim str As String

                ' special condition for certain cmd
                Select Case SelectedPMBusCommand.Command
                    ' Commands with a fixed exponent get a fixed resolution: −7 gives steps of
                    ' 1/128, so 0.5 becomes mantissa 64.
                    Case "IOUT_CAL_GAIN"
                        Exponent = -7
                        Mantissa = ucCommonNud.nudLoop.Value / 2 ^ Exponent
                    Case "IOUT_CAL_OFFSET"
                        ' Exponent −2 gives quarter steps, so 1.75 becomes mantissa 7.
                        Exponent = -2
                        Mantissa = ucCommonNud.nudLoop.Value / 2 ^ Exponent
                    Case "FREQUENCY_SWITCH"
                        ' Above 1000 the exponent is 1, which halves the mantissa so it fits the
                        ' eleven-bit field; 1500 becomes 750. The even step set in UpdateControl
                        ' keeps the value divisible by two.
                        If ucCommonNud.nudLoop.Value > 1000 Then
                            Exponent = 1
                        Else
                            Exponent = 0
                        End If
                        Mantissa = ucCommonNud.nudLoop.Value / 2 ^ Exponent
                    Case PMB_VIN_ON, PMB_VIN_OFF
                        ' Exponent −1 gives half steps, so 9.5 becomes mantissa 19.
                        Exponent = -1
                        Mantissa = ucCommonNud.nudLoop.Value / 2 ^ Exponent
                    Case "IOUT_OC_FAULT_LIMIT"
                        ' Exponent −4 gives sixteenth steps, so 20.5 becomes 328.
                        Exponent = -4
                        Mantissa = ucCommonNud.nudLoop.Value / 2 ^ Exponent
                    Case Else
                        ' Other commands take the exponent as log2 of the dial step, so the step
                        ' must be a power of two: a step of 0.125 gives exponent −3, and 2.5
                        ' becomes mantissa 20. Assigning to the Integer variables rounds both
                        ' results.
                        Exponent = Math.Log10(ucCommonNud.nudLoop.Increment) / Math.Log10(2)
                        Mantissa = ucCommonNud.nudLoop.Value / ucCommonNud.nudLoop.Increment
                End Select

                ' Five exponent bits followed by eleven mantissa bits are joined into one 16-bit
                ' word and stored as four hex digits.
                ExponentStr = Int2Bin(Exponent, 5)
                MantissaStr = Int2Bin(Mantissa, 11)
                str = ExponentStr & MantissaStr
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = Bin2Hex(str).PadLeft(4, "0")
            Case "Status Byte"
                ' Keeps the high byte and puts FF in the status byte, which is the value the Clear
                ' Fault button sends.
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code).Substring(0, 2) & "FF"
            Case "Status Word"
            Case "CommonTxt"
                Select Case SelectedPMBusCommand.Command
                    Case "MFR_ID"
                        ' Each of the first two characters becomes two hex digits, so AB becomes
                        ' 4142. Fewer than two characters makes Substring throw, which
                        ' btnWrite_Click reports as a failed write.
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = Hex(Asc(ucCommonTxt.txtBox.Text.Substring(0, 1))).PadLeft(2, "0") & Hex(Asc(ucCommonTxt.txtBox.Text.Substring(1, 1))).PadLeft(2, "0")
                    Case Else
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = ucCommonTxt.txtBox.Text.PadLeft(SelectedPMBusCommand.NumberOfBytes * 2, "0")
                End Select

            Case "Varies"
                Select Case SelectedPMBusCommand.Command
                    Case "VOUT_DROOP"
                        ' The dial value divided by its step gives the count to store, rounded by
                        ' Hex; with a step of 5/256, 5 becomes 0100 hex.
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = Hex(ucCommonNud.nudLoop.Value / ucCommonNud.nudLoop.Increment).PadLeft(4, "0")
                    Case PMB_CAPABILITY

                    Case PMB_SMBALERT_MASK
                        ' The mask text box replaces the first two digits of each entry, and the
                        ' stored status byte is kept as the last two.
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 122) = ucSmbAlertMask.txtVoutMask.Text & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 122).Substring(2, 2)
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 123) = ucSmbAlertMask.txtIoutMask.Text & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 123).Substring(2, 2)
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 124) = ucSmbAlertMask.txtInputMask.Text & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 124).Substring(2, 2)
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 125) = ucSmbAlertMask.txtTemperatureMask.Text & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 125).Substring(2, 2)
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 126) = ucSmbAlertMask.txtCmlMask.Text & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 126).Substring(2, 2)
                    Case PMB_OPERATION
                        Dim hexstring As String
                        Dim selection As Integer = ucCommonCbo.cboLoop.SelectedIndex
                        ' These codes match the patterns that UpdateControl and PMBusDecode read
                        ' back; for example index 5 gives A4.
                        Select Case selection
                            Case 0
                                hexstring = "00" ' Output Off
                            Case 1
                                hexstring = "40" ' Soft Off
                            Case 2
                                hexstring = "80" ' Output On
                            Case 3
                                hexstring = "94" ' MARGIN_LOW ignore faults
                            Case 4
                                hexstring = "98" ' MARGIN_LOW act on faults
                            Case 5
                                hexstring = "A4" ' MARGIN_HIGH ignore faults
                            Case 6
                                hexstring = "A8" ' MARGIN_HIGH act on faults
                            Case Else
                                hexstring = "00"
                        End Select
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = hexstring
                    Case PMB_ON_OFF_CONFIG
                        ' Bits 7–5 stay 0. The mode adds bits 4–2, then the EN polarity and the
                        ' turn-off behaviour add bits 1 and 0. Index 1, active low and programmed
                        ' give 00011000, stored as 18.
                        Dim Bstr As String = "000"
                        Dim selection As Integer = ucOnOffConfig.cboOnOffConfig.SelectedIndex
                        Select Case selection
                            Case 0
                                Bstr = Bstr & "000"
                            Case 1
                                Bstr = Bstr & "110"
                            Case 2
                                Bstr = Bstr & "101"
                            Case 3
                                Bstr = Bstr & "111"
                            Case Else
                                Bstr = Bstr & "000"
                        End Select
                        If ucOnOffConfig.radEnActiveHigh.Checked Then
                            Bstr = Bstr & "1"
                        Else
                            Bstr = Bstr & "0"
                        End If
                        If ucOnOffConfig.radImmediately.Checked Then
                            Bstr = Bstr & "1"
                        Else
                            Bstr = Bstr & "0"
                        End If
                        Dim hexstring As String = Bin2Hex(Bstr).PadLeft(2, "0")
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = hexstring
                    Case PMB_WRITE_PROTECT
                        Dim hexstring As String
                        Dim selection As Integer = ucCommonCbo.cboLoop.SelectedIndex
                        Select Case selection
                            Case 0
                                hexstring = "00" ' enable writes to all commands
                            Case 1
                                hexstring = "20" ' Disable all commands except 0x00, 0x01, 0x02, 0x10, 0x21
                            Case 2
                                hexstring = "40" ' Disable all commands except 0x00, 0x01, 0x10
                            Case 3
                                hexstring = "80" ' Disables all commands except 0x10
                            Case Else
                                hexstring = "00"
                        End Select
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = hexstring
                    Case PMB_VOUT_MODE
                        ' Index k writes 24 − k in hex, which is the inverse of UpdateControl's
                        ' mapping.
                        Dim hexstring() As String = {"18", "17", "16", "15", "14"}
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = hexstring(ucCommonCbo.cboLoop.SelectedIndex)
                    Case PMB_TON_DELAY
                        ' Half-unit steps: 3.5 becomes 7, stored as 07.
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = Hex(ucCommonNud.nudLoop.Value / 0.5).PadLeft(2, "0")
                    Case PMB_VOUT_OV_FAULT_LIMIT
                        Dim PMBLimitStr As String
                        ' Limits in volts, exponent -8
                        Dim PMBLimit() As Single = {1.2, 1.5, 1.8, 2.1, 2.4, 2.8, 3.1, 3.45} ' Volts
                        Exponent = -8
                        ' The combo index picks the limit; 1.2 V gives 1.2 × 256 = 307 after
                        ' rounding.
                        Mantissa = PMBLimit(ucCommonCbo.cboLoop.SelectedIndex) / 2 ^ Exponent

                        ' 11000 is exponent −8 in five bits; for 307 the word is 11000001
                        ' 00110011, and the two halves are stored as C1 then 33.
                        PMBLimitStr = "11000" & UtilityModule.Int2Bin(Mantissa, 11)
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = Bin2Hex(PMBLimitStr.Substring(0, 8)) & Bin2Hex(PMBLimitStr.Substring(8, 8))
                    Case PMB_VOUT_UV_FAULT_LIMIT
                        Dim PMBLimitStr As String
                        ' Limits in volts, exponent -8
                        Dim PMBLimit() As Single = {0.1, 0.2, 0.3, 0.4, 0.5, 0.6, 0.7, 0.8}  'Volts
                        Exponent = -8
                        For ArrayIndex As Integer = 0 To 1
                            Mantissa = PMBLimit(ucCommonCbo.cboLoop.SelectedIndex) / 2 ^ Exponent
                            PMBLimitStr = "11000" & UtilityModule.Int2Bin(Mantissa, 11)
                            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = Bin2Hex(PMBLimitStr.Substring(0, 8)) & Bin2Hex(PMBLimitStr.Substring(8, 8))
                        Next

                    Case PMB_VOUT_OV_FAULT_RESPONSE, PMB_VOUT_UV_FAULT_RESPONSE
                        Dim StrResponse As String
                        Dim IntResponse As Integer = ucVoutFaultResponse.cboResponse.SelectedIndex

                        ' The response index times two fills the top two bits (0 gives 00, 1 gives
                        ' 10), followed by three retry bits and three delay bits. Ignore with 3
                        ' retries and delay index 2 gives 00011010, stored as 1A.
                        StrResponse = UtilityModule.Int2Bin(IntResponse * 2, 2)
                        StrResponse &= UtilityModule.Int2Bin(ucVoutFaultResponse.cboRetries.SelectedIndex, 3)
                        StrResponse &= UtilityModule.Int2Bin(ucVoutFaultResponse.cboDelay.SelectedIndex, 3)

                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = UtilityModule.Bin2Hex(StrResponse)


                    Case PMB_OT_FAULT_RESPONSE
                        Dim StrResponse As String
                        Dim IntResponse As Integer = ucVoutFaultResponse.cboResponse.SelectedIndex

                        ' Indexes 0, 1 and 2 become codes 0, 2 and 3. Code 2 is written as
                        ' 10000000 with no retry or delay bits, while the other codes carry both
                        ' fields.
                        If IntResponse > 0 Then IntResponse += 1
                        If IntResponse = 2 Then
                            StrResponse = "10000000"
                        Else
                            StrResponse = UtilityModule.Int2Bin(IntResponse, 2)
                            StrResponse &= UtilityModule.Int2Bin(ucVoutFaultResponse.cboRetries.SelectedIndex, 3)
                            StrResponse &= UtilityModule.Int2Bin(ucVoutFaultResponse.cboDelay.SelectedIndex, 3)
                        End If

                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = UtilityModule.Bin2Hex(StrResponse)

                    Case PMB_VIN_UV_FAULT_RESPONSE
                        Dim hexstring As String
                        Dim selection As Integer = ucCommonCbo.cboLoop.SelectedIndex
                        ' Index 0 writes B9 and any other index writes 00.
                        If selection = 0 Then
                            hexstring = "B9"
                        Else
                            hexstring = "00"
                        End If
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = hexstring

                    Case PMB_VIN_OV_FAULT_RESPONSE
                        Dim hexstring As String
                        Dim selection As Integer = ucCommonCbo.cboLoop.SelectedIndex ' 0)ingore, 1)shutdown
                        Select Case selection
                            Case 0
                                hexstring = "00"
                            Case 1
                                hexstring = "80"
                            Case Else
                                hexstring = "00"
                        End Select
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = hexstring

                    Case PMB_IOUT_OC_FAULT_RESPONSE
                        Dim hexstring As String
                        Dim selection As Integer = ucCommonCbo.cboLoop.SelectedIndex
                        Select Case selection
                            Case 0
                                hexstring = "C0"
                            Case 1
                                hexstring = "F0"
                            Case 2
                                hexstring = "F8"

                            Case Else
                                hexstring = "00"
                        End Select
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = hexstring
                    Case "VOUT_SCALE_LOOP"
                        Dim hexstring As String
                        Dim selection As Integer = ucCommonCbo.cboLoop.SelectedIndex
                        Select Case selection
                            Case 0
                                hexstring = "E808"
                            Case Else
                                hexstring = "E804"
                        End Select
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = hexstring
                    Case Else
                        ' Other Varies commands store the dial value as hex, padded to at least
                        ' two digits.
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = Hex(ucCommonNud.nudLoop.Value).PadLeft(2, "0")
                End Select
        End Select

    End Sub

    ' Continuously update and Stop updating
    Private Sub btnContinuous_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinuous.Click
        ' Toggles continuous reading: while the timer runs, Read Once is disabled, and stopping
        ' enables it again. The code tests the button caption to know the current state.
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
    ''' Saves one CSV row per readable command that passes the customer filter, holding the code,
    ''' the name, the raw hex and the decoded text. The Loop A and Loop B column pairs are both
    ''' taken from the same stored entry, so they hold the same values.
    ''' </summary>
    Private Sub btnSaveConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveConfig.Click
        Dim saveFileDialog As New SaveFileDialog()
        With saveFileDialog
            .DefaultExt = "csv"
            .Filter = "Comma Separated Vaule (*.csv)|*.csv|All files (*.*)|*.*"
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "Save File"
            ' The previous path gives the folder and the file name.
            If recentlyLoadedRegMap <> "" Then
                .InitialDirectory = IO.Path.GetDirectoryName(recentlyLoadedRegMap)
                .FileName = IO.Path.GetFileName(recentlyLoadedRegMap)
            End If
        End With

        If saveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim objWriter As New System.IO.StreamWriter(saveFileDialog.FileName)
            Dim saveMsg As String
            Dim pmbData1 As String, decodeData1 As String
            Dim pmbData2 As String, decodeData2 As String


            objWriter.WriteLine("Code,Command,Loop A,Value,Loop B,Value")

            For Each item As GlobalVariables.stPMBusCommand In MalibuR1PMBusCommandByCode
                ' Same filter as the combo loaders; the summary list, by contrast, shows every
                ' readable command.
                If (item.Type.Contains("R")) And (item.Customer = "" Or item.Customer = "BRIRARA") Then
                    pmbData1 = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, item.Code)
                    decodeData1 = PMBusDecode(item, pmbData1)
                    ' CAPABILITY decodes to several lines, which are joined with '. ' so the
                    ' record stays on one line.
                    If item.Command = PMB_CAPABILITY Then
                        decodeData1 = decodeData1.Replace(ControlChars.CrLf, ". ")
                    End If
                    ' Commas would split the decoded text into extra CSV columns, so they become
                    ' semicolons and each row keeps six fields.
                    decodeData1 = decodeData1.Replace(",", ";")
                    pmbData2 = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, item.Code)
                    decodeData2 = PMBusDecode(item, pmbData2)
                    If item.Command = PMB_CAPABILITY Then
                        decodeData2 = decodeData2.Replace(ControlChars.CrLf, ". ")
                    End If
                    decodeData2 = decodeData2.Replace(",", ";")
                    saveMsg = "0x" & Hex(item.Code).PadLeft(2, "0") & "," & item.Command & "," & "0x" & pmbData1 & "," & decodeData1 & "," & "0x" & pmbData2 & "," & decodeData2
                    objWriter.WriteLine(saveMsg)

                End If

            Next
            objWriter.Close()
        End If
        saveFileDialog.Dispose()
        saveFileDialog = Nothing
    End Sub

    Private Sub btnLoadConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadConfig.Click

    End Sub

    Private Sub btnWirteAllPMBus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWirteAllPMBus.Click

    End Sub

End Class
