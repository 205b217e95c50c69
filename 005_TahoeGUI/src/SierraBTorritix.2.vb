' Keeps a device register form in step with the device chosen in the main window and with the rest
' of the application. Loading builds the control dictionary, refreshes the fields and starts a
' timer. The form refreshes again when a "SierraB" notification arrives or when it is shown.
' Writing pushes values to the registers and then raises that same notification. Each timer tick
' reads the selected group and device, shows the I2C address in the title, and sets which controls
' are enabled and which warnings appear.
Imports TahoeGlobals.GlobalVariables
Imports TahoeUsbCommands.UsbCommandModule

Partial Public Class SierraBTorritix
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the "SierraB" notification triggers a refresh; notifications for other register sets
    ''' are ignored.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "SierraB" Then
            RefreshForm()
        End If
    End Sub

    Private Sub SierraBTorritix_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' FormLoaded stops a refresh when visibility changes before Load has built the control
        ' dictionary.
        If Me.Visible And FormLoaded Then RefreshForm()
    End Sub

    Private Sub SierraBSVI2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)

        BuildControlDictionary()
        RefreshForm()
        tmrErrorProvider.Start()
        ' Set last, so VisibleChanged refreshes only happen once setup is complete.
        FormLoaded = True
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            ' Adds one extended window style bit on top of whatever the base form requests.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Hide this window rather than closing, so that it doesn't have to be reloaded every
    ''' time it is opened.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' An ordinary user close is cancelled and the form is hidden instead. Windows shutdown,
        ' application exit and owner closing are let through.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        ' Raised after the write so that other listeners, including this form's own RegisterUpdate
        ' handler, reload from the updated registers.
        frmMain.NotifyPropertyChanged("SierraB")
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        ' Refreshing discards pending edits, so the write button's error marker and caption are
        ' reset as well.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub tmrErrorProvider_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' The timer is stopped while this runs and restarted at the end, so a slow pass never
        ' overlaps the next tick.
        tmrErrorProvider.Stop()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            If Use8BitAddress Then
                ' The 8-bit form is the stored 7-bit address doubled, so an address of 0x2A shows
                ' as 0x54. PadLeft turns a single hex digit such as 5 into "05".
                Me.Text = "Torritix - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
            Else
                Me.Text = "Torritix - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
            End If
            ' A nonzero FAULT1_PAD_SEL means the Fault 1 pin is in use, and that conflicts with
            ' Driver ID.
            Dim FAULT_PAD_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.FAULT1_PAD_SEL)

            'DriverID can't be enabled if Fault 1 pin is used.'
            If chkEnableDriverID.Checked And FAULT_PAD_SEL <> 0 Then
                SetWarning(chkEnableDriverID, "Driver ID cna't be enabled if Fault 1 pin is used ")
            Else
                SetWarning(chkEnableDriverID, Nothing)
            End If
        End If

        ' With no device selected (index -1), every control is disabled, including both buttons,
        ' until a device is chosen in the main window.
        If SelectedDeviceIndex = -1 Then
            'We disable the entire screen since no drive is selected in the main screen.
            For Each ctl As Control In Me.Controls
                ctl.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        Else
            ' Errors take precedence over lost communication. The fields stay editable so they can
            ' be corrected, but writing is blocked.
            If CheckErrors() Then
                'Something is selected on the main window, and there is probably an error.
                For Each ctl As Control In Me.Controls
                    ctl.Enabled = True
                Next
                btnWrite.Enabled = False
                SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
                btnRefresh.Enabled = True
                SetWarning(btnRefresh, Nothing)

            ElseIf OnLineMode And ((Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0)) Then
                'Somehow communications has been reset, and 
                'we don't want to reload this form yet (I don't think).
                For Each ctl As Control In Me.Controls
                    ' This branch is reached only in online mode when the device's i2cOK flag is
                    ' 0. The fields stay enabled, but both write and refresh are blocked.
                    ctl.Enabled = True
                Next
                btnWrite.Enabled = False
                SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
                btnRefresh.Enabled = False
                SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            Else
                'Everything is fine, enable the form.
                'When the bb board is selected, enable the loopBscale Condition value
                For Each ctl As Control In Me.Controls
                    If ctl.Name = cboLoopBScaling.Name Then
                        ' The loop-B scaling combo is enabled only when LP1_NPH_MAX reads nonzero;
                        ' every other control is simply enabled.
                        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX) Then
                            ctl.Enabled = True
                        Else
                            ctl.Enabled = False
                        End If
                    Else
                        ctl.Enabled = True
                    End If
                Next
                SetWarning(btnWrite, Nothing)
                SetWarning(btnRefresh, Nothing)
            End If

        End If
        ' Restarted so these checks keep repeating on every tick while the form exists.
        tmrErrorProvider.Start()
    End Sub


End Class
