' Lets the user view and edit the per-loop PMBus settings of the device selected in the main
' window: output margins, operation, on/off configuration bits, output voltage command and output
' mode. BuildControlDictionary runs once on Load and ties each combo box name to a register, and
' every later step looks registers up through it. RefreshForm reads values through
' UsbCommandModule.GetRegisterValue and turns them into combo selections. The Write button runs
' UpdateRegisters, which packs the selections back into register values, writes and reads back the
' list, and then raises the "Sierra" property name that this form itself handles to reload. A
' self-restarting timer checks the device selection, error icons and link state, and enables or
' disables controls from them.
Imports System.ComponentModel

Public Class SierraPMBusConfiguration

    ''' <summary>
    ''' Keyed by combo box Name. Each loop's StartupLogic and VrenPolarity combos share one
    ''' ON_OFF_CONFIG register because each edits different bits of it. Filled only once, in Load,
    ''' because Dictionary.Add throws on a duplicate key. Any combo reached by the refresh or write
    ''' walks must be listed here, or its lookup throws KeyNotFoundException.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)


    ''' <summary>
    ''' Becomes True only at the end of Load, so VisibleChanged and the combo change handler ignore
    ''' the first population of the controls.
    ''' </summary>
    Private FormLoaded As Boolean = False

    ''' <summary>
    ''' WithEvents on the main form, so its PropertyChanged event reaches RegisterUpdate_Event.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    ''' <summary>
    ''' Copied from GlobalVariables by RefreshForm and by each timer tick. UpdateRegisters writes to
    ''' whichever device was copied last.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0

    Private lstTabAPages As New List(Of TabPage)
    Private lstTabBPages As New List(Of TabPage)


    ''' <summary>
    ''' Only the "Sierra" property name reloads the form. btnWrite_Click raises that name, so every
    ''' write is followed by a reload.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As System.Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "Sierra" Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' The form is hidden rather than closed, so it reloads each time it is shown again. The
    ''' FormLoaded check skips this until Load has finished.
    ''' </summary>
    Private Sub SierraOnOffSettings_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' The order matters here. The icon settings are applied to every nested control. Owner draw
    ''' lets DrawItem colour tabs that hold errors. The dictionary must exist before RefreshForm,
    ''' because RefreshForm looks up registers by control name. The timer starts only once the
    ''' controls are populated.
    ''' </summary>
    Private Sub SierraOnOffSettings_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Call setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        Call setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)

        tbcPMBus.DrawMode = TabDrawMode.OwnerDrawFixed

        BuildControlDictionary()

        RefreshForm()

        tmrErrorProvider.Start()

        FormLoaded = True
    End Sub

    ''' <summary>
    ''' With WS_EX_COMPOSITED, Windows paints the form and all its children in one buffered pass.
    ''' This limits flicker when the timer toggles Enabled and repaints the tabs every tick.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000   ' Turn on WS_EX_COMPOSITED
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' A user close or any other reason not listed is cancelled and the form is only hidden, so the
    ''' same instance and its control state live on. Shutdown, Application.Exit and owner closing
    ''' are let through. Hide runs in either case.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(e As System.Windows.Forms.FormClosingEventArgs)
        If Not e.CloseReason = CloseReason.WindowsShutDown AndAlso _
            Not e.CloseReason = CloseReason.ApplicationExitCall AndAlso _
            Not e.CloseReason = CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' The registers are written first. The notification then reloads this form through
    ''' RegisterUpdate_Event and tells other listeners that the values changed.
    ''' </summary>
    Private Sub btnWrite_Click(sender As System.Object, e As System.EventArgs) Handles btnWrite.Click
        Call UpdateRegisters()
        frmMain.NotifyPropertyChanged("Sierra")
    End Sub

    ''' <summary>
    ''' Reloads the controls from the register values. It also clears the last write status and the
    ''' unsaved-changes asterisk on the Write button.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()

        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' The selected tab is drawn bold and blue. A tab whose Tag CheckErrors set above zero is drawn
    ''' red, and red wins over blue. The tf variable starts as the control's own font but is
    ''' replaced by a new Font in both branches, so the Dispose at the end releases only that copy
    ''' and never tc.Font.
    ''' </summary>
    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcPMBus.DrawItem
        Dim tc As TabControl = CType(sender, TabControl)
        Dim g As Graphics = e.Graphics
        Dim tf As Font = tc.Font
        Dim cb As SolidBrush = New SolidBrush(Color.Black)
        Dim r As RectangleF = tc.GetTabRect(e.Index)

        If tc.SelectedIndex = e.Index Then
            tf = New Font(tf, FontStyle.Bold)
            cb.Color = Color.Blue
        Else
            tf = New Font(tf, FontStyle.Regular)
        End If

        If tc.TabPages(e.Index).Tag > 0 Then
            cb.Color = Color.Red
        End If

        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        g.DrawString(tc.TabPages(e.Index).Text, tf, cb, r, sf)
        sf.Dispose()
        cb.Dispose()
        tf.Dispose()
    End Sub

    ''' <summary>
    ''' The timer stops itself while it works and restarts at the end, so ticks never overlap. After
    ''' updating the title, it applies the first matching state in this order: no device disables
    ''' everything; an error icon disables only Write; lost online communication disables both Write
    ''' and Refresh; otherwise everything is enabled and the warnings are cleared.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(sender As System.Object, e As System.EventArgs) Handles tmrErrorProvider.Tick
        tmrErrorProvider.Stop()

        Dim myControl As Control

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            If GlobalVariables.Use8BitAddress Then
                ' In 8-bit mode the stored 7-bit address is doubled, i.e. shifted left one bit.
                ' For example, 0x2C (44) becomes 88, shown as "0x58". PadLeft keeps at least two
                ' hex digits, so 5 shows as "05".
                Me.Text = "PMBus Configuration - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
            Else
                Me.Text = "PMBus Configuration - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
            End If
        End If

        CheckWarnings()

        If SelectedDeviceIndex = -1 Then
            ' Only top-level controls are toggled. In WinForms, children of a disabled container
            ' show as disabled too.
            For Each myControl In Me.Controls
                myControl.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() Then
            For Each myControl In Me.Controls
                myControl.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
        ElseIf GlobalVariables.OnLineMode = True And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            For Each myControl In Me.Controls
                myControl.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            For Each myControl In Me.Controls
                myControl.Enabled = True
            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If

        tbcPMBus.Refresh()
        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Each top-level tab's Tag is reset to 0 and then set to 1 if any control inside it, at any
    ''' depth, has text from ErrorProvider1. WarningProvider icons are not counted, so warnings
    ''' never block Write. tabError is reset after each control so the flag refers to that control
    ''' alone. Because the Tag is only ever raised to 1 after its reset, one bad control keeps its
    ''' tab red.
    ''' </summary>
    Private Function CheckErrors() As Boolean

        Dim tabPg As TabPage
        Dim errFound As Boolean = False
        Dim tabError As Boolean = False

        For Each tabPg In tbcPMBus.TabPages
            tabPg.Tag = 0
            For Each myControl In tabPg.Controls
                Call CheckErrors(myControl, errFound, tabError)
                If tabError Then
                    tabPg.Tag = 1
                End If
                tabError = False
            Next
        Next

        Return errFound
    End Function

    ''' <summary>
    ''' Descends only into controls whose type is exactly TabControl or GroupBox. Every other
    ''' control, including other containers, is checked as a single item. A nested tab page gets its
    ''' own Tag, and any error in it also sets tabError, which marks the enclosing tab. formError is
    ''' shared across the whole walk and is never cleared here.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim itemType As Type = controlItem.GetType()

        If itemType = GetType(TabControl) Then
            Dim TabItem As TabControl = CType(controlItem, TabControl)

            For Each myTabPage As TabPage In TabItem.TabPages
                Dim tabPageError As Boolean = False
                myTabPage.Tag = 0
                For Each myControl As Control In myTabPage.Controls
                    Call CheckErrors(myControl, formError, tabPageError)
                Next
                If tabPageError = True Then
                    myTabPage.Tag = 1
                    tabError = True
                End If
            Next

        ElseIf itemType = GetType(GroupBox) Then
            Dim GroupItem As GroupBox = CType(controlItem, GroupBox)
            For Each myControl As Control In GroupItem.Controls
                Call CheckErrors(myControl, formError, tabError)
            Next
        ElseIf ErrorProvider1.GetError(controlItem).Length > 0 Then
            tabError = True
            formError = True
        End If


    End Sub

    Private Sub CheckWarnings()



    End Sub

    ''' <summary>
    ''' Recursively gives every descendant a 5-pixel icon gap and a middle-right icon. Load calls it
    ''' once for each provider, so both kinds of icon sit in the same place.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each currentControl As Control In controls
            Call Provider.SetIconPadding(currentControl, 5)
            Call Provider.SetIconAlignment(currentControl, ErrorIconAlignment.MiddleRight)
            Call setIconPadding(Provider, currentControl.Controls)
        Next
    End Sub

    ''' <summary>
    ''' Depth-first: a control's message is added before those of its children. The caller must
    ''' create the errors list and owns it.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(provider As ErrorProvider, controls As Control.ControlCollection, _
    errors As List(Of String))
        Dim errorString As String

        For Each ctl As Control In controls
            ' Determine whether there is an error for the specified control.
            errorString = provider.GetError(ctl)
            If errorString.Length > 0 Then
                ' Add the control name/description and error string to the list.
                errors.Add(errorString)
            End If
            ' Recurse into controls collections of children.
            ErrorProviderErrorsList(provider, _
            ctl.Controls, errors)
        Next
    End Sub


    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    ''' <summary>
    ''' Passing an empty string removes the red icon. CheckErrors counts any non-empty text as an
    ''' error.
    ''' </summary>
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub

    ''' <summary>
    ''' Warning icons come from a separate provider, so they show beside error icons without
    ''' affecting CheckErrors.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(sender, warningString)
    End Sub

    ''' <summary>
    ''' The Loop A combos map to the LP0 registers and the Loop B combos to LP1. Both text boxes are
    ''' left out on purpose: RefreshForm reads their VOUT_MODE registers directly, and
    ''' UpdateRegisters skips them.
    ''' </summary>
    Private Sub BuildControlDictionary()
        ControlDictionary.Add(cboLoopAMarginHigh.Name, Sierra.LP0_VOUT_MARGIN_HIGH)
        ControlDictionary.Add(cboLoopAMarginLow.Name, Sierra.LP0_VOUT_MARGIN_LOW)
        ControlDictionary.Add(cboLoopAOperation.Name, Sierra.LP0_OPERATION)
        ControlDictionary.Add(cboLoopAStartupLogic.Name, Sierra.LP0_ON_OFF_CONFIG)
        ControlDictionary.Add(cboLoopAVrenPolarity.Name, Sierra.LP0_ON_OFF_CONFIG)
        ControlDictionary.Add(cboLoopAVoutCommand.Name, Sierra.LP0_VOUT_COMMAND)

        ControlDictionary.Add(cboLoopBMarginHigh.Name, Sierra.LP1_VOUT_MARGIN_HIGH)
        ControlDictionary.Add(cboLoopBMarginLow.Name, Sierra.LP1_VOUT_MARGIN_LOW)
        ControlDictionary.Add(cboLoopBOperation.Name, Sierra.LP1_OPERATION)
        ControlDictionary.Add(cboLoopBStartupLogic.Name, Sierra.LP1_ON_OFF_CONFIG)
        ControlDictionary.Add(cboLoopBVrenPolarity.Name, Sierra.LP1_ON_OFF_CONFIG)
        ControlDictionary.Add(cboLoopBVoutCommand.Name, Sierra.LP1_VOUT_COMMAND)

    End Sub

    ''' <summary>
    ''' After Load, an empty selection gets an error icon and any other selection clears it. Every
    ''' change adds an asterisk to the Write button. These events also fire while RefreshForm sets
    ''' selections, but RefreshForm resets the button text at its end, so the asterisk stays only
    ''' after user edits.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboLoopAMarginHigh.SelectedIndexChanged, cboLoopAMarginLow.SelectedIndexChanged, cboLoopAOperation.SelectedIndexChanged, _
        cboLoopAStartupLogic.SelectedIndexChanged, cboLoopAVrenPolarity.SelectedIndexChanged, cboLoopAVoutCommand.SelectedIndexChanged, cboLoopBMarginHigh.SelectedIndexChanged, cboLoopBMarginLow.SelectedIndexChanged, cboLoopBOperation.SelectedIndexChanged, _
        cboLoopBStartupLogic.SelectedIndexChanged, cboLoopBVrenPolarity.SelectedIndexChanged, cboLoopBVoutCommand.SelectedIndexChanged

        Dim cboItem As ComboBox = CType(sender, ComboBox)
        Dim errorMsg As String = ""
        If FormLoaded Then
            If cboItem.SelectedIndex = -1 Then
                errorMsg = "Select a valid item"
            Else
                errorMsg = ""
            End If
            SetError(cboItem, errorMsg)

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' With no device selected the controls keep whatever they last showed. The Loop B tab is kept
    ''' only when LP1_NPH_MAX reads non-zero. The Count checks stop it from being removed twice or
    ''' inserted as a duplicate. The tabLoopB object keeps its controls while detached, but only
    ''' attached tabs are walked here and in UpdateRegisters. Loop B is therefore neither refreshed
    ''' nor written while it is hidden.
    ''' </summary>
    Private Sub RefreshForm()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex = -1 Then
            Exit Sub
        End If

        If GlobalVariables.Use8BitAddress Then
            Me.Text = "PMBus Configuration - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
        Else
            Me.Text = "PMBus Configuration- 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
        End If

        If UsbCommandModule.GetRegisterValue(SelectedGroupIndex, _
                SelectedDeviceIndex, _
                Sierra.LP1_NPH_MAX) = 0 Then
            If tbcPMBus.TabPages.Count = 2 Then
                tbcPMBus.TabPages.Remove(tabLoopB)
            End If
        Else
            If tbcPMBus.TabPages.Count = 1 Then
                tbcPMBus.TabPages.Insert(1, tabLoopB)
            End If
        End If

        For Each myTabPage As TabPage In tbcPMBus.TabPages
            For Each myControl As Control In myTabPage.Controls
                RefreshForm(myControl)
            Next
        Next

        btnWrite.Text = "Write to device"

    End Sub

    ''' <summary>
    ''' The whole mapping for one control sits inside the Try. An exception stops only that
    ''' control's update, and the caller continues with the next sibling.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim reg As RegisterClass
        Dim itemType As Type = controlItem.GetType()

        Try
            If itemType = GetType(TabControl) Then
                Dim TabItem As TabControl = CType(controlItem, TabControl)
                For Each myTabPage As TabPage In TabItem.TabPages
                    For Each myControl As Control In myTabPage.Controls
                        RefreshForm(myControl)
                    Next
                Next
            ElseIf itemType = GetType(GroupBox) Then
                Dim GroupItem As GroupBox = CType(controlItem, GroupBox)
                For Each myControl As Control In GroupItem.Controls
                    RefreshForm(myControl)
                Next
            ElseIf itemType = GetType(RadioButton) Then
                ' Not applicable on this form
            ElseIf itemType = GetType(CheckBox) Then
                ' Not applicable on this form
            ElseIf itemType = GetType(NumericUpDown) Then
                ' Not applicable on this form
            ElseIf itemType = GetType(ComboBox) Then
                ' Both loops' VID table values are read for every combo, because the voltage
                ' combos need them to choose their scale.
                Dim vidTable_Loop0 As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_VID_TABLE)
                Dim vidTable_Loop1 As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_VID_TABLE)
                Select Case controlItem.Name
                    ' Voltage combos are rebuilt from the loop's VID table. PopulateVoutComboBox
                    ' then selects the entry matching the register's current code.
                    Case cboLoopAMarginHigh.Name, cboLoopAMarginLow.Name, cboLoopAVoutCommand.Name
                        Dim cboDetail As ComboBox = CType(controlItem, ComboBox)
                        reg = ControlDictionary(controlItem.Name)
                        PopulateVoutComboBox(cboDetail, vidTable_Loop0)
                    Case cboLoopBMarginHigh.Name, cboLoopBMarginLow.Name, cboLoopBVoutCommand.Name
                        Dim cboDetail As ComboBox = CType(controlItem, ComboBox)
                        reg = ControlDictionary(controlItem.Name)
                        PopulateVoutComboBox(cboDetail, vidTable_Loop1)
                    Case cboLoopAOperation.Name, cboLoopBOperation.Name
                        Dim cboDetail As ComboBox = CType(controlItem, ComboBox)
                        reg = ControlDictionary(controlItem.Name)
                        ' Maps the raw register value to a list position: 0→0, 64→1, 128→2, 148→3,
                        ' 152→4, 164→5, 168→6. For example, 148 selects index 3. The combo items
                        ' must stay in this order, and operationValues in UpdateRegisters is the
                        ' exact inverse. Any other value leaves the combo blank with an error.
                        Select Case UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                            Case 0
                                cboDetail.SelectedIndex = 0
                            Case 64
                                cboDetail.SelectedIndex = 1
                            Case 128
                                cboDetail.SelectedIndex = 2
                            Case 148
                                cboDetail.SelectedIndex = 3
                            Case 152
                                cboDetail.SelectedIndex = 4
                            Case 164
                                cboDetail.SelectedIndex = 5
                            Case 168
                                cboDetail.SelectedIndex = 6
                            Case Else
                                cboDetail.SelectedIndex = -1
                                SetError(cboDetail, "Select a valid item")
                        End Select
                    Case cboLoopAStartupLogic.Name, cboLoopBStartupLogic.Name
                        Dim cboDetail As ComboBox = CType(controlItem, ComboBox)
                        reg = ControlDictionary(controlItem.Name)
                        ' Takes characters 3 to 5 of the 8-character binary string. For example,
                        ' "00010100" gives "101", which selects index 1. The four accepted
                        ' patterns must match currentLogicValues in UpdateRegisters position by
                        ' position.
                        Select Case UtilityModule.Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), 8).Substring(3, 3)
                            Case "000"
                                cboDetail.SelectedIndex = 0
                            Case "101"
                                cboDetail.SelectedIndex = 1
                            Case "110"
                                cboDetail.SelectedIndex = 2
                            Case "111"
                                cboDetail.SelectedIndex = 3
                            Case Else
                                cboDetail.SelectedIndex = -1
                                SetError(cboDetail, "Select a valid item")
                        End Select

                    Case cboLoopAVrenPolarity.Name, cboLoopBVrenPolarity.Name
                        Dim cboDetail As ComboBox = CType(controlItem, ComboBox)
                        reg = ControlDictionary(controlItem.Name)
                        ' Character 6 of the binary string, as 0 or 1, is used directly as the
                        ' list index, so this combo must hold exactly two items in that order.
                        Dim regValBits As String = UtilityModule.Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), 8)
                        cboDetail.SelectedIndex = UtilityModule.Bin2Int(regValBits.Substring(6, 1), False)
                    Case Else
                        ' The raw register value becomes the index directly. A name missing from
                        ' the dictionary, or a value past the item count, throws, and the Catch
                        ' blanks the combo and marks it.
                        Try
                            Dim cboDetail As ComboBox = CType(controlItem, ComboBox)
                            reg = ControlDictionary(controlItem.Name)
                            cboDetail.SelectedIndex = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                        Catch ex As Exception
                            Dim cboDetail As ComboBox = CType(controlItem, ComboBox)
                            cboDetail.SelectedIndex = -1
                            SetError(cboDetail, "Select a valid item")
                        End Try
                End Select
            ElseIf itemType = GetType(TextBox) Then
                Select Case controlItem.Name
                    ' The text shows 32 plus the register value in hex. For example, a value of 5
                    ' gives 37, shown as "25".
                    Case txtLoopAVoutMode.Name
                        Dim value As Integer
                        value = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_VOUT_MODE)
                        txtLoopAVoutMode.Text = Hex(32 + value)
                    Case txtLoopBVoutMode.Name
                        Dim value As Integer
                        value = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_VOUT_MODE)
                        txtLoopBVoutMode.Text = Hex(32 + value)
                End Select
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Registers are gathered only from the tabs currently shown. They are read back only if the
    ''' write returned 0. A result of -1 points to the USB link, and any other non-zero result
    ''' points to the I2C bus. The caller raises the reload notification whatever the result.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim retVal As Integer
        Dim regList As New List(Of RegisterClass)

        For Each myTabPage As TabPage In tbcPMBus.TabPages
            For Each myControl As Control In myTabPage.Controls
                UpdateRegisters(myControl, regList)
            Next
        Next

        retVal = UsbCommandModule.WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, regList)

        If retVal = 0 Then
            retVal = UsbCommandModule.ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, regList)
        End If

        If retVal = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf retVal = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub

    ''' <summary>
    ''' A ComboBox reached here must be in ControlDictionary. The lookup before the Select Case is
    ''' outside any Try, so a missing name throws up to btnWrite_Click.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim itemType As Type = controlItem.GetType()
        Dim reg As RegisterClass

        If itemType = GetType(TabControl) Then
            Dim TabItem As TabControl = CType(controlItem, TabControl)
            For Each myTabPage As TabPage In TabItem.TabPages
                For Each myControl As Control In myTabPage.Controls
                    UpdateRegisters(myControl, commandList)
                Next
            Next
        ElseIf itemType = GetType(GroupBox) Then
            Dim GroupItem As GroupBox = CType(controlItem, GroupBox)
            For Each myControl As Control In GroupItem.Controls
                UpdateRegisters(myControl, commandList)
            Next
        ElseIf itemType = GetType(RadioButton) Then
            ' Not on this form
        ElseIf itemType = GetType(CheckBox) Then
            ' Not on this form
        ElseIf itemType = GetType(NumericUpDown) Then
            ' Not on this form
        ElseIf itemType = GetType(ComboBox) Then
            reg = ControlDictionary(controlItem.Name)
            Dim cboItem As ComboBox = CType(controlItem, ComboBox)

            Select Case controlItem.Name
                Case cboLoopAMarginHigh.Name, cboLoopAMarginLow.Name, cboLoopAVoutCommand.Name, cboLoopBMarginHigh.Name, cboLoopBMarginLow.Name, cboLoopBVoutCommand.Name
                    reg = ControlDictionary(controlItem.Name)
                    Dim cboDetail As ComboBox = CType(controlItem, ComboBox)

                    ' The list index is written as the register code, because PopulateVoutComboBox
                    ' adds one entry per code from 0 to 255 in order. For example, with VID table
                    ' 0, index 51 shows "1.00" (51×0.01+0.49) and writes 51.
                    Dim cboDetailValueString As Integer = cboDetail.SelectedIndex
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, cboDetailValueString)
                    commandList.Add(reg)

                Case cboLoopAOperation.Name, cboLoopBOperation.Name
                    ' Inverse of the mapping in RefreshForm. For example, index 5 writes 164.
                    Dim operationValues() As Integer = {0, 64, 128, 148, 152, 164, 168}
                    Dim cboDetail As ComboBox = CType(controlItem, ComboBox)
                    reg = ControlDictionary(controlItem.Name)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, operationValues(cboDetail.SelectedIndex))
                    commandList.Add(reg)
                Case cboLoopAStartupLogic.Name, cboLoopBStartupLogic.Name
                    Dim currentLogicValues() As String = {"000", "101", "110", "111"}
                    Dim cboDetail As ComboBox = CType(controlItem, ComboBox)
                    reg = ControlDictionary(controlItem.Name)
                    ' Read-modify-write: characters 0 to 2 and 6 to 7 are kept and 3 to 5 are
                    ' replaced. For example, "11000011" with index 2 becomes "110"+"110"+"11" =
                    ' "11011011". The polarity case below edits the same register, so each keeps
                    ' the other's bits only if GetRegisterValue returns what UpdateRegisterValue
                    ' stored.
                    Dim regVal As String = UtilityModule.Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), 8)
                    regVal = regVal.Substring(0, 3) & currentLogicValues(cboDetail.SelectedIndex) & regVal.Substring(6)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, UtilityModule.Bin2Int(regVal, False))
                    commandList.Add(reg)
                Case cboLoopAVrenPolarity.Name, cboLoopBVrenPolarity.Name
                    Dim cboDetail As ComboBox = CType(controlItem, ComboBox)
                    reg = ControlDictionary(controlItem.Name)
                    ' Only character 6 is replaced, by the one-character binary form of the index.
                    ' For example, "00010100" with index 1 becomes "000101"+"1"+"0" = "00010110".
                    ' This register is added to the list a second time, after the startup-logic
                    ' case.
                    Dim regValBits As String = UtilityModule.Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), 8)
                    Dim polarityValue As String = UtilityModule.Int2Bin(cboDetail.SelectedIndex, 1)
                    regValBits = regValBits.Substring(0, 6) & polarityValue & regValBits.Substring(7)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, UtilityModule.Bin2Int(regValBits, False))
                    commandList.Add(reg)
                ' In this branch the combo is reloaded from its register rather than staged, and
                ' nothing is added to the write list.
                Case Else
                    Try
                        Dim cboDetail As ComboBox = CType(controlItem, ComboBox)
                        reg = ControlDictionary(controlItem.Name)
                        cboDetail.SelectedIndex = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                    Catch ex As Exception
                        Dim cboDetail As ComboBox = CType(controlItem, ComboBox)
                        cboDetail.SelectedIndex = -1
                        SetError(cboDetail, "Select a valid item")
                    End Try
            End Select
        ElseIf itemType = GetType(TextBox) Then
            ' Not on this form
        End If

    End Sub

    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(SierraHelpDocuments.PMBusConfiguration)
    End Sub

    ''' <summary>
    ''' Rebuilds a 256-entry list so that list index equals register code. Table 0 gives "0.00" then
    ''' 0.49+0.01x (1→0.50, 255→3.04). Table 1 gives "0.00" then 0.245+0.005x (1→0.250, 255→1.520).
    ''' Table 2 gives x×0.00625 (160→1.000). Table 3 gives "0.00" then 0.19+0.01x (1→0.20,
    ''' 255→2.74). Any other table value leaves the list empty. Disabled combos have their error
    ''' cleared, so they never block Write.
    ''' </summary>
    Private Sub PopulateVoutComboBox(ByRef controlItem As Control, ByVal vidTableValue As Integer)
        If controlItem.GetType() = GetType(ComboBox) Then
            Dim cboItem As ComboBox = CType(controlItem, ComboBox)
            Dim cboStrValue As String
            Dim controlValue As Integer
            Dim reg As RegisterClass

            reg = ControlDictionary(cboItem.Name)
            controlValue = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)

            ' Clearing the items also clears the selection, which raises SelectedIndexChanged
            ' before the new selection is made.
            cboItem.Items.Clear()

            Select Case vidTableValue
                Case 0
                    cboItem.Items.Add("0.00")
                    For x As Integer = 1 To 255
                        cboStrValue = Format(x * 0.01 + 0.49, "0.00")
                        cboItem.Items.Add(cboStrValue)
                    Next
                    If cboItem.Enabled Then
                        ' The text returned by UtilityModule.SetValue for the register's code
                        ' becomes the error text. An empty return clears the icon.
                        SetError(cboItem, UtilityModule.SetValue(cboItem, controlValue))
                    Else
                        SetError(cboItem, "")
                    End If
                Case 1
                    cboItem.Items.Add("0.00")
                    For x As Integer = 1 To 255
                        cboStrValue = Format(0.245 + 0.005 * x, "0.000")
                        cboItem.Items.Add(cboStrValue)
                    Next
                    If cboItem.Enabled Then
                        SetError(cboItem, UtilityModule.SetValue(cboItem, controlValue))
                    Else
                        SetError(cboItem, "")
                    End If
                Case 2
                    For x As Integer = 0 To 255
                        cboStrValue = Format(x * 0.00625, "0.000")
                        cboItem.Items.Add(cboStrValue)
                    Next
                    If cboItem.Enabled Then
                        SetError(cboItem, UtilityModule.SetValue(cboItem, controlValue))
                    Else
                        SetError(cboItem, "")
                    End If
                Case 3
                    cboItem.Items.Add("0.00")
                    For x As Integer = 1 To 255
                        cboStrValue = Format(x * 0.01 + 0.19, "0.00")
                        cboItem.Items.Add(cboStrValue)
                    Next
                    If cboItem.Enabled Then
                        SetError(cboItem, UtilityModule.SetValue(cboItem, controlValue))
                    Else
                        SetError(cboItem, "")
                    End If
                Case Else
                    If cboItem.Enabled Then
                        SetError(cboItem, "VID Table is set to an incorrect value.")
                    Else
                        SetError(cboItem, "")
                    End If
            End Select
        Else
            MsgBox("PopulateVoutComboBox has been called with an invalid Control Type.")
        End If

    End Sub

End Class
