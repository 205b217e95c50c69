Imports System.ComponentModel
Imports TahoeGUI.UsbCommandModule
Imports TahoeGUI.SierraBRegisterModule
Imports System.Drawing.Drawing2D
Imports System.Math

Public Class SierraBPMBusConfiguration
    'Create dictionary object that will hold the controls on the tabs. (Name of the control, register object)
    Dim ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' RefreshForm looks up ControlDictionary, and the combo handler marks edits. Both must wait
    ''' until Load has built the dictionary.
    ''' </summary>
    Dim FormLoaded As Boolean = False
    Public WithEvents RegisterUpdate As MainForm = frmMain 'ALLOWS FORM TO WATCH FOR CHANGES IN SELECTED INDEX
    Dim SelectedDeviceIndex As Integer = 0
    Dim SelectedGroupIndex As Integer = 0
    Dim lstTabAPages As New List(Of TabPage) 'LIST OF PAGES TO BE DISPLAYED ON THE TABCONTROL
    Dim lstTabBPages As New List(Of TabPage) 'LIST OF PAGES TO BE DISPLAYED ON THE TABCONTROL

    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' btnWrite_Click passes this same name after a write.
        If e.PropertyName = "SierraB" Then
            'If there is a change from the Main Window, update this window's form using the new SelectedIndex
            RefreshForm()
        End If
    End Sub

    Private Sub SierraBOnOffSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Re-reads the device every time the hidden form is shown again.
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub

    Private Sub SierraBOnOffSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'SETUP ICON SPACING FOR ERROR PROVIDERS
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        ' Both providers use this form as their container, so the same control tree is padded for
        ' each.
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)

        'SETUP TABCONTROL PAGES
        tbcPMBus.DrawMode = TabDrawMode.OwnerDrawFixed

        'BUILD DICTIONARY OF CONTROLS
        BuildControlDictionary()

        'MOVE CONTROL SETTINGS ONTO FORM
        RefreshForm()

        'START THE TICK EVENT ON THE ERROR PROVIDER
        tmrErrorProvider.Start()
        FormLoaded = True
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' &H2000000 is WS_EX_COMPOSITED. It paints the form and all its children
            ' double-buffered, which keeps the once-per-tick tab redraw from flickering.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    'CALLED BY THE OnClosing EVENT OF THE PARENT FORM
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso _
           e.CloseReason <> CloseReason.ApplicationExitCall AndAlso _
           e.CloseReason <> CloseReason.FormOwnerClosing Then
            ' Ordinary closes are cancelled and the form is only hidden. The instance then
            ' survives, and Load, with its one-time dictionary build, does not run again.
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    'CLOSE THE FORM
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    'SEND CHANGES TO GUI
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        'GET VALUES FROM TAHOE 
        UpdateRegisters()

        'FIRE OFF AN EVENT SO OTHER WINDOWS KNOW THAT THIS WINDOW WAS CHANGED 
        frmMain.NotifyPropertyChanged("SierraB")
    End Sub

    'READ VALUES FROM GUI AND RETURN TO ORIGINAL STATE
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    'DRAW TABHEADERS WITH CORRECT COLORS AND FONTS
    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles tbcPMBus.DrawItem
        'https://www.dreamincode.net/forums/topic/136588-drawing-different-tabs-with-different-fonts-in-design-time/
        Dim tabCtl As TabControl = DirectCast(sender, TabControl)
        Dim g As Graphics = e.Graphics
        'Get the item from the collection.
        Dim _Font As Font = tabCtl.Font
        Dim _Brush As New SolidBrush(Color.Black)
        'Create something for the tab caption:
        Dim _TabRect As RectangleF = CType(tabCtl.GetTabRect(e.Index), RectangleF)

        If tabCtl.SelectedIndex = e.Index Then
            _Font = New Font(_Font, FontStyle.Bold)
            _Brush.Color = Color.Blue
        Else
            _Font = New Font(_Font, FontStyle.Regular)
        End If
        ' Tag is set to 1 by CheckErrors when any control on the page has an error. That page's
        ' header text is then drawn red.
        If tbcPMBus.TabPages(e.Index).Tag > 0 Then
            _Brush.Color = Color.Red
        End If
        ''Draw some text:
        Dim _StringFlags As New StringFormat()
        _StringFlags.Alignment = StringAlignment.Center
        _StringFlags.LineAlignment = StringAlignment.Center
        g.DrawString(tbcPMBus.TabPages(e.Index).Text, _Font, _
                       _Brush, _TabRect, _StringFlags)
        _StringFlags.Dispose()
        _Brush.Dispose()
        _Font.Dispose()
    End Sub

    'CHECK THE STATE OF EVERY ITEM AND ADJUST THE FORM ACCORDINGLY
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' Stopped while the tick runs and restarted at the end, so a slow pass is not overlapped
        ' by the next tick.
        tmrErrorProvider.Stop()

        'UPDATE CHANGES TO DEVICE INDEX
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        'UPDATE FORM TEXT TO SHOW CURRENT ADDRESS FROM FIRST DEVICE
        If SelectedDeviceIndex <> -1 Then
            If GlobalVariables.Use8BitAddress Then
                ' In 8-bit mode the stored address is doubled before display. Example: 0x40 shows
                ' "0x80". PadLeft keeps two digits, so 0x5 shows "05".
                Me.Text = "PMBus Configuration - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
            Else
                Me.Text = "PMBus Configuration - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
            End If
        End If

        CheckWarnings()
        ' Checks run in priority order: no device, then field errors, then lost connection. An
        ' error therefore hides the connection warning.
        If SelectedDeviceIndex = -1 Then
            'IF NO DEVICE SELECTED, DISALBE EVERY CONTROL
            For Each ctl As Control In Me.Controls
                ctl.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() Then
            'IF ERRORS, ENABLE EVERYTHING BUT WRITE BUTTON
            For Each ctl As Control In Me.Controls
                ctl.Enabled = True
            Next

            ' Everything is enabled first, and then Write alone is turned off until all red marks
            ' are cleared.
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
        ElseIf OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            'IF DEVICE LOST CONNECTION, DISABLE THE WRITE AND READ BUTTONS
            For Each ctl As Control In Me.Controls
                ctl.Enabled = True
            Next
            ' In online mode a device with i2cOK = 0 blocks both reading and writing, but the
            ' fields stay editable.
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            'OTHERWISE, EVERYTHING IS NORMAL. ENABLE EVERYTHING
            For Each ctl As Control In Me.Controls
                ctl.Enabled = True
            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If
        ' Forces a redraw so the tab headers pick up the Tag values set by CheckErrors.
        tbcPMBus.Refresh()
        tmrErrorProvider.Start()
    End Sub

    'RETURN TRUE IF THERE IS AN ERROR ON THE FORM
    Private Function CheckErrors() As Boolean
        CheckErrors = False

        'LOOK THROUGH EACH TABPAGE ONE AT A TIME
        Dim tbPage As TabPage
        Dim bTabError As Boolean = False
        For Each tbPage In tbcPMBus.TabPages
            ' Tag is reset on every pass, so a page turns black again once its errors are gone.
            tbPage.Tag = 0
            'LOOK THROUGH EVERY CONTROL
            For Each ctl As Control In tbPage.Controls
                'CHECK FOR ANY ERRORS ON TICK EVENT
                CheckErrors(ctl, CheckErrors, bTabError)
                ' Once a page is marked, later controls without errors do not clear the mark. Only
                ' the per-control flag is reset.
                If bTabError Then tbPage.Tag = 1
                bTabError = False
            Next
        Next
    End Function

    ''' <summary>
    ''' Recurses through nested tab controls and group boxes. A nested tab control marks its own
    ''' pages and passes any error up to the enclosing page.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim eType As System.Type
        eType = controlItem.GetType
        If eType Is GetType(TabControl) Then
            Dim tbc As TabControl = DirectCast(controlItem, TabControl)
            Dim tbPage As TabPage
            Dim bTabError As Boolean = False
            For Each tbPage In tbc.TabPages
                bTabError = False
                tbPage.Tag = 0
                For Each ctl As Control In tbPage.Controls
                    'CHECK FOR ANY ERRORS ON TICK EVENT
                    CheckErrors(ctl, formError, bTabError)
                Next
                If bTabError Then
                    tbPage.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf eType Is GetType(GroupBox) Then
            Dim gbx As GroupBox = DirectCast(controlItem, GroupBox)
            For Each ctl As Control In gbx.Controls
                'CHECK FOR ANY ERRORS ON TICK EVENT
                CheckErrors(ctl, formError, tabError)
            Next
        Else
            ' Only ErrorProvider1 counts as an error. WarningProvider marks never block writing.
            If ErrorProvider1.GetError(controlItem).Length > 0 Then
                tabError = True
                formError = True
            End If
        End If
    End Sub
    Private Sub CheckWarnings()
        'NO WARNINGS ON THIS FORM
    End Sub
    'HELPER FUNCTION FOR ERROR PROVIDER TO KEEP ERROR ICONS FROM COVERING UP DATA
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        ' Recurses into child controls so that icons inside group boxes and tab pages are padded
        ' too.
        For Each ctl As Control In controls
            Provider.SetIconPadding(ctl, 5)
            Provider.SetIconAlignment(ctl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctl.Controls)
        Next
    End Sub

    ''' <summary>
    ''' Collects every non-empty error text depth-first, in control order, into the caller's list.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))

        For Each ctl As Control In controls
            Dim error1 As String = provider.GetError(ctl)
            If error1.Length > 0 Then
                errors.Add(error1)
            End If

            ErrorProviderErrorsList(provider, ctl.Controls, errors)
        Next
    End Sub
    'RETURN CURRENT ERROR SET TO OBJECT SENDER
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(CType(sender, Control))
    End Function
    'SET ERROR STATUS TO OBJECT SENDER
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(CType(sender, Control), errorString)
    End Sub
    'SET WARNING STATUS TO OBJECT SENDER
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(CType(sender, Control), warningString)
    End Sub

    'BUILD A DICTIONARY OF WINDOW CONTROLS (SO THE DATA CAN BE BULK-UPDATED TO THE REGISTER OBJECT CLASS)
    Private Sub BuildControlDictionary()
        ' Dictionary.Add throws on a duplicate key, so this may run only once per form instance.
        ControlDictionary.Add(cboLoopAMarginHigh.Name, SierraB.LP0_VOUT_MARGIN_HIGH)
        ControlDictionary.Add(cboLoopAMarginLow.Name, SierraB.LP0_VOUT_MARGIN_LOW)
        ControlDictionary.Add(cboLoopAOperation.Name, SierraB.LP0_OPERATION)
        ControlDictionary.Add(cboLoopAStartupLogic.Name, SierraB.LP0_ON_OFF_CONFIG)
        ' Start-up logic and VREN polarity share one ON_OFF_CONFIG register per loop. Each edits
        ' only its own characters, and the register is added to the write list once per combo, so
        ' it appears twice.
        ControlDictionary.Add(cboLoopAVrenPolarity.Name, SierraB.LP0_ON_OFF_CONFIG)
        ControlDictionary.Add(cboLoopAVoutCommand.Name, SierraB.LP0_VOUT_COMMAND)
        ControlDictionary.Add(cboLoopBMarginHigh.Name, SierraB.LP1_VOUT_MARGIN_HIGH)
        ControlDictionary.Add(cboLoopBMarginLow.Name, SierraB.LP1_VOUT_MARGIN_LOW)
        ControlDictionary.Add(cboLoopBOperation.Name, SierraB.LP1_OPERATION)
        ControlDictionary.Add(cboLoopBStartupLogic.Name, SierraB.LP1_ON_OFF_CONFIG)
        ControlDictionary.Add(cboLoopBVrenPolarity.Name, SierraB.LP1_ON_OFF_CONFIG)
        ControlDictionary.Add(cboLoopBVoutCommand.Name, SierraB.LP1_VOUT_COMMAND)

    End Sub

    'WHEN ANY COMBOBOX IS ALTERED, SEE IF IT IS A VALID ENTRY AND SET ERROR ACCORDINGLY
    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cboLoopAMarginHigh.SelectedIndexChanged, _
                cboLoopAMarginLow.SelectedIndexChanged, _
                cboLoopAOperation.SelectedIndexChanged, _
                cboLoopAStartupLogic.SelectedIndexChanged, _
                cboLoopAVoutCommand.SelectedIndexChanged, _
                cboLoopBMarginHigh.SelectedIndexChanged, _
                cboLoopBMarginLow.SelectedIndexChanged, _
                cboLoopBOperation.SelectedIndexChanged, _
                cboLoopBStartupLogic.SelectedIndexChanged, _
                cboLoopBVoutCommand.SelectedIndexChanged, _
                cboLoopAVrenPolarity.SelectedIndexChanged, _
                cboLoopBVrenPolarity.SelectedIndexChanged
        Dim cbo As ComboBox = CType(sender, ComboBox)
        Dim errString As String = ""
        If (FormLoaded) Then
            ' SelectedIndex is -1 when nothing is selected. That is the only state treated as
            ' invalid here.
            If cbo.SelectedIndex = -1 Then
                errString = "Select a valid item"
            Else
                errString = ""
            End If
            SetError(cbo, errString)
            ' Any change to a combo after load marks the Write button with "*". RefreshForm and
            ' Refresh restore the plain text.
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    'UPDATE FORM CONTROLS WITH CURRENT REGISTER VALUES
    Private Sub RefreshForm()
        'UPDATE CHANGES TO DEVICE INDEX
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex = -1 Then
            Exit Sub
        End If
        'UPDATE FORM TEXT TO SHOW CURRENT ADDRESS FROM FIRST DEVICE
        If GlobalVariables.Use8BitAddress Then
            Me.Text = "PMBus Configuration - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
        Else
            Me.Text = "PMBus Configuration- 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
        End If

        ' When LP1_NPH_MAX is 0, Loop B is dropped from TabPages. The refresh, error check and
        ' write loops all walk TabPages, so a removed Loop B is neither read, checked nor written.
        If (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX) = 0) Then
            ' If Loop B is a single phase pmbus device, remove tabpage for LoopB
            If (tbcPMBus.TabPages.Count = 2) Then
                tbcPMBus.TabPages.Remove(tabLoopB)
            End If

        Else
            ' If Loop B is a multi phase pmbus device, add tabpage for LoopB
            If (tbcPMBus.TabPages.Count = 1) Then
                ' Inserting at index 1 keeps Loop B after Loop A. The Count checks stop a second
                ' add or remove.
                tbcPMBus.TabPages.Insert(1, tabLoopB)
            End If
        End If

        'LOOK THROUGH EACH TABPAGE ONE AT A TIME
        Dim tbPage As TabPage
        For Each tbPage In tbcPMBus.TabPages

            'LOOK THROUGH EVERY CONTROL
            For Each ctl As Control In tbPage.Controls
                'CHANGE THE VALUE OF EACH CONTROL
                RefreshForm(ctl)
            Next
        Next
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub RefreshForm(ByRef controlItem As Control)
        Try
            'DETERMINE WHAT TYPE OF CONTROL THIS IS
            Dim eType As System.Type
            eType = controlItem.GetType

            'CHANGE THE VALUE OF THE CONTROL BASED ON IT'S TYPE
            If eType Is GetType(TabControl) Then
                Dim tbc As TabControl = DirectCast(controlItem, TabControl)
                'LOOK THROUGH EACH TABPAGE ONE AT A TIME
                Dim tbPage As TabPage
                For Each tbPage In tbc.TabPages
                    'LOOK THROUGH EVERY CONTROL
                    For Each ctl As Control In tbPage.Controls
                        'CHANGE THE VALUE OF EACH CONTROL
                        RefreshForm(ctl)
                    Next
                Next
            ElseIf eType Is GetType(GroupBox) Then
                Dim gbx As GroupBox = DirectCast(controlItem, GroupBox)
                For Each ctl As Control In gbx.Controls
                    'CHANGE THE VALUE OF EACH CONTROL
                    RefreshForm(ctl)
                Next
            ElseIf eType Is GetType(RadioButton) Then
            ElseIf eType Is GetType(CheckBox) Then
            ElseIf eType Is GetType(NumericUpDown) Then
            ElseIf eType Is GetType(ComboBox) Then
                ' Both VID tables are read for every combo. Loop A voltage lists use LP0 and Loop
                ' B lists use LP1.
                Dim VidTableA As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VID_TABLE)
                Dim VidTableB As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VID_TABLE)
                Dim cbo As ComboBox
                Dim reg As RegisterClass
                Select Case controlItem.Name
                    Case cboLoopAMarginHigh.Name, cboLoopAMarginLow.Name, cboLoopAVoutCommand.Name
                        cbo = DirectCast(controlItem, ComboBox)
                        reg = ControlDictionary(controlItem.Name)
                        PopulateVoutComboBox(cbo, VidTableA)
                    Case cboLoopBMarginHigh.Name, cboLoopBMarginLow.Name, cboLoopBVoutCommand.Name
                        cbo = DirectCast(controlItem, ComboBox)
                        reg = ControlDictionary(controlItem.Name)
                        PopulateVoutComboBox(cbo, VidTableB)
                    Case cboLoopAOperation.Name, cboLoopBOperation.Name
                        cbo = DirectCast(controlItem, ComboBox)
                        reg = ControlDictionary(controlItem.Name)
                        Select Case GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                            Case &H0 'Immediate Off
                                cbo.SelectedIndex = 0
                            Case &H40 'Soft Off
                                cbo.SelectedIndex = 1
                            Case &H80 'Output On
                                cbo.SelectedIndex = 2
                            Case &H94 'Margin Low Ignore Fault
                                cbo.SelectedIndex = 3
                            Case &H98 'Margin Low
                                cbo.SelectedIndex = 4
                            Case &HA4 'Margin High Ignore Fault
                                cbo.SelectedIndex = 5
                            Case &HA8 'Margin High
                                cbo.SelectedIndex = 6
                            ' A register value outside the seven listed codes leaves the combo
                            ' blank and flags it, which keeps Write disabled.
                            Case Else
                                cbo.SelectedIndex = -1
                                SetError(cbo, "Select a valid item")
                        End Select
                    Case cboLoopAStartupLogic.Name, cboLoopBStartupLogic.Name
                        'On_Off_Config
                        cbo = DirectCast(controlItem, ComboBox)
                        reg = ControlDictionary(controlItem.Name)
                        ' The 8-character string from Int2Bin is cut by character position, and
                        ' characters 3 to 5 hold the start-up logic code. UpdateRegisters writes
                        ' back exactly these positions, so the two sides must change together.
                        Select Case Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), 8).Substring(3, 3)
                            Case "000" 'Using Vin is Good
                                cbo.SelectedIndex = 0
                            Case "101" 'DO NOT Require VREN
                                cbo.SelectedIndex = 1
                            Case "110" 'DO NOT Require Operation Command
                                cbo.SelectedIndex = 2
                            Case "111" 'Require Both VREN and Operation Command
                                cbo.SelectedIndex = 3
                            ' Codes other than the four listed leave the combo blank and flagged.
                            Case Else
                                cbo.SelectedIndex = -1
                                SetError(cbo, "Select a valid item")
                        End Select
                    Case cboLoopAVrenPolarity.Name, cboLoopBVrenPolarity.Name
                        'On_OFF_Config
                        cbo = DirectCast(controlItem, ComboBox)
                        reg = ControlDictionary(controlItem.Name)
                        Dim bit6 As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), 8)
                        ' The single character is 0 or 1, which matches the item order "Active
                        ' Low", "Active High".
                        cbo.SelectedIndex = Bin2Int(bit6.Substring(6, 1), False)
                    Case Else
                        Try
                            cbo = DirectCast(controlItem, ComboBox)
                            reg = ControlDictionary(controlItem.Name)
                            ' Fallback that uses the raw register value as the list index. A value
                            ' outside the list throws, and the combo is then blanked and flagged.
                            cbo.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                        Catch ex As Exception
                            cbo.SelectedIndex = -1
                            SetError(cbo, "Select a valid item")
                        End Try
                End Select

            ElseIf eType Is GetType(TextBox) Then
                Select Case controlItem.Name
                    Case txtLoopAVoutMode.Name
                        Dim VoutModeLoopA As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VOUT_MODE)
                        ' Shows 32 plus the register value in hex. Example: 0 shows "20" and 6
                        ' shows "26".
                        txtLoopAVoutMode.Text = Hex(32 + VoutModeLoopA)
                    Case txtLoopBVoutMode.Name
                        Dim VoutModeLoopB As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VOUT_MODE)
                        txtLoopBVoutMode.Text = Hex(32 + VoutModeLoopB)
                End Select
            End If
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    'UPDATE REGISTERS TO ACTUAL VALUES ON GUI
    Private Sub UpdateRegisters()
        'ADD EACH NEW VALUE TO THE COMMAND BUFFER
        Dim WriteFailBits As Integer
        Dim regCollection As New List(Of RegisterClass)

        'LOOK THROUGH EACH TABPAGE ONE AT A TIME
        Dim tbPage As TabPage
        For Each tbPage In tbcPMBus.TabPages

            'LOOK THROUGH EVERY CONTROL
            For Each ctl As Control In tbPage.Controls
                'CHANGE THE VALUE OF EACH CONTROL
                UpdateRegisters(ctl, regCollection)
            Next
        Next

        'WRITE REGISTERS
        WriteFailBits = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, regCollection)
        'READ REGISTERS
        If WriteFailBits = 0 Then
            ' Reads back the same registers only after a write succeeds. A read failure then
            ' reports through the same code.
            WriteFailBits = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, regCollection)
        End If
        'UPDATE GUI BASED ON COMM SUCCESS
        If WriteFailBits = 0 Then 'Everything worked, clear error
            errWriteButton.SetError(btnWrite, "")
        ElseIf WriteFailBits = -1 Then 'Data did not change and reads did not happen
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else 'Data did not change and reads did not happen
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If


    End Sub
    'UPDATE REGISTERS TO ACTUAL VALUES ON GUI
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        'DETERMINE WHAT TYPE OF CONTROL THIS IS
        Dim eType As System.Type
        eType = controlItem.GetType

        'CHANGE THE VALUE OF THE CONTROL BASED ON IT'S TYPE
        Dim reg As RegisterClass
        Dim cbo As ComboBox
        If eType Is GetType(TabControl) Then
            Dim tbc As TabControl = DirectCast(controlItem, TabControl)
            'LOOK THROUGH EACH TABPAGE ONE AT A TIME
            Dim tbPage As TabPage
            For Each tbPage In tbc.TabPages

                'LOOK THROUGH EVERY CONTROL
                For Each ctl As Control In tbPage.Controls
                    'CHANGE THE VALUE OF EACH CONTROL
                    UpdateRegisters(ctl, commandList)
                Next
            Next
        ElseIf eType Is GetType(GroupBox) Then
            Dim gbx As GroupBox = DirectCast(controlItem, GroupBox)
            For Each ctl As Control In gbx.Controls
                'CHANGE THE VALUE OF EACH CONTROL
                UpdateRegisters(ctl, commandList)
            Next
        ElseIf eType Is GetType(RadioButton) Then
        ElseIf eType Is GetType(CheckBox) Then
        ElseIf eType Is GetType(NumericUpDown) Then
        ElseIf eType Is GetType(ComboBox) Then
            ' Every ComboBox on the tab pages needs a ControlDictionary entry, because this lookup
            ' runs before the Select and nothing here catches a missing key.
            reg = ControlDictionary(controlItem.Name)
            cbo = DirectCast(controlItem, ComboBox)

            Select Case controlItem.Name
                Case cboLoopAMarginHigh.Name, cboLoopAMarginLow.Name, cboLoopAVoutCommand.Name, cboLoopBMarginHigh.Name, cboLoopBMarginLow.Name, cboLoopBVoutCommand.Name
                    reg = ControlDictionary(controlItem.Name)
                    cbo = DirectCast(controlItem, ComboBox)
                    ' The list index is the register code itself. PopulateVoutComboBox builds the
                    ' items so that item i shows the voltage for code i.
                    Dim setting As Integer = cbo.SelectedIndex
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, setting)
                    commandList.Add(reg) 'ADD THE REGISTER TO THE WRITE AND READ COLLECTION
                Case cboLoopAOperation.Name, cboLoopBOperation.Name
                    ' This order must match the Items of the Operation combo and the read-side
                    ' Select Case in RefreshForm, because the list index is the only link between
                    ' them. Example: index 4 ("Margin Low") writes &H98.
                    Dim OperationMode() As Integer = {&H0, &H40, &H80, &H94, &H98, &HA4, &HA8}
                    cbo = DirectCast(controlItem, ComboBox)
                    reg = ControlDictionary(controlItem.Name)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, OperationMode(cbo.SelectedIndex))
                    commandList.Add(reg) 'ADD THE REGISTER TO THE WRITE AND READ COLLECTION
                Case cboLoopAStartupLogic.Name, cboLoopBStartupLogic.Name
                    'On_OFF_Config
                    Dim StartupLogic() As String = {"000", "101", "110", "111"} 'DO NOT Require VREN & Operation Command does not matter, DO NOT Require Operation Command, Vin is Good does not matter, Require Operation Command but DO NOT Require VREN, Require Both VREN and Operation Command
                    cbo = DirectCast(controlItem, ComboBox)
                    reg = ControlDictionary(controlItem.Name)

                    Dim OnOffConfig As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), 8)
                    ' Read-modify-write: characters 0-2 and 6-7 keep the current register value
                    ' and only 3-5 take the selected code. Example: "11000011" with index 3
                    ' ("111") becomes "110" & "111" & "11" = "11011111".
                    OnOffConfig = OnOffConfig.Substring(0, 3) & StartupLogic(cbo.SelectedIndex) & OnOffConfig.Substring(6)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Bin2Int(OnOffConfig, False))
                    commandList.Add(reg) 'ADD THE REGISTER TO THE WRITE AND READ COLLECTION
                Case cboLoopAVrenPolarity.Name, cboLoopBVrenPolarity.Name
                    'On_OFF_Config
                    cbo = DirectCast(controlItem, ComboBox)
                    reg = ControlDictionary(controlItem.Name)
                    Dim bitsBtwn0And2 As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), 8)
                    Dim bit6 As String = Int2Bin(cbo.SelectedIndex, 1)
                    ' Only character 6 is replaced, which leaves the start-up logic characters
                    ' written by the other combo in place. Example: "00011100" with index 1
                    ' becomes "000111" & "1" & "0" = "00011110".
                    bitsBtwn0And2 = bitsBtwn0And2.Substring(0, 6) & bit6 & bitsBtwn0And2.Substring(7)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Bin2Int(bitsBtwn0And2, False))
                    commandList.Add(reg) 'ADD THE REGISTER TO THE WRITE AND READ COLLECTION
                Case Else
                    Try
                        cbo = DirectCast(controlItem, ComboBox)
                        reg = ControlDictionary(controlItem.Name)
                        cbo.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                    Catch ex As Exception
                        cbo.SelectedIndex = -1
                        SetError(cbo, "Select a valid item")
                    End Try
            End Select
        ElseIf eType Is GetType(TextBox) Then
            'nothing to write
        End If
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub PopulateVoutComboBox(ByRef controlItem As Control, ByVal vidTableValue As Integer)
        'THIS GOES HERE BECASUE LP0 AND LP1 ARE NOT CONTIGUOUS
        Dim i As Integer

        If controlItem.GetType Is GetType(ComboBox) Then
            Dim cbo As ComboBox = DirectCast(controlItem, ComboBox)
            Dim reg As RegisterClass = ControlDictionary(cbo.Name)
            ' The register value is read before Items.Clear so that the selection can be restored
            ' after the list is rebuilt.
            Dim oldValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
            cbo.Items.Clear()
            Select Case vidTableValue
                Case 0
                    ' Tables 0, 1 and 3 reserve code 0 for 0.00, so their formulas start at code
                    ' 1.
                    cbo.Items.Add("0.00")
                    For i = 1 To 255
                        ' VID table 0: code 0 shows 0.00, and code i shows 0.49 + 0.01*i. Example:
                        ' 1 gives 0.50 and 255 gives 3.04.
                        cbo.Items.Add(Format(i * 0.01 + 0.49, "0.00"))
                    Next
                    ' A combo inside a disabled tab control reports Enabled as False. While no
                    ' device is selected, the hidden values therefore raise no error.
                    If cbo.Enabled Then
                        SetError(cbo, SetValue(cbo, oldValue))
                    Else
                        SetError(cbo, "")
                    End If

                Case 1
                    cbo.Items.Add("0.00")
                    For i = 1 To 255
                        ' VID table 1: 0.245 + 0.005*i. Example: 1 gives 0.250 and 255 gives
                        ' 1.520.
                        cbo.Items.Add(Format(0.245 + 0.005 * i, "0.000"))
                    Next
                    If cbo.Enabled Then
                        SetError(cbo, SetValue(cbo, oldValue))
                    Else
                        SetError(cbo, "")
                    End If
                Case 2
                    For i = 0 To 255
                        ' VID table 2 has no special zero entry: i*0.00625. Example: 0 gives 0.000
                        ' and 255 gives 1.594 after rounding.
                        cbo.Items.Add(Format(i * 0.00625, "0.000"))
                    Next
                    If cbo.Enabled Then
                        SetError(cbo, SetValue(cbo, oldValue))
                    Else
                        SetError(cbo, "")
                    End If
                Case 3
                    cbo.Items.Add("0.00")
                    For i = 1 To 255
                        ' VID table 3: 0.19 + 0.01*i. Example: 1 gives 0.20 and 255 gives 2.74.
                        cbo.Items.Add(Format(i * 0.01 + 0.19, "0.00"))
                    Next
                    If cbo.Enabled Then
                        SetError(cbo, SetValue(cbo, oldValue))
                    Else
                        SetError(cbo, "")
                    End If
                ' An unknown VID table leaves the combo with no items at all.
                Case Else
                    If cbo.Enabled Then
                        SetError(cbo, "VID Table is set to an incorrect value.")
                    Else
                        SetError(cbo, "")
                    End If
            End Select
        Else
            MsgBox("PopulateVoutComboBox has been called with an invalid Control Type.")
        End If

    End Sub

    Private Sub btnHelp_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click

    End Sub
End Class
