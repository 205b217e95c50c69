''' <summary>
''' A Windows Forms dialog that shows and edits how the phases of a two-loop device are split
''' between loop A and loop B, the phase count allowed in each power state, and each loop's
''' switching frequency, duty limit and related options. RefreshForm reads the register values for
''' the device selected in GlobalVariables, fills the bond, phase and frequency controls from them,
''' and then walks the control tree. It walks the control tree through ControlDictionary, which maps
''' a control's Name to its register. Change handlers check the entries, set ErrorProvider marks and
''' add "*" to the write button text to show unsaved edits. btnWrite_Click checks that both loop
''' output voltages are near zero, then UpdateRegisters walks the same tree to stage values, derive
''' the overcurrent totals, write the list and read it back. A timer keeps the title, the enabled
''' state and the button warnings in step with the selected device, its connection state and any
''' errors.
''' </summary>
Public Class TahoePhaseAndFrequency
    Inherits System.Windows.Forms.Form

#Region "form variables"
    ''' <summary>
    ''' Created on first use by btnPinoutDiagram_Click and kept for the life of this form, so it is
    ''' Nothing until that button is clicked.
    ''' </summary>
    Private frmPinoutDiagram As TahoePinoutDiagram
    ''' <summary>
    ''' Frequency tables filled in Load in falling phase order, so index 0 holds dictPhase8Fsw and
    ''' index 7 holds dictPhase1Fsw; callers pick the table for n phases with index 8 - n. Each key
    ''' is a raw OSRATE register code and each value is the frequency shown in the combo boxes.
    ''' </summary>
    Dim TahoeFswList As New List(Of Dictionary(Of Integer, Integer))
    ''' <summary>
    ''' Local copies of the global selection, refreshed by the timer and by RefreshForm; a device
    ''' index of -1 means no device is selected.
    ''' </summary>
    Dim SelectedDeviceIndex As Integer = 0
    Dim SelectedGroupIndex As Integer = 0
    ''' <summary>
    ''' Maps a control's Name to the register it edits; RefreshForm(Control) and
    ''' UpdateRegisters(Control) look up every CheckBox and NumericUpDown they reach here, as well
    ''' as any ComboBox they do not handle by name.
    ''' </summary>
    Dim ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Stays False until Load has finished, so the change handlers that test it skip validation and
    ''' the "*" marker while the first RefreshForm fills the controls.
    ''' </summary>
    Private formLoaded As Boolean = False
    ''' <summary>
    ''' Bound to the main form so that its PropertyChanged event reaches RegisterUpdate_Event below.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
#End Region

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#Region "form events"
    ''' <summary>
    ''' Only the "Tahoe" property name causes a reload; btnWrite_Click raises that name after a
    ''' write, so every form that listens to it reloads from the register values.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged

        If e.PropertyName = "Tahoe" Then
            RefreshForm()
        End If

    End Sub
    Private Sub TahoePhaseAndFrequency_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Refreshes each time the hidden form is shown again; formLoaded blocks the VisibleChanged
        ' that fires during the first Show, before Load has built ControlDictionary.
        If Me.Visible And formLoaded Then
            RefreshForm()
        End If
    End Sub
    ''' <summary>
    ''' The order here matters: TahoeFswList and ControlDictionary must be filled before RefreshForm
    ''' uses them, and formLoaded is set last so the handlers fired by RefreshForm do no validation
    ''' during this first fill.
    ''' </summary>
    Private Sub TahoePhaseFrequency_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sets padding 5 on every nested control and 25 on the two frequency combos; the lines
        ' further down then raise those combos to 30, so the later calls win.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)
        ' The list is filled from 8 phases down to 1, which makes the index 8 - phaseCount used
        ' throughout; for example 3 phases gives index 5, which is dictPhase3Fsw.
        TahoeFswList.Add(dictPhase8Fsw)
        TahoeFswList.Add(dictPhase7Fsw)
        TahoeFswList.Add(dictPhase6Fsw)
        TahoeFswList.Add(dictPhase5Fsw)
        TahoeFswList.Add(dictPhase4Fsw)
        TahoeFswList.Add(dictPhase3Fsw)
        TahoeFswList.Add(dictPhase2Fsw)
        TahoeFswList.Add(dictPhase1Fsw)

        ErrorProvider1.SetIconPadding(cboLoopAFsw, 30)
        ErrorProvider1.SetIconPadding(cboLoopBFsw, 30)
        ErrorProvider1.SetIconPadding(cboLoopBNphMax, 10)

        ' Called only here; the Dictionary.Add calls would throw on duplicate keys if it ran a
        ' second time.
        BuildControlDictionary()
        RefreshForm()

        ' The tick handler stops and restarts this timer itself, so starting it once is enough.
        tmrErrorProvider.Start()
        formLoaded = True
    End Sub
    ''' <summary>
    ''' This prevents flickering in form by enabling double buffering of controls
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Const WS_EX_COMPOSITED As Integer = 33554432
            Dim cp As CreateParams = MyBase.CreateParams
            ' OR keeps the extended styles the base class already set and adds the composited
            ' flag.
            cp.ExStyle = cp.ExStyle Or WS_EX_COMPOSITED
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Forces the form to hide when requested to close
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)

        ' Handle form closing event
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso _
                e.CloseReason <> CloseReason.ApplicationExitCall AndAlso _
                e.CloseReason <> CloseReason.FormOwnerClosing Then
            ' A close from the title bar or Alt+F4 is cancelled, so the form is only hidden and
            ' keeps its state for the next Show; Windows shutdown, an application exit call or the
            ' owner closing still close it.
            e.Cancel = True
        End If

        ' Call MyBase after we handle the reason for the close. MyBase will fire the Closing event.
        MyBase.OnFormClosing(e)

        ' Runs for every close reason, so even a close that goes ahead hides the form first.
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Hides rather than closes, keeping this instance and its pinout form alive for reuse.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Reads both loop output voltages fresh from the device and commits the form's values only
    ''' when both regulate at or below 0.1 V, so settings are never written while the power stage is
    ''' running.
    ''' </summary>
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click

        ' The list holds just the two voltage registers so that ReadRegisterList updates only
        ' those values before they are checked.
        Dim comList As New List(Of RegisterClass)
        comList.Clear()
        comList.Add(Tahoe.LP0_VOUT_SLOW)
        comList.Add(Tahoe.LP1_VOUT_SLOW)
        ' The write is cancelled here only when the read fails and the device status is 2 or
        ' ForceI2cPMBusOk is set; otherwise the check below uses whatever values GetRegisterValue
        ' returns.
        If ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, comList) <> 0 And (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk) Then
            MsgBox("Unable to read the output voltages from the device." + vbNewLine + "Please check communication and try again.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' GetRegisterValue returns raw register counts; multiplying by each register's Delta gives
        ' volts for the comparison below.
        Dim Lp0_vout As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_VOUT_SLOW)
        Dim Lp1_vout As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_VOUT_SLOW)
        ' For example, a raw count of 40 with a Delta of 0.005 gives 0.2 V, which is above the 0.1
        ' V limit and blocks the write.
        Dim Lp0_vout_ref As Single = Lp0_vout * Tahoe.LP0_VOUT_SLOW.Delta
        Dim Lp1_vout_ref As Single = Lp1_vout * Tahoe.LP1_VOUT_SLOW.Delta
        ' Both loops must be at or below 0.1 V; if either one is above, a message box reports both
        ' voltages and nothing is written.
        If Lp0_vout_ref <= 0.1 And Lp1_vout_ref <= 0.1 Then
            UpdateRegisters()
            ' After the write, this raises the "Tahoe" change through the main form;
            ' RegisterUpdate_Event then reloads this form from the values just read back.
            frmMain.NotifyPropertyChanged("Tahoe")
        Else
            MsgBox("Power stage is regulating at:" & vbCrLf & "Loop 0 Voltage = " & Format(Lp0_vout_ref, "0.00 V") &
             vbCrLf & "Loop 1 Voltage = " & Format(Lp1_vout_ref, "0.00 V") & vbCrLf & vbCrLf &
             "Please disable power stage before committing changes to hardware.", MsgBoxStyle.Critical)
        End If

    End Sub

    ''' <summary>
    ''' Reloads every control from the register values, then clears the write error icon and the "*"
    ''' unsaved-edits marker from the button.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub
    ''' <summary>
    ''' Runs again and again: it copies the global device selection, updates the title and sets
    ''' which controls are enabled and which warnings show. The timer is stopped while the body runs
    ''' and started again at the end, so ticks cannot pile up if the work takes longer than the
    ''' interval.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        tmrErrorProvider.Stop()
        ' This is the only place besides RefreshForm that updates the local indices, so a new
        ' selection in the main window reaches this form within one tick.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' The title shows the I2C address as two hex digits; in 8-bit mode the 7-bit address is
        ' doubled, so 0x40 is shown as 0x80, and PadLeft turns "A" into "0A".
        If SelectedDeviceIndex <> -1 Then
            If Use8BitAddress Then
                Me.Text = "Phase and Frequency - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Phase and Frequency - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        ' With no device selected, every top-level control is disabled, including the write and
        ' refresh buttons.
        If SelectedDeviceIndex = -1 Then
            ' no valid device selected - disable controls
            For Each ctl As Control In Me.Controls
                ctl.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        Else
            ' CheckErrors returns True if any control still carries an ErrorProvider message. In
            ' that case everything stays enabled so the user can fix the entries, but writing is
            ' blocked.
            If CheckErrors() Then
                For Each ctl As Control In Me.Controls
                    ctl.Enabled = True
                Next
                btnWrite.Enabled = False
                SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
                btnRefresh.Enabled = True
                SetWarning(btnRefresh, Nothing)
            ElseIf OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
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
    ''' <summary>
    ''' Checks for error in every tabs
    ''' </summary>
    ''' <returns>True if there is an error.</returns>
    Private Function CheckErrors() As Boolean
        ' tabError is only a scratch value for the recursive overload; only formError is returned.
        Dim formError As Boolean = False
        Dim tabError As Boolean = False

        ' Each top-level control is checked in turn; the overload recurses into containers and
        ' sets formError when any leaf has an error message.
        For Each item In Me.Controls
            CheckErrors(item, formError, tabError)
        Next

        Return formError
    End Function
    ''' <summary>
    ''' Checks if there is an error on any control.
    ''' </summary>
    ''' <param name="controlItem">The control item to be check for the Error Provider's error.</param>
    ''' <param name="formError">Determine if there is an error in the form.</param>
    ''' <param name="tabError">Determine if there is an error on the tab page containing the control.</param>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        ' The type checks below compare exact types, so controls derived from TabControl, GroupBox
        ' or Panel are not searched into and are checked as single controls.
        Dim ctlType As Type = controlItem.GetType()

        ' Each tab page gets its own error flag so the page Tag can be set on its own: 1 if any
        ' control on it has an error, 0 if not. The shared tabError is raised too.
        If ctlType Is GetType(TabControl) Then
            Dim myTabControl As TabControl = controlItem
            For Each myTabPage As TabPage In myTabControl.TabPages
                Dim myTabPageError As Boolean = False
                ' The Tag is reset to 0 on every check, so a page that no longer has errors loses
                ' its mark.
                myTabPage.Tag = 0

                For Each ctl As Control In myTabPage.Controls
                    CheckErrors(ctl, formError, myTabPageError)
                Next

                If myTabPageError Then
                    myTabPage.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf ctlType Is GetType(GroupBox) Then
            Dim myGroupBox As GroupBox = controlItem
            For Each ctl As Control In myGroupBox.Controls
                CheckErrors(ctl, formError, tabError)
            Next
        ElseIf ctlType Is GetType(Panel) Then
            Dim myPanel As Panel = controlItem
            For Each ctl As Control In myPanel.Controls
                CheckErrors(ctl, formError, tabError)
            Next
        ElseIf Not ErrorProvider1.GetError(controlItem).Length = 0 Then
            tabError = True
            formError = True
        End If
    End Sub
    ''' <summary>
    ''' Sets the error provider's error padding to 5 for controls inside of other controls.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal childControls As Control.ControlCollection)
        ' Goes down the whole control tree, giving every control an icon padding of 5 placed
        ' middle-right so the icons line up next to nested controls.
        For Each myControl As Control In childControls
            Provider.SetIconPadding(myControl, 5)
            Provider.SetIconAlignment(myControl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, myControl.Controls)
        Next

        ' These two lines run at every level of the recursion, so the two frequency combos end up
        ' at 25 whatever their position in the tree.
        Provider.SetIconPadding(cboLoopAFsw, 25)
        Provider.SetIconPadding(cboLoopBFsw, 25)
    End Sub
    ''' <summary>Checks for error in every controls inside the controls collection that is passed in.</summary>
    ''' <param name="provider">The error provider to be check for the error.</param>
    ''' <param name="childControls">The control collection to search whether or not the provider has an error.</param>
    ''' <param name="errors">The list of errors that the control collection has.</param>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal childControls As Control.ControlCollection, ByVal errors As List(Of String))
        ' Collects every non-empty error message in the tree into the list the caller passes in,
        ' parents before their children.
        Dim errorString As String
        For Each myControl As Control In childControls
            errorString = provider.GetError(myControl)
            If errorString.Length > 0 Then
                errors.Add(errorString)
            End If

            ' Recurses whatever the parent's result was, so errors on nested controls are found
            ' even when the container itself has none.
            ErrorProviderErrorsList(provider, myControl.Controls, errors)
        Next
    End Sub

    ''' <summary>
    ''' Gets the error of for the sender control
    ''' </summary>
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function
    ''' <summary>
    ''' Sets the error on the individual control
    ''' </summary>
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
    End Sub
    ''' <summary>
    ''' Each key is the control's Name, matching the lookups by controlItem.Name in RefreshForm and
    ''' UpdateRegisters. The doubler check boxes are mapped to the N_CFG registers, whose values
    ''' both of those methods invert.
    ''' </summary>
    Private Sub BuildControlDictionary()
        ControlDictionary.Add(nudLoopANphMax.Name, Tahoe.LP0_NPH_MAX)
        ControlDictionary.Add(nudLoopAPS0State.Name, Tahoe.LP0_NPH_PS0_MAX)
        ControlDictionary.Add(nudLoopAPS1State.Name, Tahoe.LP0_NPH_PS1_MAX)
        ControlDictionary.Add(nudLoopAPS2State.Name, Tahoe.LP0_NPH_PS2_MAX)
        ControlDictionary.Add(nudLoopAPS3State.Name, Tahoe.LP0_NPH_PS3_MAX)
        ControlDictionary.Add(nudLoopAMaxDutyCycle.Name, Tahoe.LP0_DUTY_LIMIT)

        ControlDictionary.Add(nudLoopBPS0State.Name, Tahoe.LP1_NPH_PS0_MAX)
        ControlDictionary.Add(nudLoopBPS1State.Name, Tahoe.LP1_NPH_PS1_MAX)
        ControlDictionary.Add(nudLoopBPS2State.Name, Tahoe.LP1_NPH_PS2_MAX)
        ControlDictionary.Add(nudLoopBPS3State.Name, Tahoe.LP1_NPH_PS3_MAX)
        ControlDictionary.Add(nudLoopBMaxDutyCycle.Name, Tahoe.LP1_DUTY_LIMIT)
        ControlDictionary.Add(chkLoopBENTracingMode.Name, Tahoe.LP1_TRACKING_MODE_ENABLE)
        ControlDictionary.Add(chkAutoPhaseDetect.Name, Tahoe.AUTO_PH_DETECT_EN)
        ControlDictionary.Add(chkLoopAUseDoubler.Name, Tahoe.LP0_DOUBLER_MODE_N_CFG)
        ControlDictionary.Add(chkLoopBUseDoubler.Name, Tahoe.LP1_DOUBLER_MODE_N_CFG)
    End Sub
    ''' <summary>
    ''' Creates the diagram form on first use, shows it or brings it to the front, and picks the
    ''' image by the device's part number. An unknown part number clears the image.
    ''' </summary>
    Private Sub btnPinoutDiagram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPinoutDiagram.Click
        If frmPinoutDiagram Is Nothing Then
            frmPinoutDiagram = New TahoePinoutDiagram
        End If

        If frmPinoutDiagram.Visible Then
            frmPinoutDiagram.BringToFront()
        Else
            frmPinoutDiagram.Show()
        End If

        ' A later change of bond option replaces this image with that option's mode diagram,
        ' because cboBondSelection_SelectedIndexChanged writes to the same PictureBox.
        Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber
            Case "XDPE10250", "XDPE10250B"
                frmPinoutDiagram.PictureBox1.Image = My.Resources.XDPE10250
            Case "XDPE10251", "XDPE10251B"
                frmPinoutDiagram.PictureBox1.Image = My.Resources.XDPE10251
            Case "XDPE10280", "XDPE10280B"
                frmPinoutDiagram.PictureBox1.Image = My.Resources.XDPE10280
            Case "XDPE10281", "XDPE10281B"
                frmPinoutDiagram.PictureBox1.Image = My.Resources.XDPE10281
            Case Else
                frmPinoutDiagram.PictureBox1.Image = Nothing
        End Select

    End Sub

    ''' <summary>
    ''' Each bond option fixes the most loop A phases allowed and the loop B choices offered. For
    ''' example "4 + 4" allows up to 4 phases on loop A and lists Disabled, 1, 2, 3 and 4 for loop
    ''' B.
    ''' </summary>
    Private Sub cboBondSelection_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboBondSelection.SelectedIndexChanged
        Dim errString As String = ""

        ' The loop B list is rebuilt from scratch each time, so item index n always means n phases
        ' and index 0 means Disabled.
        cboLoopBNphMax.Items.Clear()
        ' The text of the selected item picks the case, so these strings must match the items
        ' RefreshForm adds to the bond combo.
        Select Case cboBondSelection.SelectedItem.ToString()
            Case "6 + 2"
                nudLoopANphMax.Maximum = 6
                cboLoopBNphMax.Items.Add("Disabled")
                cboLoopBNphMax.Items.Add("1")
                cboLoopBNphMax.Items.Add("2")
                If frmPinoutDiagram IsNot Nothing Then
                    frmPinoutDiagram.PictureBox1.Image = My.Resources.Mode_6_2
                End If
                grpLoopB.Enabled = True

            ' "8 + 0" gives every phase to loop A, so loop B is offered only Disabled and its
            ' group box is disabled.
            Case "8 + 0"
                nudLoopANphMax.Maximum = 8
                cboLoopBNphMax.Items.Add("Disabled")
                If frmPinoutDiagram IsNot Nothing Then
                    frmPinoutDiagram.PictureBox1.Image = My.Resources.Mode_8_0
                End If
                grpLoopB.Enabled = False

            Case "4 + 4"
                nudLoopANphMax.Maximum = 4

                cboLoopBNphMax.Items.Add("Disabled")
                cboLoopBNphMax.Items.Add("1")
                cboLoopBNphMax.Items.Add("2")
                cboLoopBNphMax.Items.Add("3")
                cboLoopBNphMax.Items.Add("4")
                If frmPinoutDiagram IsNot Nothing Then
                    frmPinoutDiagram.PictureBox1.Image = My.Resources.Mode_4_4
                End If
                grpLoopB.Enabled = True

            Case "4 + 1"

                nudLoopANphMax.Maximum = 4
                cboLoopBNphMax.Items.Add("Disabled")
                cboLoopBNphMax.Items.Add("1")
                If frmPinoutDiagram IsNot Nothing Then
                    frmPinoutDiagram.PictureBox1.Image = My.Resources.Mode_4_1
                End If
                grpLoopB.Enabled = True
            Case "3 + 2"
                nudLoopANphMax.Maximum = 3
                cboLoopBNphMax.Items.Add("Disabled")
                cboLoopBNphMax.Items.Add("1")
                cboLoopBNphMax.Items.Add("2")
                If frmPinoutDiagram IsNot Nothing Then
                    frmPinoutDiagram.PictureBox1.Image = My.Resources.Mode_3_2
                End If
                grpLoopB.Enabled = True
            Case Else
                nudLoopANphMax.Maximum = 8
                cboLoopBNphMax.Items.Add("Disabled")
                If frmPinoutDiagram IsNot Nothing Then frmPinoutDiagram.PictureBox1.Image = Nothing
                ' With no recognised option, loop A may have up to 8 phases, loop B is disabled
                ' and the bond combo is marked with an error.
                errString = "select a bond option"
                grpLoopB.Enabled = False
        End Select

        ' Selecting Disabled here raises cboLoopBNphMax_SelectedIndexChanged, so after a bond
        ' change the loop B power-state values become 0.
        cboLoopBNphMax.SelectedIndex = 0
        ' An empty string clears the error mark, so choosing a valid option removes an earlier
        ' "select a bond option" error.
        SetError(cboBondSelection, errString)

        ' Called directly because a new Maximum raises ValueChanged only when it cuts the current
        ' value. Without this call the loop A frequency list and its checks would not follow the
        ' new bond option.
        nudLoopANphMax_ValueChanged(nudLoopANphMax, Nothing)
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Rebuilds the loop A frequency list for the new phase count, selects the entry that matches
    ''' the current LP0_OSRATE code, checks the count against the bond option and copies it into all
    ''' four power-state limits.
    ''' </summary>
    Private Sub nudLoopANphMax_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopANphMax.ValueChanged
        Dim errString As String = ""
        Dim nudPhase = DirectCast(sender, NumericUpDown)
        ' Skipped during Load and while no bond option is selected, because the bond check below
        ' needs SelectedItem.
        If formLoaded And cboBondSelection.SelectedIndex <> -1 Then

            Dim phaseM As Integer = Convert.ToInt32(nudLoopANphMax.Value)
            Dim currentFSW = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_OSRATE)
            ' The count must be 1 to 8 to pick a table; for example 6 phases gives TahoeFswList
            ' index 2, which is dictPhase6Fsw.
            If nudLoopANphMax.Value > 0 And nudLoopANphMax.Value < 9 Then
                Dim F_SW As Integer
                cboLoopAFsw.Items.Clear()
                ' Values are added in the dictionary's order, and Keys.ToArray uses the same
                ' order, so the position of a key below is also the position of its frequency in
                ' the combo.
                For Each item As Integer In TahoeFswList.Item(8 - phaseM).Values
                    cboLoopAFsw.Items.Add(item)
                Next

                Try
                    ' Gives -1 when the stored OSRATE code is not in this phase count's table,
                    ' which leaves nothing selected and sets an error.
                    F_SW = Array.IndexOf(TahoeFswList.Item(8 - phaseM).Keys.ToArray(), currentFSW)
                    If F_SW = -1 Then
                        cboLoopAFsw.Text = ""
                        errString = "Select a switching frequency"
                    Else
                        errString = ""
                    End If

                Catch ex As Exception
                    ' On any exception the combo is left with nothing selected and an error
                    ' message is set.
                    F_SW = -1
                    errString = "Select a switching frequency"
                End Try

                ' Setting the index raises cboLoopFsw_SelectedIndexChanged, which sets its own
                ' error; the SetError below then replaces that mark.
                cboLoopAFsw.SelectedIndex = F_SW
            Else
                errString = "Valid phase numbers are 1 - 8"
            End If

            ' When forced duty mode has disabled the frequency combo, its error is cleared so that
            ' CheckErrors does not block writing over a control the user cannot change.
            If cboLoopAFsw.Enabled Then
                SetError(cboLoopAFsw, errString)
            Else
                SetError(cboLoopAFsw, "")
            End If

            btnWrite.Text = "Write to device*"

            ' errString is reused for the bond check; the table and "1 - 8" messages have already
            ' been applied to the frequency combo.
            errString = ""
            Select Case cboBondSelection.SelectedItem.ToString()
                Case "6 + 2"
                    If nudLoopANphMax.Value > 6 Then errString = "valid number of phases <= 6"
                Case "8 + 0"
                    If nudLoopANphMax.Value > 8 Then errString = "valid number of phases <= 8"
                Case "4 + 4"
                    If nudLoopANphMax.Value > 4 Then errString = "valid number of phases <= 4"
                Case "4 + 1"
                    If nudLoopANphMax.Value > 4 Then errString = "valid number of phases <= 4"
                Case "3 + 2"
                    If nudLoopANphMax.Value > 3 Then errString = "valid number of phases <= 3"
                Case Else
                    errString = ""
            End Select
            SetError(nudLoopANphMax, errString)

            ' Each power-state limit is reset to the new maximum phase count, which always
            ' satisfies the rules in CheckLoopAPsSettings.
            SetValue(nudLoopAPS0State, Convert.ToSingle(nudLoopANphMax.Value))
            SetValue(nudLoopAPS1State, Convert.ToSingle(nudLoopANphMax.Value))
            SetValue(nudLoopAPS2State, Convert.ToSingle(nudLoopANphMax.Value))
            SetValue(nudLoopAPS3State, Convert.ToSingle(nudLoopANphMax.Value))
            ' Each SetValue above can already run this check through the power-state handler, so
            ' this final call makes sure the marks match the last values set.
            CheckLoopAPsSettings()
        End If

    End Sub
    ''' <summary>
    ''' Enforces a falling chain: PS0 at most the loop A phase count, and PS1, PS2 and PS3 each from
    ''' 1 up to the state before. For example, with 6 phases, PS0 = 6 and PS1 = 4, a PS2 of 5 is
    ''' marked "Valid PS2 is 1 to 4".
    ''' </summary>
    Private Sub CheckLoopAPsSettings()
        If nudLoopAPS0State.Value > nudLoopANphMax.Value Then
            SetError(nudLoopAPS0State, "PS0 must be less than or equal to " & nudLoopANphMax.Value.ToString)
        Else
            SetError(nudLoopAPS0State, "")
        End If

        ' PS1 to PS3 also reject 0; PS0 has only the upper limit.
        If nudLoopAPS1State.Value = 0 Or nudLoopAPS1State.Value > nudLoopAPS0State.Value Then
            SetError(nudLoopAPS1State, "Valid PS1 is 1 to " & nudLoopAPS0State.Value.ToString)
        Else
            SetError(nudLoopAPS1State, "")
        End If

        If nudLoopAPS2State.Value = 0 Or nudLoopAPS2State.Value > nudLoopAPS1State.Value Then
            SetError(nudLoopAPS2State, "Valid PS2 is 1 to " & nudLoopAPS1State.Value.ToString)
        Else
            SetError(nudLoopAPS2State, "")
        End If

        If nudLoopAPS3State.Value = 0 Or nudLoopAPS3State.Value > nudLoopAPS2State.Value Then
            SetError(nudLoopAPS3State, "Valid PS3 is 1 to " & nudLoopAPS2State.Value.ToString)
        Else
            SetError(nudLoopAPS3State, "")
        End If

    End Sub
    ''' <summary>
    ''' The selected index is itself the loop B phase count, because item 0 is Disabled and item n
    ''' is "n". A count above 0 rebuilds the loop B frequency list from TahoeFswList, the same way
    ''' as for loop A.
    ''' </summary>
    Private Sub cboLoopBNphMax_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboLoopBNphMax.SelectedIndexChanged
        Dim errString As String = ""

        Dim pmax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX)

        ' Index 0 (Disabled) and -1 (nothing selected) leave the frequency list as it is.
        If cboLoopBNphMax.SelectedIndex > 0 Then
            cboLoopBFsw.Items.Clear()
            Dim phaseM As Integer = cboLoopBNphMax.SelectedIndex
            Dim currentFSW = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_OSRATE)
            Dim F_SW As Integer = -1
            ' Loop B allows at most 4 phases, so only the last four tables (index 4 to 7) are used
            ' here.
            If phaseM >= 1 And phaseM <= 4 Then
                For Each item As Integer In TahoeFswList.Item(8 - phaseM).Values
                    cboLoopBFsw.Items.Add(item)
                Next

                Try
                    ' The position of the stored LP1_OSRATE code among the keys is also its
                    ' position in the combo, because both were filled in the same dictionary
                    ' order.
                    F_SW = Array.IndexOf(TahoeFswList.Item(8 - phaseM).Keys.ToArray(), currentFSW)
                    If F_SW = -1 Then
                        cboLoopBFsw.Text = ""
                        errString = "Select a switching frequency"
                    Else
                        errString = ""
                    End If

                Catch ex As Exception
                    F_SW = -1
                    errString = "Select a switching frequency"
                End Try

                cboLoopBFsw.SelectedIndex = F_SW

            End If
            ' The frequency error is shown only while loop B is enabled and has phases, so a
            ' disabled loop B never blocks writing.
            If cboLoopBNphMax.SelectedIndex > 0 And grpLoopB.Enabled Then
                SetError(cboLoopBFsw, errString)
            Else
                SetError(cboLoopBFsw, "")
            End If
        End If

        ' -1 means no loop B choice is selected; this is marked as an error.
        If cboLoopBNphMax.SelectedIndex = -1 Then
            errString = "Select a phase setting"
            SetError(cboLoopBNphMax, errString)
        Else
            ' All four loop B power-state limits are set to the phase count, which passes
            ' CheckLoopBPsSettings. With Disabled selected they become 0.
            SetValue(nudLoopBPS0State, cboLoopBNphMax.SelectedIndex)
            SetValue(nudLoopBPS1State, cboLoopBNphMax.SelectedIndex)
            SetValue(nudLoopBPS2State, cboLoopBNphMax.SelectedIndex)
            SetValue(nudLoopBPS3State, cboLoopBNphMax.SelectedIndex)
            SetError(cboLoopBNphMax, "")
            SetError(nudLoopBPS0State, "")
            SetError(nudLoopBPS1State, "")
            SetError(nudLoopBPS2State, "")
            SetError(nudLoopBPS3State, "")

            ' These controls are enabled whatever the index; when Disabled is selected, the final
            ' block of RefreshForm(Control) disables them again.
            pnlLoopBFsw.Enabled = True
            cboLoopBFsw.Enabled = True
            nudLoopBMaxDutyCycle.Enabled = True
            chkLoopBENTracingMode.Enabled = True

            If cboLoopBNphMax.SelectedIndex = 0 Then
                SetError(cboLoopBFsw, "")
            End If
        End If

        btnWrite.Text = "Write to device*"
    End Sub
    ''' <summary>
    ''' Shared by both loop frequency combos: with no selection the text is cleared and an error is
    ''' set, and any selection clears the error.
    ''' </summary>
    Private Sub cboLoopFsw_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboLoopAFsw.SelectedIndexChanged, cboLoopBFsw.SelectedIndexChanged
        Dim errString As String = ""
        Dim cboFsw = DirectCast(sender, ComboBox)
        Dim controlName As String = cboFsw.Name

        If cboFsw.SelectedIndex = -1 Then
            errString = "Select a switching frequency"
            cboFsw.Text = ""
        Else
            errString = ""
        End If
        SetError(cboFsw, errString)

        btnWrite.Text = "Write to device*"
    End Sub
    ''' <summary>
    ''' Shared by the duty limits and the check boxes; these changes need no validation and only set
    ''' the unsaved-edits marker once the form has loaded.
    ''' </summary>
    Private Sub nudLoopAMaxDutyCycle_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopAMaxDutyCycle.ValueChanged, nudLoopBMaxDutyCycle.ValueChanged, chkLoopBENTracingMode.CheckedChanged, chkLoopBUseDoubler.CheckedChanged, chkAutoPhaseDetect.CheckedChanged, chkLoopAUseDoubler.CheckedChanged
        If formLoaded Then btnWrite.Text = "Write to device*"
    End Sub
    ''' <summary>
    ''' If the user leaves a NumericUpDown with its text blank, the text is rebuilt from Value so
    ''' the display matches the value that will be written.
    ''' </summary>
    Private Sub nud_Leave(sender As System.Object, e As System.EventArgs) Handles nudLoopAMaxDutyCycle.Leave, nudLoopANphMax.Leave, nudLoopBMaxDutyCycle.Leave
        Dim nud = DirectCast(sender, NumericUpDown)
        ' The format has as many zeros after the point as DecimalPlaces; for example 2 gives
        ' "0.00", so a Value of 1.5 is shown as "1.50".
        If nud.Controls.Item(1).Text = "" Then nud.Controls.Item(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"))
    End Sub

    ''' <summary>
    ''' The same falling chain as for loop A, with the upper limit for PS0 taken from the selected
    ''' loop B phase count instead of a NumericUpDown.
    ''' </summary>
    Private Sub CheckLoopBPsSettings()
        Dim pmax As Integer = cboLoopBNphMax.SelectedIndex
        ' For example, with 2 phases selected, a PS0 of 3 is marked "PS0 must be less than or
        ' equal to 2".
        If nudLoopBPS0State.Value > cboLoopBNphMax.SelectedIndex Then
            SetError(nudLoopBPS0State, "PS0 must be less than or equal to " & cboLoopBNphMax.SelectedIndex.ToString)
        Else
            SetError(nudLoopBPS0State, "")
        End If

        If nudLoopBPS1State.Value = 0 Or nudLoopBPS1State.Value > nudLoopBPS0State.Value Then
            SetError(nudLoopBPS1State, "Valid PS1 is 1 to " & nudLoopBPS0State.Value.ToString)
        Else
            SetError(nudLoopBPS1State, "")
        End If

        If nudLoopBPS2State.Value = 0 Or nudLoopBPS2State.Value > nudLoopBPS1State.Value Then
            SetError(nudLoopBPS2State, "Valid PS2 is 1 to " & nudLoopBPS1State.Value.ToString)
        Else
            SetError(nudLoopBPS2State, "")
        End If

        If nudLoopBPS3State.Value = 0 Or nudLoopBPS3State.Value > nudLoopBPS2State.Value Then
            SetError(nudLoopBPS3State, "Valid PS3 is 1 to " & nudLoopBPS2State.Value.ToString)
        Else
            SetError(nudLoopBPS3State, "")
        End If

    End Sub
    ''' <summary>
    ''' Any loop A power-state edit checks the whole chain again, since one change can make the next
    ''' state's limit valid or invalid.
    ''' </summary>
    Private Sub nudLoopAPowerState_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopAPS1State.ValueChanged, nudLoopAPS2State.ValueChanged, nudLoopAPS3State.ValueChanged, nudLoopAPS0State.ValueChanged
        If formLoaded Then
            CheckLoopAPsSettings()
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    ''' <summary>
    ''' Skipped while Disabled is selected, because the limits are then forced to 0, and the rule
    ''' that PS1 to PS3 must be at least 1 would mark them as errors.
    ''' </summary>
    Private Sub nudLoopBPowerState_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopBPS1State.ValueChanged, nudLoopBPS2State.ValueChanged, nudLoopBPS3State.ValueChanged, nudLoopBPS0State.ValueChanged
        If formLoaded And cboLoopBNphMax.SelectedIndex <> 0 Then
            CheckLoopBPsSettings()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Reloads the whole form for the selected device: it works out the bond option from the part
    ''' number and LOOP_MODE, limits and sets the phase counts, fills the loop B choices, and then
    ''' refreshes every control from its register.
    ''' </summary>
    Private Sub RefreshForm()

        ' Picks up the current global selection, so a refresh triggered by an event matches the
        ' timer's view of the selected device.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex = -1 Then Exit Sub

        ' All values come from GetRegisterValue, so the form shows whatever register values the
        ' application holds at this moment.
        Dim bondCfg As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.BOND_OPTION_TRIM)
        Dim bond As Integer = bondCfg Mod 2
        Dim loopMode As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LOOP_MODE)
        Dim lA_phaseMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_NPH_MAX)
        Dim lB_phaseMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX)

        ' Same title format as in the timer: two hex digits, doubled in 8-bit address mode.
        If Use8BitAddress Then
            Me.Text = "Phase and Frequency - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
        Else
            Me.Text = "Phase and Frequency - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If

        ' A loop B phase count of 0 disables the loop B group; the bond cases below may then
        ' enable or disable it again.
        If lB_phaseMax = 0 Then
            grpLoopB.Enabled = False
        Else
            grpLoopB.Enabled = True
        End If

        ' Both lists are rebuilt for the part number. Setting cboBondSelection.SelectedIndex below
        ' raises cboBondSelection_SelectedIndexChanged, which rebuilds the loop B list again for
        ' the chosen option.
        cboBondSelection.Items.Clear()
        cboLoopBNphMax.Items.Clear()

        ' This part-number group offers the three bond options with 8 phases in total. LOOP_MODE
        ' 0, 1 and 2 select "6 + 2", "8 + 0" and "4 + 4", the same mapping UpdateRegisters uses
        ' when writing.
        Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber
            Case "XDPE10280", "XDPE10281", "XDPE10280B", "XDPE10281B"


                cboBondSelection.Items.Add("6 + 2")
                cboBondSelection.Items.Add("8 + 0")
                cboBondSelection.Items.Add("4 + 4")

                ' Any other LOOP_MODE value leaves no bond option selected and sets an error.
                Select Case loopMode
                    Case 0
                        cboLoopBNphMax.Items.Add("Disabled")
                        cboLoopBNphMax.Items.Add("1")
                        cboLoopBNphMax.Items.Add("2")
                        ' This selection raises the bond handler, which sets the same Maximum and
                        ' loop B items as this case.
                        cboBondSelection.SelectedIndex = 0
                        nudLoopANphMax.Maximum = 6
                        ' The stored phase count is kept within 1 and the bond maximum; for
                        ' example a stored 8 under "6 + 2" is shown as 6, and a stored 0 as 1.
                        If lA_phaseMax > nudLoopANphMax.Maximum Then
                            lA_phaseMax = Convert.ToInt32(nudLoopANphMax.Maximum)
                        ElseIf lA_phaseMax = 0 Then
                            lA_phaseMax = 1
                        End If
                        SetValue(nudLoopANphMax, lA_phaseMax)
                        ' SetValue's return value is used as the error message for the loop B
                        ' combo; the SetError after this Select then clears it.
                        SetError(cboLoopBNphMax, SetValue(cboLoopBNphMax, lB_phaseMax))

                        grpLoopB.Enabled = True
                    Case 1
                        cboLoopBNphMax.Items.Add("Disabled")

                        ' "8 + 0" offers loop B only Disabled, so loop B's stored count selects
                        ' index 0 or fails inside SetValue.
                        cboBondSelection.SelectedIndex = 1
                        nudLoopANphMax.Maximum = 8
                        If lA_phaseMax > nudLoopANphMax.Maximum Then
                            lA_phaseMax = Convert.ToInt32(nudLoopANphMax.Maximum)
                        ElseIf lA_phaseMax = 0 Then
                            lA_phaseMax = 1
                        End If
                        SetValue(nudLoopANphMax, lA_phaseMax)
                        SetError(cboLoopBNphMax, SetValue(cboLoopBNphMax, lB_phaseMax))

                        grpLoopB.Enabled = False
                    Case 2
                        cboLoopBNphMax.Items.Add("Disabled")
                        cboLoopBNphMax.Items.Add("1")
                        cboLoopBNphMax.Items.Add("2")
                        cboLoopBNphMax.Items.Add("3")
                        cboLoopBNphMax.Items.Add("4")
                        cboBondSelection.SelectedIndex = 2
                        nudLoopANphMax.Maximum = 4
                        If lA_phaseMax > nudLoopANphMax.Maximum Then
                            lA_phaseMax = Convert.ToInt32(nudLoopANphMax.Maximum)
                        ElseIf lA_phaseMax = 0 Then
                            lA_phaseMax = 1
                        End If
                        SetValue(nudLoopANphMax, lA_phaseMax)
                        SetError(cboLoopBNphMax, SetValue(cboLoopBNphMax, lB_phaseMax))
                        grpLoopB.Enabled = True
                    ' Loop A is set to 1 phase and loop B to Disabled until the user picks a bond
                    ' option.
                    Case Else
                        cboLoopBNphMax.Items.Add("Disabled")
                        cboBondSelection.SelectedIndex = -1
                        cboBondSelection.Text = "select a valid item"
                        cboLoopBNphMax.SelectedIndex = 0
                        SetError(cboBondSelection, "Select a bond option")
                        SetValue(nudLoopANphMax, 1)
                        grpLoopB.Enabled = False
                End Select

                ' Loop B limits follow the selected count, 0 when Disabled, and every loop B error
                ' mark is cleared.
                SetValue(nudLoopBPS0State, cboLoopBNphMax.SelectedIndex)
                SetValue(nudLoopBPS1State, cboLoopBNphMax.SelectedIndex)
                SetValue(nudLoopBPS2State, cboLoopBNphMax.SelectedIndex)
                SetValue(nudLoopBPS3State, cboLoopBNphMax.SelectedIndex)
                SetError(cboLoopBNphMax, "")
                SetError(nudLoopBPS0State, "")
                SetError(nudLoopBPS1State, "")
                SetError(nudLoopBPS2State, "")
                SetError(nudLoopBPS3State, "")

            ' This part-number group offers "4 + 1" for LOOP_MODE 0 and "3 + 2" for LOOP_MODE 3,
            ' matching the values UpdateRegisters writes for these options.
            Case "XDPE10250", "XDPE10251", "XDPE10251B", "XDPE10250B"
                cboBondSelection.Items.Add("4 + 1")
                cboBondSelection.Items.Add("3 + 2")

                ' Any LOOP_MODE other than 0 or 3 falls to Case Else and leaves no bond option
                ' selected.
                Select Case loopMode
                    Case 0
                        cboLoopBNphMax.Items.Add("Disabled")
                        cboLoopBNphMax.Items.Add("1")
                        cboBondSelection.SelectedIndex = 0
                        nudLoopANphMax.Maximum = 4
                        If lA_phaseMax > nudLoopANphMax.Maximum Then
                            lA_phaseMax = Convert.ToInt32(nudLoopANphMax.Maximum)
                        ElseIf lA_phaseMax = 0 Then
                            lA_phaseMax = 1
                        End If
                        SetValue(nudLoopANphMax, lA_phaseMax)
                        ' A stored loop B count beyond the list is left unselected; for example "4
                        ' + 1" has 2 items, so a stored 2 gives index -1.
                        If lB_phaseMax > cboLoopBNphMax.Items.Count - 1 Then
                            cboLoopBNphMax.SelectedIndex = -1
                            SetError(cboLoopBNphMax, "Please select a value value.")
                        Else
                            cboLoopBNphMax.SelectedIndex = lB_phaseMax
                        End If
                        grpLoopB.Enabled = True

                    Case 3
                        cboLoopBNphMax.Items.Add("Disabled")
                        cboLoopBNphMax.Items.Add("1")
                        cboLoopBNphMax.Items.Add("2")
                        cboBondSelection.SelectedIndex = 1
                        nudLoopANphMax.Maximum = 3
                        If lA_phaseMax > nudLoopANphMax.Maximum Then
                            lA_phaseMax = Convert.ToInt32(nudLoopANphMax.Maximum)
                        ElseIf lA_phaseMax = 0 Then
                            lA_phaseMax = 1
                        End If
                        SetValue(nudLoopANphMax, lA_phaseMax)
                        If lB_phaseMax > cboLoopBNphMax.Items.Count - 1 Then
                            cboLoopBNphMax.SelectedIndex = -1
                            SetError(cboLoopBNphMax, "Please select a value value.")
                        Else
                            cboLoopBNphMax.SelectedIndex = lB_phaseMax
                        End If

                        grpLoopB.Enabled = True
                    ' Like the other group's fallback: loop B set to Disabled, loop A set to 1 and
                    ' the bond combo marked with an error.
                    Case Else
                        cboLoopBNphMax.Items.Add("Disabled")
                        cboLoopBNphMax.SelectedIndex = 0
                        cboBondSelection.SelectedIndex = -1
                        cboBondSelection.Text = ""
                        SetError(cboBondSelection, "Select a bond option")
                        SetValue(nudLoopANphMax, 1)
                        grpLoopB.Enabled = False
                End Select

                SetValue(nudLoopBPS0State, cboLoopBNphMax.SelectedIndex)
                SetValue(nudLoopBPS1State, cboLoopBNphMax.SelectedIndex)
                SetValue(nudLoopBPS2State, cboLoopBNphMax.SelectedIndex)
                SetValue(nudLoopBPS3State, cboLoopBNphMax.SelectedIndex)
                SetError(cboLoopBNphMax, "")
                SetError(nudLoopBPS0State, "")
                SetError(nudLoopBPS1State, "")
                SetError(nudLoopBPS2State, "")
                SetError(nudLoopBPS3State, "")

        End Select

        ' Each top-level control is passed to the recursive overload, which fills leaf controls
        ' from their registers and runs its final enable logic once for every control it visits.
        For Each ctl As Control In Me.Controls
            RefreshForm(ctl)
        Next

    End Sub
    ''' <summary>
    ''' Updates one control from its register, going down into TabControl pages, GroupBoxes and
    ''' Panels (exact types only). Any exception in the type branches is caught and shown in a
    ''' message box, so one failing control does not stop the walk. The enable block after the Try
    ''' runs on every call, so its last run sets the final state.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim errString As String
        ' These reads run again on every recursive call; only lB_phaseMax and bond are never used
        ' below.
        Dim lB_phaseMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX)
        Dim PhaseMaxB As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX)
        Dim bond As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.BOND_OPTION_TRIM) Mod 2
        Dim loopMode As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LOOP_MODE)
        Try
            Dim controlType As Type = controlItem.GetType()

            If controlType Is GetType(TabControl) Then
                Dim tabMain As TabControl = controlItem
                For Each tabItem As TabPage In tabMain.TabPages
                    For Each ctlItem As Control In tabItem.Controls
                        RefreshForm(ctlItem)
                    Next
                Next
            ElseIf controlType Is GetType(GroupBox) Then
                Dim grpbox As GroupBox = controlItem
                For Each ctlItem As Control In grpbox.Controls
                    RefreshForm(ctlItem)
                Next
            ElseIf controlType Is GetType(Panel) Then
                Dim pnl As Panel = controlItem
                For Each ctlItem As Control In pnl.Controls
                    RefreshForm(ctlItem)
                Next
            ElseIf controlType Is GetType(CheckBox) Then
                ' Every CheckBox reached must be in ControlDictionary; a missing name throws
                ' KeyNotFoundException, which the outer catch shows in a message box.
                Dim reg = ControlDictionary(controlItem.Name)
                Dim chkBox As CheckBox = controlItem
                Select Case controlItem.Name
                    ' The doubler registers are stored inverted, so the box is checked when the
                    ' register is 0; UpdateRegisters applies the same inversion when writing.
                    Case chkLoopAUseDoubler.Name, chkLoopBUseDoubler.Name
                        chkBox.Checked = Not Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
                    Case Else
                        chkBox.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
                End Select

            ElseIf controlType Is GetType(NumericUpDown) Then
                ' Minimum and Increment come from the register, so each step of the arrows changes
                ' the register by one count.
                Dim reg = ControlDictionary(controlItem.Name)
                Dim nudUpDwn As NumericUpDown = controlItem
                nudUpDwn.Minimum = reg.Min
                nudUpDwn.Increment = reg.Delta
                Select Case controlItem.Name
                    ' The phase-count minimum is raised to 1, since 0 phases cannot pick a
                    ' frequency table. The value itself was already set by RefreshForm(), so only
                    ' the frequency list and power-state limits are rebuilt here.
                    Case nudLoopANphMax.Name
                        nudUpDwn.Minimum = 1
                        Dim phaseM As Integer = Convert.ToInt32(nudLoopANphMax.Value)
                        Dim currentFSW = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_OSRATE)
                        Dim F_SW As Integer

                        ' Same lookup as in nudLoopANphMax_ValueChanged, except that there is no
                        ' Try here, so an exception goes to the outer catch and its message box.
                        If nudLoopANphMax.Value > 0 And nudLoopANphMax.Value < 9 Then
                            cboLoopAFsw.Items.Clear()
                            For Each item As Integer In TahoeFswList.Item(8 - phaseM).Values
                                cboLoopAFsw.Items.Add(item)
                            Next

                            ' The position of the key among the keys is also the position of its
                            ' frequency in the combo, because both come from the same dictionary
                            ' order.
                            F_SW = Array.IndexOf(TahoeFswList.Item(8 - phaseM).Keys.ToArray(), currentFSW)

                            cboLoopAFsw.SelectedIndex = F_SW
                            If F_SW = -1 Then
                                cboLoopAFsw.Text = ""
                                errString = "Select a switching frequency"
                            End If

                        Else
                            errString = "Valid phase numbers are 1 - 8"
                        End If

                        If cboLoopAFsw.Enabled Then
                            SetError(cboLoopAFsw, errString)
                        Else
                            SetError(cboLoopAFsw, "")
                        End If

                        ' All four loop A power-state limits are reset to the phase count each
                        ' time the form is refreshed, not read from their own registers.
                        SetValue(nudLoopAPS0State, Convert.ToSingle(nudLoopANphMax.Value))
                        SetValue(nudLoopAPS1State, Convert.ToSingle(nudLoopANphMax.Value))
                        SetValue(nudLoopAPS2State, Convert.ToSingle(nudLoopANphMax.Value))
                        SetValue(nudLoopAPS3State, Convert.ToSingle(nudLoopANphMax.Value))
                    ' Power-state controls are skipped: loop A values come from the phase-count
                    ' case above, and loop B values come from RefreshForm() and the loop B phase
                    ' combo.
                    Case nudLoopAPS0State.Name, nudLoopAPS1State.Name, nudLoopAPS2State.Name, nudLoopAPS3State.Name, nudLoopBPS0State.Name, nudLoopBPS1State.Name, nudLoopBPS2State.Name, nudLoopBPS3State.Name

                    Case Else
                        Try
                            ' The Maximum is set before the value so the register's whole range is
                            ' accepted.
                            nudUpDwn.Maximum = reg.Max

                            ' The displayed value is raw × Delta + Offset; for example a raw 80
                            ' with a Delta of 0.5 and an Offset of 0 shows 40.
                            SetValue(nudUpDwn, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta + reg.Offset)
                        Catch ex As Exception
                            ' If setting the range or the value throws, the control is set to its
                            ' Maximum and marked, and that mark blocks writing until the user
                            ' corrects it.
                            SetValue(nudUpDwn, nudUpDwn.Maximum)
                            SetError(nudUpDwn, "register value exceeds the maximum")
                        End Try
                End Select
            ElseIf controlType Is GetType(ComboBox) Then
                Select Case controlItem.Name
                    ' Skipped because RefreshForm() has already set the bond selection from
                    ' LOOP_MODE.
                    Case cboBondSelection.Name
                        'do nothing
                    Case cboLoopAFsw.Name
                        ' Here the phase count comes from the LP0_NPH_MAX register, not from the
                        ' NumericUpDown, which RefreshForm() may have limited to a different
                        ' value.
                        cboLoopAFsw.Items.Clear()
                        Dim PhaseMaxA As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_NPH_MAX)
                        Dim fNom As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_OSRATE)
                        Dim indexSelected As Integer = -1
                        ' Outside 1 to 8, no table is used and the combo is left empty with
                        ' nothing selected.
                        If PhaseMaxA >= 1 And PhaseMaxA <= 8 Then
                            For Each fsw As KeyValuePair(Of Integer, Integer) In TahoeFswList.Item(8 - PhaseMaxA)
                                cboLoopAFsw.Items.Add(fsw.Value)
                            Next

                            Try
                                ' Item(fNom) throws KeyNotFoundException for a code that is not in
                                ' the table, which the catch turns into no selection. FindString
                                ' then picks the first item whose text begins with that frequency.
                                Dim fswIndex As Integer = TahoeFswList.Item(8 - PhaseMaxA).Item(fNom)
                                indexSelected = cboLoopAFsw.FindString(fswIndex)
                            Catch ex As Exception
                                indexSelected = -1
                            End Try
                        End If

                        ' Setting -1 raises cboLoopFsw_SelectedIndexChanged, which clears the text
                        ' and sets an error; the block below then clears that error again if the
                        ' combo is disabled.
                        cboLoopAFsw.SelectedIndex = indexSelected

                        If cboLoopAFsw.SelectedIndex = -1 Then
                            If cboLoopAFsw.Enabled Then
                                SetError(cboLoopAFsw, "Select a switching frequency")
                            Else
                                SetError(cboLoopAFsw, "")
                            End If
                        End If

                    ' Same lookup for loop B, limited to 1 to 4 phases and taking the count from
                    ' LP1_NPH_MAX.
                    Case cboLoopBFsw.Name
                        cboLoopBFsw.Items.Clear()
                        PhaseMaxB = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX)
                        Dim fNom As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_OSRATE)
                        Dim indexSelected As Integer = -1
                        ' With a stored count of 0 or above 4 the list stays empty, so loop B
                        ' shows no frequency.
                        If PhaseMaxB >= 1 And PhaseMaxB <= 4 Then
                            For Each fsw As KeyValuePair(Of Integer, Integer) In TahoeFswList.Item(8 - PhaseMaxB)
                                cboLoopBFsw.Items.Add(fsw.Value)
                            Next

                            Try
                                Dim fswIndex As Integer = TahoeFswList.Item(8 - PhaseMaxB).Item(fNom)
                                indexSelected = cboLoopBFsw.FindString(fswIndex)
                            Catch ex As Exception
                                indexSelected = -1
                            End Try
                        End If

                        cboLoopBFsw.SelectedIndex = indexSelected
                    ' Rebuilds the loop B frequency list from the selected count and checks the
                    ' chain of power-state limits, matching what
                    ' cboLoopBNphMax_SelectedIndexChanged does after a user edit.
                    Case cboLoopBNphMax.Name
                        If Not cboLoopBNphMax.SelectedIndex = 0 Then
                            pnlLoopBFsw.Enabled = True
                            cboLoopBFsw.Enabled = True
                            nudLoopBMaxDutyCycle.Enabled = True
                            chkLoopBENTracingMode.Enabled = True
                        End If
                        ' The selected index overrides the register's count here, so the list
                        ' follows the combo even before the new value is written.
                        If cboLoopBNphMax.SelectedIndex > 0 Then
                            cboLoopBFsw.Items.Clear()
                            PhaseMaxB = cboLoopBNphMax.SelectedIndex
                            Dim fNom As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_OSRATE)
                            Dim F_SW As Integer = -1

                            If PhaseMaxB >= 1 And PhaseMaxB <= 4 Then
                                For Each fsw As KeyValuePair(Of Integer, Integer) In TahoeFswList.Item(8 - PhaseMaxB)
                                    cboLoopBFsw.Items.Add(fsw.Value)
                                Next

                                ' -1 here means the stored LP1_OSRATE code is not valid for this
                                ' count, and this is marked only while loop B is enabled.
                                F_SW = Array.IndexOf(TahoeFswList.Item(8 - PhaseMaxB).Keys.ToArray(), fNom)
                                If F_SW = -1 Then
                                    errString = "Select a switching frequency"
                                Else
                                    errString = ""
                                End If

                                cboLoopBFsw.SelectedIndex = F_SW
                                If cboLoopBNphMax.SelectedIndex > 0 And grpLoopB.Enabled Then
                                    SetError(cboLoopBFsw, errString)
                                Else
                                    SetError(cboLoopBFsw, "")
                                End If
                            End If

                        End If
                        ' -1 is an error, Disabled clears the mark, and any count runs
                        ' CheckLoopBPsSettings.
                        If cboLoopBNphMax.SelectedIndex = -1 Then
                            errString = "Select a phase setting"
                            SetError(cboLoopBNphMax, errString)
                        ElseIf cboLoopBNphMax.SelectedIndex = 0 Then
                            errString = ""
                            SetError(cboLoopBNphMax, errString)

                        Else
                            If PhaseMaxB = 0 Then
                                SetValue(nudLoopBPS0State, 1)
                                SetValue(nudLoopBPS1State, 1)
                                SetValue(nudLoopBPS2State, 1)
                                SetValue(nudLoopBPS3State, 1)
                            End If
                            pnlLoopBFsw.Enabled = True
                            cboLoopBFsw.Enabled = True
                            nudLoopBMaxDutyCycle.Enabled = True
                            chkLoopBENTracingMode.Enabled = True

                            CheckLoopBPsSettings()
                        End If
                    ' Any other ComboBox must be in ControlDictionary; the lookup sits outside the
                    ' inner Try, so a missing name reaches the outer catch.
                    Case Else
                        Dim reg = ControlDictionary(controlItem.Name)
                        Dim cboBox As ComboBox = controlItem
                        Try
                            ' The raw register value is used directly as the list index; a value
                            ' past the end throws ArgumentOutOfRangeException, which the catch
                            ' turns into no selection and an error.
                            cboBox.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                        Catch ex As Exception
                            ' register value not in list
                            cboBox.SelectedIndex = -1
                            SetError(cboBox, "Select a valid item")
                        End Try
                End Select
            ElseIf controlType Is GetType(TextBox) Then
                'Do nothing
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        ' While forced duty mode is on for loop A, the frequency combo is disabled; the error
        ' checks above test Enabled so that they do not mark it.
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_FORCE_DUTY_EN) = 1 Then
            cboLoopAFsw.Enabled = False
        Else
            cboLoopAFsw.Enabled = True
        End If


        ' With loop B Disabled, its limits are set to 0 and its controls disabled, which is also
        ' why nudLoopBPowerState_ValueChanged skips its check when the index is 0.
        If cboLoopBNphMax.SelectedIndex = 0 Then
            nudLoopBPS0State.Enabled = False
            nudLoopBPS1State.Enabled = False
            nudLoopBPS2State.Enabled = False
            nudLoopBPS3State.Enabled = False
            cboLoopBFsw.Enabled = False
            nudLoopBMaxDutyCycle.Enabled = False
            chkLoopBENTracingMode.Enabled = False
            SetValue(nudLoopBPS0State, 0)
            SetValue(nudLoopBPS1State, 0)
            SetValue(nudLoopBPS2State, 0)
            SetValue(nudLoopBPS3State, 0)
            ' Sets LP1_XV_VADDR_BASE through UpdateRegisterValue on every control visited while
            ' loop B is Disabled; this register is not added to any command list here.
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_XV_VADDR_BASE, 14)
        Else
            cboLoopBFsw.Enabled = True
            nudLoopBMaxDutyCycle.Enabled = True
            chkLoopBENTracingMode.Enabled = True

            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_FORCE_DUTY_EN) = 1 Then
                cboLoopBFsw.Enabled = False
            Else
                cboLoopBFsw.Enabled = True
            End If
        End If

        ' A refresh leaves the form matching the register values, so the unsaved-edits marker is
        ' removed.
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' Walks the controls to stage every value and collect the registers to send, writes them in
    ''' one list, then reads the same list back so the values held afterwards match the device.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim comList As New List(Of RegisterClass)

        For Each ctl As Control In Me.Controls
            UpdateRegisters(ctl, comList)
        Next

        ' The read-back runs only after a fully successful write; any non-zero result skips it.
        Dim result As Integer = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, comList)
        If result = 0 Then result = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, comList)

        ' 0 clears the button error, -1 means the USB command could not be sent, and any other
        ' code is reported as an I2C interruption.
        If result = 0 Then
            errWriteButton.SetError(btnWrite, "")
            ' there were no errors - if there was a code change to control color, it has been updated in read command above
        ElseIf result = -1 Then
            ' error sending usb command
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            ' register write error returned
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub

    ''' <summary>
    ''' Mirrors RefreshForm(Control): each leaf control converts its value to a raw register value,
    ''' stores it with UpdateRegisterValue and adds the register to commandList. Buttons and
    ''' TextBoxes are skipped, and the container checks compare exact types.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim controlType As Type = controlItem.GetType()
        If controlType Is GetType(TabControl) Then
            Dim tabMain As TabControl = controlItem
            For Each tabItem As TabPage In tabMain.TabPages
                For Each ctlItem As Control In tabItem.Controls
                    UpdateRegisters(ctlItem, commandList)
                Next
            Next
        ElseIf controlType Is GetType(GroupBox) Then
            Dim grpbox As GroupBox = controlItem
            For Each ctlItem As Control In grpbox.Controls
                UpdateRegisters(ctlItem, commandList)
            Next
        ElseIf controlType Is GetType(Panel) Then
            Dim pnl As Panel = controlItem
            For Each ctlItem As Control In pnl.Controls
                UpdateRegisters(ctlItem, commandList)
            Next
        ElseIf controlType Is GetType(Button) Then
            'donothing
        ElseIf controlType Is GetType(CheckBox) Then
            ' Every CheckBox reached must be in ControlDictionary, or KeyNotFoundException reaches
            ' the caller uncaught.
            Dim reg = ControlDictionary(controlItem.Name)
            commandList.Add(reg)

            Dim chkBox As CheckBox = controlItem
            Select Case controlItem.Name
                ' The doubler boxes write the inverse of Checked, matching the inversion
                ' RefreshForm uses when reading.
                Case chkLoopAUseDoubler.Name, chkLoopBUseDoubler.Name
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Bln2Int(Not chkBox.Checked))
                Case Else
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Bln2Int(chkBox.Checked))
            End Select

        ElseIf controlType Is GetType(NumericUpDown) Then


            ' Every NumericUpDown reached, including the power-state limits of both loops, must
            ' have a ControlDictionary entry.
            Dim reg = ControlDictionary(controlItem.Name)
            Dim nudUpDwn As NumericUpDown = controlItem
            Dim regValue As Integer

            Select Case controlItem.Name
                Case nudLoopANphMax.Name
                    commandList.Add(reg)
                    ' The inverse of the display scaling: raw = (value − Offset) / Delta, so a
                    ' displayed 40 with a Delta of 0.5 and an Offset of 0 stores 80. The Single
                    ' result is rounded into the Integer.
                    regValue = Convert.ToSingle((Convert.ToSingle(nudUpDwn.Value) - reg.Offset) / reg.Delta)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, regValue)
                    ' After the loop A phase count is stored, the loop A overcurrent totals are
                    ' recalculated from the new count and queued.
                    Action_7_12(commandList)
                Case Else
                    commandList.Add(reg)
                    regValue = Convert.ToSingle((Convert.ToSingle(nudUpDwn.Value) - reg.Offset) / reg.Delta)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, regValue)
            End Select

        ElseIf controlType Is GetType(ComboBox) Then


            ' The combos are handled by name, because the bond option, the frequencies and the
            ' loop B count are stored in registers that differ from their list positions.
            Select Case controlItem.Name
                Case cboBondSelection.Name
                    Dim controlValue As String = cboBondSelection.SelectedItem.ToString()
                    ' The bond text sets two registers: BOND_OPTION_TRIM is 0 for the 8-phase
                    ' options and 1 for the others, and LOOP_MODE picks the split. RefreshForm
                    ' reads LOOP_MODE back the same way.
                    Select Case controlValue
                        Case "6 + 2"
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.BOND_OPTION_TRIM, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LOOP_MODE, 0)
                        Case "8 + 0"
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.BOND_OPTION_TRIM, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LOOP_MODE, 1)
                        Case "4 + 4"
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.BOND_OPTION_TRIM, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LOOP_MODE, 2)
                        Case "4 + 1"

                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.BOND_OPTION_TRIM, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LOOP_MODE, 0)
                        Case "3 + 2"
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.BOND_OPTION_TRIM, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LOOP_MODE, 3)
                    End Select
                    ' Only LOOP_MODE is added to the command list here; BOND_OPTION_TRIM is
                    ' changed through UpdateRegisterValue alone.
                    commandList.Add(Tahoe.LOOP_MODE)
                Case cboLoopAFsw.Name
                    Dim phaseM As Integer = Convert.ToInt32(nudLoopANphMax.Value)
                    ' Finds the OSRATE code whose frequency equals the combo text in the table for
                    ' the current loop A count; when nothing matches, ElementAtOrDefault gives 0.
                    Dim fNom = (From kvp As KeyValuePair(Of Integer, Integer) In TahoeFswList.Item(8 - phaseM) Where kvp.Value = cboLoopAFsw.Text Select kvp.Key).ElementAtOrDefault(0)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_OSRATE, fNom)
                    commandList.Add(Tahoe.LP0_OSRATE)
                Case cboLoopBFsw.Name
                    ' With loop B Disabled (index 0), no frequency is stored or queued.
                    Dim phaseM As Integer = cboLoopBNphMax.SelectedIndex
                    If phaseM > 0 Then
                        Dim fNom = (From kvp As KeyValuePair(Of Integer, Integer) In TahoeFswList.Item(8 - phaseM) Where kvp.Value = cboLoopBFsw.Text Select kvp.Key).ElementAtOrDefault(0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_OSRATE, fNom)
                        commandList.Add(Tahoe.LP1_OSRATE)
                    End If
                ' The selected index is written as the loop B phase count, so Disabled writes 0.
                Case cboLoopBNphMax.Name
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX, cboLoopBNphMax.SelectedIndex)
                    commandList.Add(Tahoe.LP1_NPH_MAX)
                    ' The loop B totals use the selected index directly, so they follow the new
                    ' count whatever order the controls are visited in.
                    Equation_7_4(commandList)
                    Equation_7_5(commandList)
                    Equation_7_6(commandList)
                Case Else
                    ' Other combo boxes store their selected index as the raw register value, the
                    ' reverse of RefreshForm's Case Else.
                    Dim reg = ControlDictionary(controlItem.Name)
                    commandList.Add(reg)
                    Dim cboBox As ComboBox = controlItem
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, cboBox.SelectedIndex)
            End Select

        ElseIf controlType Is GetType(TextBox) Then
            'Do nothing for now
        End If
    End Sub

    ''' <summary>
    ''' Loop A total for this current limit = per-phase value scaled by Delta and rounded, times the
    ''' phase count; for example 50 with a Delta of 1 on 6 phases gives 300, which is stored as the
    ''' register value.
    ''' </summary>
    Private Sub Equation_7_1(ByRef commandList As List(Of RegisterClass))
        Dim regValue_ocp_itot_fsw_ps0 As Integer = CInt(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_OCP_IPH_FSW_PS0_AUTO) * Tahoe.LP0_OCP_IPH_FSW_PS0_AUTO.Delta) * nudLoopANphMax.Value
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_OCP_ITOT_FSW_PS0, regValue_ocp_itot_fsw_ps0)
        commandList.Add(Tahoe.LP0_OCP_ITOT_FSW_PS0)
    End Sub
    ''' <summary>
    ''' Loop A total average limit = (per-phase limit − average delta) × phase count; for example
    ''' (50 − 5) × 6 = 270. Each term is scaled by its own Delta and rounded to an Integer first.
    ''' </summary>
    Private Sub Equation_7_2(ByRef commandList As List(Of RegisterClass))
        Dim ocp_iph_fsw_ps0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_OCP_IPH_FSW_PS0_AUTO) * Tahoe.LP0_OCP_IPH_FSW_PS0_AUTO.Delta
        Dim ocp_iph_avg_delta_ps0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_OCP_IPH_AVG_DELTA_PS0_AUTO) * Tahoe.LP0_OCP_IPH_AVG_DELTA_PS0_AUTO.Delta
        Dim regValue_ocp_itot_avg_ps0 As Integer = (ocp_iph_fsw_ps0 - ocp_iph_avg_delta_ps0) * nudLoopANphMax.Value
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_OCP_ITOT_AVG_PS0, regValue_ocp_itot_avg_ps0)
        commandList.Add(Tahoe.LP0_OCP_ITOT_AVG_PS0)
    End Sub
    ''' <summary>
    ''' Loop A total warning level = (per-phase limit − warning delta) × phase count, worked out the
    ''' same way as Equation_7_2.
    ''' </summary>
    Private Sub Equation_7_3(ByRef commandList As List(Of RegisterClass))
        Dim ocp_iph_fsw_ps0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_OCP_IPH_FSW_PS0_AUTO) * Tahoe.LP0_OCP_IPH_FSW_PS0_AUTO.Delta
        Dim ocp_iph_delta_ps0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_OCP_IPH_WARN_DELTA_PS0_AUTO) * Tahoe.LP0_OCP_IPH_WARN_DELTA_PS0_AUTO.Delta
        Dim regValue_ocp_itot_warn_ps0 As Integer = (ocp_iph_fsw_ps0 - ocp_iph_delta_ps0) * nudLoopANphMax.Value
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_OCP_ITOT_WARN_PS0, regValue_ocp_itot_warn_ps0)
        commandList.Add(Tahoe.LP0_OCP_ITOT_WARN_PS0)
    End Sub
    ''' <summary>
    ''' Loop B version of Equation_7_1, with the selected loop B index as the phase count, so
    ''' Disabled gives a total of 0.
    ''' </summary>
    Private Sub Equation_7_4(ByRef commandList As List(Of RegisterClass))

        Dim regValue_ocp_itot_fsw_ps0 As Integer = CInt(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_OCP_IPH_FSW_PS0_AUTO) * Tahoe.LP1_OCP_IPH_FSW_PS0_AUTO.Delta) * cboLoopBNphMax.SelectedIndex
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_OCP_ITOT_FSW_PS0, regValue_ocp_itot_fsw_ps0)
        commandList.Add(Tahoe.LP1_OCP_ITOT_FSW_PS0)
    End Sub
    ''' <summary>
    ''' Loop B version of Equation_7_2: (per-phase limit − average delta) × selected loop B count.
    ''' </summary>
    Private Sub Equation_7_5(ByRef commandList As List(Of RegisterClass))
        Dim ocp_iph_fsw_ps0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_OCP_IPH_FSW_PS0_AUTO) * Tahoe.LP1_OCP_IPH_FSW_PS0_AUTO.Delta
        Dim ocp_iph_avg_delta_ps0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_OCP_IPH_AVG_DELTA_PS0_AUTO) * Tahoe.LP1_OCP_IPH_AVG_DELTA_PS0_AUTO.Delta
        Dim regValue_ocp_itot_avg_ps0 As Integer = (ocp_iph_fsw_ps0 - ocp_iph_avg_delta_ps0) * cboLoopBNphMax.SelectedIndex
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_OCP_ITOT_AVG_PS0, regValue_ocp_itot_avg_ps0)
        commandList.Add(Tahoe.LP1_OCP_ITOT_AVG_PS0)
    End Sub
    ''' <summary>
    ''' Loop B version of Equation_7_3: (per-phase limit − warning delta) × selected loop B count.
    ''' </summary>
    Private Sub Equation_7_6(ByRef commandList As List(Of RegisterClass))
        Dim ocp_iph_fsw_ps0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_OCP_IPH_FSW_PS0_AUTO) * Tahoe.LP1_OCP_IPH_FSW_PS0_AUTO.Delta
        Dim ocp_iph_delta_ps0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_OCP_IPH_WARN_DELTA_PS0_AUTO) * Tahoe.LP1_OCP_IPH_WARN_DELTA_PS0_AUTO.Delta
        Dim regValue_ocp_itot_warn_ps0 As Integer = (ocp_iph_fsw_ps0 - ocp_iph_delta_ps0) * cboLoopBNphMax.SelectedIndex
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_OCP_ITOT_WARN_PS0, regValue_ocp_itot_warn_ps0)
        commandList.Add(Tahoe.LP1_OCP_ITOT_WARN_PS0)
    End Sub
    ''' <summary>
    ''' Recalculates the three loop A totals only when the raw per-phase limit, not scaled by Delta,
    ''' is below the threshold for the phase count. Otherwise it shows a message and queues none of
    ''' them.
    ''' </summary>
    Private Sub Action_7_12(ByRef commandList As List(Of RegisterClass))
        Dim currentLimit As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_OCP_IPH_FSW_PS0_AUTO)

        ' For example, with 6 phases a raw limit of 170 recalculates the totals, while 171 shows
        ' the OCP message and leaves the totals as they are.
        Select Case nudLoopANphMax.Value
            Case 8
                If currentLimit < 128 Then
                    Call Equation_7_1(commandList)
                    Call Equation_7_2(commandList)
                    Call Equation_7_3(commandList)
                Else
                    MsgBox("Please check your OCP setting")
                End If
            Case 7
                If currentLimit < 147 Then
                    Call Equation_7_1(commandList)
                    Call Equation_7_2(commandList)
                    Call Equation_7_3(commandList)
                Else
                    MsgBox("Please check your OCP setting")
                End If
            Case 6
                If currentLimit < 171 Then
                    Call Equation_7_1(commandList)
                    Call Equation_7_2(commandList)
                    Call Equation_7_3(commandList)
                Else
                    MsgBox("Please check your OCP setting")
                End If
            Case 5
                If currentLimit < 205 Then
                    Call Equation_7_1(commandList)
                    Call Equation_7_2(commandList)
                    Call Equation_7_3(commandList)
                Else
                    MsgBox("Please check your OCP setting")
                End If
            ' Phase counts of 4 or less always recalculate, with no limit check.
            Case Else
                Call Equation_7_1(commandList)
                Call Equation_7_2(commandList)
                Call Equation_7_3(commandList)
        End Select
    End Sub
#End Region

    ''' <summary>
    ''' Opens this form's topic from the application's help documents.
    ''' </summary>
    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(TahoeHelpDocuments.PhaseAndFrequency)
    End Sub
End Class
