' Provides a Windows Forms page for viewing and editing the PMBus registers of one device on the
' board, the one picked by GlobalVariables.SelectedGroupIndex and SelectedDeviceIndex. Register
' values are kept as hex strings in that device's PMBusData cache. ReadOnce and the timer tick
' refresh the cache through MalibuReadPMBusRegisters and fill the summary list through
' PMBusDecode, and UpdateStatus colors the fixed status labels from the same cache. Choosing a
' command in cboPMBcommand runs SetupControl to show the matching editor user control, then
' UpdateControl to load the cached value into it. Write goes the other way: UpdatePMBusRegister
' encodes the editor into PMBusData, MalibuWritePMBusCommand sends it and ReadOnce reloads
' everything, while the PMBusBusy flag keeps the timer, Read, Write and Read Once from doing bus
' work at the same time.
Imports System.IO

Public Class MalibuPMBus

    ''' <summary>
    ''' Labels of the status-word editor, indexed by bit number, so lblWord(15) is the most
    ''' significant bit; Load fills the array and UpdateControl shades each label from the cached
    ''' word.
    ''' </summary>
    Private lblWord(15) As Label
    ''' <summary>
    ''' Bit labels of the status-byte editor, indexed by bit number 0 to 7; UpdateControl shades
    ''' them salmon for set bits and white for clear ones.
    ''' </summary>
    Private lblByte(7) As Label
    ''' <summary>
    ''' Caption labels beside the status-byte bits; SetupControl rewrites their text for each status
    ''' command, so the same editor serves every status register.
    ''' </summary>
    Private lblStatusByte(7) As Label
    ''' <summary>
    ''' Clickable 0/1 labels for "Control Bits" commands, indexed by bit number; UpdateControl fills
    ''' them from the cache and UpdatePMBusRegister reads them back in the same bit order.
    ''' </summary>
    Private lblControlBit(7) As Label
    Private lblStatusCheck(7) As Label
    ''' <summary>
    ''' Scale factors multiplied into the positions and sizes of controls built in code; at 1 they
    ''' leave the pixel values as written.
    ''' </summary>
    Private xUnit As Single = 1
    Private yUnit As Single = 1

    ''' <summary>
    ''' Editor user controls, each created once for the life of the page; Load stacks them all at
    ''' the same point and SetupControl decides which one is visible.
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
    ''' Set while a bus read or write is running. The timer tick and Read Once give up when it is
    ''' set, while Read and Write wait for it to clear by pumping messages.
    ''' </summary>
    Private PMBusBusy As Boolean = False


    ''' <summary>
    ''' Labels of the status panel that is always on screen, built by AddStatusLabel and indexed by
    ''' bit number; UpdateStatus paints a label red when its bit is set and black when clear.
    ''' </summary>
    Dim lblStatusInput(7) As Label
    Dim lblStatusIout(7) As Label
    Dim lblStatusVout(7) As Label
    Dim lblStatusWord(15) As Label
    Dim lblStatusTemp(7) As Label
    Dim lblStatusCML(7) As Label
    Dim lblStatusMFR(7) As Label
    ''' <summary>
    ''' Panel that AddStatusLabel fills with labels; it must be assigned before that call runs.
    ''' </summary>
    Dim pnlStatus As Panel

    Private Const CONST_CML As String = "CML"
    Private Const CONST_TEMPERATURE As String = "TEMPERATURE"
    Private Const CONST_INPUT As String = "INPUT"
    Private Const CONST_IOUT As String = "IOUT"
    Private Const CONST_MFR_SPECIFIC As String = "MFR_SPECIFIC"
    Private Const CONST_VOUT As String = "VOUT"
    Private Const CONST_WORD As String = "WORD"
    Private Const CONST_BYTE As String = "BYTE"


    ''' <summary>
    ''' Captions for the sixteen status-word bits, listed from bit 15 down to bit 0; AddStatusLabel
    ''' gives the label for bit i the entry 15 - i.
    ''' </summary>
    Private StatusWord() As String = {"Vout Fault/Warning", "Iout Fault/Warning", "Vin Fault/Warning", _
                                      "Not Supported", "Negated Power Good", "Not Supported", _
                                      "Not Supported", "Not Supported", "Not Supported", _
                                      "No Power to Output", "OOVP Fault/Warning", "OCP Fault/Warning", _
                                      "VIN_UV Fault/Warning", "OTP Fault", "CML Fault", "None of Above"}

    Private StatusByte() As String = {"Not Supported", "No Power to Output", "OOVP Fault/Warning", _
                                      "OCP Fault/Warning", "VIN_UV Fault/Warning", "OTP Fault", _
                                      "CML Fault", "None of Above"}

    ''' <summary>
    ''' Captions for the STATUS_VOUT bits listed from bit 7 down, so entry 0 labels bit 7; the other
    ''' status caption arrays below follow the same highest-bit-first order.
    ''' </summary>
    Private StatusVout() As String = {"VOUT_OV_FAULT", "Not Supported", "Not Supported", "VOUT_UV_FAULT", _
                                      "VOUT_MAX Warning", "Not Supported", "Not Supported", "Not Supported"}


    Private StatusIout() As String = {"IOUT OC Fault", "Not Supported", "IOUT OC Warning", "Not Supported", _
                                      "Not Supported", "Not Supported", "Not Supported", "Not Supported"}

    Private StatusInput() As String = {"VIN_OV_FAULT", "Not Supported", "VIN_UV_WARNING", "Not Supported", _
                                       "Off due to VIN_UV ", "Not Supported", "Not Supported", "Not Supported"}

    Private StatusTemp() As String = {"OT Fault", "OT Warning", "Not Supported", "Not Supported", _
                                      "Not Supported", "Not Supported", "Not Supported", "Not Supported"}

    Private StatusCml() As String = {"Invalid/Unsupported Cmd", "Range Error on Data", "PEC Fault Detected", _
                                     "CRC or OTP Fault", "Not Supported", "Not Supported", "i2c Read/Write Fault", _
                                     "Not Supported"}

    Private StatusMfrSpecific() As String = {"Not Supported", "Not Supported", "Not Supported", _
                                             "Not Supported", "Not Supported", "Not Supported", _
                                             "Not Supported", "Not Supported"}

    ''' <summary>
    ''' Command names compared with stCommand.Command by exact string match, so their spelling must
    ''' follow the command list entries.
    ''' </summary>
    Private Const PMB_OPERATION As String = "OPERATION"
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
    ''' Becomes True only at the end of Load, so VisibleChanged cannot start a refresh before the
    ''' labels, list and combo exist.
    ''' </summary>
    Private FormLoaded As Boolean = False

    ''' <summary>
    ''' Summary list created in AddlvwSummary; because the field is WithEvents, assigning the new
    ''' list there attaches lvwSummary_click to it.
    ''' </summary>
    Private WithEvents lvwSummary As FlickerFreeListView

    ''' <summary>
    ''' Moves the command combo to the row the user clicked. The row's hex code is matched against
    ''' the same list the combo was built from, and i counts only the entries the combo shows
    ''' (Customer empty or "BRIRARA"), so when the match is found i is its combo index.
    ''' </summary>
    Private Sub lvwSummary_click(ByVal sender As Object, ByVal e As EventArgs) Handles lvwSummary.Click
        Dim i As Integer = 0
        Try
            If lvwSummary.SelectedItems.Count > 0 Then
                Dim hexCode As String = lvwSummary.SelectedItems(0).SubItems(0).Text
                Dim command As Integer
                ' The five status rows under SMBALERT_MASK have an empty code column, so a click
                ' on one of them selects the command with code 27 instead.
                If hexCode = "" Then
                    command = 27
                Else
                    command = UtilityModule.Hex2Int(hexCode)
                End If

                ' The button shows "123" while the combo is sorted by name (LoadPMBusCommandByName
                ' sets it), so the name-sorted list must be walked for the indices to line up with
                ' the combo.
                If btnSortCommand.Text = "123" Then
                    For Each re In MalibuPMBusCommandList.MalibuPMBusCommandByName
                        If re.Code = command Then
                            Me.cboPMBcommand.SelectedIndex = i
                            Exit For
                        End If
                        ' Counting after the comparison makes i the number of shown entries before
                        ' the match, which is the match's zero-based combo index.
                        If re.Customer = "" Or re.Customer = "BRIRARA" Then i += 1
                    Next
                Else
                    For Each re In MalibuPMBusCommandList.MalibuPMBusCommandByCode
                        If re.Code = command Then
                            Me.cboPMBcommand.SelectedIndex = i
                            Exit For
                        End If
                        If re.Customer = "" Or re.Customer = "BRIRARA" Then i += 1
                    Next
                End If
            End If
        Catch ex As Exception
            ' Any exception while matching leaves the combo with no selection.
            Me.cboPMBcommand.SelectedIndex = -1
        End Try
    End Sub


#Region "Auto Load & Refresh"

    ''' <summary>
    ''' Main form whose PropertyChanged event drives refreshes of this page.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    ''' <summary>
    ''' A change notification named "Malibu" reloads the page from the currently selected device;
    ''' other property names are ignored.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "Malibu" Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Reloads whenever the page is shown again. FormLoaded stops this during the first display,
    ''' before Load has built the controls RefreshForm writes to.
    ''' </summary>
    Private Sub MalibuPMBus_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        If Me.Visible And FormLoaded = True Then
            RefreshForm()
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Wires the editor labels into the bit arrays, adds the editors, then builds the combo, the
    ''' summary list and the status labels before the first refresh. The order matters: RefreshForm
    ''' fills lvwSummary rows and colors the status labels, so both must exist first, and setting
    ''' the combo index raises SelectedIndexChanged, which needs the editors in place.
    ''' </summary>
    Private Sub PMBusLoop_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lblControlBit(7) = ucControlBits.lblLoopAControlBit7
        lblControlBit(6) = ucControlBits.lblLoopAControlBit6
        lblControlBit(5) = ucControlBits.lblLoopAControlBit5
        lblControlBit(4) = ucControlBits.lblLoopAControlBit4
        lblControlBit(3) = ucControlBits.lblLoopAControlBit3
        lblControlBit(2) = ucControlBits.lblLoopAControlBit2
        lblControlBit(1) = ucControlBits.lblLoopAControlBit1
        lblControlBit(0) = ucControlBits.lblLoopAControlBit0

        lblControlBit(7) = ucControlBits.lblLoopBControlBit7
        lblControlBit(6) = ucControlBits.lblLoopBControlBit6
        lblControlBit(5) = ucControlBits.lblLoopBControlBit5
        lblControlBit(4) = ucControlBits.lblLoopBControlBit4
        lblControlBit(3) = ucControlBits.lblLoopBControlBit3
        lblControlBit(2) = ucControlBits.lblLoopBControlBite2
        lblControlBit(1) = ucControlBits.lblLoopBControlBit1
        lblControlBit(0) = ucControlBits.lblLoopBControlBit0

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

        Dim i As Integer

        ' Each control-bit label toggles between 0 and 1 when clicked, through
        ' lblControlBit_Click.
        For i = 0 To 7
            AddHandler lblControlBit(i).Click, AddressOf lblControlBit_Click
        Next

        ' All editors share the point (12, 50) and overlap; SetupControl hides every one of them
        ' before showing the editor the selected format needs.
        ucControlBits.Location = New System.Drawing.Point(12, 50)
        Me.Controls.Add(ucControlBits)

        ucStatusByte.Location = New System.Drawing.Point(12, 50)
        Me.Controls.Add(ucStatusByte)

        ucStatusWord.Location = New System.Drawing.Point(12, 50)
        Me.Controls.Add(ucStatusWord)

        ucOnOffConfig.Location = New System.Drawing.Point(12, 50)
        Me.Controls.Add(ucOnOffConfig)

        ucCapability.Location = New System.Drawing.Point(12, 50)
        Me.Controls.Add(ucCapability)

        ucCommonCbo.Location = New System.Drawing.Point(12, 50)
        Me.Controls.Add(ucCommonCbo)

        ucCommonNud.Location = New System.Drawing.Point(12, 50)
        Me.Controls.Add(ucCommonNud)

        ucCommonTxt.Location = New System.Drawing.Point(12, 50)
        Me.Controls.Add(ucCommonTxt)

        ucSmbAlertMask.Location = New System.Drawing.Point(12, 50)
        Me.Controls.Add(ucSmbAlertMask)

        ucVoutFaultResponse.Location = New System.Drawing.Point(12, 50)
        Me.Controls.Add(ucVoutFaultResponse)

        ' Fills the combo in code order first; this also sets the sort button to "A-Z".
        LoadPMBusCommandByCode()

        AddlvwSummary()

        ' pnlStatus must point at the panel before AddStatusLabel adds its labels to it.
        pnlStatus = pnlLoopAStatus
        AddStatusLabel()

        ' The first refresh depends on the rows from PopulateSummary, the list from AddlvwSummary
        ' and the labels from AddStatusLabel already being in place.
        RefreshForm()

        ' Setting the index raises cboPMBcommand_SelectedIndexChanged, which shows and fills the
        ' editor for the first command in the combo.
        Me.cboPMBcommand.SelectedIndex = 0
        GlobalVariables.SelectedPMBusCommand = MalibuPMBusCommandList.MalibuPMBusCommandByCode(0)

        FormLoaded = True

    End Sub

    ''' <summary>
    ''' Adds the WS_EX_COMPOSITED extended window style (&amp;H2000000), so Windows paints the form
    ''' and its child controls double-buffered; this reduces flicker while many labels and list
    ''' cells change on each timer tick.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Turns a close by the user into a hide, so the page and its state stay for the next time it
    ''' is shown. Closes caused by Windows shutdown, Application.Exit or the owner form closing are
    ''' not cancelled.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If e.CloseReason <> CloseReason.WindowsShutDown _
            AndAlso e.CloseReason <> CloseReason.ApplicationExitCall _
            AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If

        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Copies of the global device selection taken by RefreshForm; every read, decode and write on
    ''' this page uses these copies, not the globals directly.
    ''' </summary>
    Dim SelectedDeviceIndex As Integer = 0
    Dim SelectedGroupIndex As Integer = 0

    ''' <summary>
    ''' Points the page at the globally selected device, rebuilds the summary rows and reads all
    ''' registers once. The editor and status labels are refreshed only when ReadOnce returns 0, so
    ''' after a failed read they keep showing earlier values.
    ''' </summary>
    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If GlobalVariables.Use8BitAddress Then
            ' The title shows the device address as at least two hex digits; address 5 shows
            ' "0x05".
            Me.Text = "PMBus - " & "0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        Else
            Me.Text = "PMBus - " & "0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If
        PopulateSummary()
        If ReadOnce() = 0 Then
            UpdateControl()
            UpdateStatus()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the summary rows with empty value cells: one row for each command whose Type
    ''' contains "R", in code order, plus five extra rows after SMBALERT_MASK. ReadOnce and the
    ''' timer tick later fill column 2 by walking the same list with the same rules, so row indices
    ''' stay aligned only while all three places follow identical rules.
    ''' </summary>
    Public Sub PopulateSummary()
        Dim lvwItem As ListViewItem
        ' Two alternating row colors; j flips 0, 1, 0, 1 from one command row to the next.
        Dim HTMLColor() As System.Drawing.Color = {Color.White, Color.FromArgb(222, 252, 222)}
        Dim j As Integer = 0
        Dim i As Integer

        Dim STATUS_REGISTER() As String = {"STATUS_VOUT", "STATUS_IOUT", "STATUS_INPUT", "STATUS_TEMPERATURE", "STATUS_CML"}

        Dim hexCode As String

        Me.lvwSummary.Items.Clear()
        For Each re In MalibuPMBusCommandList.MalibuPMBusCommandByCode
            If re.Type.Contains("R") Then
                ' The code column shows at least two hex digits; code 1 becomes "01".
                hexCode = Hex(re.Code).PadLeft(2, "0")
                lvwItem = Me.lvwSummary.Items.Add(hexCode)
                lvwItem.SubItems.Add(re.Command)
                lvwItem.BackColor = HTMLColor(j)
                lvwItem.SubItems(0).BackColor = HTMLColor(j)
                lvwItem.SubItems(1).BackColor = HTMLColor(j)
                j = (j + 1) Mod 2
                ' SMBALERT_MASK is followed by one row per status register whose mask it holds.
                ' These rows have an empty code column, which lvwSummary_click relies on, and the
                ' SMBALERT_MASK row itself gets no value cell because the fill loops step over it.
                If re.Command = PMB_SMBALERT_MASK Then
                    For i = 0 To 4

                        lvwItem = Me.lvwSummary.Items.Add("")
                        lvwItem.SubItems.Add(STATUS_REGISTER(i))
                        lvwItem.SubItems.Add("")
                    Next
                    ' The color index restarts at 1 after the status rows, so the next command row
                    ' is light green.
                    j = 1
                Else
                    ' Empty third cell so that SubItems(2) exists when ReadOnce or the timer tick
                    ' writes the value.
                    lvwItem.SubItems.Add("")
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Creates the three-column summary list in code and places it in pnlPMBusList; assigning it to
    ''' the WithEvents field hooks up lvwSummary_click.
    ''' </summary>
    Private Sub AddlvwSummary()
        Dim lvw As New FlickerFreeListView
        lvw.Columns.Add("Code", 37, HorizontalAlignment.Center)
        lvw.Columns.Add("Command", 179, HorizontalAlignment.Center)
        lvw.Columns.Add("Value", 309, HorizontalAlignment.Center)
        lvw.Location = New Point(0, 0)
        lvw.Name = "lvwSummary"
        ' Size is 550 x 433 pixels, scaled by xUnit and yUnit.
        lvw.Size = New System.Drawing.Size(550 * xUnit, 433 * yUnit)
        lvw.View = System.Windows.Forms.View.Details
        lvw.FullRowSelect = True
        lvw.GridLines = True
        lvw.HeaderStyle = ColumnHeaderStyle.Nonclickable
        Me.lvwSummary = lvw
        Me.pnlPMBusList.Controls.Add(lvw)
    End Sub

    ''' <summary>
    ''' Fills the combo from the name-sorted list with the entries whose Customer is empty or
    ''' "BRIRARA", each as "HH Name" where HH is the two-digit hex code;
    ''' cboPMBcommand_SelectedIndexChanged later parses those first two characters back into the
    ''' code. It sets the button to "123", the text lvwSummary_click checks to know which list the
    ''' combo mirrors.
    ''' </summary>
    Private Sub LoadPMBusCommandByName()
        Dim i As Integer = 0
        Dim hexCmd As String

        cboPMBcommand.Items.Clear()
        btnSortCommand.Text = "123"
        For i = 0 To MalibuPMBusCommandList.MalibuPMBusCommandCount - 1
            If MalibuPMBusCommandList.MalibuPMBusCommandByName(i).Customer = "" Or MalibuPMBusCommandList.MalibuPMBusCommandByName(i).Customer = "BRIRARA" Then
                hexCmd = Hex(MalibuPMBusCommandList.MalibuPMBusCommandByName(i).Code).PadLeft(2, "0")
                cboPMBcommand.Items.Add(hexCmd & " " & MalibuPMBusCommandList.MalibuPMBusCommandByName(i).Command)
            End If
        Next
        ' Selecting index 0 raises SelectedIndexChanged, which loads the editor for the first
        ' command in the combo.
        cboPMBcommand.SelectedIndex = 0
        SelectedPMBusCommand = MalibuPMBusCommandList.MalibuPMBusCommandByName(0)
    End Sub

    ''' <summary>
    ''' Same filtering and item format as LoadPMBusCommandByName, but over the code-sorted list and
    ''' leaving the button on "A-Z". It makes no selection, so after switching to code order the
    ''' combo has no selection until the user picks one.
    ''' </summary>
    Public Sub LoadPMBusCommandByCode()
        Dim i As Integer = 0
        Dim hexCmd As String

        cboPMBcommand.Items.Clear()
        btnSortCommand.Text = "A-Z"
        For i = 0 To MalibuPMBusCommandList.MalibuPMBusCommandCount - 1
            If MalibuPMBusCommandList.MalibuPMBusCommandByCode(i).Customer = "" Or MalibuPMBusCommandList.MalibuPMBusCommandByCode(i).Customer = "BRIRARA" Then
                hexCmd = Hex(MalibuPMBusCommandList.MalibuPMBusCommandByCode(i).Code).PadLeft(2, "0")
                cboPMBcommand.Items.Add(hexCmd & " " & MalibuPMBusCommandList.MalibuPMBusCommandByCode(i).Command)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds the status panel's caption labels in code: eight each for the VOUT, IOUT,
    ''' TEMPERATURE, INPUT, MFR_SPECIFIC and CML groups, and sixteen for the status word, in three
    ''' columns at x 20, 225 and 413. In each group the highest bit is at the top and each lower bit
    ''' sits 14 pixels further down; the label for bit i takes caption 7 - i, which is why the
    ''' caption arrays start at the highest bit.
    ''' </summary>
    Public Sub AddStatusLabel()
        Dim data() As String = New String(7) {}
        Dim doConvert() As Boolean = New Boolean(7) {}
        Dim i As Integer
        Dim lbl As Label = Nothing

        i = 7

        Do
            lbl = New Label
            With lbl
                .AutoSize = True
                .Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular)
                .BorderStyle = Windows.Forms.BorderStyle.None
                .BackColor = Color.Transparent
                ' For i = 7 the label sits at y 30 and for i = 0 at y 30 + 7 × 14 = 128.
                .Location = New Point(20 * xUnit, (30 + ((7 - i) * 14)) * yUnit)
                .Text = StatusVout(7 - i)
            End With
            lblStatusVout(i) = lbl
            pnlStatus.Controls.Add(lbl)
            i -= 1
        Loop While i >= 0

        i = 7

        Do
            lbl = New Label
            With lbl
                .AutoSize = True
                .Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular)
                .BorderStyle = Windows.Forms.BorderStyle.None
                .BackColor = Color.Transparent
                .Location = New Point(20 * xUnit, (180 + ((7 - i) * 14)) * yUnit)
                .Text = StatusIout(7 - i)
            End With
            lblStatusIout(i) = lbl
            pnlStatus.Controls.Add(lbl)
            i -= 1
        Loop While i >= 0

        i = 7

        Do
            lbl = New Label
            With lbl
                .AutoSize = True
                .Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular)
                .BorderStyle = Windows.Forms.BorderStyle.None
                .BackColor = Color.Transparent
                .Location = New Point(20 * xUnit, (327 + ((7 - i) * 14)) * yUnit)
                .Text = StatusTemp(7 - i)
            End With
            lblStatusTemp(i) = lbl
            pnlStatus.Controls.Add(lbl)
            i -= 1

        Loop While i >= 0

        ' The status word's high byte, bits 15 down to 8, goes at the top of the middle column;
        ' bit 8 lands at y 30 + 7 × 14 = 128.
        i = 15

        Do
            lbl = New Label
            With lbl
                .AutoSize = True
                .Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular)
                .BorderStyle = Windows.Forms.BorderStyle.None
                .BackColor = Color.Transparent
                .Location = New Point(225 * xUnit, (30 + ((15 - i) * 14)) * yUnit)
                .Text = StatusWord(15 - i)
            End With
            lblStatusWord(i) = lbl
            pnlStatus.Controls.Add(lbl)
            i -= 1
        Loop While i >= 8

        ' The low byte, bits 7 down to 0, starts lower at y 200 and still takes captions from
        ' StatusWord(15 - i), so bit 0 gets StatusWord(15).
        i = 7

        Do
            lbl = New Label
            With lbl
                .AutoSize = True
                .Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular)
                .BorderStyle = Windows.Forms.BorderStyle.None
                .BackColor = Color.Transparent
                .Location = New Point(225 * xUnit, (200 + ((7 - i) * 14)) * yUnit)
                .Text = StatusWord(15 - i)
            End With
            lblStatusWord(i) = lbl
            pnlStatus.Controls.Add(lbl)
            i -= 1
        Loop While i >= 0

        i = 7

        Do
            lbl = New Label
            With lbl
                .AutoSize = True
                .Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular)
                .BorderStyle = Windows.Forms.BorderStyle.None
                .BackColor = Color.Transparent
                .Location = New Point(413 * xUnit, (30 + ((7 - i) * 14)) * yUnit)
                .Text = StatusInput(7 - i)
            End With
            lblStatusInput(i) = lbl
            pnlStatus.Controls.Add(lbl)
            i -= 1

        Loop While i >= 0

        i = 7

        Do
            lbl = New Label
            With lbl
                .AutoSize = True
                .Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular)
                .BorderStyle = Windows.Forms.BorderStyle.None
                .BackColor = Color.Transparent
                .Location = New Point(413 * xUnit, (178 + ((7 - i) * 14)) * yUnit)
                .Text = StatusMfrSpecific(7 - i)
            End With
            lblStatusMFR(i) = lbl
            pnlStatus.Controls.Add(lbl)
            i -= 1
        Loop While i >= 0

        i = 7

        Do
            lbl = New Label
            With lbl
                .AutoSize = True
                .Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Regular)
                .BorderStyle = Windows.Forms.BorderStyle.None
                .BackColor = Color.Transparent
                .Location = New Point(413 * xUnit, (327 + ((7 - i) * 14)) * yUnit)
                .Text = StatusCml(7 - i)
            End With
            lblStatusCML(i) = lbl
            pnlStatus.Controls.Add(lbl)
            i -= 1

        Loop While i >= 0

    End Sub

    ''' <summary>
    ''' Colors the status panel from the cached register strings without any bus access: a set bit
    ''' paints its caption red and a clear bit paints it black. Entry 121 drives the sixteen
    ''' status-word labels, while entries 122 to 126 each hold two bytes, of which only the trailing
    ''' two hex digits are status bits; the leading two are the mask byte shown under SMBALERT_MASK.
    ''' </summary>
    Private Sub UpdateStatus()
        Dim x As String
        Dim i As Integer

        x = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 121), 4)

        ' Character i of the binary string is bit 15 - i, so the first character colors
        ' lblStatusWord(15).
        For i = 0 To 15
            If x.Substring(i, 1) = 0 Then
                lblStatusWord(15 - i).ForeColor = Color.Black
            Else
                lblStatusWord(15 - i).ForeColor = Color.Red
            End If
        Next

        ' Substring(2, 2) keeps the status byte and drops the leading mask byte; "FF04" gives
        ' "04", which turns only the bit-2 label red.
        x = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 122).Substring(2, 2) _
                    , 2)

        For i = 0 To 7
            If x.Substring(i, 1) = 0 Then
                lblStatusVout(7 - i).ForeColor = Color.Black
            Else
                lblStatusVout(7 - i).ForeColor = Color.Red
            End If
        Next

        x = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 123).Substring(2, 2) _
                    , 2)

        For i = 0 To 7
            If x.Substring(i, 1) = 0 Then
                lblStatusIout(7 - i).ForeColor = Color.Black
            Else
                lblStatusIout(7 - i).ForeColor = Color.Red
            End If
        Next

        x = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 124).Substring(2, 2) _
                    , 2)

        For i = 0 To 7
            If x.Substring(i, 1) = 0 Then
                lblStatusInput(7 - i).ForeColor = Color.Black
            Else
                lblStatusInput(7 - i).ForeColor = Color.Red
            End If
        Next

        x = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 125).Substring(2, 2) _
                    , 2)

        For i = 0 To 7
            If x.Substring(i, 1) = 0 Then
                lblStatusTemp(7 - i).ForeColor = Color.Black
            Else
                lblStatusTemp(7 - i).ForeColor = Color.Red
            End If
        Next

        x = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 126).Substring(2, 2) _
                    , 2)

        For i = 0 To 7
            If x.Substring(i, 1) = 0 Then
                lblStatusCML(7 - i).ForeColor = Color.Black
            Else
                lblStatusCML(7 - i).ForeColor = Color.Red
            End If
        Next

    End Sub

    ''' <summary>
    ''' Switches the combo between code order and name order. The Load routine it calls also sets
    ''' the button text, so the value set here is set again there.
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
    ''' Maps the chosen combo text back to a command by its leading two hex digits, searching the
    ''' code-sorted list whichever sort is on screen, then rebuilds and fills the editor.
    ''' SetupControl must run before UpdateControl: it sets the NumericUpDown range UpdateControl
    ''' clamps against and fills the combo items UpdateControl selects from.
    ''' </summary>
    Private Sub cboPMBcommand_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPMBcommand.SelectedIndexChanged
        Dim stCommand As GlobalVariables.stPMBusCommand

        ' After the item list is cleared nothing is selected, so there is no command to show.
        If cboPMBcommand.SelectedItem Is Nothing Then Exit Sub

        For Each stCommand In MalibuPMBusCommandList.MalibuPMBusCommandByCode
            ' The first two characters are read as a hex byte; an item starting "7A" gives &H7A =
            ' 122. If nothing matches, SelectedPMBusCommand keeps its previous value.
            If stCommand.Code = CByte("&H" & cboPMBcommand.SelectedItem.ToString.Substring(0, 2)) Then
                SelectedPMBusCommand = stCommand
                Exit For
            End If
        Next

        SetupControl()
        UpdateControl()

    End Sub

    ''' <summary>
    ''' One step of continuous updating: reads all registers, rewrites the summary value cells and
    ''' recolors the status panel. The work is skipped when no device is selected, the device's
    ''' i2cOK is not 2, no devices are counted or another bus action holds PMBusBusy; the timer is
    ''' stopped during the work so ticks do not pile up behind a slow read.
    ''' </summary>
    Private Sub tmrPMBus_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrPMBus.Tick
        Dim stCommand As GlobalVariables.stPMBusCommand
        Dim x As Integer = 0

        Dim i As Integer
        Dim s As String
        ' These are the indices of the five status entries, in the same order as STATUS_REGISTER
        ' in PopulateSummary, so sub-row k under SMBALERT_MASK shows the mask byte of caddr(k).
        Dim caddr() As Integer = {122, 123, 124, 125, 126}
        Dim miscData() As Byte = New Byte(6) {}

        If SelectedDeviceIndex <> -1 Then
            If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 And GlobalVariables.TotalDevices > 0 Then


                If PMBusBusy Then Exit Sub
                PMBusBusy = True

                tmrPMBus.Stop()

                ' Value cells are rewritten only after a successful read (0), but UpdateStatus
                ' below runs either way, using whatever the cache holds.
                If MalibuModule.MalibuReadPMBusRegisters(SelectedGroupIndex, SelectedDeviceIndex, True) = 0 Then

                    For Each stCommand In MalibuPMBusCommandList.MalibuPMBusCommandByCode
                        If stCommand.Type.Contains("R") Then

                            ' x is the list row. The SMBALERT_MASK row itself is skipped and its
                            ' five status rows get the leading two hex digits, the mask byte, of
                            ' entries 122 to 126.
                            If stCommand.Command = PMB_SMBALERT_MASK Then
                                x += 1
                                For i = 0 To 4
                                    With lvwSummary.Items(x)
                                        s = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, caddr(i)).Substring(0, 2)
                                        .SubItems(2).Text = s
                                    End With
                                    x += 1
                                Next
                            Else
                                With lvwSummary.Items(x)
                                    ' Every other readable command shows its cached string turned
                                    ' into text by PMBusDecode.
                                    s = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, stCommand.Code)
                                    .SubItems(2).Text = PMBusDecode(stCommand, s)
                                End With
                                x += 1
                            End If
                        End If
                    Next

                End If

                UpdateStatus()

                tmrPMBus.Start()

                PMBusBusy = False

            End If
        End If
    End Sub

    ''' <summary>
    ''' One manual refresh of the summary list and the status panel; it does nothing while another
    ''' bus action runs and does not reload the editor.
    ''' </summary>
    Private Sub btnReadOnce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadOnce.Click

        If PMBusBusy Then Exit Sub
        PMBusBusy = True

        ReadOnce()
        UpdateStatus()

        PMBusBusy = False

    End Sub

    ''' <summary>
    ''' Reads all PMBus registers of the selected device into the cache and fills the summary value
    ''' cells with the same row walk as the timer tick. Returns the read result (0 on success), or 0
    ''' without doing anything when no device is selected. ForceI2cPMBusOk lets the read go ahead
    ''' when i2cOK is not 2.
    ''' </summary>
    Private Function ReadOnce() As Integer
        Dim i As Integer = 0
        Dim x As Integer
        Dim j As Integer
        Dim s As String
        Dim caddr() As Integer = {122, 123, 124, 125, 126}

        ' With no device selected, 0 is returned and the list is left as it is.
        If SelectedDeviceIndex = -1 Then Return 0

        If (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk) And GlobalVariables.TotalDevices > 0 Then
            x = MalibuReadPMBusRegisters(SelectedGroupIndex, SelectedDeviceIndex, False)
        End If

        ' If the device check above fails, x keeps its default of 0, so the cells are filled from
        ' values already in the cache and the caller gets 0.
        If x = 0 Then
            For Each stCommand In MalibuPMBusCommandList.MalibuPMBusCommandByCode
                If stCommand.Type.Contains("R") Then

                    If stCommand.Command = PMB_SMBALERT_MASK Then
                        i += 1
                        For j = 0 To 4

                            With lvwSummary.Items(i)
                                s = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, caddr(j)).Substring(0, 2)
                                .SubItems(2).Text = s
                            End With
                            i += 1
                        Next
                    Else
                        With lvwSummary.Items(i)
                            s = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, stCommand.Code)
                            .SubItems(2).Text = PMBusDecode(stCommand, s)
                        End With
                        i += 1

                    End If
                End If
            Next
        End If
        Return x
    End Function

    ''' <summary>
    ''' Prepares the editor area for GlobalVariables.SelectedPMBusCommand: clears the read/write
    ''' icons, hides every editor, resets the description box and buttons, then shows and configures
    ''' one editor chosen by Format and, for "Status Byte" and "Varies", also by Command. It fills
    ''' the description box last and loads no values; UpdateControl does that afterwards.
    ''' </summary>
    Private Sub SetupControl()
        ' Captions for the status-byte editor, listed from bit 7 down; the status cases below give
        ' lblStatusByte(7 - i) entry i of the array they pick.
        Dim lblResponseByte() As String = {"Not Used", _
                                           "Unit is off", _
                                           "VOUT_OV_FAULT", _
                                           "IOUT_OC_FAULT", _
                                           "VIN_UV_FAULT", _
                                           "Temperature Fault", _
                                           "Comm, Memory, Logic Fault", _
                                           "None of the above"}

        Dim lblResponseCML() As String = {"VOUT_OV_FAULT", _
                                          "Not Used", _
                                          "Not Used", _
                                          "VOUT_UV_FAULT", _
                                          "VOUT_MAX_WARNING", _
                                          "Not Used", _
                                          "Not Used", _
                                          "Not Used"}

        Dim lblResponseIout() As String = {"IOUT_OC_FAULT", _
                                           "Not Used", _
                                           "IOUT_OC_WARNING", _
                                           "Not Used", _
                                           "Not Used", _
                                           "Not Used", _
                                           "Not Used", _
                                           "Not Used"}

        Dim lblResponseTemp() As String = {"OT_FAULT", _
                                           "OT_WARNING", _
                                           "Not Used", _
                                           "Not Used", _
                                           "Reserved", _
                                           "Reserved", _
                                           "Reserved", _
                                           "Reserved"}

        Dim lblResponseInput() As String = {"VIN_OV_FAULT", _
                                            "Not Used", _
                                            "VIN_UV_WARNING", _
                                            "Not Used", _
                                            "Off due to VIN_UV", _
                                            "Not Used", _
                                            "Not Used", _
                                            "Not Used"}

        Dim lblResponseMfrSpecific() As String = {"Invalid or Unsupported Command", _
                                                  "Range Error on Data", _
                                                  "Packet Error Check Failed", _
                                                  "Memory Fault Detected", _
                                                  "Not Used", _
                                                  "Reserved", _
                                                  "Other Faults", _
                                                  "Not Used"}

        Dim lblResponseMfrSpecific2() As String = {"Not Used", _
                                                   "Not Used", _
                                                   "Not Used", _
                                                   "Not Used", _
                                                   "Not Used", _
                                                   "Not Used", _
                                                   "Driver Fault", _
                                                   "Not Used"}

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

        txtPMBus.Visible = True
        ' Default description box position and size; editors that need more room move it lower and
        ' shorten it.
        txtPMBus.Location = New System.Drawing.Point(12, 130)
        txtPMBus.Size = New Size(263, 352)

        btnRead.Visible = True
        btnWrite.Visible = True
        btnWrite.Text = "Write"

        Select Case GlobalVariables.SelectedPMBusCommand.Format
            Case "Control Bits"
                ucControlBits.Visible = True

            Case "Send Byte"
                btnRead.Visible = False

            ' Vout Mode values are edited in volts, from 0 to 5 in 1 mV steps with three decimals.
            Case "Vout Mode"
                ucCommonNud.Visible = True
                ucCommonNud.nudLoop.ReadOnly = False
                ucCommonNud.nudLoop.Enabled = True
                ucCommonNud.nudLoop.DecimalPlaces = 3
                ucCommonNud.nudLoop.Minimum = 0
                ucCommonNud.nudLoop.Maximum = 5
                ucCommonNud.nudLoop.Increment = 0.001
                ucCommonNud.nudLoop.Hexadecimal = False
                ucCommonNud.lblUnit.Text = "V"

            ' Range, step, decimals and unit come from the command entry; UpdateControl clamps the
            ' value it reads into this range.
            Case "Linear Format"
                ucCommonNud.Visible = True
                ucCommonNud.nudLoop.DecimalPlaces = GlobalVariables.SelectedPMBusCommand.DecimalPlaces
                ucCommonNud.nudLoop.Minimum = GlobalVariables.SelectedPMBusCommand.Min
                ucCommonNud.nudLoop.Maximum = GlobalVariables.SelectedPMBusCommand.Max
                ucCommonNud.nudLoop.Increment = GlobalVariables.SelectedPMBusCommand.Delta
                ucCommonNud.nudLoop.Hexadecimal = False
                ucCommonNud.lblUnit.Text = GlobalVariables.SelectedPMBusCommand.Unit

            ' The status-byte editor takes the upper area, so the description box starts lower, at
            ' y 261.
            Case "Status Byte"
                ucStatusByte.Visible = True
                txtPMBus.Location = New System.Drawing.Point(12, 261)
                txtPMBus.Size = New Size(263, 225)

                Select Case GlobalVariables.SelectedPMBusCommand.Command
                    Case "STATUS_BYTE"
                        For i = 0 To 7
                            lblStatusByte(7 - i).Text = lblResponseByte(i)
                        Next
                        btnWrite.Visible = False
                    Case "STATUS_VOUT"
                        For i = 0 To 7
                            lblStatusByte(7 - i).Text = lblResponseCML(i)
                        Next
                        ' For the status registers other than STATUS_BYTE, Write is labelled Clear
                        ' Fault; UpdatePMBusRegister then stores FF as the status byte.
                        btnWrite.Text = "Clear Fault"
                    Case "STATUS_IOUT"
                        For i = 0 To 7
                            lblStatusByte(7 - i).Text = lblResponseIout(i)
                        Next
                        btnWrite.Text = "Clear Fault"
                    Case "STATUS_INPUT"
                        For i = 0 To 7
                            lblStatusByte(7 - i).Text = lblResponseInput(i)
                        Next
                        btnWrite.Text = "Clear Fault"
                    Case "STATUS_TEMPERATURE"
                        For i = 0 To 7
                            lblStatusByte(7 - i).Text = lblResponseTemp(i)
                        Next
                        btnWrite.Text = "Clear Fault"
                    Case "STATUS_CML"
                        For i = 0 To 7
                            lblStatusByte(7 - i).Text = lblResponseMfrSpecific(i)
                        Next
                        btnWrite.Text = "Clear Fault"
                    Case "STATUS_MFR_SPECIFIC"
                        For i = 0 To 7
                            lblStatusByte(7 - i).Text = lblResponseMfrSpecific2(i)
                        Next
                        btnWrite.Text = "Clear Fault"
                End Select

            ' The status word has its own editor and hides the description box.
            Case "Status Word"
                btnWrite.Visible = False
                ucStatusWord.Visible = True
                txtPMBus.Visible = False

            ' "Varies" commands pick their editor by command name; the shared combo is emptied
            ' first so entries from an earlier command do not remain.
            Case "Varies"
                ucCommonCbo.cboLoop.Items.Clear()

                ucCommonCbo.cboLoop.Text = ""

                Select Case GlobalVariables.SelectedPMBusCommand.Command
                    Case "VOUT_OV_FAULT_RESPONSE", "VOUT_UV_FAULT_RESPONSE"
                        ucVoutFaultResponse.cboResponse.Items.Clear()
                        ucVoutFaultResponse.cboResponse.Items.Add("Ignore")
                        ucVoutFaultResponse.cboResponse.Items.Add("Shutdown/Retry")

                        txtPMBus.Location = New System.Drawing.Point(12, 200)
                        txtPMBus.Size = New Size(263, 282)
                        ucVoutFaultResponse.Visible = True
                        ' Each combo starts at its first entry; UpdateControl then sets all three
                        ' from the cached register value.
                        ucVoutFaultResponse.cboResponse.SelectedIndex = 0
                        ucVoutFaultResponse.cboRetries.SelectedIndex = 0
                        ucVoutFaultResponse.cboDelay.SelectedIndex = 0

                    Case "OT_FAULT_RESPONSE"
                        ucVoutFaultResponse.cboResponse.Items.Clear()
                        ucVoutFaultResponse.cboResponse.Items.Add("Ignore")
                        ucVoutFaultResponse.cboResponse.Items.Add("Shutdown/Retry")
                        ucVoutFaultResponse.cboResponse.Items.Add("Restart when fault condition clears")

                        txtPMBus.Location = New System.Drawing.Point(12, 200)
                        txtPMBus.Size = New Size(263, 282)
                        ucVoutFaultResponse.Visible = True
                        ucVoutFaultResponse.cboResponse.SelectedIndex = 0
                        ucVoutFaultResponse.cboRetries.SelectedIndex = 0
                        ucVoutFaultResponse.cboDelay.SelectedIndex = 0

                    ' Seven OPERATION choices; UpdateControl, PMBusDecode and UpdatePMBusRegister
                    ' map these indices to and from register bytes.
                    Case "OPERATION"
                        Dim cboElement() As String = {"Output Off", _
                                                     "Soft Off", _
                                                     "Output On", _
                                                     "MARGIN_LOW ignore faults", _
                                                     "MARGIN_LOW act on faults", _
                                                     "MARGIN_HIGH ignore faults", _
                                                     "MARGIN_HIGH act on faults"}
                        ucCommonCbo.Visible = True
                        ucCommonCbo.cboLoop.Items.Clear()
                        For Each element In cboElement
                            ucCommonCbo.cboLoop.Items.Add(element)
                        Next
                        ucCommonCbo.cboLoop.SelectedIndex = 0

                    Case "ON_OFF_CONFIG"
                        txtPMBus.Location = New System.Drawing.Point(12, 200)
                        txtPMBus.Size = New Size(263, 282)
                        ucOnOffConfig.Visible = True

                    Case "SMBALERT_MASK"
                        txtPMBus.Location = New System.Drawing.Point(12, 260)
                        txtPMBus.Size = New Size(263, 220)
                        ucSmbAlertMask.Visible = True

                    Case "WRITE_PROTECT"
                        Dim cboElement() As String = {"Enable all commands", _
                                                      "Disable all commands except 00, 01, 02, 10, 21", _
                                                      "Disable all commands except 00, 01, 10", _
                                                      "Disable all commands except 10"}
                        ucCommonCbo.Visible = True
                        ucCommonCbo.cboLoop.Items.Clear()
                        For Each element In cboElement
                            ucCommonCbo.cboLoop.Items.Add(element)
                        Next
                        ucCommonCbo.cboLoop.SelectedIndex = 0

                    Case "CAPABILITY"
                        txtPMBus.Location = New System.Drawing.Point(12, 180)
                        txtPMBus.Size = New Size(263, 302)
                        ucCapability.Visible = True

                    ' Exponent choices -8 down to -12; index k stands for the register byte 0x18 -
                    ' k, matching the table in UpdatePMBusRegister.
                    Case "VOUT_MODE"
                        Dim cboElement() As String = {"-8", _
                                                      "-9", _
                                                      "-10", _
                                                      "-11", _
                                                      "-12"}
                        ucCommonCbo.Visible = True
                        For Each element In cboElement
                            ucCommonCbo.cboLoop.Items.Add(element)
                        Next
                        ucCommonCbo.cboLoop.SelectedIndex = 0

                    Case "VIN_OV_FAULT_RESPONSE"
                        Dim cboElement() As String = {"Ignore", _
                                                        "Shutdown"}
                        ucCommonCbo.cboLoop.Items.Clear()
                        ucCommonCbo.Visible = True
                        For Each element In cboElement
                            ucCommonCbo.cboLoop.Items.Add(element)
                        Next
                        ucCommonCbo.cboLoop.SelectedIndex = 0

                    Case "IOUT_OC_FAULT_RESPONSE"
                        Dim cboElement() As String = {"Shutdown. No retry", _
                                                      "Retry 6 times then latch off", _
                                                      "Retry indefinitely"}
                        ucCommonCbo.cboLoop.Items.Clear()
                        ucCommonCbo.Visible = True
                        For Each element In cboElement
                            ucCommonCbo.cboLoop.Items.Add(element)
                        Next
                        ucCommonCbo.cboLoop.SelectedIndex = 0

                    Case "VOUT_SCALE_LOOP"
                        Dim cboElement() As String = {"0.5", _
                                                        "1"}
                        ucCommonCbo.cboLoop.Items.Clear()
                        ucCommonCbo.Visible = True
                        For Each element In cboElement
                            ucCommonCbo.cboLoop.Items.Add(element)
                        Next
                        ucCommonCbo.cboLoop.SelectedIndex = 0

                    Case "MFR_FCCM"
                        ucCommonNud.Visible = True
                        ucCommonNud.nudLoop.DecimalPlaces = GlobalVariables.SelectedPMBusCommand.DecimalPlaces
                        ucCommonNud.nudLoop.Minimum = GlobalVariables.SelectedPMBusCommand.Min
                        ucCommonNud.nudLoop.Maximum = GlobalVariables.SelectedPMBusCommand.Max
                        ucCommonNud.nudLoop.Increment = GlobalVariables.SelectedPMBusCommand.Delta
                        ucCommonNud.nudLoop.Hexadecimal = False
                        ucCommonNud.lblUnit.Text = GlobalVariables.SelectedPMBusCommand.Unit
                End Select

            ' Read-only and free-text commands use the text editor, emptied here; MFR_ID is
            ' limited to two characters.
            Case "read only", "CommonTxt"
                ucCommonTxt.Visible = True
                ucCommonTxt.txtBox.Text = ""
                Select Case GlobalVariables.SelectedPMBusCommand.Command
                    Case "MFR_ID"
                        ucCommonTxt.txtBox.MaxLength = 2
                End Select
        End Select

        ' Write visibility is decided here from Type ("W" or "SEND"), after the Format branches,
        ' so this check sets btnWrite.Visible while the Write or Clear Fault text chosen above
        ' remains.
        If GlobalVariables.SelectedPMBusCommand.Type.Contains("W") Or GlobalVariables.SelectedPMBusCommand.Type.Contains("SEND") Then
            btnWrite.Visible = True
        Else
            btnWrite.Visible = False
        End If

        ' replace "\n\l" with CRLF in the txt
        Dim s As String = GlobalVariables.SelectedPMBusCommand.Description
        Dim y As String = ""
        ' s is cut past each four-character marker until nothing remains; a Description of Nothing
        ' compares equal to "" in VB and leaves the box empty. Example: "A\n\lB" becomes "A", a
        ' new line, then "B".
        Do Until s = ""
            Dim i As Integer = s.IndexOf("\n\l")
            If i <> -1 Then
                y += s.Substring(0, i) + vbNewLine
            Else
                y += s
                Exit Do
            End If
            s = s.Substring(i + 4)
        Loop
        txtPMBus.Text = y

    End Sub

    ''' <summary>
    ''' Loads the cached register string of the selected command into the editor SetupControl made
    ''' visible; it never touches the bus. Each decoding here is the inverse of an encoding in
    ''' UpdatePMBusRegister, so a change to one side must be matched on the other.
    ''' </summary>
    Private Sub UpdateControl()

        Select Case GlobalVariables.SelectedPMBusCommand.Format

            Case "Control Bits"
                Dim i As Integer
                ' Character i of the binary string goes to lblControlBit(7 - i), so the first
                ' character is bit 7; "A5" = 10100101 shows 1 on bit 7.
                Dim s As String = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code), -1)

                For i = 0 To 7
                    lblControlBit(7 - i).Text = s.Substring(i, 1)
                Next

            Case "Send Byte"

            Case "Vout Mode"
                Dim i As Single
                Dim x As Integer
                ' The VOUT_MODE byte minus 32 is the exponent: byte "17" is 23, giving -9. A
                ' cached value of "0266" (614) then shows 614 × 2^-9 ≈ 1.199 V.
                i = CInt("&H" & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, MalibuRegisterModule.Malibu.VOUT_MODE)) - 32
                x = Hex2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code))

                ucCommonNud.nudLoop.Value = x * 2 ^ i

            Case "Linear Format"
                Dim Y As Single
                Dim x As String
                Dim i As Single
                Dim z As Single

                ' The 16-bit word splits into a five-bit exponent (the first five characters) and
                ' an eleven-bit mantissa (the rest); the value is mantissa × 2^exponent, shown
                ' with as many decimals as the exponent's magnitude.
                x = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code), 4)

                Y = Sbin2Sng(x.Substring(5))
                i = Sbin2Sng(x.Substring(0, 5))
                ucCommonNud.nudLoop.DecimalPlaces = Math.Abs(i)
                z = Y * 2 ^ i

                ' Readings outside the range set in SetupControl are clamped to it; assigning such
                ' a value to a NumericUpDown directly would throw.
                If z < ucCommonNud.nudLoop.Minimum Then
                    ucCommonNud.nudLoop.Value = ucCommonNud.nudLoop.Minimum
                ElseIf z > ucCommonNud.nudLoop.Maximum Then
                    ucCommonNud.nudLoop.Value = ucCommonNud.nudLoop.Maximum
                Else
                    ucCommonNud.nudLoop.Value = z
                End If

                Select Case GlobalVariables.SelectedPMBusCommand.Command
                    Case "FREQUENCY_SWITCH"
                        ' Above 1023 the write side stores the value with exponent 1, in steps of
                        ' 2, so the editor steps by 2 as well.
                        If z > 1023 Then
                            ucCommonNud.nudLoop.Increment = 2
                        End If

                End Select

            Case "Status Byte"
                Dim i As Integer
                Dim s As String

                ' Set bits are shaded salmon and clear bits white; label 7 - i takes character i.
                s = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code), 2)

                For i = 0 To 7
                    If s.Substring(i, 1) = 0 Then
                        lblByte(7 - i).BackColor = Color.White
                    Else
                        lblByte(7 - i).BackColor = Color.Salmon
                    End If
                Next

            Case "Status Word"
                Dim i As Integer
                Dim s As String

                s = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code), 4)

                For i = 0 To 15
                    If s.Substring(i, 1) = 0 Then
                        lblWord(15 - i).BackColor = Color.White
                    Else
                        lblWord(15 - i).BackColor = Color.Salmon
                    End If
                Next

            Case "Varies"
                Select Case GlobalVariables.SelectedPMBusCommand.Command
                    Case "VOUT_OV_FAULT_RESPONSE", "VOUT_UV_FAULT_RESPONSE"
                        Dim x As String = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code), -1)
                        ' The two leading bits hold the response; the stored code is the combo
                        ' index times two (0 or 2), so halving gives the index back. Bits 2-4 hold
                        ' the retry index and bits 5-7 the delay index, each 0 to 7.
                        Dim indx As Integer = Bin2Int(x.Substring(0, 2), False) / 2
                        ucVoutFaultResponse.cboResponse.SelectedIndex = indx
                        ucVoutFaultResponse.cboRetries.SelectedIndex = Bin2Int(x.Substring(2, 3), False)
                        ucVoutFaultResponse.cboDelay.SelectedIndex = Bin2Int(x.Substring(5, 3), False)

                    Case "OT_FAULT_RESPONSE"
                        Dim xx As String = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code), -1)
                        ' Response codes 0, 1, 2 and 3 map to combo indices 0, 1, 1 and 2;
                        ' UpdatePMBusRegister writes code 0, 2 or 3.
                        Dim y As Integer = Bin2Int((xx.Substring(0, 2)), False)
                        If y > 1 Then y -= 1

                        ucVoutFaultResponse.cboResponse.SelectedIndex = y
                        ucVoutFaultResponse.cboRetries.SelectedIndex = Bin2Int(xx.Substring(2, 3), False)
                        ucVoutFaultResponse.cboDelay.SelectedIndex = Bin2Int(xx.Substring(5, 3), False)


                    Case "OPERATION"
                        Dim x As String
                        x = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code), -1)
                        ' Leading bits 00 mean Output Off and 01 Soft Off. With the top bit set,
                        ' bits 2-3 equal to 00 mean Output On, and otherwise bits 2-5 pick one of
                        ' the four margin entries; 0x94 = 10010100 has bits 2-5 equal to 0101 and
                        ' selects index 3.
                        If x.Substring(0, 2) = "00" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 0
                        ElseIf x.Substring(0, 2) = "01" Then
                            ucCommonCbo.cboLoop.SelectedIndex = 1
                        Else
                            If x.Substring(0, 1) = "1" Then
                                If x.Substring(2, 2) = "00" Then
                                    ucCommonCbo.cboLoop.SelectedIndex = 2
                                Else
                                    Select Case x.Substring(2, 4)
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
                        End If

                    Case "ON_OFF_CONFIG"
                        Dim x As String
                        x = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code), -1)
                        ' A clear bit 3 selects index 0; otherwise bits 4-5 choose index 1 to 3.
                        ' Bit 6 sets the enable polarity and bit 7 the programmed or immediate
                        ' choice; 0x1A = 00011010 gives index 1, active high, programmed.
                        If x.Substring(3, 1) = "0" Then
                            ucOnOffConfig.cboOnOffConfig.SelectedIndex = 0
                        Else
                            Select Case x.Substring(4, 2)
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
                        If x.Substring(6, 1) = "0" Then
                            ucOnOffConfig.radEnActiveLow.Checked = True
                        Else
                            ucOnOffConfig.radEnActiveHigh.Checked = True
                        End If
                        If x.Substring(7, 1) = "0" Then
                            ucOnOffConfig.radProgrammed.Checked = True
                        Else
                            ucOnOffConfig.radImmediately.Checked = True
                        End If

                    Case "SMBALERT_MASK"
                        ' The mask byte of each status register is the leading two hex digits of
                        ' entries 122 to 126.
                        ucSmbAlertMask.txtVoutMask.Text = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 122).Substring(0, 2)
                        ucSmbAlertMask.txtIoutMask.Text = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 123).Substring(0, 2)
                        ucSmbAlertMask.txtInputMask.Text = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 124).Substring(0, 2)
                        ucSmbAlertMask.txtTemperatureMask.Text = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 125).Substring(0, 2)
                        ucSmbAlertMask.txtCmlMask.Text = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 126).Substring(0, 2)

                    Case "WRITE_PROTECT"
                        Dim s As String = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code)
                        ' Only 00, 20, 40 and 80 have a combo entry; any other value clears the
                        ' selection.
                        Select Case s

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

                    Case "VOUT_MODE"
                        Dim i As Integer
                        ' The byte read as hex must be 20 to 24 (0x14 to 0x18); index 24 - i puts
                        ' 0x18 at index 0, shown as -8 because 24 - 32 = -8.
                        i = CInt("&H" & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code))

                        If i >= 20 And i <= 24 Then
                            ucCommonCbo.cboLoop.SelectedIndex = 24 - i
                        Else
                            ucCommonCbo.cboLoop.SelectedIndex = -1
                        End If

                    Case "IOUT_OC_FAULT_RESPONSE"
                        Dim i As Integer
                        ' C0, F0 and F8 are the only settings with a combo entry; anything else
                        ' clears the selection.
                        i = CInt("&H" & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code))
                        If i = &HC0 Then
                            ucCommonCbo.cboLoop.SelectedIndex = 0
                        ElseIf i = &HF0 Then
                            ucCommonCbo.cboLoop.SelectedIndex = 1
                        ElseIf i = &HF8 Then
                            ucCommonCbo.cboLoop.SelectedIndex = 2
                        Else
                            ucCommonCbo.cboLoop.SelectedIndex = -1
                        End If

                    Case "VIN_OV_FAULT_RESPONSE"
                        Dim i As Integer
                        i = CInt("&H" & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code))
                        If i = 0 Then
                            ucCommonCbo.cboLoop.SelectedIndex = 0
                        ElseIf i = &H80 Then
                            ucCommonCbo.cboLoop.SelectedIndex = 1
                        Else
                            ucCommonCbo.cboLoop.SelectedIndex = -1
                        End If

                    Case "VOUT_SCALE_LOOP"
                        Dim s As String = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code)
                        ' Matches the whole cached string, so only exactly "E804" or "E808"
                        ' selects an entry.
                        Select Case s
                            Case "E804"
                                ucCommonCbo.cboLoop.SelectedIndex = 0
                            Case "E808"
                                ucCommonCbo.cboLoop.SelectedIndex = 1
                            Case Else
                                ucCommonCbo.cboLoop.SelectedIndex = -1
                        End Select
                End Select

            ' Read-only values are shown raw and the editor is disabled.
            Case "read only"
                ucCommonTxt.Enabled = False
                ucCommonTxt.txtBox.Text = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code)

            Case "CommonTxt"
                Select Case GlobalVariables.SelectedPMBusCommand.Command
                    Case "MFR_ID"
                        ucCommonTxt.Enabled = True
                        ucCommonTxt.txtBox.MaxLength = 2
                        ' MFR_ID is shown as two characters, one per byte; "4142" becomes "AB".
                        ucCommonTxt.txtBox.Text = Chr(CInt("&H" & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code).Substring(0, 2))) & _
                                                     Chr(CInt("&H" & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code).Substring(2, 2)))
                    Case Else
                        ucCommonTxt.Enabled = True
                        ucCommonTxt.txtBox.MaxLength = GlobalVariables.SelectedPMBusCommand.NumberOfBytes * 2
                        ' Left-padded to two hex digits per byte; "1A" for a two-byte command
                        ' shows as "001A".
                        ucCommonTxt.txtBox.Text = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code).PadLeft(GlobalVariables.SelectedPMBusCommand.NumberOfBytes * 2, "0")

                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Turns a command's cached hex string into the text shown in the summary list and written to
    ''' the CSV. It uses the same bit layouts as UpdateControl, returns "Invalid ..." text for
    ''' values no editor entry matches, and falls back to "0x" plus the raw string for formats and
    ''' commands it has no case for.
    ''' </summary>
    Private Function PMBusDecode(ByVal command As GlobalVariables.stPMBusCommand, ByVal data As String) As String
        Dim i As Single
        Dim m As Integer
        Dim s As String


        Select Case command.Format
            Case "Varies"
                Select Case command.Command
                    Case "OPERATION"
                        Dim x As String = Hex2Bin(data, -1)
                        If x.Substring(0, 2) = "00" Then
                            s = "Output Off"
                        ElseIf x.Substring(0, 2) = "01" Then
                            s = "Soft Off"
                        Else
                            If x.Substring(0, 1) = "1" Then
                                If x.Substring(2, 2) = "00" Then
                                    s = "Output On"
                                Else
                                    Select Case x.Substring(2, 4)
                                        Case "0101"
                                            s = "MARGIN_LOW ignore faults"
                                        Case "0110"
                                            s = "MARGIN_LOW act on faults"
                                        Case "1001"
                                            s = "MARGIN_HIGH ignore faults"
                                        Case "1010"
                                            s = "MARGIN_HIGH act on faults"
                                        Case Else
                                            s = "Invalid register values"
                                    End Select
                                End If
                            Else
                                s = "Invalid register values"
                            End If
                        End If

                    Case "ON_OFF_CONFIG"
                        Dim x As String = Hex2Bin(data, -1)
                        Dim y As String
                        If x.Substring(3, 1) = "0" Then
                            y = "Start when Power present"

                        Else
                            Select Case x.Substring(4, 2)
                                Case "10"
                                    y = "Respond to Operation on/off only"
                                Case "01"
                                    y = "Respond to EN pin only"
                                Case "11"
                                    y = "Respond to Operation on/off AND EN pin"
                                Case Else
                                    y = "Invalid register value"
                            End Select
                        End If
                        If x.Substring(6, 1) = "0" Then
                            y &= "; EN active low"
                        Else
                            y &= "; EN active high"
                        End If
                        If x.Substring(7, 1) = "0" Then
                            y &= "; Programmed"
                        Else
                            y &= "; Immediately"
                        End If
                        s = y

                    Case "WRITE_PROTECT"
                        Select Case data
                            Case "00"
                                s = "Enable writes to all commands"
                            Case "20"
                                s = "Disable all excep 0x00, 0x01, 0x02, 0x10, 0x21"
                            Case "40"
                                s = "Disable all excep 0x00, 0x01, 0x10"
                            Case "80"
                                s = "Disable all commands excep 0x10"
                            Case Else
                                s = "Invalid register values"
                        End Select

                    Case "CAPABILITY"
                        Dim y As String = "- PEC is supported" & ControlChars.CrLf & "- Maximum bus speed is 1 MHz" & ControlChars.CrLf & "- The device does not have a SMBALERT# pin" & ControlChars.CrLf & "- Numeric data is in LINEAR format" & ControlChars.CrLf & "- AVSBus is not supported"
                        s = y

                    Case "VOUT_MODE"
                        ' A VOUT_MODE byte of 20 to 24 is shown as the exponent m - 32; "17" (23)
                        ' shows -9.
                        m = CInt("&H" & data)
                        Dim x As Integer
                        If m <= 24 And m >= 20 Then
                            x = m - 32
                            s = x.ToString
                        Else
                            s = "Invalid setting"
                        End If

                    Case "VOUT_OV_FAULT_RESPONSE", "VOUT_UV_FAULT_RESPONSE"
                        Dim lblResponseRetry() As String = {"0", "1", "2", "3", "4", "5", "6", "Retry forever"}
                        Dim lblResponseDelay() As String = {"1 ms", "2 ms", "3 ms", "4 ms", "5 ms", "6 ms", "7 ms", "8 ms"}

                        ' These two responses decode the cached entry for command.Code; the data
                        ' argument is overwritten and serves only as a scratch string.
                        Dim x As String = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, command.Code), -1)

                        ' A set top bit prints only Shutdown/Retry; otherwise the retry and delay
                        ' fields are added, so 0x0A = 00001010 gives "Ignore; Retries:1; Delay:3
                        ' ms".
                        If x.Substring(0, 1) = "1" Then
                            s = "Shutdown/Retry"
                        Else
                            data = "Ignore; Retries:"
                            data &= lblResponseRetry(Bin2Int(x.Substring(2, 3), False))
                            data &= "; Delay:"
                            data &= lblResponseDelay(Bin2Int(x.Substring(5, 3), False))
                            s = data
                        End If

                    Case "OT_FAULT_RESPONSE"
                        Dim lblResponse() As String = {"Ignore", _
                                                       "Shutdown/Retry", _
                                                       "Restart when fault condition clears"}

                        Dim lblResponseRetry() As String = {"0", "1", "2", "3", "4", "5", "6", "Retry forever"}
                        Dim lblResponseDelay() As String = {"1 ms", "2 ms", "3 ms", "4 ms", "5 ms", "6 ms", "7 ms", "8 ms"}
                        Dim x As String = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, command.Code), -1)
                        ' Same 0, 1, 2, 3 to 0, 1, 1, 2 mapping as UpdateControl; index 1 prints
                        ' only Shutdown/Retry, while the other indices add retries and delay.
                        Dim y As Integer = Bin2Int((x.Substring(0, 2)), False)
                        If y > 1 Then y -= 1
                        If y = 1 Then
                            s = "Shutdown/Retry"
                        Else
                            data = lblResponse(y) & "; Retries:"
                            data &= lblResponseRetry(Bin2Int(x.Substring(2, 3), False))
                            data &= "; Delay:"
                            data &= lblResponseDelay(Bin2Int(x.Substring(5, 3), False))
                            s = data
                        End If


                    Case "VIN_OV_FAULT_RESPONSE"
                        If data = "00" Then
                            s = "Ignore"
                        ElseIf data = "80" Then
                            s = "Shutdown"
                        Else
                            s = "Invalid setting"
                        End If

                    Case "IOUT_OC_FAULT_RESPONSE"
                        If data = "C0" Then
                            s = "Shutdown. No retry."
                        ElseIf data = "F0" Then
                            s = "Retry 6 times then latch off"
                        ElseIf data = "F8" Then
                            s = "Retry indefinitely"
                        Else
                            s = "Invalid setting"
                        End If

                    Case "VOUT_SCALE_LOOP"
                        If data = "E804" Then
                            s = "0.5"
                        ElseIf data = "E808" Then
                            s = "1"
                        Else
                            s = "Invalid setting"
                        End If

                    Case Else
                        s = "0x" & data
                End Select

            Case "Vout Mode"
                Dim x As Integer
                x = UtilityModule.Hex2Int(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, MalibuRegisterModule.Malibu.VOUT_MODE))
                ' Raw value × 2^(VOUT_MODE byte - 32): with VOUT_MODE "17" and data "0266", 614 ×
                ' 2^-9 prints "1.199V".
                m = CInt("&H" & data)
                s = Format(m * 2 ^ (x - 32), "0.000V")

            Case "Linear Format"
                Dim exp As Single
                ' Five-bit exponent and eleven-bit mantissa, each read as two's complement; the
                ' decimals shown equal the exponent's magnitude up to five, and larger magnitudes
                ' round to a whole number. Example: "F0C8" has exponent 11110 (-2) and mantissa
                ' 200, so 50 prints as "50.00" plus the unit.
                Dim temp As String = Hex2Bin(data, -1)
                exp = Sbin2Sng(temp.Substring(0, 5))
                i = Sbin2Sng(temp.Substring(5)) * 2 ^ exp
                command.DecimalPlaces = Math.Abs(exp)
                Select Case command.DecimalPlaces
                    Case 0
                        If command.Command = "FREQUENCY_SWITCH" Then
                            ' A FREQUENCY_SWITCH value below 200 at exponent 0 is reported as
                            ' Invalid setting.
                            If i < 200 Then
                                s = "Invalid setting"
                            Else
                                s = Format(i, "0") & command.Unit
                            End If
                        Else
                            s = Format(i, "0") & command.Unit

                        End If
                    Case 1
                        s = Format(i, "0.0") & command.Unit
                    Case 2
                        s = Format(i, "0.00") & command.Unit
                    Case 3
                        s = Format(i, "0.000") & command.Unit
                    Case 4
                        s = Format(i, "0.0000") & command.Unit
                    Case 5
                        s = Format(i, "0.00000") & command.Unit
                    Case Else
                        s = Format(i, "0") & command.Unit
                End Select

            Case "Directt"
                ' "Directt" values are the binary value scaled by Delta, printed with two decimals
                ' and the unit.
                i = Sbin2Sng(Hex2Bin(data, -1)) * command.Delta
                s = Format(i, "0.00") & command.Unit

            Case "CommonTxt"
                Select Case command.Command
                    Case "MFR_ID"
                        s = Chr(CInt("&H" & data.Substring(0, 2))) & _
                                                     Chr(CInt("&H" & data.Substring(2, 2)))
                    Case Else
                        s = "0x" & data
                End Select

            Case Else
                s = "0x" & data
        End Select

        Return s

    End Function


    ''' <summary>
    ''' Toggles a control-bit label between "0" and "1"; nothing is sent until Write, where
    ''' UpdatePMBusRegister reads the labels back.
    ''' </summary>
    Private Sub lblControlBit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lbl As Label = DirectCast(sender, Label)
        If lbl.Text = "0" Then
            lbl.Text = "1"
        Else
            lbl.Text = "0"
        End If

    End Sub

    ''' <summary>
    ''' Reads only the selected command from the device and reloads the editor. It waits for other
    ''' bus actions by pumping messages, so a running timer tick can finish first; the icons show
    ''' the outcome, and an exception from the read also shows the failure icon instead of escaping.
    ''' </summary>
    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click

        Do While PMBusBusy = True
            Application.DoEvents()
        Loop
        PMBusBusy = True

        picRead.Image = Nothing
        picWrite.Image = Nothing

        Try
            If MalibuReadPMBusCommand(SelectedGroupIndex, SelectedDeviceIndex, GlobalVariables.SelectedPMBusCommand, False) = 0 Then

                UpdateControl()
                picRead.Image = My.Resources.Ok

            Else
                picRead.Image = My.Resources.Close
            End If

        Catch ex As Exception
            picRead.Image = My.Resources.Close
        End Try

        btnRead.BackColor = Color.White

        PMBusBusy = False

    End Sub

    ''' <summary>
    ''' Encodes the editor into the cache, writes the selected command, then reads all registers
    ''' again with ReadOnce so the summary list shows what the device now holds. r carries the write
    ''' result into the read step, so a failed write also marks the read icon as failed and skips
    ''' the editor reload.
    ''' </summary>
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click

        Do While PMBusBusy = True
            Application.DoEvents()
        Loop
        PMBusBusy = True

        ' The cache must hold the new value before MalibuWritePMBusCommand runs, since that call
        ' is given the command and not a value.
        UpdatePMBusRegister()

        picRead.Image = Nothing
        picWrite.Image = Nothing

        Dim r As Integer = MalibuWritePMBusCommand(SelectedGroupIndex, SelectedDeviceIndex, GlobalVariables.SelectedPMBusCommand, False)
        If r = 0 Then
            picWrite.Image = My.Resources.Ok
            r = ReadOnce()
        Else
            picWrite.Image = My.Resources.Close
        End If

        If r = 0 Then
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
    ''' Encodes the visible editor's contents into the cached hex string of the selected command, or
    ''' for SMBALERT_MASK into entries 122 to 126, ready for MalibuWritePMBusCommand. It changes
    ''' only the cache; "Send Byte", "read only" and CAPABILITY leave it as it is.
    ''' </summary>
    Private Sub UpdatePMBusRegister()
        Dim i As Integer
        Dim s As String
        Dim cmd As String


        Select Case GlobalVariables.SelectedPMBusCommand.Format
            Case "Control Bits"
                s = ""
                For i = 0 To 7
                    ' Labels are read from bit 7 down, the order UpdateControl filled them in.
                    s = s & lblControlBit(7 - i).Text
                Next
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code) = Bin2Hex(s)

            Case "Send Byte"

            Case "Vout Mode"
                ' Exponent from the cached VOUT_MODE byte; when it lies outside -12 to -8 the
                ' cache is reset to "18" and -8 is used.
                Dim x As Integer = CInt("&H" & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, MalibuRegisterModule.Malibu.VOUT_MODE)) - 32
                If x > -8 Or x < -12 Then
                    Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, MalibuRegisterModule.Malibu.VOUT_MODE) = "18"
                    x = -8
                End If
                ' Volts divided by 2^exponent, rounded to an integer by the assignment: 1.2 V at
                ' exponent -9 is 614.4, stored as "0266".
                Dim r As Integer = ucCommonNud.nudLoop.Value / 2 ^ x
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code) = Hex(r).PadLeft(4, "0")

            Case "Linear Format"
                ' Update exponent if necessary
                cmd = GlobalVariables.SelectedPMBusCommand.Command
                Select Case cmd
                    Case "FREQUENCY_SWITCH"

                        Dim x As Integer
                        Dim y As Integer
                        Dim z As String

                        ' Values above 1023 do not fit an eleven-bit signed mantissa, so exponent
                        ' 1 halves them: 1500 is stored as mantissa 750 with exponent 1.
                        If ucCommonNud.nudLoop.Value > 1023 Then
                            x = 1
                        Else
                            x = 0
                        End If

                        y = ucCommonNud.nudLoop.Value / 2 ^ x

                        z = Int2Bin(x, 5) & Int2Bin(y, 11)
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code) = Bin2Hex(z).PadLeft(4, "0")

                    Case PMB_VIN_ON, PMB_VIN_OFF

                        ' Fixed exponent -1: 9.5 is stored as mantissa 19.
                        Dim x As Integer = -1
                        Dim r As Integer = ucCommonNud.nudLoop.Value / 2 ^ x
                        Dim y As String = Int2Bin(x, 5) & Int2Bin(r, 11)
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code) = Bin2Hex(y).PadLeft(4, "0")

                    Case "IOUT_OC_FAULT_LIMIT"

                        Dim x As Integer
                        Dim r As Integer

                        ' Fixed exponent -4: 20 is stored as mantissa 320.
                        x = -4
                        r = ucCommonNud.nudLoop.Value / 2 ^ x
                        Dim y As String = Int2Bin(x, 5) & Int2Bin(r, 11)
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code) = Bin2Hex(y).PadLeft(4, "0")

                    Case Else
                        Dim x As Integer
                        Dim y As Integer
                        Dim z As String

                        ' The exponent is log2 of the editor step rounded to an integer, and the
                        ' mantissa is the value divided by that step; step 0.25 and value 3.5 give
                        ' exponent -2 and mantissa 14. The stored value matches the editor exactly
                        ' only when Increment is a power of two.
                        x = Math.Log10(CDbl(ucCommonNud.nudLoop.Increment)) / Math.Log10(2)
                        y = ucCommonNud.nudLoop.Value / ucCommonNud.nudLoop.Increment
                        z = Int2Bin(x, 5) & Int2Bin(y, 11)
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code) = Bin2Hex(z).PadLeft(4, "0")
                End Select

            Case "Status Byte"
                ' Keeps the leading mask byte and sets the status byte to FF; this is what the
                ' Clear Fault button writes.
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code) = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code).Substring(0, 2) & "FF"

            Case "Varies"
                Select Case GlobalVariables.SelectedPMBusCommand.Command
                    Case "SMBALERT_MASK"
                        ' Each mask text replaces the leading two digits and the trailing status
                        ' byte is kept, so each text box is expected to hold exactly two hex
                        ' digits.
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 122) = ucSmbAlertMask.txtVoutMask.Text & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 122).Substring(2, 2)
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 123) = ucSmbAlertMask.txtIoutMask.Text & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 123).Substring(2, 2)
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 124) = ucSmbAlertMask.txtInputMask.Text & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 124).Substring(2, 2)
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 125) = ucSmbAlertMask.txtTemperatureMask.Text & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 125).Substring(2, 2)
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 126) = ucSmbAlertMask.txtCmlMask.Text & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 126).Substring(2, 2)

                    Case "CAPABILITY"

                    Case "VOUT_OV_FAULT_RESPONSE", "VOUT_UV_FAULT_RESPONSE"
                        Dim z As String
                        ' The response index is doubled into the two leading bits, so
                        ' Shutdown/Retry (index 1) becomes 10, and the retry and delay indices
                        ' fill three bits each; indices 1, 0, 2 give 10000010, hex 82.
                        Dim r As Integer = ucVoutFaultResponse.cboResponse.SelectedIndex * 2
                        z = Int2Bin(r, 2)
                        z &= Int2Bin(ucVoutFaultResponse.cboRetries.SelectedIndex, 3)
                        z &= Int2Bin(ucVoutFaultResponse.cboDelay.SelectedIndex, 3)

                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code) = Bin2Hex(z)


                    Case "OT_FAULT_RESPONSE"
                        Dim z As String
                        ' Index 0 stays 0 and indices 1 and 2 become codes 2 and 3; code 2 is
                        ' stored as 0x80 with no retry or delay bits.
                        Dim y As Integer = ucVoutFaultResponse.cboResponse.SelectedIndex
                        If y > 0 Then y += 1
                        If y = 2 Then
                            z = "10000000"
                        Else
                            z = Int2Bin(y, 2)
                            z &= Int2Bin(ucVoutFaultResponse.cboRetries.SelectedIndex, 3)
                            z &= Int2Bin(ucVoutFaultResponse.cboDelay.SelectedIndex, 3)
                        End If

                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code) = Bin2Hex(z)

                    Case "OPERATION"
                        Dim i2 As Integer
                        Dim r As String

                        i2 = ucCommonCbo.cboLoop.SelectedIndex
                        ' Inverse of the OPERATION decoding in UpdateControl; with no selection,
                        ' 00 is written.
                        Select Case i2
                            Case 0
                                r = "00"
                            Case 1
                                r = "40"
                            Case 2
                                r = "80"
                            Case 3
                                r = "94"
                            Case 4
                                r = "98"
                            Case 5
                                r = "A4"
                            Case 6
                                r = "A8"
                            Case Else
                                r = "00"
                        End Select
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code) = r

                    Case "ON_OFF_CONFIG"
                        ' Three leading zero bits, three bits from the combo index, then the
                        ' polarity and timing bits: index 1, active high, programmed gives
                        ' 00011010 = 1A.
                        Dim x As String = "000"
                        Dim r As String
                        Dim i2 As Integer = ucOnOffConfig.cboOnOffConfig.SelectedIndex
                        Select Case i2
                            Case 0
                                x &= "000"
                            Case 1
                                x &= "110"
                            Case 2
                                x &= "101"
                            Case 3
                                x &= "111"
                            Case Else
                                x &= "000"
                        End Select
                        If ucOnOffConfig.radEnActiveHigh.Checked Then
                            x &= "1"
                        Else
                            x &= "0"
                        End If

                        If ucOnOffConfig.radImmediately.Checked Then
                            x &= "1"
                        Else
                            x &= "0"
                        End If
                        r = Bin2Hex(x).PadLeft(2, "0")
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code) = r

                    Case "WRITE_PROTECT"
                        Dim r As String
                        Dim i2 As Integer = ucCommonCbo.cboLoop.SelectedIndex
                        Select Case i2
                            Case 0
                                r = "00"
                            Case 1
                                r = "20"
                            Case 2
                                r = "40"
                            Case 3
                                r = "80"
                            Case Else
                                r = "00"
                        End Select
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code) = r

                    Case "VOUT_MODE"
                        ' Index k writes 0x18 - k, the inverse of the VOUT_MODE selection in
                        ' UpdateControl.
                        Dim r() As String = {"18", "17", "16", "15", "14"}
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code) = r(ucCommonCbo.cboLoop.SelectedIndex)

                    Case "TON_DELAY"
                        ' The value counted in half steps: 2.5 becomes 5, stored as "05".
                        Dim data As Double = ucCommonNud.nudLoop.Value / 0.5
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code) = Hex(data).PadLeft(2, "0")

                    Case "VOUT_OV_FAULT_LIMIT"
                        ' Eight fixed limits encoded with exponent -8, whose five-bit form is
                        ' 11000; 1.2 × 256 = 307.2 is stored as mantissa 307.
                        Dim x() As Single = {1.2, 1.5, 1.8, 2.1, 2.4, 2.8, 3.1, 3.45}
                        Dim exp As Integer = -8
                        Dim temp As Integer
                        Dim data As String
                        temp = x(ucCommonCbo.cboLoop.SelectedIndex) / 2 ^ exp
                        s = "11000" & Int2Bin(temp, 11)
                        data = Bin2Hex(s.Substring(0, 8))
                        data &= Bin2Hex(s.Substring(8, 8))
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code) = data

                    Case "VOUT_UV_FAULT_LIMIT"
                        ' Same encoding and exponent as the limit above, with its own table of
                        ' eight values.
                        Dim x() As Single = {0.1, 0.2, 0.3, 0.4, 0.5, 0.6, 0.7, 0.8}
                        Dim exp As Integer = -8
                        Dim temp As Integer
                        Dim data As String
                        For i = 0 To 1
                            temp = x(ucCommonCbo.cboLoop.SelectedIndex) / 2 ^ exp
                            s = "11000" & Int2Bin(temp, 11)
                            data = Bin2Hex(s.Substring(0, 8))
                            data &= Bin2Hex(s.Substring(8, 8))
                            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code) = data
                        Next

                    Case "VIN_OV_FAULT_RESPONSE"
                        Dim r As String
                        Dim i2 As Integer = ucCommonCbo.cboLoop.SelectedIndex
                        Select Case i2
                            Case 0
                                r = "00"
                            Case 1
                                r = "80"
                            Case Else
                                r = "00"
                        End Select
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code) = r

                    Case "IOUT_OC_FAULT_RESPONSE"
                        Dim r As String
                        Dim i2 As Integer = ucCommonCbo.cboLoop.SelectedIndex
                        Select Case i2
                            Case 0
                                r = "C0"
                            Case 1
                                r = "F0"
                            Case 2
                                r = "F8"
                            Case Else
                                r = "00"
                        End Select
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code) = r

                    Case "VIN_UV_FAULT_RESPONSE"
                        Dim r As String
                        Dim i2 As Integer = ucCommonCbo.cboLoop.SelectedIndex
                        ' Index 0 writes B9 and any other index writes 00.
                        If i2 = 0 Then
                            r = "B9"
                        Else
                            r = "00"
                        End If
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code) = r

                    Case "VOUT_SCALE_LOOP"
                        Dim r As String
                        Dim i2 As Integer = ucCommonCbo.cboLoop.SelectedIndex
                        If i2 = 0 Then
                            r = "E804"
                        Else
                            r = "E808"
                        End If
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code) = r

                    Case Else
                        ' Other "Varies" commands store the editor number as hex, at least two
                        ' digits.
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code) = Hex(ucCommonNud.nudLoop.Value).PadLeft(2, "0")
                End Select

            Case "read only"

            Case "CommonTxt"
                Select Case GlobalVariables.SelectedPMBusCommand.Command
                    Case "MFR_ID"
                        ' Each of the first two characters becomes its two-digit character code,
                        ' so "AB" becomes "4142"; the text needs at least two characters.
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code) = Hex(Asc(ucCommonTxt.txtBox.Text.Substring(0, 1))).PadLeft(2, "0") & _
                                                                                                                Hex(Asc(ucCommonTxt.txtBox.Text.Substring(1, 1))).PadLeft(2, "0")
                    Case Else
                        ' Left-padded to two hex digits per byte; the text is stored as typed.
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, GlobalVariables.SelectedPMBusCommand.Code) = ucCommonTxt.txtBox.Text.PadLeft(GlobalVariables.SelectedPMBusCommand.NumberOfBytes * 2, "0")

                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Toggles continuous updating. While the timer runs, Read Once is disabled and the button
    ''' reads Stop Updating, which is also the text this handler tests.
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
    ''' Path used only to start the save dialog in its folder with its file name when it is not
    ''' empty.
    ''' </summary>
    Dim recentlyLoadedRegMap As String
    Dim recentlyLoadedHexFile As String

    ''' <summary>
    ''' Writes one CSV row per readable command that the combo shows (Customer empty or "BRIRARA"),
    ''' with its hex code, its name and two raw/decoded value pairs under the "Loop A" and "Loop B"
    ''' headers. Both pairs read the same cached entry, so the two halves of a row match; nothing is
    ''' read from the device, so the rows show the cache as last read.
    ''' </summary>
    Private Sub btnSaveConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveConfig.Click
        Dim saveFileDialog1 As New SaveFileDialog
        Dim Txt As String
        Dim PMBus As String
        Dim previous As String
        Dim current As String
        Dim stCommand As GlobalVariables.stPMBusCommand

        With saveFileDialog1
            .DefaultExt = "csv"
            .Filter = "Comma Separated Vaule (*.csv)|*.csv|All files (*.*)|*.*"
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "Save File"
            ' The dialog starts in the folder of recentlyLoadedRegMap when it is set.
            If recentlyLoadedRegMap <> "" Then
                .InitialDirectory = Path.GetDirectoryName(recentlyLoadedRegMap)
                .FileName = Path.GetFileName(recentlyLoadedRegMap)
            End If
        End With

        If saveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then


            Dim myStream As StreamWriter = New StreamWriter(saveFileDialog1.FileName)
            Try
                myStream.WriteLine("Code,Command,Loop A,Value,Loop B,Value")

                For Each stCommand In MalibuPMBusCommandList.MalibuPMBusCommandByCode
                    If stCommand.Type.Contains("R") AndAlso (stCommand.Customer = "" Or stCommand.Customer = "BRIRARA") Then
                        previous = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, stCommand.Code)
                        PMBus = PMBusDecode(stCommand, previous)
                        If stCommand.Command = PMB_CAPABILITY Then
                            ' CAPABILITY's multi-line text is joined so each command stays on one
                            ' CSV row, and commas become semicolons so they do not split columns.
                            PMBus = PMBus.Replace(ControlChars.CrLf, ". ")
                        End If
                        PMBus = PMBus.Replace(",", ";")

                        current = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, stCommand.Code)
                        Txt = PMBusDecode(stCommand, current)
                        If stCommand.Command = PMB_CAPABILITY Then
                            Txt = Txt.Replace(ControlChars.CrLf, ". ")
                        End If
                        Txt = Txt.Replace(",", ";")

                        Txt = "0x" & Hex(stCommand.Code).PadLeft(2, "0") & "," & _
                               stCommand.Command & ",0x" & _
                               previous & "," & _
                               PMBus & ",0x" & _
                               current & "," & _
                               Txt

                        myStream.WriteLine(Txt)
                    End If
                Next
            Finally
            ' Closing in Finally flushes and releases the file even when a write throws.
            myStream.Close()
            End Try

        End If
        saveFileDialog1.Dispose()
        saveFileDialog1 = Nothing

    End Sub
End Class
