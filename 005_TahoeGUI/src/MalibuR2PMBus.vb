Imports System.IO

Partial Public Class MalibuR2PMBus
    ''' <summary>
    ''' Multipliers for positions built in code. At 1 they leave the pixel values unchanged.
    ''' </summary>
    Dim xUnit As Single = 1
    Dim yUnit As Single = 1

    ''' <summary>
    ''' The ten panel controls are created once with the form and reused for every command;
    ''' SetupControl only toggles Visible and refills combo items, so values left in a panel from an
    ''' earlier command can still show until UpdateControl overwrites them.
    ''' </summary>
    Dim ucVoutFaultResponse As VoutFaultResponseUC = New VoutFaultResponseUC
    Dim ucNumericUpDown As NumericUpDownUC = New NumericUpDownUC
    Dim ucControlBits As ControlBitsUC = New ControlBitsUC
    Dim ucStatusByte As StatusByteAUC = New StatusByteAUC
    Dim ucStatusWord As StatusWordAUC = New StatusWordAUC
    Dim ucCapability As CapabilityUC = New CapabilityUC
    Dim ucCommonCbo As CommonCboUC = New CommonCboUC
    Dim ucCommonNud As CommonNudUC = New CommonNudUC
    Dim ucCommonTxt As CommonTxtUC = New CommonTxtUC
    Dim ucOnOffConfig As OnOffConfigAUC = New OnOffConfigAUC
    Dim ucSmbAlertMask As SmbAlertMaskUC = New SmbAlertMaskUC

    ''' <summary>
    ''' Bit-indexed label arrays: element n shows bit n. They are filled in PMBusLoop_Load from the
    ''' named labels of the user controls, so the other methods can loop over bits by index instead
    ''' of naming each label.
    ''' </summary>
    Dim lblWord(15) As Label
    Dim lblByte(7) As Label
    ''' <summary>
    ''' These labels carry the bit captions that SetupControl rewrites for each status command,
    ''' while lblByte holds the boxes whose BackColor UpdateControl sets from the stored status
    ''' byte.
    ''' </summary>
    Dim lblStatusByte(7) As Label
    ''' <summary>
    ''' Loop A control-bit labels hold the text "0" or "1"; UpdateControl writes them from the
    ''' register, a click toggles one, and UpdatePMBusRegister reads all eight back into a binary
    ''' string.
    ''' </summary>
    Dim lblControlBit(7) As Label
    Dim lblControlBitB(7) As Label
    Dim lblStatusCheck(7) As Label

    ''' <summary>
    ''' Set while the timer, Read Once, Read or Write is using the device. While it is set, the
    ''' others skip or wait.
    ''' </summary>
    Dim PMBusBusy As Boolean = False

    ''' <summary>
    ''' These arrays are filled with labels created at run time by AddStatusLabel on pnlStatus, not
    ''' taken from a user control; UpdateStatus colours each one red for a set bit and black for a
    ''' clear one.
    ''' </summary>
    Dim lblStatusInput(7) As Label
    Dim lblStatusIout(7) As Label
    Dim lblStatusVout(7) As Label
    Dim lblStatusWord(15) As Label
    Dim lblStatusTemp(7) As Label
    Dim lblStatusCML(7) As Label
    Dim lblStatusMFR(7) As Label
    ''' <summary>
    ''' Refers to pnlLoopAStatus once PMBusLoop_Load runs; AddStatusLabel places every label it
    ''' creates inside this panel, so it must be assigned before that call.
    ''' </summary>
    Dim pnlStatus As Panel

    Const CONST_CML As String = "CML"
    Const CONST_TEMPERATURE As String = "TEMPERATURE"
    Const CONST_INPUT As String = "INPUT"
    Const CONST_IOUT As String = "IOUT"
    Const CONST_MFR_SPECIFIC As String = "MFR_SPECIFIC"
    Const CONST_VOUT As String = "VOUT"
    Const CONST_WORD As String = "WORD"
    Const CONST_BYTE As String = "BYTE"

    ''' <summary>
    ''' Listed from bit 15 down to bit 0. AddStatusLabel uses entry 15 - x for bit x.
    ''' </summary>
    Dim StatusWord() As String = {"Vout Fault/Warning", _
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

    ''' <summary>
    ''' Same text, in the same order, as entries 8 to 15 of StatusWord, which are the low byte of
    ''' STATUS_WORD, listed bit 7 first.
    ''' </summary>
    Dim StatusByte() As String = {"Not Supported", _
                                  "No Power to Output", _
                                  "OOVP Fault/Warning", _
                                  "OCP Fault/Warning", _
                                  "VIN_UV Fault/Warning", _
                                  "OTP Fault", _
                                  "CML Fault", _
                                  "None of Above"}

    ''' <summary>
    ''' Each of these tables lists bit 7 first. AddStatusLabel uses entry 7 - x for bit x.
    ''' </summary>
    Dim StatusVout() As String = {"VOUT_OV_FAULT", _
                                  "Not Supported", _
                                  "Not Supported", _
                                  "VOUT_UV_FAULT", _
                                  "VOUT_MAX Warning", _
                                  "Not Supported", _
                                  "Not Supported", _
                                  "Not Supported"}

    Dim StatusIout() As String = {"IOUT OC Fault", _
                                  "Not Supported", _
                                  "IOUT OC Warning", _
                                  "Not Supported", _
                                  "Not Supported", _
                                  "Not Supported", _
                                  "Not Supported", _
                                  "Not Supported"}

    Dim StatusInput() As String = {"VIN_OV_FAULT", _
                                   "Not Supported", _
                                   "VIN_UV_WARNING", _
                                   "Not Supported", _
                                   "Off due to VIN_UV ", _
                                   "Not Supported", _
                                   "Not Supported", _
                                   "Not Supported"}

    Dim StatusTemp() As String = {"OT Fault", _
                                  "OT Warning", _
                                  "Not Supported", _
                                  "Not Supported", _
                                  "Not Supported", _
                                  "Not Supported", _
                                  "Not Supported", _
                                  "Not Supported"}

    Dim StatusCml() As String = {"Invalid/Unsupported Cmd", _
                                 "Range Error on Data", _
                                 "PEC Fault Detected", _
                                 "CRC or OTP Fault", _
                                 "Not Supported", _
                                 "Not Supported", _
                                 "i2c Read/Write Fault", _
                                 "Not Supported"}
    Dim StatusMfrSpecific() As String = {"Not Supported", _
                                    "Not Supported", _
                                    "Not Supported", _
                                    "Not Supported", _
                                    "Not Supported", _
                                    "Not Supported", _
                                    "Not Supported", _
                                    "Not Supported"}


    ''' <summary>
    ''' Command names matched against stPMBusCommand.Command in the Select Case blocks of
    ''' SetupControl, UpdateControl, PMBusDecode and UpdatePMBusRegister. The match is plain string
    ''' equality, so each constant must equal the Command text in the command tables exactly,
    ''' including case and underscores.
    ''' </summary>
    Const PMB_OPERATION As String = "OPERATION"
    Const PMB_WRITE_PROTECT As String = "WRITE_PROTECT"
    Const PMB_ON_OFF_CONFIG As String = "ON_OFF_CONFIG"
    Const PMB_CAPABILITY As String = "CAPABILITY"
    Const PMB_SMBALERT_MASK As String = "SMBALERT_MASK"
    Const PMB_VOUT_MODE As String = "VOUT_MODE"
    Const PMB_VIN_ON As String = "VIN_ON"
    Const PMB_VIN_OFF As String = "VIN_OFF"
    Const PMB_TON_DELAY As String = "TON_DELAY"
    Const PMB_VOUT_OV_FAULT_LIMIT As String = "VOUT_OV_FAULT_LIMIT"
    Const PMB_VOUT_UV_FAULT_LIMIT As String = "VOUT_UV_FAULT_LIMIT"
    Const PMB_MFR_SPECIFIC_08 As String = "MFR_SPECIFIC_08"
    Const PMB_VOUT_DROP As String = "VOUT_DROP"
    Const PMB_MAX_DUTY As String = "MAX_DUTY"
    Const PMB_VOUT_TRANSITION_RATE As String = "VOUT_TRANSITION_RATE"
    Const PMB_VOUT_OV_FAULT_RESPONSE As String = "VOUT_OV_FAULT_RESPONSE"
    Const PMB_VOUT_UV_FAULT_RESPONSE As String = "VOUT_UV_FAULT_RESPONSE"
    Const PMB_IOUT_OC_FAULT_RESPONSE As String = "IOUT_OC_FAULT_RESPONSE"
    Const PMB_OT_FAULT_RESPONSE As String = "OT_FAULT_RESPONSE"
    Const PMB_VIN_OV_FAULT_RESPONSE As String = "VIN_OV_FAULT_RESPONSE"
    Const PMB_VIN_UV_FAULT_RESPONSE As String = "VIN_UV_FAULT_RESPONSE"
    Const PMB_VIN_OV_FAULT_LIMIT As String = "VIN_OV_FAULT_LIMIT"
    Const PMB_VIN_UV_FAULT_LIMIT As String = "VIN_UV_FAULT_LIMIT"
    Const PMB_IIN_OC_WARN_LIMIT As String = "IIN_OC_WARN_LIMIT"

    ''' <summary>
    ''' Guards MalibuR2PMBus_VisibleChanged so that a refresh can only run once PMBusLoop_Load has
    ''' built every control; only the last line of PMBusLoop_Load sets it.
    ''' </summary>
    Dim FormLoaded As Boolean = False
    ''' <summary>
    ''' Assigning frmMain to this WithEvents field attaches RegisterUpdate_Event to its
    ''' PropertyChanged event, so any code that raises that notification on frmMain reaches this
    ''' form too.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    ''' <summary>
    ''' Notifications for any other property name are ignored, so only a "MalibuR2" change rereads
    ''' the device and redraws the form.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' This also runs on the notification btnWrite_Click raises after a write.
        If e.PropertyName = "MalibuR2" Then RefreshForm()
    End Sub
    ''' <summary>
    ''' Each time the hidden form is shown again it rereads the selected device, so a device chosen
    ''' elsewhere while the form was hidden is picked up. Hiding also raises VisibleChanged, but
    ''' Me.Visible is then False and nothing runs.
    ''' </summary>
    Private Sub MalibuR2PMBus_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible And FormLoaded Then RefreshForm()
    End Sub

    ''' <summary>
    ''' Copies of the global selection, taken in RefreshForm. Every read, write, decode and Buffer
    ''' update in this class uses these copies, so a selection made elsewhere takes effect here only
    ''' after the next refresh.
    ''' </summary>
    Dim SelectedDeviceIndex As Integer = 0
    Dim SelectedGroupIndex As Integer = 0

    ''' <summary>
    ''' When this holds a path, btnSaveConfig_Click opens its dialog in that file's folder with that
    ''' file name already filled in; when it is empty the dialog keeps its own default folder.
    ''' </summary>
    Dim recentlyLoadedRegMap As String
    Dim recentlyLoadedHexFile As String

    ''' <summary>
    ''' Builds the form in a fixed order: bit arrays, stacked panels, command list, summary list,
    ''' status labels, a first refresh, then the first command. RefreshForm writes into lvwSummary
    ''' and the status labels, and selecting a command lays out the panels, so each step needs the
    ''' ones before it.
    ''' </summary>
    Private Sub PMBusLoop_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        ' Element n is given the label for bit n, so loops such as "7 - Cnt" in UpdateControl can
        ' reach each label by its bit number.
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

        ' lblByte holds the coloured bit boxes of the status byte panel that UpdateControl paints
        ' white or salmon.
        lblByte(7) = ucStatusByte.lblLoopAbyte7
        lblByte(6) = ucStatusByte.lblLoopAbyte6
        lblByte(5) = ucStatusByte.lblLoopAbyte5
        lblByte(4) = ucStatusByte.lblLoopAbyte4
        lblByte(3) = ucStatusByte.lblLoopAbyte3
        lblByte(2) = ucStatusByte.lblLoopAbyte2
        lblByte(1) = ucStatusByte.lblLoopAbyte1
        lblByte(0) = ucStatusByte.lblLoopAbyte0

        ' lblStatusByte holds the caption labels of the same panel that SetupControl relabels for
        ' each status command.
        lblStatusByte(7) = ucStatusByte.lblStatusByte7
        lblStatusByte(6) = ucStatusByte.lblStatusByte6
        lblStatusByte(5) = ucStatusByte.lblStatusByte5
        lblStatusByte(4) = ucStatusByte.lblStatusByte4
        lblStatusByte(3) = ucStatusByte.lblStatusByte3
        lblStatusByte(2) = ucStatusByte.lblStatusByte2
        lblStatusByte(1) = ucStatusByte.lblStatusByte1
        lblStatusByte(0) = ucStatusByte.lblStatusByte0

        ' These entries refer to the same label objects as lblStatusByte, not copies, so changing
        ' one array's label changes what the other shows.
        lblStatusCheck(7) = ucStatusByte.lblStatusByte7
        lblStatusCheck(6) = ucStatusByte.lblStatusByte6
        lblStatusCheck(5) = ucStatusByte.lblStatusByte5
        lblStatusCheck(4) = ucStatusByte.lblStatusByte4
        lblStatusCheck(3) = ucStatusByte.lblStatusByte3
        lblStatusCheck(2) = ucStatusByte.lblStatusByte2
        lblStatusCheck(1) = ucStatusByte.lblStatusByte1
        lblStatusCheck(0) = ucStatusByte.lblStatusByte0

        ' A click only toggles the label text; nothing is sent until Write.
        For bitCount As Integer = 0 To 7
            ' Only the loop A labels get the click handler, so the loop B labels in lblControlBitB
            ' do not change when clicked.
            AddHandler lblControlBit(bitCount).Click, AddressOf lblControlBit_Click
        Next

        ' Every panel sits at (12, 50), and SetupControl shows one at a time.
        ucControlBits.Location = New Point(12, 50)
        Me.Controls.Add(ucControlBits)

        ucStatusByte.Location = New Point(12, 50)
        Me.Controls.Add(ucStatusByte)

        ucStatusWord.Location = New Point(12, 50)
        Me.Controls.Add(ucStatusWord)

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

        ucSmbAlertMask.Location = New Point(12, 50)
        Me.Controls.Add(ucSmbAlertMask)

        ucVoutFaultResponse.Location = New Point(12, 50)
        Me.Controls.Add(ucVoutFaultResponse)

        ' The command list, the summary list and the status labels must all exist before
        ' RefreshForm fills them.
        LoadPMBusCommandByCode()

        AddlvwSummary()

        ' pnlStatus has to be set before AddStatusLabel adds labels to it.
        pnlStatus = pnlLoopAStatus
        AddStatusLabel()


        ' This first refresh runs before any command is selected, so its UpdateControl call works
        ' on whatever SelectedPMBusCommand already holds; the selection below then lays out and
        ' fills the panel again.
        RefreshForm()

        ' Setting SelectedIndex raises cboPMBcommand_SelectedIndexChanged, which lays out and
        ' fills the panel for the first command.
        cboPMBcommand.SelectedIndex = 0
        ' Entry 0 of the code-ordered table is used because LoadPMBusCommandByCode was the list
        ' just built.
        GlobalVariables.SelectedPMBusCommand = MalibuR2PMBusCommandByCode(0)

        ' Until this point VisibleChanged does not refresh, so no read lands in controls that are
        ' not built yet.
        FormLoaded = True
    End Sub
    'Keep the form window from flickering
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            ' The extra style bit is ORed in, so every extended style the base class already chose
            ' is kept.
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        ' Only Windows shutdown, Application.Exit or the owner closing really close the form. A
        ' user close is cancelled and the form is hidden, so its state is kept for the next
        ' showing.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If

        ' The base call comes after Cancel is set, so FormClosing handlers see the cancellation.
        MyBase.OnFormClosing(e)

        ' Hide also runs on the paths that really close the form; the form is closing on those
        ' paths anyway.
        Me.Hide()
    End Sub



    ''' <summary>
    ''' Updates the title, rebuilds the summary rows, reads every register and then redraws the
    ''' command panel and the status labels. PopulateSummary must run before ReadOnce because
    ''' ReadOnce writes into the rows by position.
    ''' </summary>
    Private Sub RefreshForm()

        ' With no device selected the form keeps showing the device it last showed.
        If GlobalVariables.SelectedDeviceIndex = -1 Then Exit Sub
        ' The group and device indexes are copied together so that the pair always names the same
        ' device in Board.Group(...).Device(...).
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        ' The title shows i2cAddress doubled in 8-bit mode, so &H2D shows as 0x5A. PadLeft keeps
        ' at least two hex digits, so an address of 5 shows as 0x05.
        If GlobalVariables.Use8BitAddress Then
            Me.Text = "PMBus - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
        Else
            Me.Text = "PMBus - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If

        ' Rows are rebuilt with empty value cells even when the read below fails, so after a
        ' failed read the value column stays blank.
        PopulateSummary()
        ' The panel and the status labels are updated only when ReadOnce returns 0.
        If ReadOnce() = 0 Then

            UpdateControl()
            UpdateStatus()
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds lvwSummary from the code-ordered table, giving every readable command a code cell,
    ''' a name cell and an empty value cell. ReadOnce and tmrPMBus_Tick fill the value cells later.
    ''' </summary>
    Sub PopulateSummary()
        Dim RowCount As Integer

        Dim a As String
        Dim i As ListViewItem
        ' Command rows alternate white and light green; colorIndex moves between 0 and 1 through
        ' Mod 2.
        Dim colors() As Color = {Color.White, Color.FromArgb(222, 252, 222)}
        Dim colorIndex As Integer = 0
        ' Captions for the five status rows under SMBALERT_MASK, in the same order as the
        ' AddressArray entries &H7A to &H7E in ReadOnce and tmrPMBus_Tick, so row x shows the mask
        ' byte of AddressArray(x).
        Dim StatusLabel() As String = {"STATUS_VOUT", _
                                      "STATUS_IOUT", _
                                      "STATUS_INPUT", _
                                      "STATUS_TEMPERATURE", _
                                      "STATUS_CML"}
        ' Clearing first means each refresh starts from zero rows, so the row positions that
        ' ReadOnce counts always begin at index 0.
        lvwSummary.Items.Clear()

        ' ReadOnce and tmrPMBus_Tick address these rows by position, so the rows must come out in
        ' the same order and count that those loops walk. That is one row per readable command,
        ' plus five status rows after SMBALERT_MASK. Like those loops, this one applies no
        ' Customer filter.
        For Each PMBusCommand As stPMBusCommand In MalibuR2PMBusCommandByCode
            With PMBusCommand
                ' Any Type containing the letter R counts as readable here, for example "R_1". The
                ' same test appears in ReadOnce, tmrPMBus_Tick and btnSaveConfig_Click.
                If .Type.Contains("R") Then
                    a = Hex(.Code).PadLeft(2, "0")
                    i = lvwSummary.Items.Add(a)
                    i.SubItems.Add(.Command)
                    ' SubItems(0) is the item's own code cell. With UseItemStyleForSubItems at its
                    ' default of True, the whole row shows the item's BackColor anyway.
                    i.BackColor = colors(colorIndex)
                    i.SubItems(0).BackColor = colors(colorIndex)
                    i.SubItems(1).BackColor = colors(colorIndex)
                    colorIndex = (colorIndex + 1) Mod 2

                    ' The SMBALERT_MASK row gets no value cell. The five rows after it show the
                    ' mask bytes of &H7A to &H7E. Their code cell is blank, which lvwSummary_click
                    ' relies on.
                    If .Command = PMB_SMBALERT_MASK Then
                        For x As Integer = 0 To 4
                            i = lvwSummary.Items.Add("")
                            i.SubItems.Add(StatusLabel(x))
                            i.SubItems.Add("")
                        Next
                        ' After this block the next command row is always shaded green, wherever
                        ' the alternation stood before.
                        colorIndex = 1
                    Else
                        ' Every other readable command gets an empty third cell, so SubItems(2)
                        ' exists when ReadOnce and tmrPMBus_Tick write its decoded value.
                        i.SubItems.Add("")
                    End If
                End If

            End With
        Next

    End Sub

    ''' <summary>
    ''' Declared WithEvents so that the Handles clause on lvwSummary_click attaches when
    ''' AddlvwSummary assigns the list built in code.
    ''' </summary>
    Private WithEvents lvwSummary As FlickerFreeListView
    ''' <summary>
    ''' Builds the summary list in code and puts it in pnlPMBusList. The three columns match the
    ''' three cells PopulateSummary adds per row: hex code, command name and value.
    ''' </summary>
    Private Sub AddlvwSummary()
        Dim lvw As New FlickerFreeListView

        lvw.Columns.Add("Code", 37, HorizontalAlignment.Center)
        lvw.Columns.Add("Command", 179, HorizontalAlignment.Center)
        lvw.Columns.Add("Value", 309, HorizontalAlignment.Center)


        ' Position and size are multiplied by xUnit and yUnit, both 1, so the list sits at the
        ' panel's corner and is 550 by 433 pixels.
        lvw.Location = New Point(0 * xUnit, 0 * yUnit)
        lvw.Name = "lvwSummary"
        lvw.Size = New Size(550 * xUnit, 433 * yUnit)
        lvw.View = View.Details

        ' FullRowSelect lets a click anywhere in a row select it, which lvwSummary_click needs in
        ' order to read that row's code cell.
        lvw.FullRowSelect = True
        lvw.GridLines = True
        lvw.HeaderStyle = ColumnHeaderStyle.Nonclickable

        Me.lvwSummary = lvw
        pnlPMBusList.Controls.Add(lvw)

    End Sub

    ''' <summary>
    ''' Maps the clicked row back to its entry in cboPMBcommand and selects it, which raises
    ''' cboPMBcommand_SelectedIndexChanged to lay out and fill the panel for that command. Nothing
    ''' happens when no row is selected.
    ''' </summary>
    Private Sub lvwSummary_click(ByVal sender As Object, ByVal e As EventArgs) Handles lvwSummary.Click
        Dim cnt As Integer = 0

        Try
            If lvwSummary.SelectedItems.Count > 0 Then

                ' Column 0 holds the code as bare hex digits, such as "1B", with no "0x" prefix.
                Dim SelectCommand As String = lvwSummary.SelectedItems(0).SubItems(0).Text
                Dim Address As Integer

                ' Only the five status rows under SMBALERT_MASK have a blank code cell. Clicking
                ' one selects the command with code &H1B.
                If SelectCommand = "" Then
                    Address = &H1B
                Else
                    ' Hex2Int turns the code text into a number for comparison with
                    ' stPMBusCommand.Code; "1B" gives 27.
                    Address = Hex2Int(SelectCommand)
                End If

                ' "123" on the sort button means the name-ordered list is showing, so cnt has to
                ' count in that order.
                If btnSortCommand.Text = "123" Then

                    ' cnt counts only entries that pass the same Customer filter
                    ' LoadPMBusCommandByName used, so it equals the list index of each command.
                    ' For example, if the second table entry is filtered out, the third entry sits
                    ' at list index 1.
                    For Each PMBusCommand As stPMBusCommand In MalibuR2PMBusCommandByName
                        If PMBusCommand.Code = Address Then
                            cboPMBcommand.SelectedIndex = cnt
                            Exit For
                        End If
                        If PMBusCommand.Customer = "" Or PMBusCommand.Customer = "BRIRARA" Then cnt += 1
                    Next
                Else


                    ' This walks the code-ordered table, the same one LoadPMBusCommandByCode used,
                    ' and applies the same Customer filter, so cnt again matches the list index.
                    For Each PMBusCommand As stPMBusCommand In MalibuR2PMBusCommandByCode
                        If PMBusCommand.Code = Address Then
                            cboPMBcommand.SelectedIndex = cnt
                            Exit For
                        End If
                        If PMBusCommand.Customer = "" Or PMBusCommand.Customer = "BRIRARA" Then cnt += 1
                    Next
                End If
            End If

        Catch ex As Exception
            ' Any failure here leaves no command selected.
            cboPMBcommand.SelectedIndex = -1
        End Try


    End Sub

    ''' <summary>
    ''' Refills cboPMBcommand in name order. Each item reads "hh Name" with the two-digit hex code
    ''' first; cboPMBcommand_SelectedIndexChanged parses those two digits back, so that prefix must
    ''' stay.
    ''' </summary>
    Private Sub LoadPMBusCommandByName()
        Dim Cnt As Integer = 0
        Dim Command As String

        cboPMBcommand.Items.Clear()
        ' The button text doubles as the sort state; lvwSummary_click reads it.
        btnSortCommand.Text = "123"

        For Cnt = 0 To MalibuR2PMBusCommandCount - 1
            ' Only commands with no Customer or "BRIRARA" are listed. btnSaveConfig_Click uses
            ' the same filter.
            If MalibuR2PMBusCommandByName(Cnt).Customer = "" Or MalibuR2PMBusCommandByName(Cnt).Customer = "BRIRARA" Then
                ' PadLeft gives two hex digits, so code 1 becomes "01" and Substring(0, 2) in the
                ' selection handler always reads the whole code.
                Command = Hex(MalibuR2PMBusCommandByName(Cnt).Code).PadLeft(2, "0")

                cboPMBcommand.Items.Add(Command & " " & MalibuR2PMBusCommandByName(Cnt).Command)

            End If
        Next

        ' Setting SelectedIndex raises SelectedIndexChanged, which lays out and fills the panel
        ' for the first listed command.
        cboPMBcommand.SelectedIndex = 0
        GlobalVariables.SelectedPMBusCommand = MalibuR2PMBusCommandByName(0)

    End Sub
    ''' <summary>
    ''' Fills cboPMBcommand in code order with the same "hh Name" items and Customer filter as
    ''' LoadPMBusCommandByName. Unlike that method it selects no item; PMBusLoop_Load sets index 0
    ''' after calling it.
    ''' </summary>
    Public Sub LoadPMBusCommandByCode()
        Dim Cnt As Integer = 0
        Dim Command As String

        cboPMBcommand.Items.Clear()
        ' The button shows the order the next click switches to, so "A-Z" means the code-ordered
        ' list is showing.
        btnSortCommand.Text = "A-Z"

        For Cnt = 0 To MalibuR2PMBusCommandCount - 1
            If MalibuR2PMBusCommandByCode(Cnt).Customer = "" Or MalibuR2PMBusCommandByCode(Cnt).Customer = "BRIRARA" Then
                Command = Hex(MalibuR2PMBusCommandByCode(Cnt).Code).PadLeft(2, "0")

                cboPMBcommand.Items.Add(Command & " " & MalibuR2PMBusCommandByCode(Cnt).Command)

            End If
        Next
    End Sub

    ''' <summary>
    ''' Creates one label per bit for seven status registers, 64 labels in all, in three columns at
    ''' x 20, 225 and 413. Each array element n gets the label for bit n, which UpdateStatus relies
    ''' on when it colours bits by index.
    ''' </summary>
    Sub AddStatusLabel()
        Dim lbl As Label
        Dim x As Integer
        Dim NibName(7) As String
        Dim Bit(7) As Boolean


        ' Bit x is placed at y = base + (7 - x) × 14, so bit 7 is on top and bit 0 is 98 pixels
        ' below it. Taking text from index 7 - x means each table lists bit 7 first.
        For x = 7 To 0 Step -1
            lbl = New Label
            lbl.AutoSize = True
            lbl.Font = New Font("Calibri", 8, FontStyle.Regular)
            lbl.BorderStyle = BorderStyle.None
            lbl.BackColor = Color.Transparent
            ' Vout labels start at y 30, so bit 7 is at y 30 and bit 0 at 30 + 7 × 14 = 128.
            lbl.Location = New Point(20 * xUnit, (30 + ((7 - x) * 14)) * yUnit)
            lbl.Text = StatusVout(7 - x)
            lblStatusVout(x) = lbl
            pnlStatus.Controls.Add(lbl)
        Next

        For x = 7 To 0 Step -1
            lbl = New Label
            lbl.AutoSize = True
            lbl.Font = New Font("Calibri", 8, FontStyle.Regular)
            lbl.BorderStyle = BorderStyle.None
            lbl.BackColor = Color.Transparent
            ' The Iout group starts at y 180, so its bit 0 lands at 180 + 98 = 278.
            lbl.Location = New Point(20 * xUnit, (180 + ((7 - x) * 14)) * yUnit)
            lbl.Text = StatusIout(7 - x)
            lblStatusIout(x) = lbl
            pnlStatus.Controls.Add(lbl)
        Next

        For x = 7 To 0 Step -1
            lbl = New Label
            lbl.AutoSize = True
            lbl.Font = New Font("Calibri", 8, FontStyle.Regular)
            lbl.BorderStyle = BorderStyle.None
            lbl.BackColor = Color.Transparent
            ' The temperature group starts at y 327, so its bit 0 lands at 425, the lowest label
            ' in the first column.
            lbl.Location = New Point(20 * xUnit, (327 + ((7 - x) * 14)) * yUnit)
            lbl.Text = StatusTemp(7 - x)
            lblStatusTemp(x) = lbl
            pnlStatus.Controls.Add(lbl)
        Next

        ' STATUS_WORD is split across two columns: bits 15-8 start at y 30 and bits 7-0 at y 200.
        ' Both columns take their text from StatusWord at index 15 - x.
        For x = 15 To 8 Step -1
            lbl = New Label
            lbl.AutoSize = True
            lbl.Font = New Font("Calibri", 8, FontStyle.Regular)
            lbl.BorderStyle = BorderStyle.None
            lbl.BackColor = Color.Transparent
            ' Bits 15 to 8 run from y 30 down to y 128 in the middle column; bit 15 takes
            ' StatusWord(0).
            lbl.Location = New Point(225 * xUnit, (30 + ((15 - x) * 14)) * yUnit)
            lbl.Text = StatusWord(15 - x)
            lblStatusWord(x) = lbl
            pnlStatus.Controls.Add(lbl)
        Next

        For x = 7 To 0 Step -1
            lbl = New Label
            lbl.AutoSize = True
            lbl.Font = New Font("Calibri", 8, FontStyle.Regular)
            lbl.BorderStyle = BorderStyle.None
            lbl.BackColor = Color.Transparent
            ' For bits 7 to 0, 15 - x gives entries 8 to 15, so bit 7 is "Not Supported" at y 200
            ' and bit 0 is "None of Above" at y 298.
            lbl.Location = New Point(225 * xUnit, (200 + ((7 - x) * 14)) * yUnit)
            lbl.Text = StatusWord(15 - x)
            lblStatusWord(x) = lbl
            pnlStatus.Controls.Add(lbl)
        Next

        For x = 7 To 0 Step -1
            lbl = New Label
            lbl.AutoSize = True
            lbl.Font = New Font("Calibri", 8, FontStyle.Regular)
            lbl.BorderStyle = BorderStyle.None
            lbl.BackColor = Color.Transparent
            ' STATUS_INPUT shares the top of the third column with the Vout group's row heights,
            ' starting at y 30.
            lbl.Location = New Point(413 * xUnit, (30 + ((7 - x) * 14)) * yUnit)
            lbl.Text = StatusInput(7 - x)
            lblStatusInput(x) = lbl
            pnlStatus.Controls.Add(lbl)
        Next

        For x = 7 To 0 Step -1
            lbl = New Label
            lbl.AutoSize = True
            lbl.Font = New Font("Calibri", 8, FontStyle.Regular)
            lbl.BorderStyle = BorderStyle.None
            lbl.BackColor = Color.Transparent
            ' The manufacturer group starts at y 178 in the third column, two pixels higher than
            ' the Iout group in the first.
            lbl.Location = New Point(413 * xUnit, (178 + ((7 - x) * 14)) * yUnit)
            lbl.Text = StatusMfrSpecific(7 - x)
            lblStatusMFR(x) = lbl
            pnlStatus.Controls.Add(lbl)
        Next

        For x = 7 To 0 Step -1
            lbl = New Label
            lbl.AutoSize = True
            lbl.Font = New Font("Calibri", 8, FontStyle.Regular)
            lbl.BorderStyle = BorderStyle.None
            lbl.BackColor = Color.Transparent
            ' STATUS_CML takes the bottom of the third column at the same heights as the
            ' temperature group, y 327 to 425.
            lbl.Location = New Point(413 * xUnit, (327 + ((7 - x) * 14)) * yUnit)
            lbl.Text = StatusCml(7 - x)
            lblStatusCML(x) = lbl
            pnlStatus.Controls.Add(lbl)
        Next

    End Sub
    ''' <summary>
    ''' Recolours the status panel from the stored PMBusData entries only: STATUS_WORD from &amp;H79
    ''' and the five status bytes from &amp;H7A to &amp;H7E. It makes no device call, so it shows
    ''' whatever the last read left there.
    ''' </summary>
    Private Sub UpdateStatus()


        Dim StatusWordBin As String
        Dim StatusMfrSpecificBin As String
        Dim StatusTempBin As String
        Dim StatusCmlBin As String
        Dim StatusVoutBin As String
        Dim StatusIoutBin As String
        Dim StatusInputBin As String

        ' STATUS_WORD is taken as all 16 bits. Character 0 of the binary string is bit 15, hence
        ' the 15 - x label index.
        StatusWordBin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, &H79), 4)
        For x As Integer = 0 To 15
            ' The one-character string is compared with the number 0, so VB converts "0" or "1" to
            ' a number first; a set bit turns its label red.
            If StatusWordBin.Substring(x, 1) = 0 Then
                lblStatusWord(15 - x).ForeColor = Color.Black
            Else
                lblStatusWord(15 - x).ForeColor = Color.Red
            End If
        Next
        ' Codes 122 to 126 are &H7A to &H7E. Each of these entries holds two bytes. Characters 0-1
        ' are the SMBALERT mask byte and characters 2-3 are the status byte, so only Substring(2,
        ' 2) is decoded here.
        StatusVoutBin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 122).Substring(2, 2), 2)
        For x As Integer = 0 To 7
            If StatusVoutBin.Substring(x, 1) = 0 Then
                lblStatusVout(7 - x).ForeColor = Color.Black
            Else
                lblStatusVout(7 - x).ForeColor = Color.Red
            End If
        Next

        ' Code 123 (&H7B) drives the Iout labels, matching the STATUS_IOUT row in PopulateSummary.
        StatusIoutBin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 123).Substring(2, 2), 2)
        For x As Integer = 0 To 7
            If StatusIoutBin.Substring(x, 1) = 0 Then
                lblStatusIout(7 - x).ForeColor = Color.Black
            Else
                lblStatusIout(7 - x).ForeColor = Color.Red
            End If
        Next
        ' Code 124 (&H7C) drives the input labels, matching the STATUS_INPUT row.
        StatusInputBin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 124).Substring(2, 2), 2)
        For x As Integer = 0 To 7
            If StatusInputBin.Substring(x, 1) = 0 Then
                lblStatusInput(7 - x).ForeColor = Color.Black
            Else
                lblStatusInput(7 - x).ForeColor = Color.Red
            End If
        Next

        ' Code 125 (&H7D) drives the temperature labels, matching the STATUS_TEMPERATURE row.
        StatusTempBin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 125).Substring(2, 2), 2)
        For x As Integer = 0 To 7
            If StatusTempBin.Substring(x, 1) = 0 Then
                lblStatusTemp(7 - x).ForeColor = Color.Black
            Else
                lblStatusTemp(7 - x).ForeColor = Color.Red
            End If
        Next

        ' Code 126 (&H7E) drives the CML labels, matching the STATUS_CML row.
        StatusCmlBin = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 126).Substring(2, 2), 2)
        For x As Integer = 0 To 7
            If StatusCmlBin.Substring(x, 1) = 0 Then
                lblStatusCML(7 - x).ForeColor = Color.Black
            Else
                lblStatusCML(7 - x).ForeColor = Color.Red
            End If
        Next

    End Sub

    ''' <summary>
    ''' Swaps between code order and name order. Each Load method also sets the button text, so the
    ''' assignments here are repeated by the call that follows.
    ''' </summary>
    Private Sub btnSortCommand_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSortCommand.Click
        If btnSortCommand.Text = "123" Then
            btnSortCommand.Text = "A-Z"
            LoadPMBusCommandByCode()


        Else
            btnSortCommand.Text = "123"
            LoadPMBusCommandByName()

        End If

    End Sub

    ''' <summary>
    ''' Makes the selected item's command current, lays out its panel and then fills it from stored
    ''' data. SetupControl has to run first because it sets the spinner ranges and combo items that
    ''' the values from UpdateControl must fit.
    ''' </summary>
    Private Sub cboPMBcommand_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboPMBcommand.SelectedIndexChanged

        For Each PMBusCommand As stPMBusCommand In MalibuR2PMBusCommandByCode
            ' Every item starts with its two-digit hex code, so this lookup works for either sort
            ' order.
            If PMBusCommand.Code = CByte("&H" & cboPMBcommand.SelectedItem.ToString.Substring(0, 2)) Then
                ' If no table entry matches the selected code, the loop ends without a match and
                ' SelectedPMBusCommand keeps its previous value.
                SelectedPMBusCommand = PMBusCommand
                Exit For
            End If
        Next

        ' SetupControl and UpdateControl only touch controls and stored values, so changing the
        ' selection never talks to the device.
        SetupControl()
        UpdateControl()

    End Sub

    ''' <summary>
    ''' Polls the device while continuous update is on: it reads all registers, fills the value
    ''' column by row position and recolours the status labels. Unlike ReadOnce it passes True to
    ''' MalibuR2ReadPMBusRegisters and needs i2cOK to be 2.
    ''' </summary>
    Private Sub tmrPMBus_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrPMBus.Tick

        Dim PMBusCommand As stPMBusCommand
        Dim ListCount As Integer = 0
        Dim PMBusData As String
        ' Same five codes in the same order as the AddressArray in ReadOnce and the StatusLabel
        ' rows in PopulateSummary.
        Dim AddressArray() As Integer = {&H7A, &H7B, &H7C, &H7D, &H7E}
        Dim Data(6) As Byte

        ' This checks the form's own copy of the index, which RefreshForm only updates from a
        ' global that is not -1.
        If SelectedDeviceIndex = -1 Then
            'Keep from reading register when no device has been selected 
            Exit Sub
        End If
        ' A poll needs i2cOK = 2 and PMBusBusy clear, otherwise the tick is skipped and the timer
        ' keeps running. Unlike ReadOnce, this check does not honour ForceI2cPMBusOk.
        If (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 And TotalDevices > 0) And Not PMBusBusy Then

            PMBusBusy = True
            ' Stopping the timer during the read keeps further ticks from queueing behind it. It
            ' is restarted below whether or not the read succeeded.
            tmrPMBus.Stop()

        Else
            Exit Sub
        End If

        ' Passes True where ReadOnce passes False; when the read does not return 0 the list is
        ' left as it was.
        If MalibuR2ReadPMBusRegisters(SelectedGroupIndex, SelectedDeviceIndex, True) = 0 Then

            ' ListCount is the lvwSummary row index and must advance exactly as PopulateSummary
            ' added rows: one per readable command plus five under SMBALERT_MASK. Any change to
            ' either loop must be made to both, or values land in the wrong rows or past the end.
            For Each PMBusCommand In MalibuR2PMBusCommandByCode

                If PMBusCommand.Type.Contains("R") Then

                    ' ListCount += 1 steps past the SMBALERT_MASK row itself. x then walks the
                    ' five status rows beneath it, in the order of AddressArray.
                    If PMBusCommand.Command = PMB_SMBALERT_MASK Then
                        ListCount += 1
                        For x As Integer = 0 To 4

                            With lvwSummary.Items(ListCount)
                                ' The status rows show the mask byte, characters 0-1, while
                                ' UpdateStatus decodes the status byte from characters 2-3 of the
                                ' same entries.
                                PMBusData = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, AddressArray(x)).Substring(0, 2)
                                .SubItems(2).Text = PMBusData
                            End With

                            ListCount += 1
                        Next

                    Else

                        With lvwSummary.Items(ListCount)

                            PMBusData = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, PMBusCommand.Code)
                            ' PMBusDecode turns the stored hex into display text according to the
                            ' command's Format; for example, a "Vout Mode" value "0180" with
                            ' VOUT_MODE "18" shows as 1.500V.
                            .SubItems(2).Text = PMBusDecode(PMBusCommand, PMBusData)
                        End With
                        ListCount += 1
                    End If

                End If

            Next
        End If
        ' UpdateStatus runs even when the read failed, so the labels are recoloured from the
        ' values stored by the last good read.
        UpdateStatus()

        tmrPMBus.Start()

        ' The flag is cleared after the timer restarts. No tick can run in between because the
        ' timer's Tick runs on the UI thread and this handler has not yet returned.
        PMBusBusy = False

    End Sub

    ''' <summary>
    ''' Unlike btnRead_Click, this returns at once when another operation holds PMBusBusy instead of
    ''' waiting. The result of ReadOnce is not checked, so UpdateStatus recolours even after a
    ''' failed read.
    ''' </summary>
    Private Sub btnReadOnce_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReadOnce.Click

        If PMBusBusy Then
            Exit Sub
        Else
            PMBusBusy = True
        End If

        ' ReadOnce fills only the summary list; the command panel is not redrawn here, unlike
        ' RefreshForm.
        ReadOnce()
        UpdateStatus()

        PMBusBusy = False

    End Sub
    ''' <summary>
    ''' Reads all registers of the selected device and writes decoded values into lvwSummary by row
    ''' position, using the same row walk as tmrPMBus_Tick. Returns the read's status, where 0 means
    ''' success; RefreshForm and btnWrite_Click use it to decide whether to redraw the panel.
    ''' </summary>
    Private Function ReadOnce() As Integer
        Dim Response As Integer

        Dim ListCount As Integer = 0
        Dim PMBusData As String
        Dim AddressArray() As Integer = {&H7A, &H7B, &H7C, &H7D, &H7E}

        ' Exit Function returns the default 0, which RefreshForm treats as a successful read.
        If SelectedDeviceIndex = -1 Then
            'Keep from reading register when no device has been selected 
            Exit Function
        End If
        ' Response defaults to 0. When no read is attempted, the list is still refilled from the
        ' stored register values and 0 is returned.
        If (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk) And TotalDevices > 0 Then
            ' ForceI2cPMBusOk lets a read go ahead even when i2cOK is not 2, provided at least one
            ' device exists.
            Response = MalibuR2ReadPMBusRegisters(SelectedGroupIndex, SelectedDeviceIndex, False)
        End If
        ' A nonzero Response leaves every value cell as it was, so the list keeps showing older
        ' values.
        If Response = 0 Then
            For Each PMBusCommand As stPMBusCommand In MalibuR2PMBusCommandByCode

                If PMBusCommand.Type.Contains("R") Then

                    ' ListCount += 1 steps past the SMBALERT_MASK row itself. The loop then fills
                    ' the five rows beneath it with the mask byte (characters 0-1) of &H7A to
                    ' &H7E.
                    If PMBusCommand.Command = PMB_SMBALERT_MASK Then
                        ListCount += 1
                        For x As Integer = 0 To 4

                            With lvwSummary.Items(ListCount)
                                PMBusData = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, AddressArray(x)).Substring(0, 2)
                                .SubItems(2).Text = PMBusData
                            End With

                            ListCount += 1
                        Next

                    Else

                        With lvwSummary.Items(ListCount)

                            ' PMBusData is indexed by command code, so code &H21 reads
                            ' PMBusData(0, 33).
                            PMBusData = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, PMBusCommand.Code)
                            .SubItems(2).Text = PMBusDecode(PMBusCommand, PMBusData)
                        End With
                        ListCount += 1
                    End If

                End If

            Next
        End If

        ' The value is returned unchanged from MalibuR2ReadPMBusRegisters, or 0 when no read was
        ' attempted.
        Return Response

    End Function

    ''' <summary>
    ''' Lays out the panel for SelectedPMBusCommand. It hides every panel, shows the one the Format
    ''' needs, sets spinner ranges or combo items, relabels the status bits, decides the Write
    ''' button and fills the description box. It sets layout only; UpdateControl puts the values in
    ''' afterwards.
    ''' </summary>
    Private Sub SetupControl()

        Dim x As Integer

        ' These local tables shadow the class-level tables of the same names. The class tables
        ' feed the PMBus Status tab; these label the Status Byte panel. Each lists bit 7 first.
        Dim Status0() As String = {"Not Used", _
                                   "Unit is off", _
                                   "VOUT_OV_FAULT", _
                                   "IOUT_OC_FAULT", _
                                   "VIN_UV_FAULT", _
                                   "Temperature Fault", _
                                   "Comm, Memory, Logic Fault", _
                                   "None of the above"}

        Dim StatusVout() As String = {"VOUT_OV_FAULT", _
                                      "Not Used", _
                                      "Not Used", _
                                      "VOUT_UV_FAULT", _
                                      "VOUT_MAX_WARNING", _
                                      "Not Used", _
                                      "Not Used", _
                                      "Not Used"}

        Dim StatusIout() As String = {"IOUT_OC_FAULT", _
                                      "Not Used", _
                                      "IOUT_OC_WARNING", _
                                      "Not Used", _
                                      "Not Used", _
                                      "Not Used", _
                                      "Not Used", _
                                      "Not Used"}


        Dim StatusTemp() As String = {"OT_FAULT", _
                                      "OT_WARNING", _
                                      "Not Used", _
                                      "Not Used", _
                                      "Reserved", _
                                      "Reserved", _
                                      "Reserved", _
                                      "Reserved"}
        Dim StatusVin() As String = {"VIN_OV_FAULT", _
                                     "Not Used", _
                                     "VIN_UV_WARNING", _
                                     "Not Used", _
                                     "Off due to VIN_UV", _
                                     "Not Used", _
                                     "Not Used", _
                                     "Not Used"}
        Dim StatusCmlText() As String = {"Invalid or Unsupported Command", _
                                     "Range Error on Data", _
                                     "Packet Error Check Failed", _
                                     "Memory Fault Detected", _
                                     "Not Used", _
                                     "Reserved", _
                                     "Other Faults", _
                                     "Not Used"}

        Dim StatusMfr() As String = {"Not Used", _
                                     "Not Used", _
                                     "Not Used", _
                                     "Not Used", _
                                     "Not Used", _
                                     "Not Used", _
                                     "Driver Fault", _
                                     "Not Used"}

        ' All panels share position (12, 50). Each one is hidden first, and the case below shows
        ' only the panel this Format needs.
        picRead.Image = Nothing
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

        ' The description box defaults to (12, 130) and 263 × 352. Taller panels move it down and
        ' shrink it so its bottom edge stays near y 482; for example, 261 + 225 = 486 and 200 +
        ' 282 = 482.
        txtPMBus.Visible = True
        txtPMBus.Location = New Point(12, 130)
        txtPMBus.Size = New Size(263, 352)

        btnRead.Visible = True
        btnWrite.Visible = True
        btnWrite.Text = "Write"

        ' Each Format here must have a matching case in UpdateControl and UpdatePMBusRegister,
        ' because those two methods read and write the controls that are set up here.
        Select Case SelectedPMBusCommand.Format

            Case "Control Bits"
                ucControlBits.Visible = True

            Case "Send Byte"
                btnRead.Visible = False

            Case "Vout Mode"

                ' The spinner covers 0 to 5 V, or 0 to 5.5 V for VOUT_OV_FAULT_LIMIT and
                ' VOUT_MARGIN_HIGH, in 1 mV steps shown with three decimals.
                ucCommonNud.Visible = True

                Select Case SelectedPMBusCommand.Command
                    Case PMB_VOUT_OV_FAULT_LIMIT, "VOUT_MARGIN_HIGH"
                        ucCommonNud.nudLoop.Maximum = CDec(5.5)
                    Case Else
                        ucCommonNud.nudLoop.Maximum = CDec(5)
                End Select

                ucCommonNud.nudLoop.ReadOnly = False
                ucCommonNud.nudLoop.Enabled = True
                ucCommonNud.nudLoop.DecimalPlaces = 3
                ucCommonNud.nudLoop.Minimum = CDec(0)
                ucCommonNud.nudLoop.Increment = CDec(0.001)
                ucCommonNud.nudLoop.Hexadecimal = False
                ucCommonNud.lblUnit.Text = "V"

            ' The range, step and unit come from the command's table entry. Setting Minimum before
            ' Maximum is harmless because NumericUpDown raises Maximum when a new Minimum passes
            ' it, and pulls Value into the new range.
            Case "Linear Format"
                ucCommonNud.Visible = True
                ucCommonNud.nudLoop.DecimalPlaces = SelectedPMBusCommand.DecimalPlaces
                ucCommonNud.nudLoop.Minimum = CDec(SelectedPMBusCommand.Min)
                ucCommonNud.nudLoop.Maximum = CDec(SelectedPMBusCommand.Max)
                ucCommonNud.nudLoop.Increment = CDec(SelectedPMBusCommand.Delta)
                ucCommonNud.nudLoop.Hexadecimal = False
                ucCommonNud.lblUnit.Text = SelectedPMBusCommand.Unit
                ' Types R_1 and R_2 are read-only, so the spinner is locked for them.
                If SelectedPMBusCommand.Type = "R_1" Or SelectedPMBusCommand.Type = "R_2" Then
                    ucCommonNud.nudLoop.ReadOnly = True
                    ucCommonNud.nudLoop.Enabled = False
                Else
                    ucCommonNud.nudLoop.ReadOnly = False
                    ucCommonNud.nudLoop.Enabled = True
                End If
            ' The eight bit labels are shared by all status commands, so each case rewrites all
            ' eight captions. Because the tables list bit 7 first, entry Cnt goes to label 7 -
            ' Cnt.
            Case "Status Byte"
                ucStatusByte.Visible = True
                txtPMBus.Location = New Point(12, 261)
                txtPMBus.Size = New Size(263, 225)
                Select Case SelectedPMBusCommand.Command
                    Case "STATUS_BYTE"
                        For Cnt As Integer = 0 To 7
                            ' STATUS_BYTE is the only status byte for which this case hides Write.
                            lblStatusByte(7 - Cnt).Text = Status0(Cnt)
                        Next
                        btnWrite.Visible = False
                    Case "STATUS_VOUT"
                        For Cnt As Integer = 0 To 7
                            lblStatusByte(7 - Cnt).Text = StatusVout(Cnt)
                        Next
                        ' The "Clear Fault" caption goes with UpdatePMBusRegister's "Status Byte"
                        ' case, which sets the status byte to FF before the write.
                        btnWrite.Text = "Clear Fault"
                    Case "STATUS_IOUT"
                        For Cnt As Integer = 0 To 7
                            lblStatusByte(7 - Cnt).Text = StatusIout(Cnt)
                        Next
                        btnWrite.Text = "Clear Fault"

                    Case "STATUS_INPUT"
                        For Cnt As Integer = 0 To 7
                            lblStatusByte(7 - Cnt).Text = StatusVin(Cnt)
                        Next
                        btnWrite.Text = "Clear Fault"

                    Case "STATUS_TEMPERATURE"
                        For Cnt As Integer = 0 To 7
                            lblStatusByte(7 - Cnt).Text = StatusTemp(Cnt)
                        Next
                        btnWrite.Text = "Clear Fault"
                    Case "STATUS_CML"
                        For Cnt As Integer = 0 To 7
                            lblStatusByte(7 - Cnt).Text = StatusCmlText(Cnt)
                        Next
                        btnWrite.Text = "Clear Fault"

                    Case "STATUS_MFR_SPECIFIC"
                        For Cnt As Integer = 0 To 7
                            lblStatusByte(7 - Cnt).Text = StatusMfr(Cnt)
                        Next
                        btnWrite.Text = "Clear Fault"
                End Select


            ' STATUS_WORD has its own 16-bit panel. The description box is hidden because that
            ' panel uses the space below the list.
            Case "Status Word"
                btnWrite.Visible = False

                ucStatusWord.Visible = True
                txtPMBus.Visible = False

            Case "Varies"
                ' The common combo is emptied at the start of every "Varies" command, so each
                ' sub-case starts with an empty list.
                ucCommonCbo.cboLoop.Items.Clear()
                ucCommonCbo.cboLoop.Text = ""
                Select Case SelectedPMBusCommand.Command

                    ' VOUT_DROOP spins from 0 to 10 in the command's Delta steps.
                    ' UpdatePMBusRegister stores Value divided by that step.
                    Case "VOUT_DROOP"
                        ucCommonNud.Visible = True
                        ucCommonNud.nudLoop.DecimalPlaces = SelectedPMBusCommand.DecimalPlaces
                        ucCommonNud.nudLoop.Minimum = CDec(0)
                        ucCommonNud.nudLoop.Maximum = CDec(10)
                        ucCommonNud.nudLoop.Increment = CDec(SelectedPMBusCommand.Delta)
                        ucCommonNud.nudLoop.Hexadecimal = False
                        ucCommonNud.lblUnit.Text = SelectedPMBusCommand.Unit
                        ucCommonNud.nudLoop.ReadOnly = False
                        ucCommonNud.nudLoop.Enabled = True

                    Case PMB_VOUT_OV_FAULT_RESPONSE, PMB_VOUT_UV_FAULT_RESPONSE

                        ' Only two responses are offered. Index 1 is written as response code 2
                        ' (binary 10) in bits 7-6 by UpdatePMBusRegister.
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
                        ' The OT list adds a third response. UpdatePMBusRegister turns indices 1
                        ' and 2 into codes 2 and 3.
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

                    Case PMB_OPERATION

                        ' The order of these seven entries must match the codes in
                        ' UpdatePMBusRegister, where index 0 writes "00", index 2 "80" and index 6
                        ' "A8", and the decoding in UpdateControl.
                        Dim Cbo() As String = {"Output Off", _
                                               "Soft Off", _
                                               "Output On", _
                                               "MARGIN_LOW ignore faults", _
                                               "MARGIN_LOW act on faults", _
                                               "MARGIN_HIGH ignore faults", _
                                               "MARGIN_HIGH act on faults"}
                        ucCommonCbo.Visible = True
                        ucCommonCbo.cboLoop.Items.Clear()
                        For Each Option0 As String In Cbo
                            ucCommonCbo.cboLoop.Items.Add(Option0)
                        Next
                        ucCommonCbo.cboLoop.SelectedIndex = 0


                    Case PMB_ON_OFF_CONFIG
                        txtPMBus.Location = New Point(12, 200)
                        txtPMBus.Size = New Size(263, 282)
                        ucOnOffConfig.Visible = True

                    Case PMB_SMBALERT_MASK
                        txtPMBus.Location = New Point(12, 260)
                        txtPMBus.Size = New Size(263, 220)
                        ucSmbAlertMask.Visible = True

                    Case PMB_WRITE_PROTECT
                        ' Index n here is written as "00", "20", "40" or "80" for n = 0 to 3 by
                        ' UpdatePMBusRegister, and UpdateControl maps those strings back to the
                        ' same indices.
                        Dim Cbo() As String = {"Enable all commands", _
                                             "Disable all commands except 00, 01, 02, 10, 21", _
                                             "Disable all commands except 00, 01, 10", _
                                             "Disable all commands except 10"}
                        ucCommonCbo.Visible = True
                        ucCommonCbo.cboLoop.Items.Clear()
                        For Each Option0 As String In Cbo
                            ucCommonCbo.cboLoop.Items.Add(Option0)
                        Next
                        ucCommonCbo.cboLoop.SelectedIndex = 0

                    ' CAPABILITY shows its panel only; UpdatePMBusRegister encodes nothing for it,
                    ' so a write sends the stored value unchanged.
                    Case PMB_CAPABILITY
                        txtPMBus.Location = New Point(12, 180)
                        txtPMBus.Size = New Size(263, 302)
                        ucCapability.Visible = True

                    Case PMB_VOUT_MODE
                        Dim Cbo() As String = {"-8", _
                                               "-9", _
                                               "-10", _
                                               "-11", _
                                               "-12"}
                        ' No Clear is needed here because the clear at the top of the Varies case
                        ' has already emptied the list. Index 0 is "-8", matching VoutModeList in
                        ' UpdatePMBusRegister.
                        ucCommonCbo.Visible = True
                        For Each option0 As String In Cbo
                            ucCommonCbo.cboLoop.Items.Add(option0)
                        Next
                        ucCommonCbo.cboLoop.SelectedIndex = 0
                    Case PMB_VIN_OV_FAULT_RESPONSE

                        ' Index 0 pairs with "00" and index 1 with "80" in UpdateControl,
                        ' PMBusDecode and UpdatePMBusRegister.
                        Dim Cbo() As String = {"Ignore", _
                                               "Shutdown"}
                        ucCommonCbo.cboLoop.Items.Clear()
                        ucCommonCbo.Visible = True

                        For Each option0 As String In Cbo
                            ucCommonCbo.cboLoop.Items.Add(option0)
                        Next
                        ucCommonCbo.cboLoop.SelectedIndex = 0

                    Case PMB_IOUT_OC_FAULT_RESPONSE

                        ' These three entries pair with the stored codes "C0", "F0" and "F8" in
                        ' that order.
                        Dim Cbo() As String = {"Shutdown. No retry", _
                                               "Retry 6 times then latch off", _
                                               "Retry indefinitely"}
                        ucCommonCbo.cboLoop.Items.Clear()
                        ucCommonCbo.Visible = True
                        For Each option0 As String In Cbo
                            ucCommonCbo.cboLoop.Items.Add(option0)
                        Next
                        ucCommonCbo.cboLoop.SelectedIndex = 0

                    Case "VOUT_SCALE_LOOP"
                        ' Index 0 ("1:1") pairs with "E808" and index 1 ("1:2") with "E804".
                        Dim Cbo() As String = {"1:1", _
                                               "1:2"}
                        ucCommonCbo.cboLoop.Items.Clear()
                        ucCommonCbo.Visible = True
                        For Each option0 As String In Cbo
                            ucCommonCbo.cboLoop.Items.Add(option0)
                        Next
                        ucCommonCbo.cboLoop.SelectedIndex = 0

                    Case "MFR_FCCM"
                        ' This spinner uses the table entry's range like a linear value, but the
                        ' Varies fallback in UpdatePMBusRegister writes it as plain hex, and
                        ' UpdateControl has no Varies case for it.
                        ucCommonNud.Visible = True
                        ucCommonNud.nudLoop.DecimalPlaces = SelectedPMBusCommand.DecimalPlaces
                        ucCommonNud.nudLoop.Minimum = CDec(SelectedPMBusCommand.Min)
                        ucCommonNud.nudLoop.Maximum = CDec(SelectedPMBusCommand.Max)
                        ucCommonNud.nudLoop.Increment = CDec(SelectedPMBusCommand.Delta)
                        ucCommonNud.nudLoop.Hexadecimal = False
                        ucCommonNud.lblUnit.Text = SelectedPMBusCommand.Unit
                End Select

            Case "CommonTxt", "read only"
                ' The box is cleared here; UpdateControl fills it and decides whether it can be
                ' edited.
                ucCommonTxt.Visible = True
                ucCommonTxt.txtBox.Text = ""
                Select Case SelectedPMBusCommand.Command
                    Case "MFR_ID"
                        ' MFR_ID is limited to two characters, one for each of the two bytes its
                        ' register holds as character codes.
                        ucCommonTxt.txtBox.MaxLength = 2
                End Select


        End Select

        ' This runs after the Select, so Type overrides any write visibility set above. A "Clear
        ' Fault" caption set earlier is kept.
        If SelectedPMBusCommand.Type.Contains("W") Or SelectedPMBusCommand.Type.Contains("SEND") Then
            btnWrite.Visible = True
        Else
            btnWrite.Visible = False
        End If


        ' The description comes from the command's table entry and is converted line by line
        ' below.
        Dim txt As String = SelectedPMBusCommand.Description
        Dim res As String = ""

        Dim dx As Integer
        ' VB strings have no escapes, so descriptions mark line breaks with the four literal
        ' characters \n\l. For example, "A\n\lB" becomes A, a line break, then B. An empty
        ' Description leaves the text box empty.
        While txt <> ""

            dx = txt.IndexOf("\n\l")
            If dx <> -1 Then
                res &= txt.Substring(0, dx) & vbCrLf
                ' dx + 4 skips the four marker characters, so the next piece starts right after
                ' them.
                txt = txt.Substring(dx + 4)
            Else
                res &= txt

                Exit While
            End If
        End While

        ' If the Description has no marker, the whole text is shown unchanged on one line.
        txtPMBus.Text = res


    End Sub

    ''' <summary>
    ''' Copies the stored value of SelectedPMBusCommand into the panel that SetupControl prepared.
    ''' It reads only PMBusData, so it shows fresh device data only after a read has updated that
    ''' entry.
    ''' </summary>
    Private Sub UpdateControl()
        Dim x As Integer
        Dim vresult As Single
        Dim Temp As String
        Dim mant As Single
        Dim expo As Integer
        Dim result As Single

        Select Case SelectedPMBusCommand.Format

            Case "Control Bits"

                ' Character 0 is bit 7, so label 7 - Cnt gets character Cnt; "10000001" sets the
                ' labels for bits 7 and 0 to "1".
                Temp = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code), -1)
                For Cnt As Integer = 0 To 7
                    lblControlBit(7 - Cnt).Text = Temp.Substring(Cnt, 1)
                Next

            Case "Send Byte"

            Case "Vout Mode"
                ' This uses the same exponent rule as the write path. VOUT_MODE "18" gives -8, so
                ' a raw "0180" (384) shows as 1.5 V.
                vresult = CInt("&H" & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, MalibuR2.VOUT_MODE)) - &H20


                ' Hex2Int gives the raw count; "0180" gives 384, which is then scaled by 2 to the
                ' VOUT_MODE exponent.
                x = Hex2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code))
                ucCommonNud.nudLoop.Value = CDec(x * (2 ^ vresult))

            Case "Linear Format"

                ' The LINEAR11 split puts the exponent in characters 0-4 and the mantissa in the
                ' rest. For example, &HF830 is exponent -1 with mantissa 48, which is 24.
                Temp = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code), 4)

                ' The 11 characters after the exponent are read as a signed mantissa, so a leading
                ' 1 makes it negative.
                mant = Sbin2Sng(Temp.Substring(5))
                expo = Sbin2Sng(Temp.Substring(0, 5))
                result = mant * (2 ^ expo)

                ' The value is clamped to the spinner's range, since assigning an out-of-range
                ' Value to a NumericUpDown throws.
                If result < ucCommonNud.nudLoop.Minimum Then
                    ucCommonNud.nudLoop.Value = ucCommonNud.nudLoop.Minimum
                ElseIf result > ucCommonNud.nudLoop.Maximum Then
                    ucCommonNud.nudLoop.Value = ucCommonNud.nudLoop.Maximum
                Else
                    ' Only an in-range result is converted to Decimal; the two branches above use
                    ' the spinner's own limits instead.
                    ucCommonNud.nudLoop.Value = CDec(result)
                End If

                Select Case SelectedPMBusCommand.Command
                    Case "FREQUENCY_SWITCH"
                        ' Above 1000 only even values can be encoded (exponent 1), so the spin
                        ' step becomes 2 to match UpdatePMBusRegister.
                        If result > 1000 Then
                            ucCommonNud.nudLoop.Increment = 2
                        Else
                            ucCommonNud.nudLoop.Increment = 1
                        End If

                End Select

            Case "Status Byte"
                ' Entries that also hold a mask byte keep the status bits in the low byte.
                Temp = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code)
                If Temp.Length > 2 Then Temp = Temp.Substring(Temp.Length - 2)
                Temp = Hex2Bin(Temp, 2)
                For x = 0 To 7
                    ' A set bit paints its box salmon and a clear bit paints it white. The
                    ' comparison with the number 0 converts the one-character string first.
                    If Temp.Substring(x, 1) = 0 Then
                        lblByte(7 - x).BackColor = Color.White
                    Else
                        lblByte(7 - x).BackColor = Color.Salmon
                    End If
                Next

            Case "Status Word"
                ' All 16 bits are shown; character 0 is bit 15, so label 15 - x gets character x.
                Temp = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code), 4)
                For x = 0 To 15
                    If Temp.Substring(x, 1) = 0 Then
                        lblWord(15 - x).BackColor = Color.White
                    Else
                        lblWord(15 - x).BackColor = Color.Salmon
                    End If
                Next

            Case "read only"
                ' The whole panel is disabled, so the raw hex can be read but not edited.
                ucCommonTxt.Enabled = False
                ucCommonTxt.txtBox.Text = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code)
            Case "CommonTxt"
                Select Case SelectedPMBusCommand.Command
                    Case "MFR_ID"
                        ucCommonTxt.Enabled = True
                        ucCommonTxt.txtBox.MaxLength = 2
                        ' Two ASCII characters come from four hex digits. For example, "4142"
                        ' shows as "AB".
                        ucCommonTxt.txtBox.Text = Chr(CInt("&H" & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code).Substring(0, 2))) & Chr(CInt("&H" & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code).Substring(2, 2)))
                    Case Else
                        ucCommonTxt.Enabled = True
                        ' Two hex characters per byte: a 2-byte command allows four characters and
                        ' shows "1F" as "001F".
                        ucCommonTxt.txtBox.MaxLength = SelectedPMBusCommand.NumberOfBytes * 2
                        ucCommonTxt.txtBox.Text = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code).PadLeft(SelectedPMBusCommand.NumberOfBytes * 2, "0")
                End Select

            Case "Varies"

                Select Case SelectedPMBusCommand.Command

                    Case "VOUT_DROOP"
                        ' Each count is 5/256. For example, raw &H33 (51) shows as about 0.996.
                        ucCommonNud.nudLoop.Value = CSng("&H" & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code)) * 5 / 256

                    Case PMB_OPERATION
                        ' Character 0 of the binary string is bit 7, so Substring(0, 2) is bits
                        ' 7-6 and Substring(2, 4) is bits 5-2.
                        Temp = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code), -1)
                        ' Bits 7-6 select the off modes and bits 5-2 pick the margin. A pattern
                        ' with no entry leaves the selection at -1.
                        If Temp.Substring(0, 2) = "00" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 0
                        ElseIf Temp.Substring(0, 2) = "01" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 1
                        ElseIf Temp.Substring(0, 1) = "1" Then
                            If Temp.Substring(2, 2) = "00" Then
                                ucCommonCbo.cboLoop.SelectedIndex = 2
                            Else

                                Select Temp.Substring(2, 4)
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

                    Case PMB_SMBALERT_MASK
                        ' Each box shows characters 0-1 of one entry from &H7A to &H7E, the same
                        ' half UpdatePMBusRegister replaces on write.
                        ucSmbAlertMask.txtVoutMask.Text = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, &H7A).Substring(0, 2)
                        ucSmbAlertMask.txtIoutMask.Text = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, &H7B).Substring(0, 2)
                        ucSmbAlertMask.txtInputMask.Text = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, &H7C).Substring(0, 2)
                        ucSmbAlertMask.txtTemperatureMask.Text = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, &H7D).Substring(0, 2)
                        ucSmbAlertMask.txtCmlMask.Text = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, &H7E).Substring(0, 2)


                    Case PMB_WRITE_PROTECT
                        ' The stored text is matched exactly against the four strings below, so
                        ' any other value leaves the combo with nothing selected.
                        Temp = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code)
                        Select Case Temp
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
                        x = CInt("&H" & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code))
                        ' x is parsed from hex, so 20 to 24 are &H14 to &H18. 24 - x puts "18" at
                        ' index 0 ("-8") and "14" at index 4 ("-12"), the same order as
                        ' VoutModeList.
                        If x >= 20 And x <= 24 Then
                            ucCommonCbo.cboLoop.SelectedIndex = 24 - x
                        Else
                            ucCommonCbo.cboLoop.SelectedIndex = -1
                        End If

                    Case PMB_IOUT_OC_FAULT_RESPONSE
                        ' The stored hex is parsed as a number, so "C0" gives 192; any value other
                        ' than &HC0, &HF0 or &HF8 clears the selection.
                        x = CInt("&H" & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code))
                        If x = CInt("&HC0") Then
                            ucCommonCbo.cboLoop.SelectedIndex = 0
                        ElseIf x = CInt("&HF0") Then
                            ucCommonCbo.cboLoop.SelectedIndex = 1
                        ElseIf x = CInt("&HF8") Then
                            ucCommonCbo.cboLoop.SelectedIndex = 2
                        Else
                            ucCommonCbo.cboLoop.SelectedIndex = -1
                        End If

                    Case PMB_VOUT_OV_FAULT_RESPONSE, PMB_VOUT_UV_FAULT_RESPONSE

                        Temp = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code), -1)

                        ' The response field is bits 7-6. The combo offers only 00 and 10, so
                        ' dividing by 2 maps 10 to index 1. Bits 5-3 hold the retries and bits 2-0
                        ' the delay, each used directly as a combo index.
                        Dim tem As Integer = Bin2Int(Temp.Substring(0, 2), False) / 2

                        ucVoutFaultResponse.cboResponse.SelectedIndex = tem
                        ucVoutFaultResponse.cboRetries.SelectedIndex = Bin2Int(Temp.Substring(2, 3), False)
                        ucVoutFaultResponse.cboDelay.SelectedIndex = Bin2Int(Temp.Substring(5, 3), False)

                    Case PMB_OT_FAULT_RESPONSE
                        Temp = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code), -1)
                        ' The response code from bits 7-6 runs from 0 to 3 before the gap at 1 is
                        ' closed.
                        Dim tem As Integer = Bin2Int(Temp.Substring(0, 2), False)

                        ' OT response codes 0, 2 and 3 map to indices 0, 1 and 2 by closing the
                        ' gap at 1.
                        If tem > 1 Then
                            tem -= 1
                        End If

                        ucVoutFaultResponse.cboResponse.SelectedIndex = tem
                        ucVoutFaultResponse.cboRetries.SelectedIndex = Bin2Int(Temp.Substring(2, 3), False)
                        ucVoutFaultResponse.cboDelay.SelectedIndex = Bin2Int(Temp.Substring(5, 3), False)

                    Case PMB_VIN_OV_FAULT_RESPONSE
                        ' Only &H00 and &H80 have entries; any other stored value leaves the combo
                        ' with nothing selected.
                        x = CInt("&H" & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code))

                        If x = CInt("&H00") Then
                            ucCommonCbo.cboLoop.SelectedIndex = 0
                        ElseIf x = CInt("&H80") Then
                            ucCommonCbo.cboLoop.SelectedIndex = 1
                        Else
                            ucCommonCbo.cboLoop.SelectedIndex = -1
                        End If

                    Case PMB_ON_OFF_CONFIG
                        ' Character 3 of the binary string is bit 4, characters 4-5 are bits 3-2,
                        ' character 6 is bit 1 and character 7 is bit 0.
                        Temp = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code), -1)
                        ' Bit 4 clear means the unit starts when power is present; otherwise bits
                        ' 3-2 choose the on/off source. Bit 1 is the EN polarity and bit 0 the off
                        ' behaviour, the same bits UpdatePMBusRegister writes.
                        If Temp.Substring(3, 1) = "0" Then

                            ucOnOffConfig.cboOnOffConfig.SelectedIndex = 0
                        Else

                            Select Temp.Substring(4, 2)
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

                        If Temp.Substring(6, 1) = "0" Then
                            ucOnOffConfig.radEnActiveLow.Checked = True
                        Else
                            ucOnOffConfig.radEnActiveHigh.Checked = True
                        End If

                        If Temp.Substring(7, 1) = "0" Then
                            ucOnOffConfig.radProgrammed.Checked = True
                        Else
                            ucOnOffConfig.radImmediately.Checked = True
                        End If

                    Case "VOUT_SCALE_LOOP"
                        ' The two supported values are matched as whole four-character strings.
                        Temp = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code)
                        If Temp = "E808" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 0
                        ElseIf Temp = "E804" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 1
                        Else
                            ucCommonCbo.cboLoop.SelectedIndex = -1
                        End If

                End Select

            Case Else

        End Select

    End Sub
    ''' <summary>
    ''' Turns a stored register string into the text shown in the summary list and in the CSV file.
    ''' The Format chooses the decoding, and "Varies" decodes by command name. Formats and commands
    ''' with no rule come back as "0x" followed by the raw hex.
    ''' </summary>
    Private Function PMBusDecode(ByVal command As GlobalVariables.stPMBusCommand, ByVal data As String) As String

        Dim this As String
        Dim vresult As Single
        Dim PMBusModeExponent As Integer
        Dim Temp2 As String
        Dim Value As Integer
        Dim Count As Integer
        Dim Temp3 As String

        Select Case command.Format

            Case "Varies"

                Select Case command.Command

                    Case "VOUT_DROOP"
                        ' The raw count is scaled by 5/256 and shown with three decimals and the
                        ' unit "mOhm"; &H33 gives 0.996 mOhm.
                        vresult = CSng("&H" & data) * 5 / 256
                        Return Format(vresult, "0.000 mOhm")

                    Case PMB_OPERATION
                        Dim Bits45Val As String

                        ' Character 0 is bit 7. The texts returned below use the same bit tests as
                        ' UpdateControl and the codes UpdatePMBusRegister writes.
                        Temp3 = Hex2Bin(data, -1)

                        If Temp3.Substring(0, 2) = "00" Then
                            Return "Output Off"
                        ElseIf Temp3.Substring(0, 2) = "01" Then
                            Return "Soft Off"
                        ElseIf Temp3.Substring(0, 1) = "1" Then

                            If Temp3.Substring(2, 2) = "00" Then
                                Return "Output On"
                            Else

                                Bits45Val = Temp3.Substring(2, 4)

                                Select Case Bits45Val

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

                    Case PMB_ON_OFF_CONFIG
                        ' The result is built in three parts: the on/off source, then the EN
                        ' polarity, then the off behaviour, joined with semicolons.
                        Temp3 = Hex2Bin(data, -1)
                        If Temp3.Substring(3, 1) = "0" Then
                            this = "Start when Power present"

                        Else

                            Select Case Temp3.Substring(4, 2)
                                Case "10"
                                    this = "Respond to Operation on/off only"
                                Case "01"
                                    this = "Respond to EN pin only"
                                Case "11"
                                    this = "Respond to Operation on/off AND EN pin"
                                Case Else
                                    this = "Invalid register value"
                            End Select

                        End If
                        If Temp3.Substring(6, 1) = "0" Then
                            this &= "; EN active low"
                        Else
                            this &= "; EN active high"
                        End If

                        If Temp3.Substring(7, 1) = "0" Then
                            this &= "; Programmed"
                        Else
                            this &= "; Immediately"
                        End If

                        Return this

                    Case PMB_WRITE_PROTECT
                        ' The data string is matched exactly, so it must be the two upper-case
                        ' digits the write path stores.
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

                    Case PMB_CAPABILITY
                        ' This text is fixed and does not depend on the data argument, so every
                        ' CAPABILITY value decodes the same.
                        this = "- PEC is supported" & vbCrLf & _
                               "- Maximum bus speed is 1 MHz" & vbCrLf & _
                               "- The device does not have a SMBALERT# pin" & vbCrLf & _
                               "- Numeric data is in LINEAR format" & vbCrLf & _
                               "- AVSBus is not supported"
                        Return this
                    Case PMB_VOUT_MODE
                        ' For example, "16" is 22, and 22 - 32 gives "-10".
                        Value = CInt("&H" & data)
                        ' "14" to "18" give exponents -12 to -8. For example, &H18 - &H20 = -8.
                        If Value <= &H18 And Value >= &H14 Then
                            Count = Value - &H20
                            Return Count.ToString
                        Else
                            Return "Invalid setting"
                        End If


                    Case PMB_VOUT_OV_FAULT_RESPONSE,
                         PMB_VOUT_UV_FAULT_RESPONSE

                        Dim Respon() As String = {"0", _
                                                         "1", _
                                                         "2", _
                                                         "3", _
                                                         "4", _
                                                         "5", _
                                                         "6", _
                                                         "Retry forever"}

                        ' Delay index n is shown as n + 1 ms, so bits 010 show "3 ms".
                        Dim Delay() As String = {"1 ms", _
                                               "2 ms", _
                                               "3 ms", _
                                               "4 ms", _
                                               "5 ms", _
                                               "6 ms", _
                                               "7 ms", _
                                               "8 ms"}
                        ' This decodes the stored register for command.Code rather than the data
                        ' argument.
                        Temp3 = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, command.Code), -1)
                        ' When bit 7 is set only the response is reported. Retries and delay are
                        ' listed only when it is clear, and delay index n means n + 1 ms.
                        If Temp3.Substring(0, 1) = "1" Then
                            Return "Shutdown/Retry"
                        End If

                        ' The data parameter is reused to build the result; since it is passed
                        ' ByVal, the caller's string is not changed.
                        data = "Ignore; Retries:"
                        ' Retry bits 111 give index 7, "Retry forever"; any other value shows its
                        ' count.
                        data &= Respon(Bin2Int(Temp3.Substring(2, 3), False))
                        data &= "; Delay:"
                        data &= Delay(Bin2Int(Temp3.Substring(5, 3), False))
                        Return data

                    Case PMB_OT_FAULT_RESPONSE

                        Dim Respon() As String = {"Ignore", _
                                                "Shutdown/Retry", _
                                                "Restart when fault condition clears"}

                        Dim Retry() As String = {"0", _
                                                 "1", _
                                                 "2", _
                                                 "3", _
                                                 "4", _
                                                 "5", _
                                                 "6", _
                                                 "Retry forever"}

                        Dim Delay() As String = {"1 ms", _
                                                 "2 ms", _
                                                 "3 ms", _
                                                 "4 ms", _
                                                 "5 ms", _
                                                 "6 ms", _
                                                 "7 ms", _
                                                 "8 ms"}

                        Dim x As Integer

                        ' As in the Vout case, the stored register for command.Code is decoded
                        ' rather than the data argument.
                        Temp3 = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, command.Code), -1)
                        x = Bin2Int(Temp3.Substring(0, 2), False)

                        ' This is the same gap closing as in UpdateControl: codes 2 and 3 become 1
                        ' and 2.
                        If x > 1 Then
                            x -= 1
                        End If

                        If x = 1 Then
                            Return "Shutdown/Retry"
                        End If

                        ' After the gap closing and the early return, x is 0 or 2 here, so the
                        ' text begins with "Ignore" or "Restart when fault condition clears".
                        data = Respon(x) & "; Retries:"
                        data &= Retry(Bin2Int(Temp3.Substring(2, 3), False))
                        data &= "; Delay:"
                        data &= Delay(Bin2Int(Temp3.Substring(5, 3), False))

                        Return data

                    Case PMB_VIN_OV_FAULT_RESPONSE

                        ' Exact matches only; a stored value such as "0" without padding reports
                        ' "Invalid setting".
                        If data = "00" Then
                            Return "Ignore"
                        ElseIf data = "80" Then
                            Return "Shutdown"
                        Else
                            Return "Invalid setting"
                        End If

                    Case PMB_IOUT_OC_FAULT_RESPONSE
                        ' The three codes pair with combo indices 0 to 2 in SetupControl and
                        ' UpdatePMBusRegister.
                        If data = "C0" Then
                            Return "Shutdown. No retry."
                        ElseIf data = "F0" Then
                            Return "Retry 6 times then latch off"
                        ElseIf data = "F8" Then
                            Return "Retry indefinitely"
                        Else
                            Return "Invalid setting"
                        End If

                    Case "VOUT_SCALE_LOOP"
                        ' "E804" is shown as 1:2 and "E808" as 1:1, the same pairs SetupControl
                        ' and UpdatePMBusRegister use.
                        If data = "E804" Then
                            Return "1:2"
                        ElseIf data = "E808" Then
                            Return "1:1"
                        Else
                            Return "Invalid setting"
                        End If


                    Case Else
                        ' Any other Varies command is shown as raw hex, for example "0x0C".
                        Return "0x" & data

                End Select

            Case "Vout Mode"

                ' The exponent is read from the stored VOUT_MODE entry at call time, so a decode
                ' done before VOUT_MODE is read uses whatever that entry holds.
                PMBusModeExponent = Hex2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, MalibuR2.VOUT_MODE))

                Value = CInt("&H" & data)
                ' For example, "0180" with VOUT_MODE "18" gives 384 × 2^-8, shown as 1.500V.
                Return Format(Value * (2 ^ (PMBusModeExponent - &H20)), "0.000V")

            Case "Linear Format"
                ' Characters 0-4 are the signed exponent and the remaining 11 the signed mantissa,
                ' the same split UpdateControl uses.
                Temp2 = Hex2Bin(data, -1)
                Dim expo As Single = Sbin2Sng(Temp2.Substring(0, 5))
                Dim mant As Single = Sbin2Sng(Temp2.Substring(5))
                vresult = mant * (2 ^ expo)

                Select Case command.Command

                    Case "IOUT_CAL_GAIN"

                        ' IOUT_CAL_GAIN gets six decimals, since its write path uses exponent -7
                        ' and steps of 0.0078125.
                        Return Format(vresult, "0.000000") & command.Unit

                    Case "IOUT_CAL_OFFSET"

                        Return Format(vresult, "0.00") & command.Unit

                    Case "FREQUENCY_SWITCH"
                        ' A value outside 400 to 2000 is shown as "Invalid setting" instead of a
                        ' number.
                        If vresult < 400 Or vresult > 2000 Then
                            Return "Invalid setting"
                        End If

                        Return Format(vresult, "0") & command.Unit

                    Case Else

                        ' The number of decimal places follows the exponent's magnitude; for
                        ' example, -3 shows three places. Above 5 the value is shown as a whole
                        ' number.
                        command.DecimalPlaces = CInt(Math.Abs(expo))

                        ' For example, exponent -2 with mantissa 50 gives 12.5, shown as "12.50"
                        ' followed by the unit.
                        Select Case command.DecimalPlaces

                            Case 0
                                Return Format(vresult, "0") & command.Unit
                            Case 1
                                Return Format(vresult, "0.0") & command.Unit
                            Case 2
                                Return Format(vresult, "0.00") & command.Unit
                            Case 3
                                Return Format(vresult, "0.000") & command.Unit
                            Case 4
                                Return Format(vresult, "0.0000") & command.Unit
                            Case 5
                                Return Format(vresult, "0.00000") & command.Unit
                            Case Else
                                Return Format(vresult, "0") & command.Unit
                        End Select

                End Select
            Case "Directt"
                ' The signed raw value is multiplied by Delta and shown with two decimals.
                vresult = Sbin2Sng(Hex2Bin(data, -1)) * command.Delta
                ' For example, a raw value of 100 with Delta 0.5 shows as "50.00" followed by the
                ' unit.
                Return Format(vresult, "0.00") & command.Unit
            Case "CommonTxt"

                Select Case command.Command
                    Case "MFR_ID"
                        ' Each pair of hex digits becomes one character, so the data must hold at
                        ' least four characters.
                        Return Chr(CInt("&H" & data.Substring(0, 2))) & Chr(CInt("&H" & data.Substring(2, 2)))
                    Case Else
                        Return "0x" & data
                End Select

            Case Else
                ' Every Format without a case above falls through to raw hex with a "0x" prefix.
                Return "0x" & data

        End Select

    End Function

    ''' <summary>
    ''' Attached in PMBusLoop_Load to the eight loop A labels. Any text other than "0" becomes "0",
    ''' so a label always holds one of the two digits afterwards.
    ''' </summary>
    Private Sub lblControlBit_Click(ByVal sender As Object, ByVal e As EventArgs)

        Dim Bit As Label = CType(sender, Label)

        If Bit.Text = "0" Then
            Bit.Text = "1"
        Else
            Bit.Text = "0"
        End If

    End Sub
    ''' <summary>
    ''' Reads only the selected command, redraws the panel and mirrors every stored register into
    ''' Buffer. The read icon shows the result, and an exception shows its message in a box
    ''' alongside the failure icon.
    ''' </summary>
    Private Sub btnRead_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRead.Click

        ' Waits for a tick or another handler to clear the flag. DoEvents keeps the window
        ' responsive, and queued ticks may run meanwhile; they see the flag and skip.
        While PMBusBusy
            Application.DoEvents()
        End While

        ' The flag is set only after the wait, so tmrPMBus_Tick and btnReadOnce_Click skip while
        ' this read runs.
        PMBusBusy = True

        picRead.Image = Nothing
        picWrite.Image = Nothing

        Try
            ' A return of 0 means success; only then is the panel redrawn and Buffer updated.
            If MalibuR2ReadPMBusCommand(SelectedGroupIndex, SelectedDeviceIndex, SelectedPMBusCommand, False) = 0 Then
                UpdateControl()
                picRead.Image = My.Resources.Ok
                ' All 256 codes are copied, not only the one just read, so Buffer matches every
                ' stored entry after each successful read.
                For Reg As Integer = 0 To 255
                    ' Mirrors all 256 codes into Buffer from index 512, two slots per code, low
                    ' byte first. For example, code &H21 puts characters 2-3 in Buffer(578) and
                    ' characters 0-1 in Buffer(579).
                    Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(512 + (Reg * 2)) = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, Reg).PadLeft(4, "0"c).Substring(2, 2) 'Little Endian
                    Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(512 + (Reg * 2) + 1) = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, Reg).PadLeft(4, "0"c).Substring(0, 2)
                Next

            Else
                ' A nonzero return leaves Buffer and the panel as they were.
                picRead.Image = My.Resources.Close
            End If

        Catch ex As Exception
            ' The Catch covers the read, UpdateControl and the Buffer copy, so an error in any of
            ' them shows the failure icon.
            picRead.Image = My.Resources.Close
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        btnRead.BackColor = Color.White


        ' PMBusBusy is cleared on every path, because the Try/Catch above does not leave the
        ' method early.
        PMBusBusy = False

    End Sub
    ''' <summary>
    ''' Encodes the edited value, writes it to the device, rereads all registers, mirrors the
    ''' written command into Buffer, notifies the main form and then shows the outcome on both
    ''' icons.
    ''' </summary>
    Private Sub btnWrite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnWrite.Click
        Dim Response As Integer

        While PMBusBusy
            Application.DoEvents()
        End While

        PMBusBusy = True

        ' The edited value is first encoded into PMBusData. The write call below sends whatever
        ' that entry then holds.
        Try
            UpdatePMBusRegister()
        Catch ex As Exception
            ' If encoding throws, for example because MFR_ID has fewer than two characters,
            ' nothing is sent and the flag is cleared before leaving.
            picWrite.Image = My.Resources.Close
            PMBusBusy = False
            Exit Sub
        End Try

        picRead.Image = Nothing
        picWrite.Image = Nothing

        ' The write sends the entry UpdatePMBusRegister just filled; a return of 0 means success.
        Response = MalibuR2WritePMBusCommand(SelectedGroupIndex, SelectedDeviceIndex, SelectedPMBusCommand, False)
        If Response = 0 Then
            picWrite.Image = My.Resources.Ok
            ' The reread refreshes every row of the summary list, and its result, not the write's,
            ' decides the read icon below.
            Response = ReadOnce()
            ' A one-byte command keeps its whole two-character value in the low slot and "00" in
            ' the high slot. Wider values are split low byte first, as in btnRead_Click.
            If SelectedPMBusCommand.NumberOfBytes = 1 Then
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(512 + (SelectedPMBusCommand.Code * 2)) = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) 'Little Endian
                ' The high slot is "00" for one-byte commands, so a stored "1F" mirrors as "1F"
                ' then "00".
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(512 + (SelectedPMBusCommand.Code * 2) + 1) = "00"
            Else
                ' For a two-byte value such as "0180", Buffer gets "80" in the low slot and "01"
                ' in the high slot.
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(512 + (SelectedPMBusCommand.Code * 2)) = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code).Substring(2, 2) 'Little Endian
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(512 + (SelectedPMBusCommand.Code * 2) + 1) = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code).Substring(0, 2)
            End If
            ' RegisterUpdate is frmMain, so this also runs RegisterUpdate_Event on this form. That
            ' calls RefreshForm while PMBusBusy is still set.
            frmMain.NotifyPropertyChanged("MalibuR2")
        Else
            ' When the write fails, no reread, Buffer update or notification takes place.
            picWrite.Image = My.Resources.Close
        End If
        ' After a failed write Response is still nonzero, so both icons show the failure.
        If Response = 0 Then
            picRead.Image = My.Resources.Ok
            UpdateControl()
        Else
            picRead.Image = My.Resources.Close
        End If

        ' Both buttons are reset to white after every write, whether it succeeded or not.
        btnRead.BackColor = Color.White
        btnWrite.BackColor = Color.White

        ' Clearing PMBusBusy last lets polling resume only after the icons and panel are final.
        PMBusBusy = False

    End Sub

    ''' <summary>
    ''' Encodes the panel's value into PMBusData for SelectedPMBusCommand without talking to the
    ''' device; btnWrite_Click then sends that entry. Each case is the inverse of a case in
    ''' UpdateControl, so the two must change together.
    ''' </summary>
    Private Sub UpdatePMBusRegister()
        Dim x As Integer
        Dim Temp As String
        Dim word As String
        Dim mant As Integer
        Dim expo As Integer

        Select Case SelectedPMBusCommand.Format

            Case "Control Bits"

                ' The string is built bit 7 first, the reverse of how UpdateControl spreads the
                ' bits onto the labels.
                Temp = ""
                For x = 0 To 7
                    Temp = Temp & lblControlBit(7 - x).Text
                Next
                ' Eight characters, bit 7 first, become one hex byte; "00000101" encodes bits 2
                ' and 0.
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = Bin2Hex(Temp)

            Case "Send Byte"

            Case "Vout Mode"

                ' VOUT_MODE holds the exponent offset by &H20. For example, "18" is 24, giving 24
                ' - 32 = -8.
                expo = CInt("&H" & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, MalibuR2.VOUT_MODE)) - &H20

                ' An exponent outside -12 to -8 falls back to -8 before encoding.
                If expo > -8 Or expo < -12 Then
                    Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = "18"
                    expo = -8
                End If

                ' mant is an Integer, so the division rounds. For example, 1.5 V at exponent -8 is
                ' 384, stored as "0180".
                mant = ucCommonNud.nudLoop.Value / 2 ^ expo
                ' PadLeft gives four hex digits, so a mantissa of 384 is stored as "0180".
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = Hex(mant).PadLeft(4, "0"c)


            Case "Linear Format"
                Select Case SelectedPMBusCommand.Command

                    ' With exponent -7, a gain of 0.5 becomes mantissa 64.
                    Case "IOUT_CAL_GAIN"
                        expo = -7 ' Set at 0.0078125
                        ' The Integer assignment rounds, so a gain that is not a multiple of 2^-7
                        ' is stored as the nearest step.
                        mant = ucCommonNud.nudLoop.Value / 2 ^ expo
                    Case "IOUT_CAL_OFFSET"
                        expo = -2 'Set at 0.25
                        ' Steps of 0.25: an offset of 1.75 becomes mantissa 7.
                        mant = ucCommonNud.nudLoop.Value / 2 ^ expo
                    Case "FREQUENCY_SWITCH"
                        ' With exponent 0 the mantissa tops out at 1023. Above 1000 the exponent
                        ' rises to 1 and the value is stored in steps of 2; for example, 1200
                        ' becomes mantissa 600.
                        If ucCommonNud.nudLoop.Value > CDec(1000) Then
                            expo = 1
                        Else
                            expo = 0
                        End If

                        ' At exponent 0 the value is stored as it is, so 800 becomes mantissa 800.
                        mant = ucCommonNud.nudLoop.Value / 2 ^ expo

                    Case PMB_VIN_ON, PMB_VIN_OFF
                        ' Half-unit resolution: 9.5 becomes mantissa 19.
                        expo = -1
                        mant = ucCommonNud.nudLoop.Value / 2 ^ expo
                    Case "IOUT_OC_FAULT_LIMIT"
                        ' Resolution of 1/16: 30 becomes mantissa 480.
                        expo = -4
                        mant = ucCommonNud.nudLoop.Value / 2 ^ expo

                    Case Else
                        ' In the generic case the exponent comes from the step size. For example,
                        ' Increment 0.25 gives log2 = -2, and Value 12.5 then gives mantissa 50.
                        ' The result is exact only when Increment is a power of two; otherwise the
                        ' Integer assignments round both numbers.
                        expo = Math.Log10(ucCommonNud.nudLoop.Increment) / Math.Log10(2)
                        mant = ucCommonNud.nudLoop.Value / ucCommonNud.nudLoop.Increment
                End Select
                ' The word packs a 5-bit exponent above an 11-bit mantissa. The mantissa must fit
                ' 11 bits, which is -1024 to 1023 in LINEAR11.
                Temp = Int2Bin(expo, 5) & Int2Bin(mant, 11)

                ' PadLeft keeps four hex digits when the top digits are zero, as they are for
                ' exponent 0 and a small positive mantissa.
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = Bin2Hex(Temp).PadLeft(4, "0"c)

            Case "Status Byte"
                ' The first byte is kept and the status byte is set to FF, so every bit is written
                ' as 1. This is the value sent by Clear Fault.
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code).Substring(0, 2) & "FF"

            Case "Varies"

                Select Case SelectedPMBusCommand.Command
                    Case "VOUT_DROOP"
                        ' The stored count is Value divided by the spinner step. Hex needs a whole
                        ' number, so a fractional quotient is rounded first.
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = Hex(ucCommonNud.nudLoop.Value / ucCommonNud.nudLoop.Increment).PadLeft(4, "0"c)

                    Case PMB_SMBALERT_MASK
                        ' Each mask box replaces characters 0-1 and keeps the status byte in
                        ' characters 2-3. The boxes are used as typed, so each must hold exactly
                        ' two hex digits.
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, &H7A) = ucSmbAlertMask.txtVoutMask.Text & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, &H7A).Substring(2, 2)
                        ' The same replacement is repeated for &H7B to &H7E, each keeping its own
                        ' status byte in characters 2-3.
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, &H7B) = ucSmbAlertMask.txtIoutMask.Text & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, &H7B).Substring(2, 2)
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, &H7C) = ucSmbAlertMask.txtInputMask.Text & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, &H7C).Substring(2, 2)
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, &H7D) = ucSmbAlertMask.txtTemperatureMask.Text & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, &H7D).Substring(2, 2)
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, &H7E) = ucSmbAlertMask.txtCmlMask.Text & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, &H7E).Substring(2, 2)

                    Case PMB_OPERATION

                        ' These codes pair with PMBusDecode. For example, &H94 is 10 0101 00, and
                        ' its bits 5-2 (0101) decode as "MARGIN_LOW ignore faults".
                        Select Case ucCommonCbo.cboLoop.SelectedIndex
                            Case 0
                                word = "00"
                            Case 1
                                word = "40"
                            Case 2
                                word = "80"
                            Case 3
                                word = "94" '"10010100"
                            Case 4
                                word = "98" '"10011000"
                            Case 5
                                word = "A4" '"10100100"
                            Case 6
                                word = "A8" '"10101000"
                            Case Else
                                word = "00" '"00000000"
                        End Select

                        ' Any index other than 0 to 6, including -1 for no selection, writes "00".
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = word
                    Case PMB_ON_OFF_CONFIG
                        ' Bits 7-5 are always 0. Index 1 writes 110 into bits 4-2, meaning bit 4
                        ' set and bits 3-2 = 10. For example, index 3 with EN active high and
                        ' Immediately gives 00011111, which is &H1F.
                        Temp = "000"

                        ' Combo index n sets bits 4-2, the same bits UpdateControl and PMBusDecode
                        ' read back.
                        Select Case ucOnOffConfig.cboOnOffConfig.SelectedIndex
                            Case 0
                                Temp &= "000"
                            Case 1
                                Temp &= "110"
                            Case 2
                                Temp &= "101"
                            Case 3
                                Temp &= "111"
                            Case Else
                                Temp &= "000"
                        End Select

                        If ucOnOffConfig.radEnActiveHigh.Checked Then
                            Temp &= "1"
                        Else
                            Temp &= "0"
                        End If

                        If ucOnOffConfig.radImmediately.Checked Then
                            Temp &= "1"
                        Else
                            Temp &= "0"
                        End If

                        ' PadLeft keeps two digits when the top four bits are zero, for example
                        ' "05".
                        word = Bin2Hex(Temp).PadLeft(2, "0")
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = word

                    Case PMB_WRITE_PROTECT
                        ' With no selection, index -1 falls to "00", the same as "Enable all
                        ' commands".
                        Select Case ucCommonCbo.cboLoop.SelectedIndex
                            Case 0
                                word = "00"
                            Case 1
                                word = "20"
                            Case 2
                                word = "40"
                            Case 3
                                word = "80"
                            Case Else
                                word = "00"
                        End Select
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = word

                    Case PMB_CAPABILITY

                    ' The stored code is the exponent plus &H20, so index 2 writes "16", which is
                    ' 22 - 32 = -10.
                    Case PMB_VOUT_MODE
                        ' The index order matches UpdateControl: index 0 is "18" (exponent -8),
                        ' down to index 4, "14" (-12).
                        Dim VoutModeList() As String = {"18", _
                                                        "17", _
                                                        "16", _
                                                        "15", _
                                                        "14"}
                        ' The chosen string is stored directly; it is not combined with any other
                        ' register.
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = VoutModeList(ucCommonCbo.cboLoop.SelectedIndex)

                    Case PMB_TON_DELAY
                        ' Half-unit steps: 3.5 becomes 7, written as "07".
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = Hex(ucCommonNud.nudLoop.Value / 0.5).PadLeft(2, "0"c)

                    Case PMB_VOUT_OV_FAULT_LIMIT


                        ' These eight voltages are encoded with exponent -8, so each is stored as
                        ' the nearest multiple of 2^-8.
                        Dim mantList() As Single = {1.2F, _
                                                    1.5F, _
                                                    1.8F, _
                                                    2.1F, _
                                                    2.4F, _
                                                    2.8F, _
                                                    3.1F, _
                                                    3.45F}

                        expo = -8
                        ' 1.2 / 2^-8 is 307.2, which the Integer mantissa rounds to 307.
                        mant = mantList(ucCommonCbo.cboLoop.SelectedIndex) / 2 ^ expo

                        ' "11000" is -8 as a 5-bit two's complement exponent. 1.2 / 2^-8 is 307.2,
                        ' which the Integer mantissa rounds to 307. The two bytes are joined high
                        ' byte first.
                        Temp = "11000" & Int2Bin(mant, 11)

                        ' For example, mantissa 307 gives 11000 00100110011; the first byte is
                        ' "C1", the second "33", stored as "C133".
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = Bin2Hex(Temp.Substring(0, 8)) & Bin2Hex(Temp.Substring(8, 8))

                    Case PMB_VOUT_UV_FAULT_LIMIT

                        ' Same encoding as the OV limit, with exponent -8.
                        Dim mantList() As Single = {0.1F, _
                                                    0.2F, _
                                                    0.3F, _
                                                    0.4F, _
                                                    0.5F, _
                                                    0.6F, _
                                                    0.7F, _
                                                    0.8F}

                        expo = -8

                        For Cnt As Integer = 0 To 1

                            ' 0.1 / 2^-8 is 25.6, which rounds to 26.
                            mant = mantList(ucCommonCbo.cboLoop.SelectedIndex) / 2 ^ expo

                            Temp = "11000" & Int2Bin(mant, 11)

                            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = Bin2Hex(Temp.Substring(0, 8)) & Bin2Hex(Temp.Substring(8, 8))
                        Next

                    Case PMB_VOUT_OV_FAULT_RESPONSE, PMB_VOUT_UV_FAULT_RESPONSE

                        ' Index 1 is doubled to 10 in bits 7-6. For example, Shutdown/Retry with
                        ' retries index 3 and delay index 2 gives 10 011 010, which is &H9A.
                        Temp = Int2Bin(ucVoutFaultResponse.cboResponse.SelectedIndex * 2, 2)
                        Temp &= Int2Bin(ucVoutFaultResponse.cboRetries.SelectedIndex, 3)
                        Temp &= Int2Bin(ucVoutFaultResponse.cboDelay.SelectedIndex, 3)

                        ' All three fields come straight from the combo indices; Retry index 7 is
                        ' bits 111.
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = Bin2Hex(Temp)

                    Case PMB_OT_FAULT_RESPONSE

                        ' Combo index 0 is Ignore (code 0), and indices 1 and 2 become codes 2 and
                        ' 3.
                        Dim Response As Integer = ucVoutFaultResponse.cboResponse.SelectedIndex
                        ' Indices 1 and 2 become codes 2 and 3, the inverse of the mapping in
                        ' UpdateControl.
                        If Response > 0 Then
                            Response += 1
                        End If


                        ' Shutdown/Retry is written as &H80, with retries and delay both zero.
                        If Response = 2 Then
                            ' This is code 2 in bits 7-6 with zero retries and zero delay, which
                            ' PMBusDecode reports as "Shutdown/Retry".
                            Temp = "10000000"
                        Else
                            ' For code 0 or 3, the retries and delay from the combos are packed
                            ' below the response, as in the Vout case.
                            Temp = Int2Bin(Response, 2)
                            Temp &= Int2Bin(ucVoutFaultResponse.cboRetries.SelectedIndex, 3)
                            Temp &= Int2Bin(ucVoutFaultResponse.cboDelay.SelectedIndex, 3)

                        End If


                        ' Bin2Hex turns the eight characters into the single stored byte.
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = Bin2Hex(Temp)

                    Case PMB_VIN_OV_FAULT_RESPONSE
                        ' Only index 1 writes "80"; any other index, including no selection,
                        ' writes "00".
                        Select Case ucCommonCbo.cboLoop.SelectedIndex
                            Case 0
                                word = "00"
                            Case 1
                                word = "80"
                            Case Else
                                word = "00"
                        End Select

                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = word

                    Case PMB_IOUT_OC_FAULT_RESPONSE
                        ' Indices 0 to 2 write "C0", "F0" or "F8"; any other index writes "00",
                        ' which PMBusDecode shows as "Invalid setting".
                        Select Case ucCommonCbo.cboLoop.SelectedIndex
                            Case 0
                                word = "C0"
                            Case 1
                                word = "F0"
                            Case 2
                                word = "F8"
                            Case Else
                                word = "00"
                        End Select

                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = word

                    Case PMB_VIN_UV_FAULT_RESPONSE
                        ' Only combo index 0 has a non-zero code; any other index writes "00".
                        Select Case ucCommonCbo.cboLoop.SelectedIndex
                            Case 0
                                word = "B9"
                            Case Else
                                word = "00"
                        End Select

                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = word

                    Case "VOUT_SCALE_LOOP"
                        ' Any index other than 0, including no selection, writes "E804", the 1:2
                        ' setting.
                        Select Case ucCommonCbo.cboLoop.SelectedIndex
                            Case 0
                                word = "E808"
                            Case Else
                                word = "E804"
                        End Select
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = word


                    Case Else
                        ' The fallback writes the spinner value as plain hex. For example, 12
                        ' becomes "0C".
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = Hex(ucCommonNud.nudLoop.Value).PadLeft(2, "0"c)

                End Select

            ' Read-only commands leave their entry unchanged.
            Case "read only"

            ' MFR_ID leaves through Exit Sub inside its case, so the padded copy below applies
            ' only to the other CommonTxt commands.
            Case "CommonTxt"
                Select Case SelectedPMBusCommand.Command
                    Case "MFR_ID"
                        ' The box needs at least two characters. Each is stored as its two-digit
                        ' character code, so "AB" becomes "4142".
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = Hex(Asc(ucCommonTxt.txtBox.Text.Substring(0, 1))).PadLeft(2, "0"c) & Hex(Asc(ucCommonTxt.txtBox.Text.Substring(1, 1))).PadLeft(2, "0"c)
                        Exit Sub
                End Select
                ' Other text is stored as typed, left-padded to two hex digits per byte.
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, SelectedPMBusCommand.Code) = ucCommonTxt.txtBox.Text.PadLeft(SelectedPMBusCommand.NumberOfBytes * 2, "0"c)

        End Select

    End Sub

    ''' <summary>
    ''' Starts or stops polling by tmrPMBus. The button text is the state: "Stop Updating" means the
    ''' timer is running.
    ''' </summary>
    Private Sub btnContinuous_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinuous.Click

        ' Stopping also re-enables Read Once, since no tick can then overlap its read.
        If btnContinuous.Text = "Stop Updating" Then
            btnContinuous.Text = "Continuous Update"
            btnReadOnce.Enabled = True
            tmrPMBus.Enabled = False
            tmrPMBus.Stop()
        Else

            btnContinuous.Text = "Stop Updating"
            ' Read Once is disabled while polling, so its read cannot overlap a tick.
            btnReadOnce.Enabled = False
            ' Each tick stops and restarts the timer itself, so setting Enabled here only starts
            ' the cycle.
            tmrPMBus.Enabled = True
            tmrPMBus.Start()

        End If


    End Sub

    ''' <summary>
    ''' Writes a CSV of every readable command that passes the Customer filter, one row per command,
    ''' with its code, name, raw value and decoded text. Nothing is read from the device, so the
    ''' file holds the values last stored.
    ''' </summary>
    Private Sub btnSaveConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveConfig.Click

        Dim fResult As DialogResult
        Dim myStream As StreamWriter
        Dim MyMsg As String
        Dim Data As String, sData As String, wData As String, pData As String
        ' The dialog is created per click and disposed at the end of this handler.
        Dim myDialog As New SaveFileDialog()
        With myDialog
            .DefaultExt = "csv"
            ' Filter entries come in description|pattern pairs; FilterIndex 1 selects the CSV pair
            ' first.
            .Filter = "Comma Separated Vaule (*.csv)|*.csv|All files (*.*)|*.*"
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "Save File"
            ' A stored path sets both the folder and the file name, so saving again defaults to
            ' the same file.
            If recentlyLoadedRegMap <> "" Then
                .InitialDirectory = Path.GetDirectoryName(recentlyLoadedRegMap)
                .FileName = Path.GetFileName(recentlyLoadedRegMap)
            End If


        End With
        ' Any result other than OK, such as Cancel, writes nothing.
        fResult = myDialog.ShowDialog()

        If fResult = Windows.Forms.DialogResult.OK Then
            ' The StreamWriter replaces any existing file; OverwritePrompt has already asked the
            ' user to confirm.
            myStream = New StreamWriter(myDialog.FileName)
            Try

                ' The header has six columns, matching the six fields joined into MyMsg below.
                myStream.WriteLine("Code,Command,Loop A,Value,Loop B,Value")

                For Each PMBusCommand As stPMBusCommand In MalibuR2PMBusCommandByCode

                    ' The R test and the Customer filter together pick the same commands the
                    ' command list shows that are readable.
                    If PMBusCommand.Type.Contains("R") Then
                        ' This uses the same Customer filter as the command list.
                        If PMBusCommand.Customer = "" Or PMBusCommand.Customer = "BRIRARA" Then

                            ' Both value pairs in each row come from the same register entry, so the
                            ' Loop B columns repeat Loop A.
                            pData = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, PMBusCommand.Code)
                            ' The decoded text goes into its own CSV cell, so commas in it must
                            ' not be kept as they are.
                            sData = PMBusDecode(PMBusCommand, pData)
                            ' CAPABILITY decodes to several lines. They are joined, and commas are
                            ' swapped for semicolons, so each register stays one CSV row.
                            If PMBusCommand.Command = PMB_CAPABILITY Then
                                sData = sData.Replace(vbCrLf, ". ")
                            End If
                            ' Every comma becomes a semicolon, so each row keeps exactly six
                            ' fields.
                            sData = sData.Replace(",", ";")

                            wData = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, PMBusCommand.Code)
                            Data = PMBusDecode(PMBusCommand, wData)
                            If PMBusCommand.Command = PMB_CAPABILITY Then
                                Data = Data.Replace(vbCrLf, ". ")
                            End If
                            Data = Data.Replace(",", ";")

                            ' The code is padded to two hex digits, so code 1 is written "0x01".
                            MyMsg = "0x" & Hex(PMBusCommand.Code).PadLeft(2, "0") & "," & _
                                    PMBusCommand.Command & ",0x" & _
                                    pData & "," & _
                                    sData & ",0x" & _
                                    wData & "," & _
                                    Data
                            myStream.WriteLine(MyMsg)
                        End If

                    End If
                Next
            Finally
                ' The Finally closes the file even when a decode throws partway, keeping the rows
                ' written so far.
                myStream.Close()
            End Try
        End If
        ' The dialog is disposed whether or not a file was saved.
        myDialog.Dispose()
        myDialog = Nothing

    End Sub

    Private Sub btnLoadConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadConfig.Click

    End Sub

    Private Sub btnWirteAllPMBus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWirteAllPMBus.Click

    End Sub

End Class
