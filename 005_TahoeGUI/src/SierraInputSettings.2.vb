' Window for the input-side register settings of the device selected in the main window: Vin,
' Vaux, input current and Pi measurement. Load sets up error icons, maps control names to register
' fields, fills the controls with RefreshForm, starts the polling timer and only then sets
' FormLoaded, so spinner changes made by that first fill do not mark the form as unsaved. Each
' timer tick enables or disables controls from the device selection, error icons and link state,
' and marks tabs red for the owner-drawn headers. Edits add an asterisk to the write button text.
' Writing or a "Sierra" notification reloads the controls. Closing only hides the window.
Option Explicit On
Partial Public Class SierraInputSettings
    Inherits System.Windows.Forms.Form

    '******************Delegates/Events**********************************************************

    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Other property names are ignored, so only notifications for this register set reload the
        ' controls.
        If e.PropertyName = "Sierra" Then
            RefreshForm()
        End If

    End Sub
    '******************Form Events***************************************************************

    Private Sub SierraOnOffSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        ' FormLoaded skips the first showing, where Load already refreshes, and hiding is skipped
        ' by the Visible check.
        If Me.Visible And Me.FormLoaded Then
            RefreshForm()
        End If

    End Sub

    Private Sub SierraInputSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Both providers walk ErrorProvider1's container recursively, so every nested control gets
        ' 5 px padding and right-middle icons.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)

        ' Owner drawing hands tab header painting to TabControl_DrawItem, which colours tabs from
        ' their Tag.
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed

        ' Called only here, and Load runs once per form instance, so each control name is added a
        ' single time.
        BuildControlDictionary()
        RefreshForm()


        ' The timer ticks on the UI thread, so no tick can run before FormLoaded is set on the
        ' next line.
        tmrErrorProvider.Start()
        ' Set last so the FormLoaded-gated ValueChanged handlers ignore changes made by the
        ' initial RefreshForm.
        FormLoaded = True

    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            ' WS_EX_COMPOSITED paints the window and its children double-buffered, which limits
            ' flicker when the timer toggles controls and redraws the tabs every tick.
            cp.ExStyle = cp.ExStyle Or &H2000000  ' Turn on WS_EX_COMPOSITED 
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Only Windows shutdown, an application exit call or the owner closing let the close go
        ' ahead; a user close is cancelled so the form, its fields and its timer survive for the
        ' next Show.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then

            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)

        ' Hide runs on every path, including when the close goes ahead.
        Me.Hide()

    End Sub
    '******************Button Clicks*************************************************************
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Me.Hide()

    End Sub
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click

        UpdateRegisters()

        'Simulates the register variables being updated
        frmMain.NotifyPropertyChanged("Sierra")

    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        RefreshForm()
        ' After reloading, the controls match the registers, so the write error icon and the
        ' unsaved asterisk are dropped.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    '******************Timer Events**************************************************************

    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem
        'colorize all of my tabcontrols in the application

        Dim oTabControl As TabControl = DirectCast(sender, TabControl)
        ' Fonts and brushes made here are disposed at the end; the control's own Font is never
        ' disposed because tR is always replaced by a new Font first.
        Dim oGraphics As Graphics = e.Graphics
        Dim tR As Font = oTabControl.Font
        Dim oBrush As SolidBrush = New SolidBrush(Color.Black)
        ' GetTabRect returns a Rectangle, widened to RectangleF for the centred DrawString.
        Dim fBounds As RectangleF = oTabControl.GetTabRect(e.Index)

        ' The selected tab is drawn bold in blue, the others regular in black.
        If oTabControl.SelectedIndex = e.Index Then
            tR = New Font(tR, FontStyle.Bold)
            oBrush.Color = Color.Blue
        Else
            tR = New Font(tR, FontStyle.Regular)
        End If

        ' CheckErrors sets Tag to 1 when any control under the page has an error; red then
        ' overrides the blue of a selected tab.
        If oTabControl.TabPages(e.Index).Tag > 0 Then
            oBrush.Color = Color.Red
        End If

        Dim oStringFormat As StringFormat = New StringFormat()
        oStringFormat.Alignment = StringAlignment.Center
        oStringFormat.LineAlignment = StringAlignment.Center
        oGraphics.DrawString(oTabControl.TabPages(e.Index).Text, tR, oBrush, fBounds, oStringFormat)
        oStringFormat.Dispose()
        oBrush.Dispose()
        tR.Dispose()

    End Sub



    ''' <summary>
    ''' The timer is stopped for the pass and restarted at the end, so the interval counts from the
    ''' end of each pass.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(sender As Object, e As EventArgs) Handles tmrErrorProvider.Tick
        Dim TempString As String

        tmrErrorProvider.Stop()
        ' Copies the main window's selection into the form fields that the combo handler later
        ' uses to index Board.Group and Device.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex


        ' An index of -1 means no device is selected; the title is left unchanged then.
        If SelectedDeviceIndex <> -1 Then
            If GlobalVariables.Use8BitAddress Then
                ' In 8-bit mode the stored address is doubled: 0x40 is shown as 0x80. PadLeft
                ' gives two digits, so 0x0A in 7-bit mode shows as 0x0A, not 0xA.
                TempString = "Input Settings - 0x" + Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")

            Else
                TempString = "Input Settings - 0x" + Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")

            End If
            Me.Text = TempString

        End If


        ' Branches are tried in order: no device, then error icons, then a lost link in online
        ' mode, then the normal state. Only the first match applies.
        If SelectedDeviceIndex = -1 Then

            'Device has not been selected yet

            For Each ctrlControl As Control In Me.Controls
                ' With no device, every top-level control is disabled and both buttons carry a
                ' warning.
                ctrlControl.Enabled = False

            Next

            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")

        ElseIf CheckErrors() Then 'An error exists in this window

            For Each ctrlControl As Control In Me.Controls
                ctrlControl.Enabled = True

            Next

            ' All controls are re-enabled first, then Write is blocked until every red error icon
            ' is cleared; Refresh stays usable.
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)

        ElseIf OnLineMode And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then 'Communication to the device has been lost

            For Each ctrlControl As Control In Me.Controls
                ctrlControl.Enabled = True
            Next

            ' Both buttons are disabled because reading and writing both need the link; the edit
            ' controls stay enabled.
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

        Else 'There are no errors to check

            For Each ctrlControl As Control In Me.Controls
                ctrlControl.Enabled = True
            Next

            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)


        End If

        ' A disabled gain spinner has its warning icon cleared so no stale icon stays next to a
        ' greyed control.
        If nudVinSenseGain.Enabled = False Then
            SetWarning(Me.nudVinSenseGain, "")
        End If
        If nudVauxSenseGain.Enabled = False Then
            SetWarning(Me.nudVauxSenseGain, "")
        End If
        ' Forces DrawItem to repaint the headers with the Tag values CheckErrors just set.
        tbcTopLevel.Refresh()
        tmrErrorProvider.Start()

    End Sub

    ''' <summary>
    ''' Returns True when any checked control anywhere holds ErrorProvider1 text. Each top-level
    ''' tab's Tag is reset to 0 and set to 1 if any of its controls reports an error.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        'recursively searches through the tab pages for controls in error. If an error is found, the tab is colored red.

        Dim formError As Boolean = False
        Dim tabError As Boolean = False
        For Each tabItem As TabPage In tbcTopLevel.TabPages
            tabItem.Tag = 0
            For Each controlItem As Object In tabItem.Controls
                CheckErrors(controlItem, formError, tabError)
                If tabError Then
                    tabItem.Tag = 1
                End If
                ' tabError is reset after each control, but Tag stays 1 once set, so one bad
                ' control is enough to mark the page.
                tabError = False
            Next
        Next

        CheckErrors = formError

    End Function

    ''' <summary>
    ''' Only exact TabControl and GroupBox types are searched; panels and other containers are
    ''' checked as single controls and their children are not visited.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)

        If controlItem.GetType Is GetType(TabControl) Then
            For Each tabItem As TabPage In DirectCast(controlItem, TabControl).TabPages
                ' Each nested page keeps its own TempError and Tag, and an error there also marks
                ' the enclosing tab through tabError.
                Dim TempError As Boolean = False
                tabItem.Tag = 0
                For Each ctrlControl As Control In tabItem.Controls
                    CheckErrors(ctrlControl, formError, TempError)

                Next
                If TempError Then
                    tabItem.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf controlItem.GetType Is GetType(GroupBox) Then
            Dim tmpGroupBox As GroupBox = DirectCast(controlItem, GroupBox)

            ' Enabled group boxes are searched recursively for error icons.
            If tmpGroupBox.Enabled Then
                For Each ctrlControl As Control In tmpGroupBox.Controls
                    CheckErrors(ctrlControl, formError, tabError)

                Next

            Else
                ' Errors inside a disabled group box are cleared instead of counted, so disabled
                ' settings never block writing.
                For Each ctrlControl As Control In tmpGroupBox.Controls
                    ClearErrors(controlItem)
                Next

            End If

        ElseIf ErrorProvider1.GetError(controlItem).Length > 0 Then

            tabError = True
            formError = True

        End If

    End Sub

    ''' <summary>
    ''' Recurses only through group boxes; any other control has its ErrorProvider1 text cleared.
    ''' Group boxes themselves are not cleared.
    ''' </summary>
    Private Sub ClearErrors(ByRef controlItem As Control)

        If controlItem.GetType Is GetType(GroupBox) Then
            Dim tmpGroupBox As GroupBox = DirectCast(controlItem, GroupBox)

            For Each ctrlControl As Control In tmpGroupBox.Controls
                ClearErrors(ctrlControl)
            Next
        Else
            SetError(controlItem, "")
        End If

    End Sub

    '******************Misc. functions***********************************************************

    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        ' Applied to every control at every depth, containers included.
        Dim NewPadding As Integer = 5

        For Each element As Control In controls

            Provider.SetIconPadding(element, NewPadding)
            Provider.SetIconAlignment(element, ErrorIconAlignment.MiddleRight)
            'This recursively sets padding for all controls contained within other controls.

            setIconPadding(Provider, element.Controls)
        Next

    End Sub

    ''' <summary>
    ''' Depth-first walk that appends each non-empty error text to the caller's list; the list is
    ''' never cleared here, so pass an empty one.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        'This subroutine is recursive, set the list to empty until all errors are found.
        For Each element As Control In controls
            'Check the error state for each control in the container.
            Dim err As String = provider.GetError(element)
            If err.Length > 0 Then
                errors.Add(err)
            End If
            'make a recursive call for every container control
            ErrorProviderErrorsList(provider, element.Controls, errors)
        Next
    End Sub

    Private Function GetError(ByVal sender As Object) As String

        ' DirectCast throws InvalidCastException when sender is not a Control, as do SetError and
        ' SetWarning.
        Return ErrorProvider1.GetError(DirectCast(sender, Control))

    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)

        ' An empty or Nothing string removes the icon from the control.
        ErrorProvider1.SetError(DirectCast(sender, Control), errorString)

    End Sub
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)

        ' WarningProvider is a separate provider, so warnings are never counted by CheckErrors,
        ' which reads only ErrorProvider1.
        WarningProvider.SetError(DirectCast(sender, Control), warningString)

    End Sub

    ''' <summary>
    ''' Keys are control names and values are Sierra register fields. Controls such as
    ''' cboVinSenseType, cboIinSource and the sense resistor spinners have no entry.
    ''' </summary>
    Private Sub BuildControlDictionary()

        ControlDictionary.Add(cboVinSource.Name, Sierra.VIN_SRC_SEL)
        ControlDictionary.Add(nudVinFixed.Name, Sierra.VIN_FIX)
        ControlDictionary.Add(nudVinSenseGain.Name, Sierra.VIN_PWL_SLOPE)
        ControlDictionary.Add(nudVinReadingOffset.Name, Sierra.VIN_TRIM)
        ControlDictionary.Add(chkClearFaultWhenVinToggle.Name, Sierra.VIN_CLEAR_FAULTS_EN)
        ControlDictionary.Add(nudVinOn.Name, Sierra.LPD_VIN_ON_THR)
        ControlDictionary.Add(nudVinOVP.Name, Sierra.LPD_VIN_IOVP_THR)
        ControlDictionary.Add(nudVinUVP.Name, Sierra.LPD_VIN_IUVP_THR)
        ControlDictionary.Add(chkLoopBUseVDDQAsInput.Name, Sierra.LP1_TRACK_MODE_VIN_EQ_VDDQ)

        ControlDictionary.Add(cboVauxSource.Name, Sierra.TS_VAUX_SRC_SEL)
        ControlDictionary.Add(nudVauxSenseGain.Name, Sierra.VAUX_PWL_SLOPE)
        ControlDictionary.Add(nudVauxReadingOffset.Name, Sierra.VAUX_TRIM)
        ControlDictionary.Add(nudVauxOn.Name, Sierra.VAUX_ON_THR)
        ControlDictionary.Add(nudVauxUVP.Name, Sierra.VAUX_IUVP_THR)

        ControlDictionary.Add(nudIinOffset.Name, Sierra.IIN_TRIM)
        ControlDictionary.Add(nudIinSenseGain.Name, Sierra.IIN_PWL_SLOPE)
        ControlDictionary.Add(nudPiIinSenseGain.Name, Sierra.PI_IIN_PWL_SLOPE)
        ControlDictionary.Add(nudPiVinSenseGain.Name, Sierra.PI_VIN_PWL_SLOPE)
        ControlDictionary.Add(nudPiVinOffset.Name, Sierra.PI_VIN_PWL_OFFSET)
        ControlDictionary.Add(cboPiCalibration.Name, Sierra.PIP_CAL_BYPASS)
        ControlDictionary.Add(nudIinProtectionThr.Name, Sierra.LPD_IIN_IOCP_THR)
        ControlDictionary.Add(nudPinProtectionThr.Name, Sierra.LPD_PIN_CATFAULT_LIMIT)
        ControlDictionary.Add(nudIinEstimateGain.Name, Sierra.IIN_EST_ALPHA)
        ControlDictionary.Add(nudIinEstimateOffset.Name, Sierra.IIN_EST_OFFSET)
        ControlDictionary.Add(cboPiReCalibrationCycle.Name, Sierra.PI_CAL_TIME_SEL)


    End Sub

    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboVinSource.SelectedIndexChanged, cboVinSenseType.SelectedIndexChanged, cboPiReCalibrationCycle.SelectedIndexChanged,
        cboIinSource.SelectedIndexChanged, cboVauxSource.SelectedIndexChanged, cboPiCalibration.SelectedIndexChanged, cboVauxEnabledFor.SelectedIndexChanged,
        cboVinOVPResponse.SelectedIndexChanged, cboVauxUVPResponse.SelectedIndexChanged, cboPinProtectionResponse.SelectedIndexChanged

        Dim TempString As String = ""

        Dim Temp As ComboBox = DirectCast(sender, ComboBox)

        ' No selection puts an error on the combo, which CheckErrors then counts, disabling Write
        ' on the next tick.
        If Temp.SelectedIndex = -1 Then
            TempString = "select a valid item"
        Else
            TempString = ""
        End If

        SetError(Temp, TempString)

        Select Case Temp.Name

            Case cboVauxSource.Name
                ' The old warning is cleared first so only the current condition can show.
                SetWarning(cboVauxSource, "")
                Dim RegisterData As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.ISYS_SRC_SEL)
                ' Warns only when the Vaux source index is 2 and the ISYS_SRC_SEL register reads
                ' 1.
                If cboVauxSource.SelectedIndex = 2 And RegisterData = 1 Then
                    SetWarning(cboVauxSource, "TSEN2 is set for 2 Function, please double check which function will be used.")
                End If


            Case cboVinSenseType.Name
                If Temp.SelectedIndex = 0 Then
                    Me.picVinSenseType.Image = My.Resources.PicDividerSenseType
                ElseIf Temp.SelectedIndex = 1 Then
                    Me.picVinSenseType.Image = My.Resources.PicPISenseType
                End If
                UpdateVinOVP()

            ' Index 0 greys out the fixed Vin value, its label and its unit.
            Case cboVinSource.Name
                If Temp.SelectedIndex = 0 Then
                    Me.nudVinFixed.Enabled = False
                    Me.lblVinFixed.Enabled = False
                    Me.lblVinFixedUnit.Enabled = False
                Else
                    Me.nudVinFixed.Enabled = True
                    Me.lblVinFixed.Enabled = True
                    Me.lblVinFixedUnit.Enabled = True
                End If

            Case cboIinSource.Name
                ' Clears the error set above, so for this combo only the TSEN2 check below can
                ' leave an error.
                SetError(cboIinSource, "")
                Select Case GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber
                    ' For this one part number only indexes 0 and 1 open a group; 2, 3 and any
                    ' other index disable all three groups and the calibration combo.
                    Case "XDPE12283A"
                        Select Case cboIinSource.SelectedIndex
                            Case 0
                                Me.grpIinEstimate.Enabled = True
                                Me.grpIinCurrentSense.Enabled = False
                                Me.grpIinPiMeasurement.Enabled = False
                                Me.cboPiCalibration.Enabled = False
                            Case 1
                                Me.grpIinEstimate.Enabled = False
                                Me.grpIinCurrentSense.Enabled = True
                                Me.grpIinPiMeasurement.Enabled = False
                                Me.cboPiCalibration.Enabled = False
                                ' This is an error, not a warning, so it blocks Write; it reads
                                ' the stored TS_VAUX_SRC_SEL register value, not the current Vaux
                                ' combo selection.
                                If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.TS_VAUX_SRC_SEL) = 3 Then
                                    SetError(cboIinSource, "TSEN2 is set for 2 Function, please double check which function will be used.")
                                End If

                            Case Else
                                Me.grpIinEstimate.Enabled = False
                                Me.grpIinCurrentSense.Enabled = False
                                Me.grpIinPiMeasurement.Enabled = False
                                Me.cboPiCalibration.Enabled = False
                        End Select
                    Case Else
                        Select Case cboIinSource.SelectedIndex
                            Case 0
                                Me.grpIinEstimate.Enabled = True
                                Me.grpIinCurrentSense.Enabled = False
                                Me.grpIinPiMeasurement.Enabled = False
                                Me.cboPiCalibration.Enabled = False
                            Case 1
                                Me.grpIinEstimate.Enabled = False
                                Me.grpIinCurrentSense.Enabled = True
                                Me.grpIinPiMeasurement.Enabled = False
                                Me.cboPiCalibration.Enabled = False
                                If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.TS_VAUX_SRC_SEL) = 3 Then
                                    SetError(cboIinSource, "TSEN2 is set for 2 Function, please double check which function will be used.")
                                End If

                            ' Other parts also take index 2, current sense, and index 3, which
                            ' opens Pi measurement and its calibration combo.
                            Case 2
                                Me.grpIinEstimate.Enabled = False
                                Me.grpIinCurrentSense.Enabled = True
                                Me.grpIinPiMeasurement.Enabled = False
                                Me.cboPiCalibration.Enabled = False
                            Case 3
                                Me.grpIinEstimate.Enabled = False
                                Me.grpIinCurrentSense.Enabled = False
                                Me.grpIinPiMeasurement.Enabled = True
                                Me.cboPiCalibration.Enabled = True
                            Case Else
                                Me.grpIinEstimate.Enabled = False
                                Me.grpIinCurrentSense.Enabled = False
                                Me.grpIinPiMeasurement.Enabled = False
                                Me.cboPiCalibration.Enabled = False
                        End Select

                End Select

            Case cboVauxEnabledFor.Name
                ' Index 0 disables the Vaux source combo; its value stays as it was.
                If cboVauxEnabledFor.SelectedIndex = 0 Then
                    cboVauxSource.Enabled = False
                Else
                    cboVauxSource.Enabled = True
                End If

        End Select

        ' Unlike the spinner handlers this is not gated on FormLoaded, so any selection change,
        ' including one made by code, marks the form unsaved.
        btnWrite.Text = "Write to device*"

    End Sub

    Private Sub nud_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles nudVinOn.ValueChanged, nudVinOVP.ValueChanged,
        nudVinReadingOffset.ValueChanged, nudVauxSenseGain.ValueChanged, nudVauxReadingOffset.ValueChanged, nudVauxOn.ValueChanged,
        nudPiVinSenseGain.ValueChanged, nudVauxUVP.ValueChanged, nudPiIinSenseGain.ValueChanged, nudPiVinOffset.ValueChanged, nudIinSenseGain.ValueChanged, nudIinOffset.ValueChanged,
        nudIinEstimateGain.ValueChanged, nudIinEstimateOffset.ValueChanged, nudPinProtectionThr.ValueChanged, nudIinProtectionThr.ValueChanged,
        nudVinFixed.ValueChanged, nudVauxSenseR1.ValueChanged, nudVauxSenseR2.ValueChanged

        ' Gated so values loaded by the first RefreshForm do not mark the form unsaved.
        If Me.FormLoaded Then
            btnWrite.Text = "Write to device*"

        End If
    End Sub


    Private Sub nudVinSenseGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudVinSenseGain.ValueChanged
        If Me.FormLoaded Then

            ' The OVP setting is recomputed whenever the Vin gain or either divider resistor
            ' changes, and when the sense type combo changes.
            UpdateVinOVP()

            btnWrite.Text = "Write to device*"

        End If
    End Sub

    Private Sub nudVinSense_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudVinSenseR1.ValueChanged, nudVinSenseR2.ValueChanged
        If Me.FormLoaded Then

            UpdateVinOVP()

            btnWrite.Text = "Write to device*"

        End If
    End Sub

    Private Sub nudVinUvp_ValueChanged(sender As Object, e As EventArgs) Handles nudVinUVP.ValueChanged

        ' This spinner marks the form unsaved without checking FormLoaded.
        btnWrite.Text = "Write to device*"

    End Sub

    Private Sub nud_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudVinOVP.Leave, nudVinReadingOffset.Leave, nudVauxSenseGain.Leave, nudVauxReadingOffset.Leave, nudVauxOn.Leave,
        nudPiVinSenseGain.Leave, nudVauxUVP.Leave, nudPiIinSenseGain.Leave, nudPiVinOffset.Leave, nudIinSenseGain.Leave, nudIinOffset.Leave,
        nudIinEstimateGain.Leave, nudIinEstimateOffset.Leave, nudPinProtectionThr.Leave, nudIinProtectionThr.Leave, nudVinFixed.Leave,
        nudVinSenseGain.Leave, nudVinSenseR1.Leave, nudVinSenseR2.Leave, nudVauxSenseR1.Leave, nudVauxSenseR2.Leave, nudVinUVP.Leave, nudVinOn.Leave
        Dim tmpNUD As NumericUpDown = DirectCast(sender, NumericUpDown)

        ' If the text part was left blank, Value is unchanged, so the text is rewritten from
        ' Value. For DecimalPlaces 2 the pattern is "0.00", so a Value of 1.5 shows as "1.50".
        If tmpNUD.Controls.Item(1).Text = "" Then
            tmpNUD.Controls.Item(1).Text = Format(tmpNUD.Value, "0.".PadRight(tmpNUD.DecimalPlaces + 2, "0"c))
        End If

    End Sub

    Private Sub chk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLoopBUseVDDQAsInput.CheckedChanged, chkClearFaultWhenVinToggle.CheckedChanged

        ' Checkbox changes mark the form unsaved without checking FormLoaded.
        btnWrite.Text = "Write to device*"

    End Sub

End Class
