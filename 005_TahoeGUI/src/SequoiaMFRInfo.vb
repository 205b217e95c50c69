' Edits a device's manufacturer information and user data words, and shows its date, serial number
' and checksums, reading from and writing to the board's per-device page buffers. RefreshForm
' walks the control tree through tab pages and group boxes and fills each control from the
' selected device. UpdateRegisters walks the same tree the other way, turning control values into
' register values plus a list of registers to write and then read back. The selected group and
' device indexes are copied from GlobalVariables into fields, and the write path uses those
' copies. A timer re-checks errors and link state to enable controls and set warnings, and a
' "Sequoia" property change from the main form triggers a refresh.
Imports System.Text.RegularExpressions

Public Class SequoiaMFRInfo
    ''' <summary>
    ''' Maps a control's Name to its register description. RefreshForm and UpdateRegisters look up
    ''' check boxes, radio buttons, numeric boxes and combo boxes here, so each such control needs
    ''' an entry before either walk reaches it.
    ''' </summary>
    Dim ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Set only at the end of the Load handler, so VisibleChanged skips its refresh until Load has
    ''' built the dictionary and done the first refresh itself.
    ''' </summary>
    Dim FormLoaded As Boolean = False
    ''' <summary>
    ''' Bound to frmMain when the form is created, so this form receives every PropertyChanged the
    ''' main form raises, including the one it raises itself after a write.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' Local copies of the global selection, refreshed by RefreshForm and by each timer tick; -1
    ''' for the device means nothing is selected, and the write path uses whatever was copied last.
    ''' </summary>
    Dim SelectedDeviceIndex As Integer = 0
    Dim SelectedGroupIndex As Integer = 0


    '----------------------------------------------------------------------------------------------'
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Any "Sequoia" change reloads this form, even while it is hidden, so a write made here or
        ' elsewhere shows up when it is next opened.
        If e.PropertyName = "Sequoia" Then
            RefreshForm()
        End If
    End Sub
    '----------------------------------------------------------------------------------------------'
    Private Sub DesignTool_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Reloads each time the form is shown again after Load; the first showing is covered by
        ' the refresh inside Load.
        If Me.Visible And FormLoaded Then RefreshForm()
    End Sub
    '----------------------------------------------------------------------------------------------'
    Private Sub SequoiaMFR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The warning provider is padded using the same container's controls as the error
        ' provider, so both icons sit at the same offset beside each control.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(Me.btnWrite, 5)
        ' The dictionary is built before RefreshForm because the refresh looks up controls by
        ' name, and the timer starts only after the first refresh has filled the form.
        BuildControlDictionary()
        RefreshForm()
        tmrErrorProvider.Start()
        FormLoaded = True
    End Sub
    '----------------------------------------------------------------------------------------------'
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim parameters As CreateParams = MyBase.CreateParams
            ' Composited painting double-buffers the form and all its child controls, which cuts
            ' flicker when a refresh rewrites many controls at once.
            parameters.ExStyle = parameters.ExStyle Or &H2000000  ' WS_EX_COMPOSITED
            Return parameters
        End Get
    End Property
    '----------------------------------------------------------------------------------------------'
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' A user close (the X button or Alt+F4) is cancelled and the form is only hidden, so the
        ' same instance and its state are reused when it is opened again. System shutdown, an
        ' application exit call or the owner closing still let it close.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso _
           e.CloseReason <> CloseReason.ApplicationExitCall AndAlso _
           e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If

        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub
    '----------------------------------------------------------------------------------------------'
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub
    '----------------------------------------------------------------------------------------------'
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        ' Writes the form's values first, then raises "Sequoia" on the main form, which comes back
        ' through RegisterUpdate_Event and reloads this form from the read-back values.
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("Sequoia")
    End Sub
    '----------------------------------------------------------------------------------------------'
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Reloading discards unsaved edits, so the write error icon and the asterisk that marks
        ' pending changes are cleared as well.
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub
    '----------------------------------------------------------------------------------------------'
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' The timer is stopped while the tick runs and restarted at the end, so a slow tick cannot
        ' overlap the next one.
        tmrErrorProvider.Stop()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex <> -1 Then

            ' In 8-bit mode the title shows the address shifted left one bit, so a 7-bit address
            ' of 0x30 is shown as 0x60. PadLeft turns 0x5 into "05".
            If GlobalVariables.Use8BitAddress Then
                Me.Text = "MFR Info - " + "0x" + Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "MFR Info - " + "0x" + Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        CheckWarnings()

        ' Three states follow: no device disables every control, a red X error disables only
        ' Write, and a lost link while online (i2cOK = 0) disables both Write and Refresh.
        ' Otherwise everything is enabled and the warnings are cleared.
        If SelectedDeviceIndex = -1 Then
            For Each ctl As Control In Me.Controls
                ctl.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        Else
            If CheckErrors() Then
                ' All controls are re-enabled first so the user can correct the field in error,
                ' then Write alone is turned off. Refresh stays on so the device values can be
                ' reloaded over the bad entry.
                For Each ctl As Control In Me.Controls
                    ctl.Enabled = True
                Next
                btnWrite.Enabled = False
                SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
                btnRefresh.Enabled = True
                SetWarning(btnRefresh, Nothing)
            ElseIf GlobalVariables.OnLineMode And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
                ' Edits stay possible offline in the form, but both buttons need the board, so
                ' both are disabled with the same message.
                For Each ctl As Control In Me.Controls
                    ctl.Enabled = True
                Next
                btnWrite.Enabled = False
                SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
                btnRefresh.Enabled = False
                SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            Else
                For Each ctl As Control In Me.Controls
                    ctl.Enabled = True
                Next
                SetWarning(btnWrite, Nothing)
                SetWarning(btnRefresh, Nothing)
            End If
        End If


        tmrErrorProvider.Start()
    End Sub
    '----------------------------------------------------------------------------------------------'
    Private Function CheckErrors() As Boolean
        ' formError is the result. tabError only collects per-tab state that the recursive
        ' overload stores in each TabPage's Tag.
        Dim formError As Boolean = False
        Dim tabError As Boolean = False

        'Check the errors for each control -- recurse into CheckErrors to check controls inside tabs and groupboxes
        For Each ctl As Object In Me.Controls
            CheckErrors(ctl, formError, tabError)
        Next

        Return formError
    End Function
    '----------------------------------------------------------------------------------------------'
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        ' Select Case on GetType matches the exact type only, so only TabControl and GroupBox are
        ' descended into. Any other container, or a subclass of these, is treated as a single
        ' control whose own error text is checked.
        Select Case controlItem.GetType
            Case GetType(TabControl)
                'Check alarms in the tab and flag the tab if necessary
                Dim c2 As TabControl = DirectCast(controlItem, TabControl)
                For Each t As TabPage In c2.TabPages

                    ' Each page gets its own flag and its Tag is reset to 0 every pass, so a page
                    ' whose errors were fixed loses its mark. A page with any error gets Tag = 1
                    ' and also flags the caller.
                    Dim subTabError As Boolean = False
                    t.Tag = 0
                    For Each ctl As Control In t.Controls
                        CheckErrors(ctl, formError, subTabError)
                    Next

                    'If there was a problem
                    If subTabError = True Then
                        t.Tag = 1
                        tabError = True
                    End If
                Next

            Case GetType(GroupBox)
                Dim gb As GroupBox = DirectCast(controlItem, GroupBox)

                For Each ctl As Control In gb.Controls
                    CheckErrors(ctl, formError, tabError)
                Next

            Case Else  'all other control types
                ' A control counts as in error only if ErrorProvider1 holds a non-empty text for
                ' it. Warnings set through WarningProvider never block writing.
                If ErrorProvider1.GetError(controlItem).Length > 0 Then
                    tabError = True
                    formError = True
                End If
        End Select

    End Sub

    Private Sub CheckWarnings()
    End Sub


    Private Sub setWarningIconPadding()

    End Sub


    '----------------------------------------------------------------------------------------------'
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        ' Recurses through every descendant, not only the top-level controls, so controls nested
        ' in tabs and group boxes get the same 5-pixel right-side icon placement.
        For Each c As Control In controls
            Provider.SetIconPadding(c, 5)
            Provider.SetIconAlignment(c, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, c.Controls)
        Next
    End Sub
    '----------------------------------------------------------------------------------------------'
    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)
        ' Clears both the error and the warning on the control, and DoEvents lets the icons
        ' repaint at once. Children are cleared only one level deep, because the recursive call
        ' passes False.
        SetError(targetControl, "")
        SetWarning(targetControl, "")
        Application.DoEvents()
        If clearChildren AndAlso targetControl.HasChildren Then
            For Each childControl As Control In targetControl.Controls
                ClearMessages(childControl, False)
            Next
        End If
    End Sub
    '----------------------------------------------------------------------------------------------'
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        ' Depth-first over the whole control tree, appending each non-empty error text to the
        ' caller's list in control order. Controls without an error add nothing.
        Dim errorText As String
        For Each c As Control In controls
            errorText = provider.GetError(c)
            If errorText.Length > 0 Then
                errors.Add(errorText)
            End If
            ErrorProviderErrorsList(provider, c.Controls, errors)
        Next
    End Sub
    '----------------------------------------------------------------------------------------------'
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function
    '----------------------------------------------------------------------------------------------'
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub
    '----------------------------------------------------------------------------------------------'
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(sender, warningString)
    End Sub
    '----------------------------------------------------------------------------------------------'
    Private Sub BuildControlDictionary()

    End Sub

    Private Sub txtMfrModel_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtMfrModel.Validating, txtMfrID.Validating, txtMfrLocation.Validating, txtMfrRevision.Validating, txtUserData0.Validating, txtUserData1.Validating
        ' Requires at least one hex digit and nothing else. An empty box fails too, and Cancel
        ' keeps focus in the box until it holds valid hex.
        Dim re As New Regex("^[a-fA-F0-9]+$")
        Dim isOK As Boolean = False
        Dim b As TextBox = DirectCast(sender, TextBox)

        If b.Text = "" Then
            isOK = False
        Else
            isOK = re.IsMatch(b.Text)
        End If

        If isOK = False Then
            e.Cancel = True
            SetError(b, "hexdecimal digits only")
            Exit Sub
        End If

        ' Reached only on valid input, so a previously shown red X is removed and the timer's
        ' CheckErrors no longer blocks writing.
        SetError(b, "")

    End Sub


    ''' <summary>
    ''' Converts each pair of hex digits to one character, so "4142" gives "AB". An odd trailing
    ''' digit is dropped because the loop stops at Length - 2, an empty string gives "", and a
    ''' non-hex pair makes Convert.ToByte throw.
    ''' </summary>
    Private Function Hex2Ascii(ByVal hex As String) As String
        Dim result As New Text.StringBuilder(hex.Length \ 2)
        For i As Integer = 0 To hex.Length - 2 Step 2
            result.Append(Chr(Convert.ToByte(hex.Substring(i, 2), 16)))
        Next
        Return result.ToString()
    End Function


    Private Sub txtMfrModel_Validated(sender As Object, e As System.EventArgs) Handles txtMfrModel.Validated, txtMfrID.Validated, txtMfrLocation.Validated, txtMfrRevision.Validated, txtUserData0.Validated, txtUserData1.Validated
        Dim b As TextBox = DirectCast(sender, TextBox)

        ' Runs only after Validating has passed, so the text is pure hex here. Each field is
        ' left-padded with zeros to its full byte width before its ASCII view is rebuilt; for
        ' example model "41" becomes "0000000041". Setting Text here raises TextChanged, which
        ' marks the form as having unsaved changes.
        b.Text = b.Text.ToUpper
        Select Case b.Name

            Case txtMfrID.Name
                txtMfrID.Text = txtMfrID.Text.PadLeft(4, "0")   '2 bytes
                txtMfrIdAsc.Text = Hex2Ascii(txtMfrID.Text)

            Case txtMfrModel.Name
                txtMfrModel.Text = txtMfrModel.Text.PadLeft(10, "0")    '5 bytes
                txtMfrModelAsc.Text = Hex2Ascii(txtMfrModel.Text)

            Case txtMfrLocation.Name
                txtMfrLocation.Text = txtMfrLocation.Text.PadLeft(2, "0")   '1 byte
                txtMfrLocationAsc.Text = Hex2Ascii(txtMfrLocation.Text)

            Case txtMfrRevision.Name
                txtMfrRevision.Text = txtMfrRevision.Text.PadLeft(2, "0")   '1 byte
                txtMfrRevisionAsc.Text = Hex2Ascii(txtMfrRevision.Text)

            Case txtUserData0.Name
                txtUserData0.Text = txtUserData0.Text.PadLeft(4, "0")   '2 bytes

            Case txtUserData1.Name
                txtUserData1.Text = txtUserData1.Text.PadLeft(4, "0")   '2 bytes

        End Select

    End Sub

    Private Sub txtMfrModel_TextChanged(sender As Object, e As System.EventArgs) Handles txtMfrModel.TextChanged, txtMfrID.TextChanged, txtMfrLocation.TextChanged, txtMfrRevision.TextChanged, txtUserData0.TextChanged, txtUserData1.TextChanged
        ' The asterisk marks unsaved edits. RefreshForm and the Refresh button set the plain
        ' caption back.
        btnWrite.Text = "Write to device*"
    End Sub
    '----------------------------------------------------------------------------------------------'
    Private Sub RefreshForm()

        'Copy some global variables to local ones, which will help with thread safety
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' Any exception during the reload ends the refresh at that point and is caught here,
        ' leaving the remaining controls, the checksum colours and the Write caption as they were.
        Try
            If SelectedDeviceIndex <> -1 Then
                Dim mcfg_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MCFG_EN)

                If GlobalVariables.Use8BitAddress Then
                    Me.Text = "MFR Info - " + "0x" + Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
                Else
                    Me.Text = "MFR Info - " + "0x" + Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
                End If

                For Each ctl As Control In Me.Controls
                    RefreshForm(ctl)
                Next

                ' The green box marks which of the two register checksums goes with the current
                ' MCFG_EN value: 0 selects checksum 0, and any other value selects checksum 1.
                If mcfg_en = 0 Then
                    'Show the checksum appropriate to the MCFG_EN bit
                    txtChecksumRegister0.BackColor = Color.LightGreen
                    txtChecksumRegister1.BackColor = Color.White
                Else
                    txtChecksumRegister0.BackColor = Color.White
                    txtChecksumRegister1.BackColor = Color.LightGreen
                End If

                ' This must come after the control walk, because setting the text boxes raises
                ' TextChanged, which adds the unsaved-changes asterisk.
                btnWrite.Text = "Write to device"
            End If
        Catch ex As Exception
        End Try

    End Sub
    '----------------------------------------------------------------------------------------------'
    Private Sub RefreshForm(ByRef controlItem As Control)
        Select Case controlItem.GetType
            Case GetType(TabControl)
                Dim c2 As TabControl = DirectCast(controlItem, TabControl)
                For Each t As TabPage In c2.TabPages
                    For Each ctl As Control In t.Controls
                        RefreshForm(ctl)
                    Next
                Next

            Case GetType(GroupBox)
                Dim gb As GroupBox = DirectCast(controlItem, GroupBox)
                For Each ctl As Control In gb.Controls
                    RefreshForm(ctl)
                Next

            Case GetType(CheckBox)
                Dim r As RegisterClass = ControlDictionary.Item(controlItem.Name)
                ' The register value goes through Int2Bln to set the check state. The control's
                ' Name must be a key in ControlDictionary or Item throws.
                DirectCast(controlItem, CheckBox).Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r))

            Case GetType(NumericUpDown)
                Dim u As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                Dim r As RegisterClass = ControlDictionary.Item(controlItem.Name)
                ' Limits and step come from the register description, and the displayed value is
                ' raw * Delta + Offset. For example, raw 10 with Delta 0.5 and Offset 1 shows 6.
                ' Signed registers first pass the raw value through UInt2Int with the register
                ' length.
                u.Minimum = r.Min
                u.Maximum = r.Max
                u.Increment = r.Delta

                If r.Signed Then
                    SetValue(u, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r), r.Length) * r.Delta + r.Offset)
                Else
                    SetValue(u, ((GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r) * r.Delta) + r.Offset))
                End If

            Case GetType(ComboBox)
                Dim r As RegisterClass = ControlDictionary.Item(controlItem.Name)
                ' The register's raw value is used directly as the list index, so the combo items
                ' must be in register-value order.
                DirectCast(controlItem, ComboBox).SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r)

            Case GetType(TextBox)
                Dim c As TextBox = DirectCast(controlItem, TextBox)
                Select Case c.Name
                    Case txtMfrID.Name

                        txtMfrID.Text = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(Sequoia.MFR_ID.PageIndex, Sequoia.MFR_ID.Address)
                        txtMfrIdAsc.Text = Hex2Ascii(txtMfrID.Text)

                    Case txtUserData0.Name
                        txtUserData0.Text = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(Sequoia.USER_DATA0.PageIndex, Sequoia.USER_DATA0.Address)

                    Case txtUserData1.Name
                        txtUserData1.Text = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(Sequoia.USER_DATA1.PageIndex, Sequoia.USER_DATA1.Address)


                    Case txtMfrLocation.Name
                        ' Location keeps the characters after the first two of its buffer word,
                        ' and revision keeps the first two characters of its word.
                        txtMfrLocation.Text = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(Sequoia.MFR_LOCATION.PageIndex, Sequoia.MFR_LOCATION.Address).Substring(2)
                        txtMfrLocationAsc.Text = Hex2Ascii(txtMfrLocation.Text)

                    Case txtMfrRevision.Name
                        txtMfrRevision.Text = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(Sequoia.MFR_REVISION.PageIndex, Sequoia.MFR_REVISION.Address).Substring(0, 2)
                        txtMfrRevisionAsc.Text = Hex2Ascii(txtMfrRevision.Text)

                    Case txtMfrModel.Name
                        Dim tmp0 As String = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(Sequoia.MFR_MODEL_15_0.PageIndex, Sequoia.MFR_MODEL_15_0.Address)
                        Dim tmp1 As String = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(Sequoia.MFR_MODEL_31_16.PageIndex, Sequoia.MFR_MODEL_31_16.Address)
                        ' The 40-bit model is built from the top byte (characters 2-3 of its word)
                        ' followed by the two 16-bit words, high to low. UpdateRegisters splits
                        ' the 10-character text back at offsets 0, 2 and 6 in the same order.
                        Dim tmp2 As String = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(Sequoia.MFR_MODEL_39_32.PageIndex, Sequoia.MFR_MODEL_39_32.Address).Substring(2, 2)  '1 byte

                        txtMfrModel.Text = tmp2 + tmp1 + tmp0
                        txtMfrModelAsc.Text = Hex2Ascii(txtMfrModel.Text)

                    Case txtMfrDate.Name
                        ' Date, serial number and EMTP checksum are shown from the buffer only
                        ' when online with i2cOK = 2. In every other case they show eight zeros
                        ' and the ASCII views are emptied.
                        If GlobalVariables.OnLineMode And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 Then
                            Dim tmp0 As String = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(Sequoia.MFR_DATE_15_0.PageIndex, Sequoia.MFR_DATE_15_0.Address)
                            Dim tmp1 As String = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(Sequoia.MFR_DATE_31_16.PageIndex, Sequoia.MFR_DATE_31_16.Address)

                            txtMfrDate.Text = tmp1 & tmp0
                            txtMfrDateAsc.Text = Hex2Ascii(txtMfrDate.Text)
                        Else
                            txtMfrDate.Text = "00000000"
                            txtMfrDateAsc.Text = ""
                        End If


                    Case txtMfrSerial.Name
                        If GlobalVariables.OnLineMode And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 Then
                            Dim tmp0 As String = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(Sequoia.IC_SERIAL_15_0.PageIndex, Sequoia.IC_SERIAL_15_0.Address)  '2 bytes
                            Dim tmp1 As String = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(Sequoia.IC_SERIAL_31_16.PageIndex, Sequoia.IC_SERIAL_31_16.Address)  ' 2 bytes

                            txtMfrSerial.Text = tmp1 + tmp0
                            txtMfrSerialAsc.Text = Hex2Ascii(txtMfrSerial.Text)
                        Else
                            txtMfrSerial.Text = "00000000"
                            txtMfrSerialAsc.Text = ""
                        End If


                    Case txtChecksumEMTP.Name
                        If GlobalVariables.OnLineMode And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 Then
                            Dim tmp0 As String = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(Sequoia.DOWNLOAD_CONFIG_0_CRC_0.PageIndex, Sequoia.DOWNLOAD_CONFIG_0_CRC_0.Address)  '2 bytes
                            Dim tmp1 As String = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(Sequoia.DOWNLOAD_CONFIG_0_CRC_1.PageIndex, Sequoia.DOWNLOAD_CONFIG_0_CRC_1.Address)  ' 2 bytes

                            txtChecksumEMTP.Text = tmp1 + tmp0
                        Else
                            txtChecksumEMTP.Text = "00000000"
                        End If


                    Case txtChecksumRegister0.Name
                        ' Both register checksums are computed locally from the device buffer by
                        ' GenerateSequoiaChecksumArray and Checksum, with 0 or 1 selecting which
                        ' of the two arrays to build.
                        Dim checksumARRAY As List(Of String) = SequoiaModule.GenerateSequoiaChecksumArray(SelectedGroupIndex, SelectedDeviceIndex, 0)
                        txtChecksumRegister0.Text = Checksum(checksumARRAY)


                    Case txtChecksumRegister1.Name
                        Dim checksumARRAY As List(Of String) = SequoiaModule.GenerateSequoiaChecksumArray(SelectedGroupIndex, SelectedDeviceIndex, 1)
                        txtChecksumRegister1.Text = Checksum(checksumARRAY)

                End Select

                ' Every text box reached by the walk has its error cleared, since its content now
                ' comes from the device rather than from user input.
                SetError(c, "")
        End Select

    End Sub
    '----------------------------------------------------------------------------------------------'
    Private Sub UpdateRegisters()
        Dim result As Integer
        ' Collects each register touched during the walk, in control order, so the same list can
        ' be written and then read back.
        Dim commandList As New List(Of RegisterClass)

        For Each ctl As Control In Me.Controls
            UpdateRegisters(ctl, commandList)
        Next

        ' The write uses the indexes copied at the last refresh or timer tick, not a fresh read of
        ' the global selection. The read-back runs only if the write returned 0.
        result = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)

        If result = 0 Then
            result = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        End If

        ' 0 clears the icon, -1 reports a USB problem, and any other non-zero code reports an I2C
        ' interruption, shown on the Write button through its own error provider.
        If result = 0 Then
            'Clear the error message
            errWriteButton.SetError(btnWrite, "")
        ElseIf result = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

    End Sub
    '----------------------------------------------------------------------------------------------'
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim r As RegisterClass
        Dim i As Integer

        Select Case controlItem.GetType
            'Search the controls in the Tab collection for RegisterControls
            Case GetType(TabControl)
                Dim c2 As TabControl = DirectCast(controlItem, TabControl)
                For Each t As TabPage In c2.TabPages
                    For Each ctl As Control In t.Controls
                        UpdateRegisters(ctl, commandList)
                    Next
                Next

            Case GetType(GroupBox)
                Dim gb As GroupBox = DirectCast(controlItem, GroupBox)
                For Each ctl As Control In gb.Controls
                    UpdateRegisters(ctl, commandList)
                Next

            Case GetType(RadioButton)
                Dim i2 As String = controlItem.Name
                r = ControlDictionary.Item(controlItem.Name)
                commandList.Add(r)
                Dim u As RadioButton = DirectCast(controlItem, RadioButton)
                ' Checked becomes 1 and unchecked becomes 0 through Bln2Int. The register is
                ' queued before its value is set, and both use the same dictionary entry.
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r, Bln2Int(u.Checked))

            Case GetType(CheckBox)
                Dim i2 As String = controlItem.Name
                r = ControlDictionary.Item(controlItem.Name)
                commandList.Add(r)
                Dim u As CheckBox = DirectCast(controlItem, CheckBox)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r, Bln2Int(u.Checked))

            Case GetType(NumericUpDown)
                r = ControlDictionary.Item(controlItem.Name)
                commandList.Add(r)

                ' Reverses the display scaling: (value - Offset) / Delta, rounded by CInt. A shown
                ' 6 with Offset 1 and Delta 0.5 gives raw 10. Negative results are converted with
                ' Int2UInt to the register's bit length before they are stored.
                i = CInt((CSng(DirectCast(controlItem, NumericUpDown).Value) - r.Offset) / r.Delta)
                If i < 0 Then
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r, Int2UInt(i, r.Length))
                Else
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r, i)
                End If


            Case GetType(ComboBox)
                r = ControlDictionary.Item(controlItem.Name)
                commandList.Add(r)
                Dim u As ComboBox = DirectCast(controlItem, ComboBox)
                ' The selected index is written as the raw value, the mirror of the refresh, which
                ' uses the value as the index.
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r, u.SelectedIndex)

            Case GetType(TextBox)
                Dim c As TextBox = DirectCast(controlItem, TextBox)
                ' Only the six editable hex fields are written back. The date, serial and checksum
                ' boxes are also text boxes but match none of these cases, so they are read-only
                ' as far as the device is concerned.
                Select Case c.Name

                    Case txtMfrID.Name
                        i = Hex2Int(txtMfrID.Text)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MFR_ID, i)
                        commandList.Add(Sequoia.MFR_ID)

                    Case txtUserData0.Name
                        i = Hex2Int(txtUserData0.Text)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.USER_DATA0, i)
                        commandList.Add(Sequoia.USER_DATA0)

                    Case txtUserData1.Name
                        i = Hex2Int(txtUserData1.Text)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.USER_DATA1, i)
                        commandList.Add(Sequoia.USER_DATA1)

                    Case txtMfrLocation.Name
                        i = Hex2Int(txtMfrLocation.Text)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MFR_LOCATION, i)
                        commandList.Add(Sequoia.MFR_LOCATION)

                    Case txtMfrRevision.Name
                        i = Hex2Int(txtMfrRevision.Text)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MFR_REVISION, i)
                        commandList.Add(Sequoia.MFR_REVISION)

                    Case txtMfrModel.Name
                        ' Assumes at least 10 characters, which the Validated padding ensures for
                        ' shorter entries. "4142434445" sends "4445" to bits 15-0, "4243" to bits
                        ' 31-16 and "41" to bits 39-32.
                        i = Hex2Int(txtMfrModel.Text.Substring(6, 4))   '2 byte
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MFR_MODEL_15_0, i)
                        commandList.Add(Sequoia.MFR_MODEL_15_0)

                        i = Hex2Int(txtMfrModel.Text.Substring(2, 4))   '2 byte
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MFR_MODEL_31_16, i)
                        commandList.Add(Sequoia.MFR_MODEL_31_16)

                        i = Hex2Int(txtMfrModel.Text.Substring(0, 2))   '1 byte
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MFR_MODEL_39_32, i)
                        commandList.Add(Sequoia.MFR_MODEL_39_32)


                End Select
        End Select

    End Sub

    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        ' Opens the help document entry for the MFR info page.
        HelpDocuments.LaunchHelpFile(SequoiaHelpDocuments.MFRInfo)
    End Sub
End Class
