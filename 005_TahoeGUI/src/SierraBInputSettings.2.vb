' Edits the input settings of the selected SierraB device. On load the form pads the error icons,
' switches the tab control to owner drawing, maps each input control to a SierraB register field
' in ControlDictionary, and fills the controls through RefreshForm. A self-restarting timer then
' reads the selected device from GlobalVariables, shows its I2C address in the title, sets which
' controls and buttons are enabled, and runs the warning checks. CheckErrors walks the tab pages
' recursively and sets Tag = 1 on any page whose controls hold an ErrorProvider1 error, and
' TabControl_DrawItem paints those tabs red. Write calls UpdateRegisters and then notifies frmMain
' with the "SierraB" property name.
Imports System.ComponentModel
Imports TahoeGUI.SierraBRegisterModule


Partial Public Class SierraBInputSettings
    Inherits System.Windows.Forms.Form


    Private Sub RegisterUpdate_Event(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Only a "SierraB" change reloads the controls; every other property name is ignored.
        If e.PropertyName = "SierraB" Then
            RefreshForm()

        End If


    End Sub

    Private Sub SierraBOnOffSettings_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' FormLoaded stays False until Load has finished its own refresh, so no refresh runs
        ' before then. Hiding the form also skips the refresh because Visible is False.
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If

    End Sub

    Private Sub SierraBInputSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Set icon padding for error messages
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        ' WarningProvider gets the same padding and alignment on the same form controls, so
        ' warning icons sit where error icons would.
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)


        ' The DrawItem event for the tabs is raised only in an owner-draw mode, so
        ' TabControl_DrawItem depends on this line.
        Me.tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed

        'Build the control dictionary
        BuildControlDictionary()

        RefreshForm()

        ' The timer starts before FormLoaded is set, so its first tick checks errors on controls
        ' that RefreshForm has already filled.
        tmrErrorProvider.Start()
        FormLoaded = True

    End Sub

    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' turn on WS_EX_COMPOSITED style bit
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    'Hide the window, don't close it when it is going to be closed
    'May change the reason if the user clicks the X in the top right as opposed to pressing the Close button
    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        ' Closing by the user or by code is cancelled, so the form survives to be shown again.
        ' Shutdown, an application exit and the owner closing go ahead. Hide runs in every case.
        If e.CloseReason <> CloseReason.WindowsShutDown _
            AndAlso e.CloseReason <> CloseReason.ApplicationExitCall _
            AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(sender As Object, e As EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        ' The registers are written first so that anything reacting to the "SierraB" notification
        ' reads the updated values.
        frmMain.NotifyPropertyChanged("SierraB")
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        RefreshForm()
        ' Refresh drops unsaved edits, so it also clears the marker on the Write button and
        ' restores its caption.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) _
            Handles tbcTopLevel.DrawItem
        'Draw the tabs in blue or red depending upon input

        Dim myTab As TabControl = sender

        'Get the graphics for the tab control
        Dim g As Graphics = e.Graphics

        'Get the font for the tab control
        Dim f As Font = myTab.Font

        'Create the text brush
        Dim b As New SolidBrush(Color.Black)

        'Determine the bounding rectangle for the TabPage
        Dim r As RectangleF = myTab.GetTabRect(e.Index)

        ' The selected tab is drawn bold and blue. The Tag check below can still turn it red while
        ' keeping it bold.
        If (myTab.SelectedIndex = e.Index) Then
            ' A new Font is made in both branches so that f can always be disposed at the end
            ' without disposing the tab control's own Font.
            f = New Font(f, FontStyle.Bold)
            b.Dispose()
            b = New SolidBrush(Color.Blue)
        Else
            f = New Font(f, FontStyle.Regular)
        End If

        ' Tag holds 0 or 1 as set by CheckErrors. A page with an error is drawn red whether or not
        ' it is selected.
        If myTab.TabPages(e.Index).Tag > 0 Then
            b.Dispose()
            b = New SolidBrush(Color.Red)
        End If

        'Draw the text
        Dim strFmt As StringFormat = New StringFormat()
        strFmt.Alignment = StringAlignment.Center
        strFmt.LineAlignment = StringAlignment.Center
        g.DrawString(myTab.TabPages(e.Index).Text, f, b, r, strFmt)
        strFmt.Dispose()
        f.Dispose()
        b.Dispose()
    End Sub



    Private Sub tmrErrorProvider_Tick(sender As Object, e As EventArgs) Handles tmrErrorProvider.Tick
        ' The timer stops while the tick runs and restarts at the end, so a slow tick cannot
        ' overlap the next one.
        tmrErrorProvider.Stop()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            If GlobalVariables.Use8BitAddress Then
                ' The 8-bit address is the stored address doubled, that is, shifted left by one
                ' bit. For example, 0x30 shows as "0x60". PadLeft keeps two digits, so 0x5 shows
                ' as "0x05".
                Me.Text = "Input Settings - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Input Settings - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        ' The cases are checked in order of priority: no device selected, then errors on the form,
        ' then lost communication while online, then the normal state.
        If SelectedDeviceIndex = -1 Then
            For Each CTL As Control In Me.Controls
                CTL.Enabled = False
            Next

            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")

        ElseIf CheckErrors() Then
            For Each CTL As Control In Me.Controls
                CTL.Enabled = True
            Next
            ' With errors present the controls stay enabled so the user can correct them, but
            ' writing is blocked until CheckErrors finds none.
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")

            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)

        ElseIf (GlobalVariables.OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0) Then
            ' In online mode, an i2cOK of 0 blocks both writing and refreshing, because both need
            ' the board.
            For Each CTL As Control In Me.Controls
                CTL.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

        Else
            For Each CTL As Control In Me.Controls
                CTL.Enabled = True
            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)

        End If

        ' Warnings are checked only for enabled controls. Disabled ones have theirs cleared, so
        ' when no device is selected every warning is removed.
        If nudVinFullscale.Enabled Then
            CheckVinFullScaleWarning()
        Else
            SetWarning(nudVinFullscale, "")
        End If

        If nudVinSenseGain.Enabled Then
            CheckVinSenseGainWarning()
        Else
            SetWarning(nudVinSenseGain, "")
        End If

        If nudVauxSenseGain.Enabled Then
            CheckVauxWarning()
        Else
            SetWarning(nudVauxSenseGain, "")
        End If

        ' The tabs are repainted so that their colours follow the Tag values that CheckErrors just
        ' set.
        tbcTopLevel.Refresh()
        tmrErrorProvider.Start()
    End Sub

    Private Function CheckErrors() As Boolean
        'Sets tag = 1 if a tab has an error

        Dim foundError As Boolean = False
        ' tabError is reset after each top-level control, and each control that reports an error
        ' marks its page. foundError only ever changes to True, so it reports whether any page has
        ' an error.
        Dim tabError As Boolean = False
        For Each tbp As TabPage In tbcTopLevel.TabPages
            tbp.Tag = 0
            For Each ctl As Control In tbp.Controls
                CheckErrors(ctl, foundError, tabError)
                If tabError Then tbp.Tag = 1
                tabError = False
            Next
        Next
        Return foundError

    End Function

    'Overload
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        ' The type checks use an exact match, so subclasses of TabControl, GroupBox or ComboBox go
        ' to the final branch. A nested tab control tags its own pages and passes any error up to
        ' the page that contains it.
        If controlItem.GetType Is GetType(TabControl) Then
            'This is a container, treat it differently
            For Each tbp As TabPage In CType(controlItem, TabControl).TabPages
                Dim tempError As Boolean = False
                tbp.Tag = 0
                For Each TabCTL As Control In tbp.Controls
                    CheckErrors(TabCTL, formError, tempError)
                Next
                If tempError Then
                    tbp.Tag = 1
                    tabError = True
                End If
            Next

        ElseIf controlItem.GetType Is GetType(GroupBox) Then
            ' A disabled group box adds no error. Its children's markers are cleared so their
            ' icons do not linger.
            If DirectCast(controlItem, GroupBox).Enabled Then
                'If the groupbox is enabled, check each one
                For Each cntlrCTL As Control In DirectCast(controlItem, GroupBox).Controls
                    CheckErrors(cntlrCTL, formError, tabError)
                Next
            Else
                'If it is disabled, clear each error
                For Each cntlrCTL As Control In DirectCast(controlItem, GroupBox).Controls
                    ' ClearErrors on the group box itself recurses through all of its children.
                    ClearErrors(controlItem)
                Next

            End If
        ElseIf controlItem.GetType Is GetType(ComboBox) Then
            Dim errorString As String = ""
            'Read the stored error
            errorString = ErrorProvider1.GetError(controlItem)

            'If the Combo Box is disabled, then clear the error. Otherwise the cross will remain even after changing the box to an enabled controlItem.
            If controlItem.Enabled = False Then
                ' The error and warning of a disabled combo box are erased, and errorString is
                ' read again so that it is empty and the box does not count as an error.
                SetError(controlItem, "")
                SetWarning(controlItem, "")
                errorString = ErrorProvider1.GetError(controlItem)
            End If

            'If a error is found, then set error bool to true. Do not recheck this item again.
            If errorString.Length > 0 Then
                tabError = True
                formError = True
                Exit Sub
            End If

        Else
            ' Only ErrorProvider1 errors count here. Warnings from WarningProvider never block
            ' writing.
            If ErrorProvider1.GetError(controlItem).Length > 0 Then
                tabError = True
                formError = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' ClearErrors clears only ErrorProvider1 messages and leaves warnings as they are. It descends
    ''' only into nested GroupBox controls.
    ''' </summary>
    Private Sub ClearErrors(ByRef controlItem As Control)
        'Erases all errors in a groupbox
        If controlItem.GetType Is GetType(GroupBox) Then
            Dim cntlrCTL As GroupBox = controlItem
            For Each TabCTL As Control In cntlrCTL.Controls
                ClearErrors(TabCTL)
            Next
        Else
            SetError(controlItem, "")
        End If


    End Sub

    Private Sub setIconPadding(Provider As ErrorProvider, controls As Control.ControlCollection)
        For Each controlcurrent As Control In controls
            Provider.SetIconPadding(controlcurrent, 5)
            Provider.SetIconAlignment(controlcurrent, ErrorIconAlignment.MiddleRight)
            ' The recursion reaches controls inside containers such as tab pages and group boxes
            ' at any depth.
            setIconPadding(Provider, controlcurrent.Controls)

        Next

    End Sub

    ''' <summary>
    ''' Collects every non-empty ErrorProvider message in depth-first order, appending to the
    ''' caller's list.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        Dim errorString As String
        For Each control As Control In controls
            errorString = provider.GetError(control)
            If errorString.Length > 0 Then errors.Add(errorString)
            ErrorProviderErrorsList(provider, control.Controls, errors)
        Next
    End Sub

    Private Function GetError(sender As Object) As String  'overloads a wrapper function for error provider functions
        Return ErrorProvider1.GetError(sender)
    End Function

    Private Sub SetError(sender As Object, errorString As String)  'overloads a wrapper function for error provider functions
        ErrorProvider1.SetError(sender, errorString)
    End Sub

    ''' <summary>
    ''' Warnings go to a separate provider, so they show without counting as the errors that
    ''' CheckErrors looks for.
    ''' </summary>
    Private Sub SetWarning(sender As Object, warningString As String)  'overloads a wrapper function for error provider functions
        WarningProvider.SetError(sender, warningString)
    End Sub
    ''' <summary>
    ''' Keys are control names and values are SierraB register fields. Dictionary.Add throws on a
    ''' duplicate key, so this must run only once, which the Load handler does for each form
    ''' instance.
    ''' </summary>
    Private Sub BuildControlDictionary()
        ControlDictionary.Add(cboVinSource.Name, SierraB.VIN_SRC_SEL)
        ControlDictionary.Add(nudVinFixed.Name, SierraB.VIN_FIX)
        ControlDictionary.Add(nudVinSenseGain.Name, SierraB.VIN_PWL_SLOPE)
        ControlDictionary.Add(nudVinReadingOffset.Name, SierraB.VIN_TRIM)
        ControlDictionary.Add(chkClearFaultWhenVinToggle.Name, SierraB.VIN_CLEAR_FAULTS_EN)
        ControlDictionary.Add(nudVinOn.Name, SierraB.LPD_VIN_ON_THR)

        ControlDictionary.Add(nudVinOVP.Name, SierraB.LPD_VIN_IOVP_THR)
        ControlDictionary.Add(nudVinUVP.Name, SierraB.LPD_VIN_IUVP_THR)
        ControlDictionary.Add(cboVauxSource.Name, SierraB.TS_VAUX_SRC_SEL)
        ControlDictionary.Add(nudVauxSenseGain.Name, SierraB.VAUX_PWL_SLOPE)

        ControlDictionary.Add(nudVauxReadingOffset.Name, SierraB.VAUX_TRIM)
        ControlDictionary.Add(nudVauxOn.Name, SierraB.VAUX_ON_THR)
        ControlDictionary.Add(nudVauxUVP.Name, SierraB.VAUX_IUVP_THR)
        ControlDictionary.Add(nudIinOffset.Name, SierraB.IIN_TRIM)
        ControlDictionary.Add(nudIinSenseGain.Name, SierraB.IIN_PWL_SLOPE)
        ControlDictionary.Add(nudPiIinSenseGain.Name, SierraB.PI_IIN_PWL_SLOPE)

        ControlDictionary.Add(nudPiVinSenseGain.Name, SierraB.PI_VIN_PWL_SLOPE)
        ControlDictionary.Add(nudPiVinOffset.Name, SierraB.PI_VIN_PWL_OFFSET)
        ControlDictionary.Add(cboPiCalTime.Name, SierraB.PIP_CAL_BYPASS)
        ControlDictionary.Add(nudIinProtectionThr.Name, SierraB.LPD_IIN_IOCP_THR)
        ControlDictionary.Add(nudPinProtectionThr.Name, SierraB.LPD_PIN_CATFAULT_LIMIT)
        ControlDictionary.Add(nudIinEstimateGain.Name, SierraB.IIN_EST_ALPHA)
        ControlDictionary.Add(nudIinEstimateOffset.Name, SierraB.IIN_EST_OFFSET)
        ControlDictionary.Add(cboPiReCalibrationCycle.Name, SierraB.PI_CAL_TIME_SEL)
        ControlDictionary.Add(nudPwrinSenseGain.Name, SierraB.PIN_PWL_SLOPE)
        ControlDictionary.Add(cboPiCalTemperature.Name, SierraB.PI_CAL_TEMP_DELTA_SEL)

    End Sub
End Class
