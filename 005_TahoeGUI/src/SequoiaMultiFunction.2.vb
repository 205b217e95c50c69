' Keeps a Windows Forms dialog of multi-function pin settings in step with the shared Sequoia
' register model, and marks invalid or blocked states with two ErrorProviders. Load pads the error
' icons, fills the control-to-register map, refreshes the form and starts a timer. Each timer tick
' then reads the selected device, sets warnings and errors (mostly on combo-box parents), and
' walks every tab page to decide which buttons stay usable. Tab pages carry an error flag in their
' Tag, which the owner-drawn tab headers read to paint failing tabs red. Ordinary close requests
' are turned into a hide, so the form instance and its timer persist.
Imports System.Runtime.InteropServices
Imports System.Math
Imports SequoiaRegisterModule
Imports USBI2C.USBI2C_DLL
Imports System.Drawing.Drawing2D
Imports TahoeGUI.MainForm


Partial Public Class SequoiaMultiFunction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only changes named "Sequoia" trigger a refresh; notifications for other names are ignored.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As System.Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If (e.PropertyName = "Sequoia") Then
            ' Update Form
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' The Visible test skips the hide half of this event, and FormLoaded, which Load sets last,
    ''' keeps this from refreshing before Load has done its own refresh.
    ''' </summary>
    Private Sub SequoiaOnOffSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If (Me.Visible And FormLoaded) Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Icons are padded before anything can set an error, the timer starts only after the first
    ''' refresh, and FormLoaded is set last so VisibleChanged refreshes only once loading is
    ''' complete.
    ''' </summary>
    Private Sub SequoiaMultiFunction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        ' Both providers are padded over the same container's controls, so warning and error icons
        ' sit in the same place.
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)
        ' Owner-draw mode hands tab header painting to TabControl_DrawItem, which is how error
        ' tabs turn red.
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed

        Call BuildControlDictionary()

        RefreshForm()

        tmrErrorProvider.Start()

        FormLoaded = True
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Only Windows shutdown, Application.Exit and owner closing are allowed through; any other
    ''' close, such as the user's close box, is cancelled. Hide runs in every case, so a cancelled
    ''' close still removes the window from view.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso _
           e.CloseReason <> CloseReason.ApplicationExitCall AndAlso _
           e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' After the form values are written, a "Sequoia" change is raised on the main form so forms
    ''' listening for that name refresh.
    ''' </summary>
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        Call UpdateRegisters()
        frmMain.NotifyPropertyChanged("Sequoia")
    End Sub

    ''' <summary>
    ''' Re-reading the device discards pending edits, so the write button's error and the asterisk
    ''' added by edit handlers are cleared too.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Call RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' The selected tab is drawn bold and blue, any tab whose Tag is above 0 is drawn red
    ''' (overriding blue), and others are regular black. The font made here is disposed at the end;
    ''' the brushes are shared system brushes and are not.
    ''' </summary>
    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem
        Dim tbcCurrentTabControl As TabControl

        Dim gCurrentGraphics As Graphics
        Dim fCurrentFont As Font
        Dim bCurrentBrush As Brush
        Dim btnCurrentButton As RectangleF

        tbcCurrentTabControl = CType(sender, TabControl)
        gCurrentGraphics = e.Graphics
        fCurrentFont = tbcCurrentTabControl.Font
        bCurrentBrush = Brushes.Black
        btnCurrentButton = tbcCurrentTabControl.GetTabRect(e.Index)

        If (tbcCurrentTabControl.SelectedIndex = e.Index) Then
            fCurrentFont = New Font(fCurrentFont, FontStyle.Bold)
            bCurrentBrush = Brushes.Blue
        Else
            fCurrentFont = New Font(fCurrentFont, FontStyle.Regular)

        End If

        ' CheckErrors sets Tag to 1 on a page with an error and 0 otherwise.
        If tbcCurrentTabControl.TabPages(e.Index).Tag > 0 Then
            bCurrentBrush = Brushes.Red
        End If

        Dim billiboard_string As StringFormat = New StringFormat()
        billiboard_string.Alignment = StringAlignment.Center
        billiboard_string.LineAlignment = StringAlignment.Center
        gCurrentGraphics.DrawString(tbcCurrentTabControl.TabPages(e.Index).Text, fCurrentFont, bCurrentBrush, btnCurrentButton, billiboard_string)
        billiboard_string.Dispose()
        fCurrentFont.Dispose()
    End Sub

    ''' <summary>
    ''' The timer is stopped for the pass and restarted after it, so the next interval counts from
    ''' the end of this work. An exception anywhere ends the pass without changes to the remaining
    ''' controls, and the timer still restarts.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        Dim gcCurrentControl As Control

        tmrErrorProvider.Stop()

        Try
            SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
            SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
            If SelectedDeviceIndex <> -1 Then
                If Use8BitAddress = True Then   ' Display 8-bit address instead of 7 bit
                    ' With the 8-bit option an address of 0x2A is shown as 0x54; PadLeft keeps at
                    ' least two hex digits, so 0x5 shows as 0x05.
                    Me.Text = "Multi Function - 0x" & (Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2)).PadLeft(2, "0")
                Else
                    Me.Text = "Multi Function - 0x" & (Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress)).PadLeft(2, "0")
                End If

                ' Messages go on the combo box's parent because CheckErrors reads combo-box errors
                ' from the parent, not the combo itself.
                If (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.DRIVER_ID_EN) = 1) And (cboFault1Function.SelectedIndex <> 0) Then
                    SetWarning(cboFault1Function.Parent, "Fault 1 can't be used if driver_id_en is set ")
                Else
                    SetWarning(cboFault1Function.Parent, Nothing)
                End If

                If cboVrEnSelectionLoopB.SelectedIndex >= 0 And cboBvrEnFunction.SelectedIndex >= 0 Then
                    ' When Loop B's VR_EN source is MP_BVREN, the BVR_EN pin function must remain
                    ' "BVR_EN"; any other choice is an error that blocks writing.
                    If cboVrEnSelectionLoopB.SelectedItem.ToString = "MP_BVREN" And cboBvrEnFunction.SelectedItem.ToString <> "BVR_EN" Then
                        SetError(cboBvrEnFunction.Parent, "BVREN already selected as VR_EN signal. Please change in VR_EN if a different function is wanted")
                    Else
                        SetError(cboBvrEnFunction.Parent, Nothing)
                    End If
                Else
                    If cboVrEnSelectionLoopB.SelectedIndex = -1 Then SetError(cboVrEnSelectionLoopB.Parent, "Select a valid item")
                    If cboBvrEnFunction.SelectedIndex = -1 Then SetError(cboBvrEnFunction.Parent, "Select a valid item")
                End If
            End If

            ' States are checked in priority order: no device disables every top-level control;
            ' errors enable all but Write; lost I2C in online mode disables both Write and
            ' Refresh; otherwise all is enabled and both warnings are cleared.
            If SelectedDeviceIndex = -1 Then    '   No device is selected
                For Each gcCurrentControl In Me.Controls    '   Disable everything on the form
                    gcCurrentControl.Enabled = False
                Next gcCurrentControl

                SetWarning(btnWrite, "Select a valid device in the Main Window.")
                SetWarning(btnRefresh, "Select a valid device in the Main Window.")
            ElseIf CheckErrors() Then    ' Error Exists
                For Each gcCurrentControl In Me.Controls    '   Enable everything on the form
                    gcCurrentControl.Enabled = True
                Next gcCurrentControl
                btnWrite.Enabled = False
                SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
                btnRefresh.Enabled = True
                SetWarning(btnRefresh, Nothing)
            ElseIf OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then '   Comms to board not working
                For Each gcCurrentControl In Me.Controls    '   Enable everything on the form
                    gcCurrentControl.Enabled = True
                Next gcCurrentControl

                btnWrite.Enabled = False
                SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
                btnRefresh.Enabled = False
                SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            Else    ' Everything OK
                For Each gcCurrentControl In Me.Controls    ' Enable everything on the form
                    gcCurrentControl.Enabled = True
                Next gcCurrentControl

                SetWarning(btnWrite, Nothing)
                SetWarning(btnRefresh, Nothing)
            End If
            tbcTopLevel.Refresh()
        Catch ex As Exception
        End Try

        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' ErrorFlag accumulates over the whole form, while TabErrorFlag is reset after each control so
    ''' one failing control marks its page through Tag = 1 without leaking into the next page.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim myTabPage As TabPage
        Dim ErrorFlag As Boolean = False
        Dim TabErrorFlag As Boolean = False

        For Each myTabPage In tbcTopLevel.TabPages
            myTabPage.Tag = 0
            For Each obj In myTabPage.Controls
                Dim gcControlItem As Control = DirectCast(obj, Control)
                Call CheckErrors(gcControlItem, ErrorFlag, TabErrorFlag)
                obj = gcControlItem

                If TabErrorFlag Then myTabPage.Tag = 1
                TabErrorFlag = False
            Next obj
        Next myTabPage

        Return ErrorFlag
    End Function

    ' Recurse through the controls, checking for errors
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim controlType As Type = controlItem.GetType
        Dim ChildItemError As Boolean = False

        If controlType Is GetType(TabControl) Then
            Dim tabControlObj As TabControl = controlItem
            For Each myTabPage As TabPage In tabControlObj.TabPages
                ChildItemError = False
                myTabPage.Tag = 0
                For Each myControl As Control In myTabPage.Controls
                    Call CheckErrors(myControl, formError, ChildItemError)
                Next myControl

                If ChildItemError Then
                    myTabPage.Tag = 1
                    tabError = True
                End If
            Next myTabPage
        ElseIf controlType Is GetType(TabPage) Then
            Dim tabPageObj As TabPage = controlItem
            For Each myControl As Control In tabPageObj.Controls
                Call CheckErrors(myControl, formError, tabError)
            Next myControl
        ElseIf controlType Is GetType(GroupBox) Then
            Dim tabGroupBox As GroupBox = controlItem
            For Each myControl As Control In tabGroupBox.Controls
                Call CheckErrors(myControl, formError, tabError)
            Next myControl
        ElseIf controlType Is GetType(Panel) Then
            Dim tabPanel As Panel = controlItem
            For Each myControl As Control In tabPanel.Controls
                Call CheckErrors(myControl, formError, tabError)
            Next myControl
        Else
            Dim Description As String = ""

            ' A combo box's message lives on its parent, so one disabled combo box clears the
            ' message for the parent that its siblings share.
            If controlItem.GetType = GetType(ComboBox) Then
                If controlItem.Enabled = False Then
                    SetError(controlItem.Parent, "")
                    SetWarning(controlItem.Parent, "")
                End If

                Description = Me.ErrorProvider1.GetError(controlItem.Parent)
            Else
                ' Disabled controls are cleared first so they can never count as an error.
                If controlItem.Enabled = False Then
                    SetError(controlItem, "")
                    SetWarning(controlItem, "")
                End If

                Description = Me.ErrorProvider1.GetError(controlItem)
            End If

            If Description.Length > 0 Then
                tabError = True
                formError = True
            End If
        End If
    End Sub

    'This is need to move the icons to more useful location on screen
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)

        For Each currentControl As Control In controls
            Provider.SetIconPadding(currentControl, 5)
            Provider.SetIconAlignment(currentControl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, currentControl.Controls)
        Next

    End Sub

    'Loops through controls on the form, and removes errors
    Private Sub ClearMessages(ByRef targetControl As System.Windows.Forms.Control, Optional ByVal clearChildren As Boolean = False)

        SetError(targetControl, "")
        SetWarning(targetControl, "")
        Application.DoEvents()

        If clearChildren Then
            If targetControl.HasChildren Then
                For Each childControll As Control In targetControl.Controls
                    ClearMessages(childControll, False)
                Next childControll
            End If
        End If

    End Sub

    'Loops through controls on the form, and counts how many there are that have errors
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        Dim description As String
        For Each currentControl As Control In controls
            description = provider.GetError(currentControl)
            If description.Length > 0 Then
                errors.Add(description)
            End If
            ErrorProviderErrorsList(provider, currentControl.Controls, errors)
        Next

    End Sub

    ''' <summary>
    ''' Reads only ErrorProvider1, so warnings set through SetWarning are not returned.
    ''' </summary>
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    ''' <summary>
    ''' A Nothing target is ignored, letting callers pass .Parent without checking it; an empty or
    ''' Nothing message clears the icon.
    ''' </summary>
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        If sender IsNot Nothing Then
            ErrorProvider1.SetError(sender, errorString)
        End If
    End Sub
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        If sender IsNot Nothing Then
            WarningProvider.SetError(sender, warningString)
        End If
    End Sub

    ''' <summary>
    ''' Maps control names to register fields: each pin has a function (PAD_SEL), polarity (FLIP)
    ''' and drive (DRIVE_EN) combo box, plus Loop A's VR_EN source and the two fault persistence
    ''' selectors. Names are the keys, so each control name can appear once.
    ''' </summary>
    Private Sub BuildControlDictionary()
        ControlDictionary.Add(cboBvrReadyFunction.Name, Sequoia.GP0_PAD_SEL)
        ControlDictionary.Add(cboBvrReadyPolarity.Name, Sequoia.GP0_FLIP)
        ControlDictionary.Add(cboBvrReadyDrive.Name, Sequoia.GP0_DRIVE_EN)

        ControlDictionary.Add(cboBvrEnFunction.Name, Sequoia.GP1_PAD_SEL)
        ControlDictionary.Add(cboBvrEnPolarity.Name, Sequoia.GP1_FLIP)
        ControlDictionary.Add(cboBvrEnDrive.Name, Sequoia.GP1_DRIVE_EN)

        ControlDictionary.Add(cboVrEnSelectionLoopA.Name, Sequoia.LP0_VR_EN_SEL)

        ControlDictionary.Add(cboFault2Function.Name, Sequoia.FAULT2_PAD_SEL)
        ControlDictionary.Add(cboFault2Polarity.Name, Sequoia.FAULT2_FLIP)
        ControlDictionary.Add(cboFault2Drive.Name, Sequoia.FAULT2_DRIVE_EN)

        ControlDictionary.Add(cboFault1Function.Name, Sequoia.FAULT1_PAD_SEL)
        ControlDictionary.Add(cboFault1Polarity.Name, Sequoia.FAULT1_FLIP)
        ControlDictionary.Add(cboFault1Drive.Name, Sequoia.FAULT1_DRIVE_EN)

        ControlDictionary.Add(cboIMONFunction.Name, Sequoia.IMON_PAD_SEL)
        ControlDictionary.Add(cboIMONPolarity.Name, Sequoia.IMON_FLIP)
        ControlDictionary.Add(cboIMONDrive.Name, Sequoia.IMON_DRIVE_EN)

        ControlDictionary.Add(cboPinAlertFunction.Name, Sequoia.PIN_ALERT_PAD_SEL)
        ControlDictionary.Add(cboPinAlertPolarity.Name, Sequoia.PIN_ALERT_FLIP)
        ControlDictionary.Add(cboPinAlertDrive.Name, Sequoia.PIN_ALERT_DRIVE_EN)

        ControlDictionary.Add(cboSmbAlertFunction.Name, Sequoia.SMB_ALERT_PAD_SEL)
        ControlDictionary.Add(cboSmbAlertPolarity.Name, Sequoia.SMB_ALERT_FLIP)
        ControlDictionary.Add(cboSmbAlertDrive.Name, Sequoia.SMB_ALERT_DRIVE_EN)

        ControlDictionary.Add(cboFault1Persistence.Name, Sequoia.FAULT1_SEL)
        ControlDictionary.Add(cboFault2Persistence.Name, Sequoia.FAULT2_SEL)

    End Sub

    ''' <summary>
    ''' Any mapping change marks pending edits with an asterisk on Write; Refresh restores the plain
    ''' text.
    ''' </summary>
    Private Sub lstFaultSignalMapping_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstFault1SignalMapping.SelectedIndexChanged, lstFault2SignalMapping.SelectedIndexChanged
        btnWrite.Text = "Write to device*"
    End Sub

End Class
