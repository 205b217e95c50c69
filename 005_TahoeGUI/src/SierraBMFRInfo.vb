''' <summary>
''' Shows the manufacturer fields of the device picked in the main window as hex text with an ASCII
''' echo, lets the user edit them, and writes them back. These fields are ID, model, location,
''' revision and two user-data words; the date, serial number and checksums are shown as well.
''' RefreshForm and UpdateRegisters walk the control tree the same way: they descend only into
''' TabControl pages and GroupBox children, and treat every other control as a leaf that maps to one
''' or more registers. The write path queues every touched register, calls WriteRegisterList, then
''' reads the list back, and announces the "SierraB" change so listeners refresh. A self-restarting
''' timer copies the global group/device selection, retitles the window and enables or disables
''' controls from the error-provider state and link status. Closing by the user only hides the
''' window, so the same instance is reused.
''' </summary>
Public Class SierraBMFRInfo
#Region "DESIGN TOOL INTERFACE"
    ''' <summary>
    ''' Maps a leaf control's Name to the register it edits; every CheckBox, RadioButton,
    ''' NumericUpDown and ComboBox reached by the tree walks must have an entry, or the indexer
    ''' throws KeyNotFoundException.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)()
    ''' <summary>
    ''' Keeps VisibleChanged from refreshing before Load has built the dictionary and done its first
    ''' refresh.
    ''' </summary>
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' Bound WithEvents to the main form so its PropertyChanged event reaches RegisterUpdate_Event.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' Copied from GlobalVariables on every refresh and timer tick; -1 means no device is selected,
    ''' and every Board lookup below is skipped or disabled in that case.
    ''' </summary>
    Private SelectedDeviceIndex As Int32 = 0
    Private SelectedGroupIndex As Int32 = 0

    ''' <summary>
    ''' Reacts only to the "SierraB" property name, the same name btnWrite_Click announces, so a
    ''' write here or in another window reloads these fields.
    ''' </summary>
    Private Sub RegisterUpdate_Event(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "SierraB" Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Reloads each time the hidden window is shown again, because edits made elsewhere while it
    ''' was hidden would otherwise be stale.
    ''' </summary>
    Private Sub DesignTool_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Order matters: icon padding is set before any message appears, the dictionary must exist
    ''' before RefreshForm looks controls up, and the timer starts only after the first refresh.
    ''' </summary>
    Private Sub SierraBMFR_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Setting the error icon padding.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        ' The warning provider is padded over ErrorProvider1's container controls, so both
        ' providers place icons on the same controls.
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)

        BuildControlDictionary()
        RefreshForm()
        tmrErrorProvider.Start()
        FormLoaded = True
    End Sub

#Region "BORDER CODE (to remove or minimize flicker)"
    ''' <summary>
    ''' Adds one extra extended-style bit to the base CreateParams each time the window handle is
    ''' created; OR keeps every style the base class already set.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim createParams__1 As CreateParams = MyBase.CreateParams

            createParams__1.ExStyle = (createParams__1.ExStyle Or 33554432)

            Return createParams__1
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Cancels closes that come from the user, such as the title-bar X, so the window is hidden and
    ''' can be shown again. Windows shutdown, Application.Exit and owner closing are let through.
    ''' Hide runs in both cases.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If

        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Writes first, then notifies; the notification makes RegisterUpdate_Event call RefreshForm,
    ''' so the form shows what ReadRegisterList read back.
    ''' </summary>
    Private Sub btnWrite_Click(sender As System.Object, e As System.EventArgs) Handles btnWrite.Click

        UpdateRegisters()

        frmMain.NotifyPropertyChanged("SierraB")
    End Sub

    ''' <summary>
    ''' Reloading discards unsaved edits, so the write-error icon is cleared and the unsaved-edit
    ''' asterisk is removed.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()

        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' The timer is stopped while the handler runs and restarted at its end, so a slow pass cannot
    ''' overlap the next tick.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(sender As System.Object, e As System.EventArgs) Handles tmrErrorProvider.Tick
        tmrErrorProvider.Stop()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            ' In 8-bit mode the stored 7-bit I2C address is shifted left by one for display, e.g.
            ' address 0x20 shows as "0x40"; PadLeft gives at least two digits, e.g. 0x5 shows as
            ' "05".
            If Use8BitAddress Then
                Text = "MFR Info - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Text = "MFR Info - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        CheckWarnings()

        ' The branches are checked in priority order: no device selected, then validation errors,
        ' then a lost link in online mode, then the normal state. A lost link is reported only
        ' when no field has an error.
        If SelectedDeviceIndex = -1 Then
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        Else

            ' Every control is re-enabled so the user can correct the flagged field, but writing
            ' is blocked while any error text is present.
            If CheckErrors() Then
                For Each ctrl As Control In Me.Controls
                    ctrl.Enabled = True
                Next
                btnWrite.Enabled = False
                SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
                btnRefresh.Enabled = True
                SetWarning(btnRefresh, Nothing)

            ElseIf OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
                For Each ctrl As Control In Me.Controls
                    ctrl.Enabled = True
                Next
                btnWrite.Enabled = False
                SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
                btnRefresh.Enabled = False
                SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

            Else
                For Each ctrl As Control In Me.Controls
                    ctrl.Enabled = True
                Next
                SetWarning(btnWrite, Nothing)
                SetWarning(btnRefresh, Nothing)
            End If
        End If
        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Returns True when any leaf control under the form carries ErrorProvider1 text; the per-page
    ''' tab flags are collected only as a side effect.
    ''' </summary>
    Private Function CheckErrors() As Boolean

        Dim error_ As Boolean = False
        Dim tabError As Boolean = False

        For Each controlItem In Me.Controls
            Dim cntrl As Control = controlItem
            CheckErrors(cntrl, error_, tabError)
            controlItem = cntrl
        Next

        Return error_

    End Function

    ''' <summary>
    ''' Recurses through TabControl pages and GroupBox children. formError is shared across the
    ''' whole walk, while each TabPage gets its own pageError, so the page's Tag ends as 1 only if a
    ''' control on that page has an error, and 0 otherwise.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)

        Dim ctrlType = controlItem.GetType

        If ctrlType Is GetType(TabControl) Then
            Dim tabCtrl As TabControl = controlItem

            For Each page As TabPage In tabCtrl.TabPages
                Dim pageError As Boolean = False
                page.Tag = 0

                For Each child As Control In page.Controls
                    CheckErrors(child, formError, pageError)
                Next

                If pageError Then
                    page.Tag = 1
                    ' Also raises the caller's flag, so a tab control nested inside another page
                    ' marks the outer page too.
                    tabError = True
                End If
            Next

        ElseIf ctrlType Is GetType(GroupBox) Then
            Dim groupCtrl As GroupBox = controlItem

            For Each child As Control In groupCtrl.Controls
                CheckErrors(child, formError, tabError)
            Next

        Else
            ' Only leaf controls are checked; error text set directly on a TabControl or GroupBox
            ' is not seen.
            If ErrorProvider1.GetError(controlItem).Length > 0 Then
                tabError = True
                formError = True
            End If
        End If

    End Sub


    Private Sub CheckWarnings()
    End Sub

    Private Sub setWarningIconPadding()
    End Sub
    ''' <summary>
    ''' Recurses into every descendant, not just tab pages and group boxes, placing icons 5 pixels
    ''' right of each control at middle height.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each ctrl As Control In controls
            Provider.SetIconPadding(ctrl, 5)
            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)

            setIconPadding(Provider, ctrl.Controls)
        Next
    End Sub
    ''' <summary>
    ''' Clears both the error and the warning text on the control. DoEvents lets pending UI messages
    ''' run after each control. With clearChildren it recurses into all descendants.
    ''' </summary>
    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)

        SetError(targetControl, "")
        SetWarning(targetControl, "")

        System.Windows.Forms.Application.DoEvents()

        If clearChildren AndAlso targetControl.HasChildren = True Then
            For Each ctrlItem As Control In targetControl.Controls
                ClearMessages(ctrlItem, clearChildren)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Depth-first over every descendant; appends each non-empty message for this provider to the
    ''' caller's list, in control-collection order.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(provider As ErrorProvider, controls As Control.ControlCollection, errors As List(Of String))
        For Each c As Control In controls
            Dim s As String = provider.GetError(c)

            If s.Length > 0 Then
                errors.Add(s)
            End If

            ErrorProviderErrorsList(provider, c.Controls, errors)
        Next
    End Sub
    Private Function GetError(sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function
    Private Sub SetError(sender As Object, errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub
    Private Sub SetWarning(sender As Object, warningString As String)
        WarningProvider.SetError(sender, warningString)
    End Sub
    Private Sub BuildControlDictionary()
    End Sub
#End Region

    ''' <summary>
    ''' Shared by all six editable hex fields. Empty text counts as invalid, and Cancel keeps focus
    ''' in the box until the text holds only hex digits 0-9 or a-f.
    ''' </summary>
    Private Sub txtMfrModel_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtMfrModel.Validating, txtMfrID.Validating, txtMfrLocation.Validating, txtMfrRevision.Validating, txtUserData1.Validating, txtUserData0.Validating
        Dim HexOnly As New System.Text.RegularExpressions.Regex("^[a-fA-F0-9]+$")

        Dim validHex As Boolean = False

        Dim sender_ As TextBox = sender
        If sender_.Text = "" Then
            validHex = False
        Else
            validHex = HexOnly.IsMatch(sender_.Text)
        End If

        If Not validHex Then
            e.Cancel = True
            SetError(sender_, "hexdecimal digits only")
        Else
            SetError(sender_, "")
        End If
    End Sub

    ''' <summary>
    ''' Turns each pair of hex digits into one character, e.g. "4142" becomes "AB". An odd trailing
    ''' digit is ignored ("414" gives "A"), and an empty string gives an empty string.
    ''' </summary>
    Private Function Hex2Ascii(hex As String) As String
        Dim res As New System.Text.StringBuilder(hex.Length \ 2)
        For i As Integer = 0 To hex.Length - 2 Step 2
            res.Append(Chr(Convert.ToByte(hex.Substring(i, 2), 16)))
        Next
        Return res.ToString
    End Function

    ''' <summary>
    ''' Runs only after Validating accepted the text, so it is known to be hex. The text is
    ''' upper-cased, then left-padded with zeros to the field's width: 4 digits for ID and user
    ''' data, 10 for model, and 2 for location and revision. For example, "3f" typed into the ID box
    ''' becomes "003F". PadLeft never shortens, so longer input keeps its length.
    ''' </summary>
    Private Sub txtMfrModel_Validated(sender As Object, e As System.EventArgs) Handles txtMfrModel.Validated, txtMfrID.Validated, txtMfrLocation.Validated, txtMfrRevision.Validated, txtUserData1.Validated, txtUserData0.Validated
        Dim sender_ As TextBox = sender
        sender_.Text = sender_.Text.ToUpper

        Select Case sender_.Name
            Case txtMfrID.Name
                txtMfrID.Text = txtMfrID.Text.PadLeft(4, "0")
                txtMfrIdAsc.Text = Hex2Ascii(txtMfrID.Text)
            Case txtMfrModel.Name
                txtMfrModel.Text = txtMfrModel.Text.PadLeft(10, "0")
                txtMfrModelAsc.Text = Hex2Ascii(txtMfrModel.Text)
            Case txtMfrLocation.Name
                txtMfrLocation.Text = txtMfrLocation.Text.PadLeft(2, "0")
                txtMfrLocationAsc.Text = Hex2Ascii(txtMfrLocation.Text)
            Case txtMfrRevision.Name
                txtMfrRevision.Text = txtMfrRevision.Text.PadLeft(2, "0")
                txtMfrRevisionAsc.Text = Hex2Ascii(txtMfrRevision.Text)
            Case txtUserData0.Name
                txtUserData0.Text = txtUserData0.Text.PadLeft(4, "0")
            Case txtUserData1.Name
                txtUserData1.Text = txtUserData1.Text.PadLeft(4, "0")
        End Select
    End Sub

    ''' <summary>
    ''' Marks unsaved edits. Programmatic text changes made during RefreshForm also fire this
    ''' handler, which is why RefreshForm resets the caption at its end.
    ''' </summary>
    Private Sub txtMfrModel_TextChanged(sender As Object, e As EventArgs) Handles txtMfrModel.TextChanged, txtMfrID.TextChanged, txtMfrLocation.TextChanged, txtMfrRevision.TextChanged, txtUserData1.TextChanged, txtUserData0.TextChanged
        btnWrite.Text = "Write to device*"
    End Sub

#Region "UPDATE CONTROLS FROM REGISTER VALUES"

    ''' <summary>
    ''' Reads MCFG_EN to choose which checksum box to highlight. It then walks the control tree to
    ''' load every field from the selected device. Any exception is swallowed, so a failing lookup
    ''' stops the walk and leaves later controls unchanged.
    ''' </summary>
    Private Sub RefreshForm()

        Dim RegValue As Int32

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        Try
            If SelectedDeviceIndex <> -1 Then
                RegValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MCFG_EN)

                If Use8BitAddress Then
                    Text = "MFR Info - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
                Else
                    Text = "MFR Info - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
                End If

                ' Each control type gets a different read: flags from a register bit, scaled
                ' numbers, combo indexes, and hex strings taken directly from the device's
                ' PageBuffer.
                For Each controlItem As Control In Me.Controls
                    Dim ctrl As Control = controlItem
                    RefreshForm(ctrl)
                Next

                ' A register value of 0 highlights checksum register 0, and any other value
                ' highlights checksum register 1.
                If RegValue = 0 Then
                    txtChecksumRegister0.BackColor = Color.LightGreen
                    txtChecksumRegister1.BackColor = Color.White
                Else
                    txtChecksumRegister0.BackColor = Color.White
                    txtChecksumRegister1.BackColor = Color.LightGreen
                End If

                ' Must come after the walk, because setting the text boxes raised TextChanged and
                ' added the asterisk.
                btnWrite.Text = "Write to device"
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same traversal as CheckErrors and UpdateRegisters: only TabControl and GroupBox are
    ''' descended, and a control inside any other container is treated as a leaf.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)

        Dim ctrlType = controlItem.GetType

        If ctrlType Is GetType(TabControl) Then
            Dim tabCtrl As TabControl = controlItem

            For Each page As TabPage In tabCtrl.TabPages
                For Each child As Control In page.Controls
                    RefreshForm(child)
                Next
            Next

        ElseIf ctrlType Is GetType(GroupBox) Then
            Dim groupCtrl As GroupBox = controlItem

            For Each child As Control In groupCtrl.Controls
                RefreshForm(child)
            Next

        Else

            Dim reg As RegisterClass
            If ctrlType Is GetType(CheckBox) Then
                Dim checkbox_ As CheckBox = controlItem
                reg = ControlDictionary(controlItem.Name)
                checkbox_.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))

            ElseIf ctrlType Is GetType(NumericUpDown) Then
                Dim numericbox_ As NumericUpDown = controlItem
                reg = ControlDictionary(controlItem.Name)

                ' The shown value is raw * Delta + Offset. For example, raw 3 with Delta 0.5 and
                ' Offset 1 shows 2.5. Signed registers are first converted by UInt2Int using the
                ' register's bit length.
                numericbox_.Minimum = reg.Min
                numericbox_.Maximum = reg.Max
                numericbox_.Increment = reg.Delta

                If reg.Signed Then  'Assign a signed value to numeric up/down box.
                    SetValue(numericbox_, (UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), reg.Length) * reg.Delta) + reg.Offset)
                Else
                    SetValue(numericbox_, (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta) + reg.Offset)
                End If

            ElseIf ctrlType Is GetType(ComboBox) Then
                Dim combobox_ As ComboBox = controlItem
                reg = ControlDictionary(controlItem.Name)
                ' The combo's item order must match the register's raw values, because the raw
                ' value is used directly as SelectedIndex.
                combobox_.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)

            ElseIf ctrlType Is GetType(TextBox) Then
                Dim textBox_ As TextBox = controlItem

                Select Case textBox_.Name
                    Case txtMfrID.Name
                        txtMfrID.Text = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(SierraB.MFR_ID.PageIndex, SierraB.MFR_ID.Address)
                        txtMfrIdAsc.Text = Hex2Ascii(txtMfrID.Text)

                    Case txtUserData0.Name
                        txtUserData0.Text = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(SierraB.USER_DATA0.PageIndex, SierraB.USER_DATA0.Address)
                    Case txtUserData1.Name
                        txtUserData1.Text = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(SierraB.USER_DATA1.PageIndex, SierraB.USER_DATA1.Address)
                    Case txtMfrLocation.Name
                        ' Location keeps the PageBuffer string from its third character on, and
                        ' revision keeps only its first two characters.
                        txtMfrLocation.Text = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(SierraB.MFR_LOCATION.PageIndex, SierraB.MFR_LOCATION.Address).Substring(2)
                        txtMfrLocationAsc.Text = Hex2Ascii(txtMfrLocation.Text)

                    Case txtMfrRevision.Name
                        txtMfrRevision.Text = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(SierraB.MFR_REVISION.PageIndex, SierraB.MFR_REVISION.Address).Substring(0, 2)
                        txtMfrRevisionAsc.Text = Hex2Ascii(txtMfrRevision.Text)

                    ' The 10-digit model is built from three registers: the last two digits of the
                    ' 39_32 register, then the 31_16 register, then the 15_0 register.
                    ' UpdateRegisters splits it back at offsets 0, 2 and 6.
                    Case txtMfrModel.Name
                        Dim msb, b1, lsb As String
                        msb = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(SierraB.MFR_MODEL_15_0.PageIndex, SierraB.MFR_MODEL_15_0.Address)
                        b1 = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(SierraB.MFR_MODEL_31_16.PageIndex, SierraB.MFR_MODEL_31_16.Address)
                        lsb = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(SierraB.MFR_MODEL_39_32.PageIndex, SierraB.MFR_MODEL_39_32.Address).Substring(2, 2)
                        txtMfrModel.Text = lsb + b1 + msb
                        txtMfrModelAsc.Text = Hex2Ascii(txtMfrModel.Text)

                    Case txtMfrDate.Name
                        ' Date, serial and EMTP checksum are read only when online with i2cOK
                        ' equal to 2; otherwise they show eight zeros and an empty ASCII echo.
                        If OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 Then
                            Dim msb, lsb As String
                            msb = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(SierraB.MFR_DATE_15_0.PageIndex, SierraB.MFR_DATE_15_0.Address)
                            lsb = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(SierraB.MFR_DATE_31_16.PageIndex, SierraB.MFR_DATE_31_16.Address)
                            ' The 31_16 register's string comes first, so the higher word is on
                            ' the left.
                            txtMfrDate.Text = lsb + msb
                            txtMfrDateAsc.Text = Hex2Ascii(txtMfrDate.Text)
                        Else
                            txtMfrDate.Text = "00000000"
                            txtMfrDateAsc.Text = ""
                        End If
                    Case txtMfrSerial.Name
                        If OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 Then
                            Dim msb, lsb As String
                            msb = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(SierraB.IC_SERIAL_15_0.PageIndex, SierraB.IC_SERIAL_15_0.Address)
                            lsb = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(SierraB.IC_SERIAL_31_16.PageIndex, SierraB.IC_SERIAL_31_16.Address)
                            txtMfrSerial.Text = lsb + msb
                            txtMfrSerialAsc.Text = Hex2Ascii(txtMfrSerial.Text)
                        Else
                            txtMfrSerial.Text = "00000000"
                            txtMfrSerialAsc.Text = ""
                        End If

                    Case txtChecksumEMTP.Name
                        If OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 Then
                            Dim msb, lsb As String
                            msb = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(SierraB.DOWNLOAD_CONFIG_0_CRC_0.PageIndex, SierraB.DOWNLOAD_CONFIG_0_CRC_0.Address)
                            lsb = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(SierraB.DOWNLOAD_CONFIG_0_CRC_1.PageIndex, SierraB.DOWNLOAD_CONFIG_0_CRC_1.Address)
                            txtChecksumEMTP.Text = lsb + msb
                        Else
                            txtChecksumEMTP.Text = "00000000"
                        End If

                    Case txtChecksumRegister0.Name
                        ' Both register checksums are computed from the buffered register values
                        ' for CONFIG0 and CONFIG1, not read from a single register.
                        Dim cSum As List(Of String) = GenerateSierraBChecksumArray(SelectedGroupIndex, SelectedDeviceIndex, SierraBChecksumEnum.CONFIG0)
                        txtChecksumRegister0.Text = Checksum(cSum)

                    Case txtChecksumRegister1.Name
                        Dim cSum As List(Of String) = GenerateSierraBChecksumArray(SelectedGroupIndex, SelectedDeviceIndex, SierraBChecksumEnum.CONFIG1)
                        txtChecksumRegister1.Text = Checksum(cSum)

                End Select

                ' Loaded values replace the user's input, so any leftover validation error on the
                ' box is cleared.
                SetError(textBox_, "")
            End If
        End If
    End Sub

#End Region
#Region "UPDATE REGISTER VALUES FROM CONTROLS"

    ''' <summary>
    ''' The write runs first; the read-back runs only if the write returned 0. A result of -1 is
    ''' reported as a USB problem, and any other non-zero result as an I2C interruption. The message
    ''' sits on the Write button until Refresh clears it.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim commandList As New List(Of RegisterClass)
        Dim status As Int32

        For Each controlItem As Control In Me.Controls
            Dim ctrlItem As Control = controlItem
            UpdateRegisters(ctrlItem, commandList)
        Next

        ' commandList holds every register touched by the walk, in walk order, so only those
        ' registers are sent and read back.
        status = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)

        If status = 0 Then
            status = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        End If

        If status = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf status = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

    End Sub

    ''' <summary>
    ''' For each leaf control, the new value is passed to UpdateRegisterValue and the register is
    ''' queued in commandList. Text boxes not named in the Select, such as date, serial and
    ''' checksums, are never written.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim ctrlType = controlItem.GetType
        Dim reg As RegisterClass

        If ctrlType Is GetType(TabControl) Then
            Dim tabCtrl As TabControl = controlItem

            For Each page As TabPage In tabCtrl.TabPages
                For Each child As Control In page.Controls
                    UpdateRegisters(child, commandList)
                Next
            Next

        ElseIf ctrlType Is GetType(GroupBox) Then
            Dim groupCtrl As GroupBox = controlItem

            For Each child As Control In groupCtrl.Controls
                UpdateRegisters(child, commandList)
            Next

        Else

            If ctrlType Is GetType(RadioButton) Then
                Dim radioButton_ As RadioButton
                Dim name As String = controlItem.Name
                reg = ControlDictionary(controlItem.Name)
                commandList.Add(reg)

                radioButton_ = controlItem
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Bln2Int(radioButton_.Checked))

            ElseIf ctrlType Is GetType(CheckBox) Then
                Dim checkbox_ As CheckBox
                Dim name As String = controlItem.Name
                reg = ControlDictionary(controlItem.Name)
                commandList.Add(reg)

                checkbox_ = controlItem
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Bln2Int(checkbox_.Checked))

            ElseIf ctrlType Is GetType(NumericUpDown) Then
                Dim numericbox_ As NumericUpDown = controlItem
                reg = ControlDictionary(controlItem.Name)
                commandList.Add(reg)

                ' Reverses the display scaling, raw = (shown - Offset) / Delta. For example, 2.5
                ' with Offset 1 and Delta 0.5 gives 3. Assigning the Single to Int32 rounds to the
                ' nearest integer. A negative result is converted to its unsigned form within the
                ' register's bit length.
                Dim RegValue As Int32 = (CSng(numericbox_.Value) - reg.Offset) / reg.Delta
                If RegValue < 0 Then
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Int2UInt(RegValue, reg.Length))
                Else
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, RegValue)
                End If

            ElseIf ctrlType Is GetType(ComboBox) Then
                Dim combobox_ As ComboBox = controlItem
                reg = ControlDictionary(controlItem.Name)
                commandList.Add(reg)
                ' The selected item's index is written as the raw register value, the inverse of
                ' the read in RefreshForm.
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, combobox_.SelectedIndex)

            ElseIf ctrlType Is GetType(TextBox) Then

                Dim textbox_ As TextBox = controlItem
                Dim value As Int32

                Select Case textbox_.Name

                    Case txtMfrID.Name
                        value = Hex2Int(txtMfrID.Text)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MFR_ID, value)
                        commandList.Add(SierraB.MFR_ID)

                    Case txtUserData0.Name
                        value = Hex2Int(txtUserData0.Text)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.USER_DATA0, value)
                        commandList.Add(SierraB.USER_DATA0)

                    Case txtUserData1.Name
                        value = Hex2Int(txtUserData1.Text)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.USER_DATA1, value)
                        commandList.Add(SierraB.USER_DATA1)

                    Case txtMfrLocation.Name
                        value = Hex2Int(txtMfrLocation.Text)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MFR_LOCATION, value)
                        commandList.Add(SierraB.MFR_LOCATION)

                    Case txtMfrRevision.Name
                        value = Hex2Int(txtMfrRevision.Text)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MFR_REVISION, value)
                        commandList.Add(SierraB.MFR_REVISION)

                    ' Relies on the 10-digit padding from Validated. For example, "0123456789"
                    ' sends "6789" to the 15_0 register, "2345" to 31_16 and "01" to 39_32; digits
                    ' past the tenth are not sent.
                    Case txtMfrModel.Name
                        value = Hex2Int(txtMfrModel.Text.Substring(6, 4))
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MFR_MODEL_15_0, value)
                        commandList.Add(SierraB.MFR_MODEL_15_0)

                        value = Hex2Int(txtMfrModel.Text.Substring(2, 4))
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MFR_MODEL_31_16, value)
                        commandList.Add(SierraB.MFR_MODEL_31_16)

                        value = Hex2Int(txtMfrModel.Text.Substring(0, 2))
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MFR_MODEL_39_32, value)
                        commandList.Add(SierraB.MFR_MODEL_39_32)
                End Select

            End If
        End If


    End Sub
#End Region

    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        ' Opens the help document registered for this window.
        LaunchHelpFile(SierraBHelpDocuments.MFRInfo)
    End Sub
End Class
