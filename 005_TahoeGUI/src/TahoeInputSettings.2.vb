' Lets the user view and edit the input-side settings of the currently selected device: input
' voltage, auxiliary voltage, input current and the PI measurement options. Load fills a map from
' control names to register constants, fills the controls through RefreshForm, and sets the
' input-current source combo from three enable bits before setting FormLoaded. Change handlers
' check values, enable or disable dependent groups, and add an asterisk to the Write button after
' load; Write calls UpdateRegisters. A restarting timer re-reads the selected device, gathers
' ErrorProvider1 messages into red tab headers, and decides which buttons are usable.
Imports System.Text.RegularExpressions
Imports System.ComponentModel

Partial Public Class TahoeInputSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reloads the form only when the changed property name is "Tahoe", so notifications about
    ''' other settings leave unsaved edits here alone.
    ''' </summary>
    Private Sub RegisterUpdate_Event(sender As Object, e As PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "Tahoe" Then
            RefreshForm()
        End If
    End Sub
    ''' <summary>
    ''' FormLoaded is set only at the end of Load, so this refreshes on every later show but not on
    ''' the first one, which Load already handles. Hiding also raises VisibleChanged, but Me.Visible
    ''' is then False, so nothing is reloaded.
    ''' </summary>
    Private Sub TahoeOnOffSettings_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub
    ''' <summary>
    ''' The order matters. Icon padding is set before any validation icon can appear.
    ''' BuildControlDictionary runs before RefreshForm. FormLoaded is set last, so combo and numeric
    ''' handlers fired while values are loaded do not mark the Write button as changed.
    ''' </summary>
    Private Sub TahoeInputSettings_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Both providers walk the same control tree, starting from ErrorProvider1's container, so
        ' error and warning icons sit 5 pixels to the right of every control.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)
        ' Owner drawing sends every tab header through TabControl_DrawItem, which colours a tab
        ' red when CheckErrors has flagged it.
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        BuildControlDictionary()
        RefreshForm()
        ' The first tick runs the device and error checks, and each tick restarts the timer, so
        ' this one call keeps the checks going for the life of the form.
        tmrErrorProvider.Start()
        'select Iin Source
        Dim IinMeasEn As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.IIN_MEAS_EN)
        Dim IinEstimateEn As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.IIN_EST_EN)
        Dim PIMeasEn As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.PI_MEAS_EN)
        ' Items are rebuilt on every load because the list of choices depends on the part number
        ' of the selected device.
        cboIinSource.Items.Clear()
        ' The four listed part numbers offer all four sources. Every other part offers only
        ' Disabled and Estimate.
        Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber
            Case "XDPE10250", "XDPE10280", "XDPE10250B", "XDPE10280B"
                cboIinSource.Items.Add("Disabled")
                cboIinSource.Items.Add("Estimate")
                cboIinSource.Items.Add("Current Sense Amplifier")
                cboIinSource.Items.Add("PI Sense")
                ' Only these bit patterns (measure, PI, estimate) map to an item: 0,0,0 is
                ' Disabled; 0,0,1 is Estimate; 1,0,0 is Current Sense Amplifier; 1,1,0 is PI
                ' Sense. For example, measure=1, PI=1, estimate=0 selects index 3.
                If IinMeasEn = 0 And PIMeasEn = 0 And IinEstimateEn = 0 Then
                    cboIinSource.SelectedIndex = 0
                ElseIf IinMeasEn = 0 And PIMeasEn = 0 And IinEstimateEn = 1 Then
                    cboIinSource.SelectedIndex = 1
                ElseIf IinMeasEn = 1 And PIMeasEn = 0 And IinEstimateEn = 0 Then
                    cboIinSource.SelectedIndex = 2
                ElseIf IinMeasEn = 1 And PIMeasEn = 1 And IinEstimateEn = 0 Then
                    cboIinSource.SelectedIndex = 3
                Else
                    cboIinSource.SelectedIndex = -1
                    SetError(cboIinSource, "Select a valid item")

                End If
            Case Else
                cboIinSource.Items.Add("Disabled")
                cboIinSource.Items.Add("Estimate")
                ' The other parts recognise only the all-zero and estimate-only patterns. Any set
                ' measure or PI bit falls through to the error branch.
                If IinMeasEn = 0 And PIMeasEn = 0 And IinEstimateEn = 0 Then
                    cboIinSource.SelectedIndex = 0
                Else If IinMeasEn = 0 And PIMeasEn = 0 And IinEstimateEn = 1 Then
                    cboIinSource.SelectedIndex = 1
                Else
                    cboIinSource.SelectedIndex = -1
                    SetError(cboIinSource, "Select a valid item")

                End If
        End Select
        ' From here on, edits mark the Write button with an asterisk and showing the form triggers
        ' a refresh.
        FormLoaded = True

    End Sub
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' Activate double buffering at the form level.  All child controls will be double buffered as well.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property
    ''' <summary>
    ''' The form is reused instead of destroyed. A user close or any other close reason is
    ''' cancelled. Only Windows shutdown, Application.Exit and the owner closing let the close go
    ''' ahead.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If e.CloseReason <> CloseReason.WindowsShutDown And e.CloseReason <> CloseReason.ApplicationExitCall And e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        ' Hide runs even when the close is not cancelled, so the form is hidden in every case.
        Me.Hide()
    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub
    ''' <summary>
    ''' The registers are written first and the change is announced afterwards, so listeners that
    ''' react to "Tahoe" read the values just written.
    ''' </summary>
    Private Sub btnWrite_Click(sender As Object, e As EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("Tahoe")
    End Sub
    ''' <summary>
    ''' Discards unsaved edits by reloading stored values, then clears any error icon on the Write
    ''' button and removes the asterisk that marks pending changes.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRefresh.Click
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub
    ''' <summary>
    ''' Draws each tab header itself: the selected tab is bold and blue, the other tabs regular and
    ''' black, and any tab whose Tag is above zero is red, whether selected or not.
    ''' </summary>
    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles tbcTopLevel.DrawItem
        Dim tabPnl As TabControl = sender
        Dim gfx As Graphics = e.Graphics
        Dim tabTextFont As Font = tabPnl.Font
        Dim tabTextBrush As New SolidBrush(Color.Black)
        Dim tabBounds As RectangleF = tabPnl.GetTabRect(e.Index)

        If tabPnl.SelectedIndex = e.Index Then
            ' Both branches build a new Font, so the Dispose at the end releases only this copy
            ' and never the TabControl's own font.
            tabTextFont = New Font(tabTextFont, FontStyle.Bold)
            tabTextBrush.Color = Color.Blue
        Else
            tabTextFont = New Font(tabTextFont, FontStyle.Regular)
        End If

        ' Tag holds 0 or 1 and is written by CheckErrors on every timer tick. The red check comes
        ' after the selected-tab colouring, so an error overrides the blue highlight.
        If tabPnl.TabPages.Item(e.Index).Tag > 0 Then
            tabTextBrush.Color = Color.Red
        End If
        Dim tabStringFormat As New StringFormat()
        tabStringFormat.Alignment = StringAlignment.Center
        tabStringFormat.LineAlignment = StringAlignment.Center
        gfx.DrawString(tabPnl.TabPages.Item(e.Index).Text, tabTextFont, tabTextBrush, tabBounds, tabStringFormat)
        tabStringFormat.Dispose()
        tabTextBrush.Dispose()
        tabTextFont.Dispose()
    End Sub
    ''' <summary>
    ''' The timer is stopped for the whole pass and started again at the end, so each interval
    ''' counts from the end of the previous pass.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(sender As Object, e As EventArgs) Handles tmrErrorProvider.Tick
        tmrErrorProvider.Stop()
        ' The selection is copied from the global values on every tick, so choosing another device
        ' in the main window reaches this form within one interval.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex <> -1 Then
            ' In 8-bit mode the stored 7-bit address is doubled. For example 0x40 shows as 0x80.
            ' PadLeft keeps two hex digits, so 0x05 shows as 0x05 and not 0x5.
            If Use8BitAddress Then
                Text = "Input Settings - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Text = "Input Settings - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If


        ' The button states are chosen in priority order: no device selected, then validation
        ' errors, then lost communication while online, then the normal state.
        If SelectedDeviceIndex = -1 Then
            ' Only direct children of the form are disabled, but that disables their child
            ' controls as well, including the tab pages.
            For Each control As Control In Me.Controls
                control.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        Else
            ' An error leaves all controls editable so the user can correct it, but writing is
            ' blocked until every ErrorProvider1 message is cleared.
            If CheckErrors() Then
                For Each control As Control In Me.Controls
                    control.Enabled = True
                Next
                btnWrite.Enabled = False
                SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
                btnRefresh.Enabled = True
                SetWarning(btnRefresh, Nothing)


            Else
                ' i2cOK = 0 is treated as lost communication only in online mode. Offline, the
                ' values are edited and written without a device being reachable.
                If OnLineMode = True And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
                    For Each control As Control In Me.Controls
                        control.Enabled = True
                    Next
                    btnWrite.Enabled = False
                    SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
                    btnRefresh.Enabled = False
                    SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

                Else
                    For Each control As Control In Me.Controls
                        control.Enabled = True
                    Next
                    SetWarning(btnWrite, Nothing)
                    SetWarning(btnRefresh, Nothing)
                End If
            End If
        End If
        ' Forces the tab headers to redraw so the Tag values CheckErrors just set show up as red
        ' tabs.
        tbcTopLevel.Refresh()
        tmrErrorProvider.Start()
    End Sub
    ''' <summary>
    ''' Walks every top-level tab page. Each page's Tag is reset to 0 and set to 1 if any control
    ''' under it has an error. Returns True if any page has one.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim tabPage As TabPage
        Dim CheckErrorsReturn As Boolean = False
        Dim tabError As Boolean = False
        For Each tabPage In tbcTopLevel.TabPages
            tabPage.Tag = 0
            For Each controlItem As Control In tabPage.Controls
                ' formError stays True once set, across all pages. tabError is reset after every
                ' control, and once Tag is 1 it stays 1 for the rest of that page.
                CheckErrors(controlItem, CheckErrorsReturn, tabError)
                If tabError Then
                    tabPage.Tag = 1
                End If
                tabError = False
            Next
        Next
        Return CheckErrorsReturn
    End Function
    ''' <summary>
    ''' Recurses by exact type only: TabControl and GroupBox are descended into. Any other control,
    ''' including a Panel, is checked only for its own ErrorProvider1 text, and WarningProvider
    ''' messages never count.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        If controlItem.GetType() Is GetType(TabControl) Then
            Dim tabControl As TabControl = CType(controlItem, TabControl)
            ' A nested tab control gets its own per-page Tag, so inner tabs turn red as well. An
            ' error on any inner page also flags the outer tab through tabError.
            For Each tabPage In tabControl.TabPages
                Dim internalError As Boolean = False
                CType(tabPage, TabPage).Tag = 0
                For Each control As Control In CType(tabPage, TabPage).Controls
                    CheckErrors(control, formError, internalError)
                Next
                If internalError Then
                    CType(tabPage, TabPage).Tag = 1
                    tabError = True
                End If
            Next
        ElseIf controlItem.GetType() Is GetType(GroupBox) Then
            Dim groupBox As GroupBox = CType(controlItem, GroupBox)
            For Each control As Control In groupBox.Controls
                CheckErrors(control, formError, tabError)
            Next
        Else
            If ErrorProvider1.GetError(controlItem).Length > 0 Then
                tabError = True
                formError = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Recursive so that controls inside group boxes, tab pages and panels get the same 5-pixel
    ''' right-middle icon placement as top-level controls.
    ''' </summary>
    Private Sub setIconPadding(Provider As ErrorProvider, controls As Control.ControlCollection)
        For Each ctrl As Control In controls
            Provider.SetIconPadding(ctrl, 5)
            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctrl.Controls)
        Next
    End Sub
    ''' <summary>
    ''' Collects every non-empty message of the given provider, depth-first, with each parent's
    ''' message added before those of its children. The caller supplies and owns the list.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        For Each c As Control In controls
            Dim err As String = provider.GetError(c)
            If err.Length > 0 Then
                errors.Add(err)
            End If

            ' recursive
            ErrorProviderErrorsList(provider, c.Controls, errors)
        Next c
    End Sub
    Private Function GetError(sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function
    ''' <summary>
    ''' All validation errors go through ErrorProvider1, the only provider CheckErrors reads.
    ''' Passing an empty string removes the icon and clears that control's error.
    ''' </summary>
    Private Sub SetError(sender As Object, errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub
    ''' <summary>
    ''' Warnings use a separate provider, so they appear as icons without ever blocking the Write
    ''' button through CheckErrors.
    ''' </summary>
    Private Sub SetWarning(sender As Object, warningString As String)
        WarningProvider.SetError(sender, warningString)
    End Sub
    ''' <summary>
    ''' Maps each control's Name to the register constant it edits. cboIinSource is left out because
    ''' its value spans three enable bits handled in Load, and the resistor values come from fields
    ''' on the device object instead of registers.
    ''' </summary>
    Private Sub BuildControlDictionary()
        ControlDictionary.Add(cboVinSource.Name, Tahoe.VIN_SRC_SEL)
        ControlDictionary.Add(nudVinFixed.Name, Tahoe.VIN_FIX)
        ControlDictionary.Add(nudVinSenseGain.Name, Tahoe.VIN_PWL_SLOPE)
        ControlDictionary.Add(nudVinReadingOffset.Name, Tahoe.VIN_TRIM)
        ControlDictionary.Add(chkClearFaultWhenVinToggle.Name, Tahoe.VIN_CLEAR_FAULTS_EN)
        ControlDictionary.Add(nudVinOn.Name, Tahoe.LPD_VIN_ON_THR)
        ControlDictionary.Add(nudVinOVP.Name, Tahoe.LPD_VIN_IOVP_THR)
        ControlDictionary.Add(nudVinUVP.Name, Tahoe.LPD_VIN_IUVP_THR)
        ControlDictionary.Add(chkLoopBUseVDDQAsInput.Name, Tahoe.LP1_TRACK_MODE_VIN_EQ_VDDQ)

        ControlDictionary.Add(cboVauxSource.Name, Tahoe.VAUX_SRC_SEL)
        ControlDictionary.Add(nudVauxSenseGain.Name, Tahoe.VAUX_PWL_SLOPE)
        ControlDictionary.Add(nudVauxReadingOffset.Name, Tahoe.VAUX_TRIM)
        ControlDictionary.Add(nudVauxOn.Name, Tahoe.VAUX_ON_THR)
        ControlDictionary.Add(nudVauxUVP.Name, Tahoe.VAUX_IUVP_THR)

        ControlDictionary.Add(nudIinOffset.Name, Tahoe.IIN_TRIM)
        ControlDictionary.Add(nudIinSenseGain.Name, Tahoe.IIN_PWL_SLOPE)
        ControlDictionary.Add(nudPiIinSenseGain.Name, Tahoe.PI_IIN_PWL_SLOPE)
        ControlDictionary.Add(nudPiVinSenseGain.Name, Tahoe.PI_VIN_PWL_SLOPE)
        ControlDictionary.Add(nudPiVinOffset.Name, Tahoe.PI_VIN_PWL_OFFSET)
        ControlDictionary.Add(cboPiCalibration.Name, Tahoe.PIP_CAL_BYPASS)

        ControlDictionary.Add(nudIinProtectionThr.Name, Tahoe.LPD_IIN_IOCP_THR)
        ControlDictionary.Add(nudPinProtectionThr.Name, Tahoe.LPD_PIN_CATFAULT_LIMIT)
        ControlDictionary.Add(nudIinEstimateGain.Name, Tahoe.IIN_EST_ALPHA)
        ControlDictionary.Add(nudIinEstimateOffset.Name, Tahoe.IIN_EST_OFFSET)
        ControlDictionary.Add(cboPiReCalibrationCycle.Name, Tahoe.PI_CAL_TIME_SEL)
    End Sub
    ''' <summary>
    ''' Shared by every combo: an empty selection sets an error, which blocks writing on the next
    ''' timer tick, and a valid selection clears it. It then applies the enable and visibility rules
    ''' of the changed combo.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboVinSource.SelectedIndexChanged, _
                                                                       cboVinSenseType.SelectedIndexChanged, _
                                                                       cboVinOVPResponse.SelectedIndexChanged, _
                                                                       cboVauxEnabledFor.SelectedIndexChanged, _
                                                                       cboVauxSource.SelectedIndexChanged, _
                                                                       cboVauxUVPResponse.SelectedIndexChanged, _
                                                                       cboIinSource.SelectedIndexChanged, _
                                                                       cboPinProtectionResponse.SelectedIndexChanged, _
                                                                       cboPiCalibration.SelectedIndexChanged, _
                                                                       cboPiReCalibrationCycle.SelectedIndexChanged

        Dim errorstring As String = ""
        Dim cbo As ComboBox = CType(sender, ComboBox)
        If cbo.SelectedIndex = -1 Then
            errorstring = "select a valid item"
        Else
            errorstring = ""
        End If
        SetError(cbo, errorstring)
        Select Case cbo.Name

            Case cboVinSenseType.Name
                If cbo.SelectedIndex = 0 Then
                    picVinSenseType.Image = My.Resources.PicDividerSenseType
                Else If cbo.SelectedIndex = 1 Then
                    picVinSenseType.Image = My.Resources.PicPISenseType
                End If
            Case cboVinSource.Name
                ' Index 0 of the Vin source disables the fixed-Vin value and its labels. Any other
                ' index enables them.
                If cbo.SelectedIndex = 0 Then
                    nudVinFixed.Enabled = False
                    lblVinFixed.Enabled = False
                    lblVinFixedUnit.Enabled = False
                Else
                    nudVinFixed.Enabled = True
                    lblVinFixed.Enabled = True
                    lblVinFixedUnit.Enabled = True
                End If
            Case cboIinSource.Name
                ' For the four listed parts each source index enables exactly one settings group,
                ' and Disabled or no selection enables none. Other parts hide the amplifier,
                ' offset and PI groups completely.
                Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber
                    Case "XDPE10250", "XDPE10280", "XDPE10250B", "XDPE10280B"
                        Select Case cboIinSource.SelectedIndex
                            Case 0
                                grpIinEstimateSettings.Enabled = False
                                grpCurrentSenseAmplifier.Enabled = False
                                grpPIMeasurementMethod.Enabled = False
                            Case 1
                                grpIinEstimateSettings.Enabled = True
                                grpCurrentSenseAmplifier.Enabled = False
                                grpPIMeasurementMethod.Enabled = False
                            Case 2
                                grpIinEstimateSettings.Enabled = False
                                grpCurrentSenseAmplifier.Enabled = True
                                grpPIMeasurementMethod.Enabled = False
                            Case 3
                                grpIinEstimateSettings.Enabled = False
                                grpCurrentSenseAmplifier.Enabled = False
                                grpPIMeasurementMethod.Enabled = True
                            Case Else
                                grpIinEstimateSettings.Enabled = False
                                grpCurrentSenseAmplifier.Enabled = False
                                grpPIMeasurementMethod.Enabled = False
                        End Select
                        grpCurrentSenseAmplifier.Visible = True
                        pnlIinOffset.Visible = True
                        grpPIMeasurementMethod.Visible = True
                    Case Else
                        Select Case cboIinSource.SelectedIndex
                            Case 0
                                grpIinEstimateSettings.Enabled = False
                                grpCurrentSenseAmplifier.Enabled = False
                                grpPIMeasurementMethod.Enabled = False
                            ' For other parts Estimate enables only the estimate group. The
                            ' amplifier and PI groups are hidden on these parts anyway.
                            Case 1
                                grpIinEstimateSettings.Enabled = True
                            Case Else
                                grpIinEstimateSettings.Enabled = False
                                grpCurrentSenseAmplifier.Enabled = False
                                grpPIMeasurementMethod.Enabled = False
                        End Select
                        grpCurrentSenseAmplifier.Visible = False
                        pnlIinOffset.Visible = False
                        grpPIMeasurementMethod.Visible = False
                End Select
            Case cboVauxEnabledFor.Name
                ' When the Vaux enabled-for choice is index 0, the Vaux source cannot be changed.
                If cboVauxEnabledFor.SelectedIndex = 0 Then cboVauxSource.Enabled = False Else cboVauxSource.Enabled = True
            Case Else
        End Select
        ' The asterisk marks edits not yet written. During Load the flag is still False, so
        ' filling the controls does not mark them.
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub


    Private Sub nud_ValueChanged(sender As Object, e As EventArgs) Handles nudVinOn.ValueChanged,
                                                                         nudVinOVP.ValueChanged,
                                                                         nudVinSenseGain.ValueChanged,
                                                                         nudVinReadingOffset.ValueChanged,
                                                                         nudVauxSenseGain.ValueChanged,
                                                                         nudVauxReadingOffset.ValueChanged,
                                                                         nudVauxUVP.ValueChanged,
                                                                         nudVauxOn.ValueChanged,
                                                                         nudIinSenseGain.ValueChanged,
                                                                         nudIinOffset.ValueChanged,
                                                                         nudPiVinSenseGain.ValueChanged,
                                                                         nudPiIinSenseGain.ValueChanged,
                                                                         nudPiVinOffset.ValueChanged,
                                                                         nudIinEstimateOffset.ValueChanged,
                                                                         nudIinEstimateGain.ValueChanged,
                                                                         nudPinProtectionThr.ValueChanged,
                                                                         nudIinProtectionThr.ValueChanged,
                                                                         nudVinFixed.ValueChanged,
                                                                         nudVauxSenseR2.ValueChanged,
                                                                         nudVauxSenseR1.ValueChanged

        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    ''' <summary>
    ''' A change to either Vin sense resistor calls UpdateVinOVP, but only after Load, so loading
    ''' the stored resistor values does not trigger it.
    ''' </summary>
    Private Sub nudVinSense_ValueChanged(sender As Object, e As EventArgs) Handles nudVinSenseR1.ValueChanged,
                                                                                   nudVinSenseR2.ValueChanged
        If FormLoaded Then
            UpdateVinOVP()
            btnWrite.Text = "Write to device*"

        End If

        
    End Sub
    Private Sub nudVinUvp_ValueChanged(sender As Object, e As EventArgs) Handles nudVinUVP.ValueChanged
        ' Values below 4.00 V raise an error that blocks writing. The asterisk is added only for
        ' accepted values.
        If nudVinUVP.Value < 4 Then
            SetError(nudVinUVP, "Vin UVP must be >= 4.00V")
        Else
            SetError(nudVinUVP, "")
            btnWrite.Text = "Write to device*"


        End If
    End Sub
    Private Sub nud_Leave(sender As Object, e As EventArgs) Handles nudVinOn.Leave,
                                                        nudVinUVP.Leave,
                                                        nudVinOVP.Leave,
                                                        nudVinSenseGain.Leave,
                                                        nudVinReadingOffset.Leave,
                                                        nudVauxSenseGain.Leave,
                                                        nudVauxReadingOffset.Leave,
                                                        nudVauxUVP.Leave,
                                                        nudVauxOn.Leave,
                                                        nudIinSenseGain.Leave,
                                                        nudIinOffset.Leave,
                                                        nudPiIinSenseGain.Leave,
                                                        nudPiVinSenseGain.Leave,
                                                        nudPiVinOffset.Leave,
                                                        nudIinEstimateOffset.Leave,
                                                        nudIinEstimateGain.Leave,
                                                        nudPinProtectionThr.Leave,
                                                        nudIinProtectionThr.Leave,
                                                        nudVinFixed.Leave,
                                                        nudVinSenseR2.Leave,
                                                        nudVinSenseR1.Leave,
                                                        nudVauxSenseR2.Leave,
                                                        nudVauxSenseR1.Leave

        ' If the user clears the text and leaves, the box's Value is unchanged but its display
        ' would stay blank. The second child control is treated as the edit box, and its text is
        ' rebuilt from Value.
        Dim nud As NumericUpDown = sender
        If nud.Controls(1).Text = "" Then
            ' Builds a format with one zero per decimal place. For example, with DecimalPlaces =
            ' 2, "0.".PadRight(4, "0") gives "0.00", so a Value of 12.5 shows as "12.50".
            nud.Controls(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"))
        End If
    End Sub

    Private Sub chk_CheckedChanged(sender As Object, e As EventArgs) Handles chkClearFaultWhenVinToggle.CheckedChanged, chkLoopBUseVDDQAsInput.CheckedChanged
        btnWrite.Text = "Write to device*"
    End Sub
    ''' <summary>
    ''' Requires a selected device, because it indexes the board with the selected group and device
    ''' without checking for -1. Only the top-level tab pages' direct children are passed to the
    ''' single-control overload.
    ''' </summary>
    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If Use8BitAddress Then
            Text = "Input Settings - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
        Else
            Text = "Input Settings - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If

        ' A stored resistor value of 0 is treated as not set, and defaults of 100 for R1 and 10
        ' for R2 are shown instead. Vaux below follows the same rule.
        If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VinSenseR1 = 0 Then
            SetValue(nudVinSenseR1, 100)
        Else
            SetValue(nudVinSenseR1, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VinSenseR1)
        End If
        If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VinSenseR2 = 0 Then
            SetValue(nudVinSenseR2, 10)
        Else
            SetValue(nudVinSenseR2, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VinSenseR2)
        End If
        If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VauxSenseR1 = 0 Then
            SetValue(nudVauxSenseR1, 100)
        Else
            SetValue(nudVauxSenseR1, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VauxSenseR1)
        End If
        If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VauxSenseR2 = 0 Then
            SetValue(nudVauxSenseR2, 10)
        Else
            SetValue(nudVauxSenseR2, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VauxSenseR2)
        End If

        ' The VDDQ-as-input option applies only to the four listed part numbers and is hidden for
        ' all others.
        If (GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE10280") Or _
            (GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE10250") Or _
            (GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE10280B") Or _
            (GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE10250B") Then
            chkLoopBUseVDDQAsInput.Visible = True
        Else
            chkLoopBUseVDDQAsInput.Visible = False
        End If

        For Each tabPage As TabPage In tbcTopLevel.TabPages
            For Each controlItem As Control In tabPage.Controls
                RefreshForm(controlItem)
            Next
        Next
    End Sub

End Class
