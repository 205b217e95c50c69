' Shows and edits the manufacturer-info fields of the device selected in the main window. Hex
' strings come from the device's page buffer into text boxes, each with an ASCII preview. Edits
' are checked as hex, written back as a register list, and then read back. Load builds the
' name-to-register map, fills the fields and starts a self-restarting timer. Each tick copies the
' global group and device selection into this form's indices and enables or blocks writing. A
' write then raises a "Sierra" change through the main form, and this form's handler for that
' change refreshes the fields, so the checksum boxes are recomputed.
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Public Class SierraMFRInfo
    ''' <summary>
    ''' Maps a control's Name to the register it edits. The recursive refresh and update walks index
    ''' this by Name for CheckBox, NumericUpDown, ComboBox and RadioButton controls, and the
    ''' Dictionary indexer throws KeyNotFoundException for a name with no entry.
    ''' </summary>
    Dim ControlDictionary As Dictionary(Of String, RegisterClass) = New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Set only at the very end of Load, so the first VisibleChanged does not refresh before the
    ''' control map is built.
    ''' </summary>
    Dim FormLoaded As Boolean = False

    ''' <summary>
    ''' WithEvents on the main form lets the handler below subscribe to its PropertyChanged event;
    ''' the field is bound when this form is constructed.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' Only the "Sierra" property name triggers a reload; every other change on the main form is
    ''' ignored. The write button raises this name after writing.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "Sierra" Then
            RefreshForm()
        End If
    End Sub


    ''' <summary>
    ''' The form is hidden rather than closed, so device values may change while it is hidden; each
    ''' reshow after Load reloads them.
    ''' </summary>
    Private Sub DesignTool_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If

    End Sub

    ''' <summary>
    ''' Order matters here: icons are padded before any message can appear, the map is built before
    ''' RefreshForm looks names up, and the timer starts after the first fill. FormLoaded is set
    ''' last.
    ''' </summary>
    Private Sub SierraMFR_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        ' The warning provider is padded over the same control collection as ErrorProvider1, so
        ' both icon sets line up at the same place on each control.
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        ' errWriteButton is a third provider, used only for the outcome of a write on the write
        ' button.
        errWriteButton.SetIconPadding(btnWrite, 5)

        BuildControlDictionary()
        RefreshForm()
        tmrErrorProvider.Start()
        FormLoaded = True
    End Sub

    ''' <summary>
    ''' Windows Forms reads CreateParams when it creates the window handle, so the extra
    ''' extended-style bit ORed in below takes effect only at handle creation.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Cancels any close that is not a Windows shutdown, an application exit or an owner close,
    ''' then always hides. A user close therefore keeps this instance and its state, and the form
    ''' can be shown again later.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(e As System.Windows.Forms.FormClosingEventArgs)
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso
           e.CloseReason <> CloseReason.ApplicationExitCall AndAlso
           e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If

        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Writes first and raises the change afterwards, so the refresh that follows computes the
    ''' checksums from the updated buffer.
    ''' </summary>
    Private Sub btnWrite_Click(sender As System.Object, e As System.EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("Sierra") 'Update the Checksum
    End Sub

    ''' <summary>
    ''' Reloads the fields, then clears any earlier write result and the asterisk. The button text
    ''' is reset here as well because RefreshForm exits early, without resetting it, when no device
    ''' is selected.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' Acts as a polling loop. Stopping at entry and restarting at the end means a slow tick cannot
    ''' overlap the next one. The branches run in priority order: no device, field errors, lost
    ''' communication while online, and normal.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(sender As System.Object, e As System.EventArgs) Handles tmrErrorProvider.Tick
        tmrErrorProvider.Stop()

        ' These copies are the indices that RefreshForm and UpdateRegisters use later.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            ' The stored address is doubled, one bit shift left, for 8-bit display. For example,
            ' 0x20 shows as "0x40". PadLeft keeps at least two digits, so 0x5 shows as "0x05".
            If GlobalVariables.Use8BitAddress Then
                Me.Text = "MFR Info" & " - " & "0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "MFR Info" & " - " & "0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        CheckWarnings()   'So we can display tabs in orange and text in Yellow

        ' The -1 check comes first because the later branch indexes Board.Group(...).Device with
        ' SelectedDeviceIndex.
        If SelectedDeviceIndex = -1 Then
            'no call to checkIC_ID: board offline or device unplugged
            'disable all the input fields
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = False
            Next

            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")

        ElseIf CheckErrors() Then
            'at least one field on the form is outside of valid range (or improperly formatted), disable writing to the device
            For Each ctrl As Control In Me.Controls
                ' All controls are re-enabled first because an earlier tick may have disabled them
                ' all. Only the write button is then blocked while any field carries a validation
                ' error.
                ctrl.Enabled = True 'Enable everything
            Next

            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
        ElseIf GlobalVariables.OnLineMode And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True 'Enable everything
            Next

            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            'Everything is on Normal siturarion, clear the msg
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True 'Enable everything
            Next

            ' Setting Nothing removes the warning icon and its tooltip.
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If

        ' Restarting here, after all state is set, is what keeps the polling going.
        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' The ByRef flags gather results across the whole recursive walk, and only the form-level flag
    ''' is returned to the caller.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        'returns true if error(s) are detected in the input fields or within the CheckErrors procedure
        Dim formError As Boolean = False
        Dim tabError As Boolean = False

        For Each ctrlItem As Control In Me.Controls
            CheckErrors(ctrlItem, formError, tabError)
        Next

        Return formError
    End Function

    ''' <summary>
    ''' Recurses into TabControl pages and GroupBoxes. Any other control counts as an error when
    ''' ErrorProvider1 holds non-empty text for it. Select Case on GetType matches exact types only,
    ''' so the children of a subclass of TabControl or GroupBox are not walked.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Select Case controlItem.GetType
            Case GetType(TabControl)
                Dim tabItem As TabControl = DirectCast(controlItem, TabControl)
                For Each page As TabPage In tabItem.TabPages
                    ' Each page gets its own flag instead of tabError, so an error on one page
                    ' does not mark another. Tag is reset to 0 on every pass, so the mark always
                    ' reflects the latest check.
                    Dim pageError As Boolean = False                ' check all TabPages - if any errors exist, turn the tab text red
                    page.Tag = 0

                    For Each ctrlItem As Control In page.Controls
                        CheckErrors(ctrlItem, formError, pageError)
                    Next

                    If pageError Then
                        page.Tag = 1
                        ' A page error also raises the caller's flag, so nested tab controls
                        ' propagate their marks upward.
                        tabError = True
                    End If
                Next

            Case GetType(GroupBox)
                Dim groupItem As GroupBox = DirectCast(controlItem, GroupBox)
                For Each ctrlItem As Control In groupItem.Controls
                    CheckErrors(ctrlItem, formError, tabError)
                Next
            Case Else
                'check input fields for errors
                If ErrorProvider1.GetError(controlItem).Length > 0 Then
                    tabError = True
                    formError = True
                End If
        End Select
    End Sub

    Private Sub CheckWarnings()
        '------------------------------------------------
        '       There are No warnings on this page
        '------------------------------------------------
    End Sub

    Private Sub setWarningIconPadding()
        '------------------------------------------------
        '       There is No Need to set Iconpadding on this page
        '------------------------------------------------
    End Sub

    ''' <summary>
    ''' Recurses into every descendant. TabControl.Controls holds the TabPages, so controls inside
    ''' tabs and group boxes also get padding 5 and middle-right alignment.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        'sets the icon to display on the right edge, middle of each control with appropriate padding
        For Each item As Control In controls
            Provider.SetIconPadding((item), 5)
            Provider.SetIconAlignment((item), ErrorIconAlignment.MiddleRight)
            'recursively call itself for any control with children
            setIconPadding(Provider, item.Controls)
        Next
    End Sub

    ''' <summary>
    ''' Clears both error and warning text for the control. DoEvents lets the icon removal paint at
    ''' once, and with clearChildren set the whole subtree is cleared depth first.
    ''' </summary>
    Private Sub ClearMessages(ByRef targetControl As Control, Optional clearChildren As Boolean = False)
        SetError(targetControl, "")
        SetWarning(targetControl, "")
        Application.DoEvents()

        If clearChildren AndAlso targetControl.HasChildren Then
            For Each child As Control In targetControl.Controls
                ClearMessages(child, clearChildren)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Walks depth first, parent before children, and appends non-empty texts to the caller's list
    ''' without clearing it, so a reused list keeps its earlier entries.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, errors As List(Of String))
        'Populates Errors with all ErrorProvider Errors in Controls
        Dim errorText As String

        For Each item As Control In controls
            errorText = provider.GetError(item)
            If errorText.Length > 0 Then
                errors.Add(errorText)
            End If
            ErrorProviderErrorsList(provider, item.Controls, errors)
        Next
    End Sub

    ''' <summary>
    ''' These wrappers keep input-validation messages on ErrorProvider1 and state messages on
    ''' WarningProvider. CheckErrors looks only at ErrorProvider1.
    ''' </summary>
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub

    ''' <summary>
    ''' WarningProvider is an ErrorProvider, so an empty string or Nothing removes its icon.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(sender, warningString)
    End Sub

    ''' <summary>
    ''' Both indices start at 0 and are overwritten from GlobalVariables on each refresh and tick. A
    ''' device index of -1 means no device is selected.
    ''' </summary>
    Dim SelectedDeviceIndex As Integer = 0
    Dim SelectedGroupIndex As Integer = 0

    Private Sub BuildControlDictionary()
        'List the control name and appropriate register for each field.
        '------------------------------------------------
        '       There are no registers on this page
        '------------------------------------------------
    End Sub

    ''' <summary>
    ''' One handler validates all six editable hex fields. Empty text is invalid, and the regex,
    ''' anchored at both ends, accepts only one or more hex digits: "1A2f" passes, while "1G" and
    ''' "12 " fail. Cancel keeps focus in the box, and the error text set here is what the timer's
    ''' CheckErrors finds to block writing.
    ''' </summary>
    Private Sub txtMfrModel_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtMfrModel.Validating, txtMfrLocation.Validating, txtMfrID.Validating, txtUserData1.Validating, txtUserData0.Validating, txtMfrRevision.Validating
        Dim regexp As New Regex("^[a-fA-F0-9]+$")
        Dim txt As TextBox = DirectCast(sender, TextBox)

        Dim validInput As Boolean = False

        If txt.Text = "" Then
            validInput = False
        Else
            validInput = regexp.IsMatch(txt.Text)
        End If

        If Not validInput Then
            e.Cancel = True
            SetError(txt, "hexdecimal digits only")
        Else
            SetError(txt, "")
        End If
    End Sub

    ''' <summary>
    ''' Turns each pair of hex digits into a byte and appends Chr of it. For example, "4142" becomes
    ''' "AB". An odd final digit is skipped, so "414" gives "A", and a non-hex pair makes
    ''' Convert.ToByte throw FormatException.
    ''' </summary>
    Private Function Hex2Ascii(ByVal hex As String) As String
        Dim builder As New System.Text.StringBuilder(hex.Length \ 2)
        For i As Integer = 0 To hex.Length - 2 Step 2
            builder.Append(Chr(Convert.ToByte(hex.Substring(i, 2), 16)))
        Next
        Return builder.ToString()
    End Function


    ''' <summary>
    ''' Runs only after Validating passed, so the text is hex here. Each field is uppercased, then
    ''' left-padded to a fixed width: 4 digits for the ID and user data, 10 for the model, and 2 for
    ''' location and revision. PadLeft only lengthens, never shortens, and each assignment raises
    ''' TextChanged again.
    ''' </summary>
    Private Sub txtMfrModel_Validated(sender As Object, e As System.EventArgs) Handles txtMfrModel.Validated, txtMfrLocation.Validated, txtMfrID.Validated, txtUserData1.Validated, txtUserData0.Validated, txtMfrRevision.Validated
        Dim validated As TextBox = DirectCast(sender, TextBox)
        validated.Text = validated.Text.ToUpper()

        Select Case validated.Name
            Case txtMfrID.Name
                txtMfrID.Text = txtMfrID.Text.PadLeft(4, "0")
                txtMfrIdAsc.Text = Hex2Ascii(txtMfrID.Text)
            Case txtMfrModel.Name
                ' The 10-digit model width is what UpdateRegisters relies on when it cuts the text
                ' at positions 0, 2 and 6.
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
    ''' The asterisk marks unsaved edits. It also fires when RefreshForm assigns text in code, which
    ''' is why RefreshForm resets the button text at its end.
    ''' </summary>
    Private Sub txtMfrModel_TextChanged(sender As Object, e As System.EventArgs) Handles txtMfrModel.TextChanged, txtMfrLocation.TextChanged, txtMfrID.TextChanged, txtUserData1.TextChanged, txtUserData0.TextChanged, txtMfrRevision.TextChanged
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Does nothing when no device is selected. Otherwise it updates the title, walks every control
    ''' to load its value from the device buffer, and then highlights one checksum box.
    ''' </summary>
    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex = -1 Then
            Exit Sub
        End If
        'scroll through form, updating GUI fields with register values
        Dim MCFG_EN_Rev As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.MCFG_EN)
        If GlobalVariables.Use8BitAddress Then
            Me.Text = "MFR Info" & " - " & "0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
        Else
            Me.Text = "MFR Info" & " - " & "0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If

        For Each ctrlItem As Control In Me.Controls
            RefreshForm(ctrlItem)
        Next
        If MCFG_EN_Rev = 0 Then
            txtChecksumRegister0.BackColor = Color.LightGreen
            txtChecksumRegister1.BackColor = Color.White
        Else
            txtChecksumRegister0.BackColor = Color.White
            txtChecksumRegister1.BackColor = Color.LightGreen
        End If
        ' Comes last because the text assignments during the walk set the asterisk through
        ' TextChanged.
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' Dispatches on the exact runtime type. TextBoxes are matched by Name to strings read from
    ''' PageBuffer. Every TextBox, listed or not, ends with its error cleared, so values loaded from
    ''' the device remove any red X left from an earlier edit.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control) 'recursive sub
        Dim TypeOfControl As Type = controlItem.GetType
        Dim reg As RegisterClass
        Select Case TypeOfControl
            Case GetType(TabControl)
                Dim tabItem As TabControl = DirectCast(controlItem, TabControl)
                For Each page As TabPage In tabItem.TabPages
                    For Each ctrlItem As Control In page.Controls
                        RefreshForm(ctrlItem)
                    Next
                Next
            Case GetType(GroupBox)
                Dim groupItem As GroupBox = DirectCast(controlItem, GroupBox)
                For Each ctrlItem As Control In groupItem.Controls
                    RefreshForm(ctrlItem)
                Next
            Case GetType(CheckBox)
                Dim checkItem As CheckBox = DirectCast(controlItem, CheckBox)
                reg = ControlDictionary(controlItem.Name)
                checkItem.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))

            Case GetType(NumericUpDown)
                Dim numItem As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                reg = ControlDictionary(controlItem.Name)

                ' Minimum, Maximum and Increment are set before the value. The value shown is raw
                ' times Delta plus Offset: raw 3 with Delta 0.5 and Offset 1 gives 2.5. Signed
                ' registers pass the raw value through UInt2Int with the register length first.
                numItem.Minimum = reg.Min
                numItem.Maximum = reg.Max
                numItem.Increment = reg.Delta

                If reg.Signed Then
                    SetValue(numItem, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), reg.Length) * reg.Delta + reg.Offset)
                Else
                    SetValue(numItem, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta + reg.Offset)
                End If


            Case GetType(ComboBox)
                Dim itmItem As ComboBox = DirectCast(controlItem, ComboBox)
                reg = ControlDictionary(controlItem.Name)
                ' The combo index is the raw register value itself.
                itmItem.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
            Case GetType(TextBox)
                Dim txtItem As TextBox = DirectCast(controlItem, TextBox)
                Select Case controlItem.Name
                    Case txtMfrID.Name
                        txtMfrID.Text = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(Sierra.MFR_ID.PageIndex, Sierra.MFR_ID.Address)
                        txtMfrIdAsc.Text = Hex2Ascii(txtMfrID.Text)
                    Case txtUserData0.Name
                        txtUserData0.Text = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(Sierra.USER_DATA0.PageIndex, Sierra.USER_DATA0.Address)
                    Case txtUserData1.Name
                        txtUserData1.Text = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(Sierra.USER_DATA1.PageIndex, Sierra.USER_DATA1.Address)
                    Case txtMfrLocation.Name
                        ' Location keeps the buffered word from character 2 on, while revision
                        ' keeps its first two characters. With a buffered "1234", location shows
                        ' "34" and revision shows "12".
                        txtMfrLocation.Text = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(Sierra.MFR_LOCATION.PageIndex, Sierra.MFR_LOCATION.Address).Substring(2)
                        txtMfrLocationAsc.Text = Hex2Ascii(txtMfrLocation.Text)
                    Case txtMfrRevision.Name
                        txtMfrRevision.Text = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(Sierra.MFR_REVISION.PageIndex, Sierra.MFR_REVISION.Address).Substring(0, 2)
                        txtMfrRevisionAsc.Text = Hex2Ascii(txtMfrRevision.Text)
                    Case txtMfrModel.Name
                        ' The model is built high to low from three words. H is two characters
                        ' taken at index 2 of the 39_32 word. For example, H word "0041", M "4243"
                        ' and L "4445" give "4142434445", whose ASCII is "ABCDE".
                        Dim L As String = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(Sierra.MFR_MODEL_15_0.PageIndex, Sierra.MFR_MODEL_15_0.Address)
                        Dim M As String = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(Sierra.MFR_MODEL_31_16.PageIndex, Sierra.MFR_MODEL_31_16.Address)
                        Dim H As String = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(Sierra.MFR_MODEL_39_32.PageIndex, Sierra.MFR_MODEL_39_32.Address).Substring(2, 2)
                        txtMfrModel.Text = H & M & L
                        txtMfrModelAsc.Text = Hex2Ascii(txtMfrModel.Text)
                    Case txtMfrDate.Name
                        ' Date, serial and the EMTP checksum are read from the buffer only when
                        ' online and i2cOK equals 2. Otherwise they show eight zeros, and the
                        ' ASCII box, where there is one, is empty. Both sides of And are
                        ' evaluated.
                        If GlobalVariables.OnLineMode And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 Then
                            Dim L As String = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(Sierra.MFR_DATE_15_0.PageIndex, Sierra.MFR_DATE_15_0.Address)
                            Dim H As String = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(Sierra.MFR_DATE_31_16.PageIndex, Sierra.MFR_DATE_31_16.Address)
                            ' The high word comes first, so "4142" and "4344" join as "41424344".
                            txtMfrDate.Text = H & L
                            txtMfrDateAsc.Text = Hex2Ascii(txtMfrDate.Text)
                        Else
                            txtMfrDate.Text = "00000000"
                            txtMfrDateAsc.Text = ""
                        End If
                    Case txtMfrSerial.Name
                        If GlobalVariables.OnLineMode And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 Then
                            Dim L As String = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(Sierra.IC_SERIAL_15_0.PageIndex, Sierra.IC_SERIAL_15_0.Address)
                            Dim H As String = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(Sierra.IC_SERIAL_31_16.PageIndex, Sierra.IC_SERIAL_31_16.Address)
                            txtMfrSerial.Text = H & L
                            txtMfrSerialAsc.Text = Hex2Ascii(txtMfrSerial.Text)
                        Else
                            txtMfrSerial.Text = "00000000"
                            txtMfrSerialAsc.Text = ""
                        End If

                    Case txtChecksumEMTP.Name
                        If GlobalVariables.OnLineMode And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 Then
                            Dim L As String = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(Sierra.DOWNLOAD_CONFIG_0_CRC_0.PageIndex, Sierra.DOWNLOAD_CONFIG_0_CRC_0.Address)
                            Dim H As String = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(Sierra.DOWNLOAD_CONFIG_0_CRC_1.PageIndex, Sierra.DOWNLOAD_CONFIG_0_CRC_1.Address)

                            txtChecksumEMTP.Text = H & L
                        Else
                            txtChecksumEMTP.Text = "00000000"
                        End If
                    Case txtChecksumRegister0.Name
                        ' Each register checksum box is computed from the list built for set index
                        ' 0 or 1.
                        Dim load As List(Of String) = GenerateSierraChecksumArray(SelectedGroupIndex, SelectedDeviceIndex, 0)
                        txtChecksumRegister0.Text = Checksum(load)

                    Case txtChecksumRegister1.Name
                        Dim load As List(Of String) = GenerateSierraChecksumArray(SelectedGroupIndex, SelectedDeviceIndex, 1)
                        txtChecksumRegister1.Text = Checksum(load)

                End Select
                SetError(txtItem, "")

        End Select
    End Sub

    ''' <summary>
    ''' The walk updates the buffered value of each register it meets and collects those registers.
    ''' The list is then written, and read back only when the write returned 0. A result of -1 gives
    ''' the USB message and any other non-zero result the I2C message, and the message stays on the
    ''' button until a refresh or a successful write.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim commandList As New List(Of RegisterClass)
        Dim DeviceWriteResult As Integer


        For Each ctrlItem As Control In Me.Controls
            UpdateRegisters(ctrlItem, commandList)
        Next

        DeviceWriteResult = UsbCommandModule.WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)

        If DeviceWriteResult = 0 Then
            DeviceWriteResult = UsbCommandModule.ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        End If

        If DeviceWriteResult = 0 Then
            errWriteButton.SetError(btnWrite, "")
        Else
            If DeviceWriteResult = -1 Then
                errWriteButton.SetError(btnWrite, "Check USB cable connections.")
            Else
                errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Register order in commandList follows the order of the control tree.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass)) 'recursive sub
        'value = (Input - Offset) / delta

        Dim combinedValue As Integer
        Dim TypeOfControl As Type = controlItem.GetType
        Dim reg As RegisterClass

        Select Case TypeOfControl
            Case GetType(TabControl)
                Dim tabItem As TabControl = DirectCast(controlItem, TabControl)
                For Each page As TabPage In tabItem.TabPages
                    For Each ctrlItem As Control In page.Controls
                        UpdateRegisters(ctrlItem, commandList)
                    Next
                Next
            Case GetType(GroupBox)
                Dim groupItem As GroupBox = DirectCast(controlItem, GroupBox)
                For Each ctrlItem As Control In groupItem.Controls
                    UpdateRegisters(ctrlItem, commandList)
                Next
            Case GetType(RadioButton)
                Dim selectedButton As String = controlItem.Name
                reg = ControlDictionary(controlItem.Name)
                commandList.Add(reg)
                Dim radioItem As RadioButton = DirectCast(controlItem, RadioButton)
                ' Booleans become register values through Bln2Int, both here for radio buttons and
                ' below for check boxes.
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Bln2Int(radioItem.Checked))
            Case GetType(CheckBox)
                Dim selectedButton As String = controlItem.Name
                reg = ControlDictionary(controlItem.Name)
                commandList.Add(reg)
                Dim checkItem As CheckBox = DirectCast(controlItem, CheckBox)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Bln2Int(checkItem.Checked))
            Case GetType(NumericUpDown)
                reg = ControlDictionary(controlItem.Name)
                commandList.Add(reg)
                ' This reverses the display scaling: (value - Offset) / Delta. The implicit
                ' conversion to Integer rounds, so 2.5 with Offset 1 and Delta 0.5 gives 3.
                ' Negative results pass through Int2UInt with the register length.
                Dim intermediate_Value As Integer = (Convert.ToSingle(DirectCast(controlItem, NumericUpDown).Value) - reg.Offset) / reg.Delta
                If intermediate_Value < 0 Then
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Int2UInt(intermediate_Value, reg.Length))
                Else
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, intermediate_Value)
                End If
            Case GetType(ComboBox)
                reg = ControlDictionary(controlItem.Name)
                commandList.Add(reg)
                Dim itmItem As ComboBox = DirectCast(controlItem, ComboBox)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, itmItem.SelectedIndex)
            Case GetType(TextBox)
                ' Only the six editable hex boxes are matched. Date, serial, checksum and ASCII
                ' boxes fall through and are never written.
                Select Case DirectCast(controlItem, TextBox).Name
                    Case txtMfrID.Name
                        combinedValue = Hex2Int(txtMfrID.Text)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.MFR_ID, combinedValue)
                        commandList.Add(Sierra.MFR_ID)
                    Case txtUserData0.Name
                        combinedValue = Hex2Int(txtUserData0.Text)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.USER_DATA0, combinedValue)
                        commandList.Add(Sierra.USER_DATA0)
                    Case txtUserData1.Name
                        combinedValue = Hex2Int(txtUserData1.Text)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.USER_DATA1, combinedValue)
                        commandList.Add(Sierra.USER_DATA1)
                    Case txtMfrLocation.Name
                        combinedValue = Hex2Int(txtMfrLocation.Text)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.MFR_LOCATION, combinedValue)
                        commandList.Add(Sierra.MFR_LOCATION)
                    Case txtMfrRevision.Name
                        combinedValue = Hex2Int(txtMfrRevision.Text)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.MFR_REVISION, combinedValue)
                        commandList.Add(Sierra.MFR_REVISION)
                    Case txtMfrModel.Name
                        ' This is the inverse of the refresh assembly. From "4142434445",
                        ' characters 6 to 9 give 0x4445 for bits 15_0, characters 2 to 5 give
                        ' 0x4243 for 31_16, and characters 0 to 1 give 0x41 for 39_32.
                        combinedValue = Hex2Int(txtMfrModel.Text.Substring(6, 4))
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.MFR_MODEL_15_0, combinedValue)
                        commandList.Add(Sierra.MFR_MODEL_15_0)

                        combinedValue = Hex2Int(txtMfrModel.Text.Substring(2, 4))
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.MFR_MODEL_31_16, combinedValue)
                        commandList.Add(Sierra.MFR_MODEL_31_16)

                        combinedValue = Hex2Int(txtMfrModel.Text.Substring(0, 2))
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.MFR_MODEL_39_32, combinedValue)
                        commandList.Add(Sierra.MFR_MODEL_39_32)

                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Opens the MFR Info entry from the Sierra help documents.
    ''' </summary>
    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(SierraHelpDocuments.MFRInfo)
    End Sub
End Class
