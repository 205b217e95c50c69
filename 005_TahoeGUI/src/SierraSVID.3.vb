' Keeps a device settings window in step with the device's registers. Refresh reads the registers
' and, when that read returns 0, reloads each section of the form. Write pushes the form to the
' registers and notifies the main form. ControlDictionary links each control, by its Name, to the
' RegisterClass it shows, so controls are found by name rather than by reference. A timer tick
' reads the selected device from GlobalVariables, walks the ErrorProvider1 messages and marks
' affected tab pages with Tag = 1. It then enables or disables Write and Refresh, and the
' owner-drawn tab headers paint marked pages red. A user close only hides the form, so the
' instance and its state live on.
Partial Public Class SierraSVID
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keys are control names, not controls, so a designer rename breaks the lookup. Several keys
    ''' can share one RegisterClass when one register feeds several controls, e.g. the DEC and HEX
    ''' temperature boxes.
    ''' </summary>
    Friend WithEvents ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' While False, cbo_SelectedIndexChanged returns at once, so selection changes made before it
    ''' is set raise no "Select a valid item" error and leave the Write button text alone.
    ''' </summary>
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' Takes whatever MainModule.frmMain holds when this field initializer runs, which is before
    ''' the constructor body.
    ''' </summary>
    Friend WithEvents RegisterUpdate As MainForm = MainModule.frmMain
    ''' <summary>
    ''' Local copy of the global device index, taken on each timer tick; -1 means no device is
    ''' selected, and every control is then disabled.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0

    ''' <summary>
    ''' Only Windows shutdown, an Application.Exit call or the owner closing may really close the
    ''' form; any other close, such as the title-bar X, is cancelled. Hide runs in every case.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)

        'Cancel UserInitiated Close
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If

        ' The base call raises FormClosing to other handlers after e.Cancel is already set, so
        ' they see the cancelled state.
        MyBase.OnFormClosing(e)
        Me.Hide()

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Hides instead of closing, so the same instance keeps its control values and dictionary
        ' for the next show.
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(sender As Object, e As EventArgs) Handles btnWrite.Click
        ' The registers are updated before the notification, so anything reacting to "Sierra"
        ' reads the new values.
        UpdateRegisters()

        MainModule.frmMain.NotifyPropertyChanged("Sierra")

    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' A return of 0 is taken as a good read; on any other value the sections are not reloaded
        ' and the controls keep what they showed before.
        If REadSvidRegisters() = 0 Then
            RefreshLoopA()
            RefreshloopB()
            RefreshPowerState()
            RefreshPsys()
            ' RefreshForm runs last, after all register-backed sections are reloaded.
            RefreshForm()
        End If

        ' Runs whether or not the read succeeded, so the "*" pending-change mark on the Write
        ' button is dropped either way.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' Paints the tab headers of the top-level tab control and both loop tab controls. The selected
    ''' tab is bold blue and the others are regular black. A page whose Tag CheckErrors set to 1 is
    ''' drawn red, selected or not.
    ''' </summary>
    Private Sub TabControl_DrawItem(sender As Object, e As DrawItemEventArgs) Handles tbcTopLevel.DrawItem, tbcLoopA.DrawItem, tbcLoopB.DrawItem
        Dim tbc As TabControl = CType(sender, TabControl)
        Dim g As Graphics = e.Graphics
        Dim tf As Font = tbc.Font
        Dim sb As New SolidBrush(Color.Black)
        ' GetTabRect gives the header's integer bounds; the RectangleF form lets DrawString center
        ' the text in it.
        Dim rf As RectangleF = CType(tbc.GetTabRect(e.Index), RectangleF)
        If tbc.SelectedIndex = e.Index Then
            'we can use bold, since this tab is selected
            tf = New Font(tf, FontStyle.Bold)
            'let's also change the color
            sb.Color = Color.Blue
        Else
            'we won't use a special font for non-selected tabs
            tf = New Font(tf, FontStyle.Regular)
        End If

        ' Checked after the selection color, so red wins: a selected page with an error is drawn
        ' bold red, not bold blue.
        If tbc.TabPages(e.Index).Tag > 0 Then
            sb.Color = Color.Red
        End If
        Dim sff As StringFormat = New StringFormat()
        sff.Alignment = StringAlignment.Center
        sff.LineAlignment = StringAlignment.Center
        g.DrawString(tbc.TabPages(e.Index).Text, tf, sb, rf, sff)
        ' The StringFormat, brush and font are created for each paint and freed here, so repeated
        ' repaints do not build up GDI handles.
        sff.Dispose()
        sb.Dispose()
        tf.Dispose()
    End Sub

    ''' <summary>
    ''' Re-evaluates the window state on every tick. The timer is stopped first and started again
    ''' last, so the interval is counted from the end of this work and no second tick runs during
    ''' it.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(sender As Object, e As EventArgs) Handles tmrErrorProvider.Tick
        Dim conName As Control
        tmrErrorProvider.Stop()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            If GlobalVariables.Use8BitAddress Then
                ' With 8-bit addressing the stored address is shown doubled: an i2cAddress of &H30
                ' shows as "0x60". PadLeft turns a one-digit result such as "5" into "05".
                Me.Text = "Intel SVID - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
            Else
                Me.Text = "Intel SVID - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
            End If
        End If

        ' The states are tested in priority order: no device, then field errors, then lost
        ' communication in online mode, then normal. Only the first match applies.
        If SelectedDeviceIndex = -1 Then

            For Each conName In Me.Controls
                conName.Enabled = False
            Next

            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")

        ElseIf CheckErrors() Then

            ' A previous tick may have disabled everything, so every top-level control is enabled
            ' again before Write is singled out.
            For Each conName In Me.Controls
                conName.Enabled = True
            Next

            ' Only Write is blocked by field errors. Refresh stays usable so that a read from the
            ' device can replace the bad entries.
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")

            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)

        ElseIf GlobalVariables.OnLineMode And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            For Each conName In Me.Controls
                conName.Enabled = True
            Next

            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else

            For Each conName In Me.Controls
                conName.Enabled = True
            Next

            ' Passing Nothing clears any warning icon left on the buttons by an earlier state.
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)

        End If

        ' Forces the top-level headers to repaint, so Tag changes made by CheckErrors on this tick
        ' show in red at once.
        tbcTopLevel.Refresh()

        tmrErrorProvider.Start()

    End Sub

    ''' <summary>
    ''' Resets every top-level page Tag to 0, then checks each control on the page in turn. If any
    ''' control on the page, at any depth, has an ErrorProvider1 message, the page is marked 1.
    ''' Example: an error on a combo inside a group box on a nested loop page marks the nested page,
    ''' its top-level page and the return value.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim tpName As TabPage
        Dim formError As Boolean = False
        Dim tabError As Boolean = False

        For Each tpName In tbcTopLevel.TabPages
            tpName.Tag = 0

            For Each conName As Object In tpName.Controls
                CheckErrors(conName, formError, tabError)
                If tabError = True Then
                    tpName.Tag = 1
                End If
                ' tabError is shared by reference with the recursive overload, so it is cleared
                ' after each control; otherwise one control's error would carry into the next
                ' check.
                tabError = False
            Next
        Next

        Return formError
    End Function

    ''' <summary>
    ''' Recurses into containers. It matches exact types only, so a class derived from TabControl or
    ''' GroupBox, or a Panel, falls to Case Else and its children are not searched. formError
    ''' collects an error found anywhere; tabError reports back to the caller's page.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim conName As Control
        Dim tpName As TabPage
        Dim tcName As TabControl
        Dim gbName As GroupBox

        'Must check for container controls, using the HasChildren property seems unworkable as some container controls HasChildren is false
        Select Case controlItem.GetType
            Case GetType(TabControl)
                tcName = controlItem
                For Each tpName In tcName.TabPages
                    ' Each nested page gets its own flag, so a page is marked only by its own
                    ' controls; a hit is then passed up through tabError so the outer page is
                    ' marked too.
                    Dim pageError As Boolean = False
                    tpName.Tag = 0
                    For Each conName In tpName.Controls
                        CheckErrors(conName, formError, pageError)
                    Next
                    If pageError Then
                        tpName.Tag = 1
                        tabError = True
                    End If
                Next

            Case GetType(GroupBox)
                gbName = controlItem
                For Each conName In gbName.Controls
                    ' Group boxes have no Tag marking of their own; their children report straight
                    ' into the caller's flags.
                    CheckErrors(conName, formError, tabError)
                Next

            Case Else

                ' Only ErrorProvider1 text counts; messages shown through WarningProvider never
                ' mark a tab or block Write. An empty string means no error.
                If ErrorProvider1.GetError(controlItem).Length > 0 Then
                    tabError = True
                    formError = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Walks the whole control tree depth-first and places every control's error icon at the middle
    ''' right, 5 pixels out.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each ctrl As Control In controls
            Provider.SetIconPadding(ctrl, 5)
            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctrl.Controls)
        Next
    End Sub

    ''' <summary>
    ''' Clears both the error and the warning text on the control and, when asked, on all of its
    ''' descendants.
    ''' </summary>
    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)
        SetError(targetControl, "")
        SetWarning(targetControl, "")

        ' Handles pending window messages for each control cleared, so the form repaints during a
        ' long clear; event handlers, including timer ticks, can therefore run in the middle of
        ' this call.
        Application.DoEvents()

        ' A control without children ends the recursion.
        If clearChildren = True AndAlso targetControl.HasChildren = True Then
            For Each ctrl As Control In targetControl.Controls
                ClearMessages(ctrl, clearChildren)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Appends each non-empty error message from the tree to the caller's list, parent before
    ''' children. Duplicate messages are kept, and the list is not cleared first.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))

        Dim sError As String

        For Each ctrl As Control In controls
            sError = provider.GetError(ctrl)
            If sError.Length > 0 Then
                errors.Add(sError)
            End If
            ErrorProviderErrorsList(provider, ctrl.Controls, errors)
        Next

    End Sub

    Private Function GetError(sender As Object) As String
        ' The sender must be a Control; anything else throws InvalidCastException at the cast.
        Return ErrorProvider1.GetError(CType(sender, Control))
    End Function

    Private Sub SetError(sender As Object, errorString As String)
        ErrorProvider1.SetError(CType(sender, Control), errorString)
    End Sub

    Private Sub SetWarning(sender As Object, warningString As String)
        ' Uses the separate WarningProvider, so warnings are shown but CheckErrors ignores them.
        ' An empty string or Nothing removes the icon.
        WarningProvider.SetError(CType(sender, Control), warningString)
    End Sub

    Public Sub New(Optional LoopNumber As Integer = 0)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Must follow InitializeComponent, because it sets SelectedIndex on tab controls that call
        ' creates.
        SetTopLevelTab(LoopNumber)
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Selects the top-level tab by LoopNumber. For 0 it also opens page index 1 of Loop A's tabs,
    ''' and for 1 the same page of Loop B's; any other number changes only the top level.
    ''' </summary>
    Public Sub SetTopLevelTab(LoopNumber As Integer)
        tbcTopLevel.SelectedIndex = LoopNumber
        If LoopNumber = 0 Then
            tbcLoopA.SelectedIndex = 1
        ElseIf LoopNumber = 1 Then
            tbcLoopB.SelectedIndex = 1
        End If
    End Sub

    ''' <summary>
    ''' Fills ControlDictionary from the current control names. Dictionary.Add throws
    ''' ArgumentException on a key already present, so running this twice on the same dictionary
    ''' without clearing it fails. Repeated values are allowed: status bits, bit-0/bit-1 combos and
    ''' alternate views of one value share a register.
    ''' </summary>
    Private Sub BuildControlDictionary()

        'One word of special advisory warning here.  This module needs the individual instances of each ComboBox, TextBox, etc., added to the dictionary.  However, the application
        'finds the correct Control object instance by that Control's name -- so you MUST PRESERVE THE NAME of each Control, when updating the VID Designer in the future.
        'Note that this includes the names of the ComboBox.Items objects...

        'LOOP A
        ' Summary
        ' Sierra MM Figure 36 Page 44
        ControlDictionary.Add(Me.picLoopADataFrameError.Name, Sierra.LP0_STAT2)
        ' The data-frame and parity indicators both read the same STAT2 register, and the next
        ' three read STAT1.
        ControlDictionary.Add(Me.picLoopAParityError.Name, Sierra.LP0_STAT2)
        ControlDictionary.Add(Me.picLoopAICCMaxError.Name, Sierra.LP0_STAT1)
        ControlDictionary.Add(Me.picLoopAThermalAlert.Name, Sierra.LP0_STAT1)
        ControlDictionary.Add(Me.picLoopAVRSettled.Name, Sierra.LP0_STAT1)
        ' Telemetry
        ' Sierra MM Figure 36 Page 46
        ControlDictionary.Add(Me.txtLoopASVIDAddress.Name, Sierra.LP0_XV_SVADDR)
        ' Decimal and hex temperature boxes are two views of the one LP0_SV_TEMP register.
        ControlDictionary.Add(Me.txtLoopATemperatureDEC.Name, Sierra.LP0_SV_TEMP)
        ControlDictionary.Add(Me.txtLoopATemperatureHEX.Name, Sierra.LP0_SV_TEMP)
        ControlDictionary.Add(Me.txtLoopATemperatureZoneHEX.Name, Sierra.LP0_TEMP_ZONE)
        ControlDictionary.Add(Me.txtLoopATeleActualIout.Name, Sierra.LP0_SV_OUTP_CURR)
        ControlDictionary.Add(Me.txtLoopATelelIout.Name, Sierra.LP0_SV_OUTP_CURR)
        ControlDictionary.Add(Me.txtLoopATeleActualPin.Name, Sierra.LP0_SV_INP_POWER)
        ControlDictionary.Add(Me.txtLoopATelePin.Name, Sierra.LP0_SV_INP_POWER)
        ' Timing
        ' Sierra MM Figure 36 Page 46
        ControlDictionary.Add(Me.txtLoopASRSlowDEC.Name, Sierra.LP0_DVID_SR_SLOW_SEL)
        ControlDictionary.Add(Me.txtLoopAEnableToSVIDReadyDEC.Name, Sierra.LP0_EN_TO_SVID_RDY_LATENCY)
        ControlDictionary.Add(Me.nudLoopASRFast.Name, Sierra.LP0_DVID_SR_FAST)
        ControlDictionary.Add(Me.cboLoopASRSlow.Name, Sierra.LP0_SR_SLOW_SEL_OTP)
        ' High Level
        ' Sierra MM Figure 36 Page 47, Figure 45 Page 55
        ControlDictionary.Add(Me.nudLoopAICCMax.Name, Sierra.LP0_ICC_MAX)
        ControlDictionary.Add(Me.nudLoopATempMax.Name, Sierra.LP0_TMAX)
        ControlDictionary.Add(Me.nudLoopATolerance.Name, Sierra.LP0_VR_TOL)
        ControlDictionary.Add(Me.cboLoopAVboot.Name, Sierra.LP0_VBOOT)
        ControlDictionary.Add(Me.cboLoopAVoutMax.Name, Sierra.LP0_VOUT_MAX_OTP)
        ControlDictionary.Add(Me.txtLoopALoadlineSlope.Name, Sierra.LP0_KAVP)
        ' Not shown in Sierra
        ControlDictionary.Add(Me.nudLoopAPinMax.Name, Sierra.PIN_MAX)
        ControlDictionary.Add(Me.cboLoopAProtocolID.Name, Sierra.LP0_PROT_ID)
        ' The bit-0 and bit-1 combos both point at LP0_MULT_VR_CONF_OTP, so each must work on its
        ' own bit of that register.
        ControlDictionary.Add(Me.cboLoopADefaultMultiVRConfigBit0.Name, Sierra.LP0_MULT_VR_CONF_OTP)
        ControlDictionary.Add(Me.cboLoopADefaultMultiVRConfigBit1.Name, Sierra.LP0_MULT_VR_CONF_OTP)
        ControlDictionary.Add(Me.cboLoopAVIDTable.Name, Sierra.LP0_VID_TABLE)
        ControlDictionary.Add(Me.cboLoopAAllCallSelection.Name, Sierra.LP0_ALLCALL_SEL)
        ControlDictionary.Add(Me.cboLoopASVIDIoutReportScaling.Name, Sierra.LP0_ICUR_SCALE)
        ControlDictionary.Add(Me.chkLoopARejectVIDOverVoutMax.Name, Sierra.LP0_VID_VMAX_REJECT_EN)
        ' Loop A only: Loop B has no VIN full-scale, VR13 support or ICC/Pin-max add entries, and
        ' no Pin alert add or HC active entries in its I2C section.
        ControlDictionary.Add(Me.nudLoopAVinFullScale.Name, Sierra.VIN_FULLSCALE_H)
        ControlDictionary.Add(Me.cboLoopAVR13Support.Name, Sierra.LP0_HC_SUPPORT)
        ControlDictionary.Add(Me.nudLoopAIccMaxAdd.Name, Sierra.LP0_ICC_MAX_ADD)
        ControlDictionary.Add(Me.nudLoopAPinMaxAdd.Name, Sierra.PIN_MAX_ADD)
        ' I2C
        ' Sierra MM Figure 36 Page 48, Figure 45 Page 55
        ControlDictionary.Add(Me.txtLoopAI2CVID.Name, Sierra.LP0_VID_SETTING)
        ControlDictionary.Add(Me.cboLoopAI2CSRSlow.Name, Sierra.LP0_DVID_SR_SLOW_SEL)
        ControlDictionary.Add(Me.cboLoopAI2CVoutMax.Name, Sierra.LP0_VOUT_MAX)
        ControlDictionary.Add(Me.cboLoopAI2CPowerState.Name, Sierra.LP0_PWR_STATE)
        ControlDictionary.Add(Me.nudLoopAI2CVIDOffset.Name, Sierra.LP0_OFFSET)
        ControlDictionary.Add(Me.nudLoopAI2CPinAlert.Name, Sierra.LP0_PIN_ALERT_THR)
        ControlDictionary.Add(Me.cboLoopAI2CWP0.Name, Sierra.LP0_WP0)
        ControlDictionary.Add(Me.cboLoopAI2CWP1.Name, Sierra.LP0_WP1)
        ControlDictionary.Add(Me.cboLoopAI2CWP2.Name, Sierra.LP0_WP2)
        ControlDictionary.Add(Me.cboLoopAI2CWP3.Name, Sierra.LP0_WP3)
        ControlDictionary.Add(Me.cboLoopAI2CWP4.Name, Sierra.LP0_WP4)
        ControlDictionary.Add(Me.cboLoopAI2CIVID1VID.Name, Sierra.LP0_IVID1_VID)
        ControlDictionary.Add(Me.nudLoopAI2CIVID1I.Name, Sierra.LP0_IVID1_CUR)
        ControlDictionary.Add(Me.cboLoopAI2CIVID2VID.Name, Sierra.LP0_IVID2_VID)
        ControlDictionary.Add(Me.nudLoopAI2CIVID2I.Name, Sierra.LP0_IVID2_CUR)
        ControlDictionary.Add(Me.cboLoopAI2CIVID3VID.Name, Sierra.LP0_IVID3_VID)
        ControlDictionary.Add(Me.nudLoopAI2CIVID3I.Name, Sierra.LP0_IVID3_CUR)
        ControlDictionary.Add(Me.cboLoopAI2CMultiVRConfigBit0.Name, Sierra.LP0_MULT_VR_CONF)
        ControlDictionary.Add(Me.cboLoopAI2CMultiVRConfigBit1.Name, Sierra.LP0_MULT_VR_CONF)
        ControlDictionary.Add(Me.nudLoopAI2CPinAlertAdd.Name, Sierra.LP0_PIN_ALERT_ADD)
        ControlDictionary.Add(Me.cboLoopAI2cHcActive.Name, Sierra.LP0_DVID_SR_SLOW_SEL)


        'LOOP B
        ' Summary
        ' Sierra MM Page 63
        ControlDictionary.Add(Me.picLoopBDataFrameError.Name, Sierra.LP1_STAT2)
        ControlDictionary.Add(Me.picLoopBParityError.Name, Sierra.LP1_STAT2)
        ControlDictionary.Add(Me.picLoopBICCMaxError.Name, Sierra.LP1_STAT1)
        ControlDictionary.Add(Me.picLoopBThermalAlert.Name, Sierra.LP1_STAT1)
        ControlDictionary.Add(Me.picLoopBVRSettled.Name, Sierra.LP1_STAT1)
        ' Telemetry
        ' Sierra MM Page 64
        ControlDictionary.Add(Me.txtLoopBSVIDAddress.Name, Sierra.LP1_XV_SVADDR)
        ControlDictionary.Add(Me.txtLoopBTemperatureDEC.Name, Sierra.LP1_SV_TEMP)
        ControlDictionary.Add(Me.txtLoopBTemperatureHEX.Name, Sierra.LP1_SV_TEMP)
        ControlDictionary.Add(Me.txtLoopBTemperatureZoneHEX.Name, Sierra.LP1_TEMP_ZONE)
        ControlDictionary.Add(Me.txtLoopBTeleActualIout.Name, Sierra.LP1_SV_OUTP_CURR)
        ControlDictionary.Add(Me.txtLoopBTeleIout.Name, Sierra.LP1_SV_OUTP_CURR)
        ControlDictionary.Add(Me.txtLoopBTeleActualPin.Name, Sierra.LP1_SV_INP_POWER)
        ControlDictionary.Add(Me.txtLoopBTelePin.Name, Sierra.LP1_SV_INP_POWER)
        ' Timing
        ' Sierra MM Page 64
        ControlDictionary.Add(Me.txtLoopBSRSlowDEC.Name, Sierra.LP1_DVID_SR_SLOW_SEL)
        ControlDictionary.Add(Me.txtLoopBEnableToSVIDReadyDEC.Name, Sierra.LP1_EN_TO_SVID_RDY_LATENCY)
        ControlDictionary.Add(Me.nudLoopBSRFast.Name, Sierra.LP1_DVID_SR_FAST)
        ControlDictionary.Add(Me.cboLoopBSRSlow.Name, Sierra.LP1_SR_SLOW_SEL_OTP)
        ' High Level
        ' Sierra MM Page 64, Figure 45 page 55
        ControlDictionary.Add(Me.nudLoopBICCMax.Name, Sierra.LP1_ICC_MAX)
        ControlDictionary.Add(Me.nudLoopBTempMax.Name, Sierra.LP1_TMAX)
        ControlDictionary.Add(Me.nudLoopBTolerance.Name, Sierra.LP1_VR_TOL)
        ControlDictionary.Add(Me.cboLoopBVboot.Name, Sierra.LP1_VBOOT)
        ControlDictionary.Add(Me.cboLoopBVoutMax.Name, Sierra.LP1_VOUT_MAX_OTP)
        ControlDictionary.Add(Me.txtLoopBLoadlineSlope.Name, Sierra.LP1_KAVP)
        'Not shown in Sierra
        ControlDictionary.Add(Me.nudLoopBPinMax.Name, Sierra.PIN_MAX)
        ControlDictionary.Add(Me.cboLoopBProtocolID.Name, Sierra.LP1_PROT_ID)
        ControlDictionary.Add(Me.cboLoopBDefaultMultiVRConfigBit0.Name, Sierra.LP1_MULT_VR_CONF_OTP)
        ControlDictionary.Add(Me.cboLoopBDefaultMultiVRConfigBit1.Name, Sierra.LP1_MULT_VR_CONF_OTP)
        ControlDictionary.Add(Me.cboLoopBVIDTable.Name, Sierra.LP1_VID_TABLE)
        ControlDictionary.Add(Me.cboLoopBAllCallSelection.Name, Sierra.LP1_ALLCALL_SEL)
        ControlDictionary.Add(Me.cboLoopBSVIDIoutReportScaling.Name, Sierra.LP1_ICUR_SCALE)
        ControlDictionary.Add(Me.chkLoopBRejectVIDOverVoutMax.Name, Sierra.LP1_VID_VMAX_REJECT_EN)
        ' SVID
        ControlDictionary.Add(Me.txtLoopBI2CVID.Name, Sierra.LP1_VID_SETTING)
        ControlDictionary.Add(Me.cboLoopBI2CSRSlow.Name, Sierra.LP1_DVID_SR_SLOW_SEL)
        ControlDictionary.Add(Me.cboLoopBI2CVoutMax.Name, Sierra.LP1_VOUT_MAX)
        ControlDictionary.Add(Me.cboLoopBI2CPowerState.Name, Sierra.LP1_PWR_STATE)
        ControlDictionary.Add(Me.nudLoopBI2CVIDOffset.Name, Sierra.LP1_OFFSET)
        ControlDictionary.Add(Me.nudLoopBI2CPinAlert.Name, Sierra.LP1_PIN_ALERT_THR)
        ControlDictionary.Add(Me.cboLoopBI2CWP0.Name, Sierra.LP1_WP0)
        ControlDictionary.Add(Me.cboLoopBI2CWP1.Name, Sierra.LP1_WP1)
        ControlDictionary.Add(Me.cboLoopBI2CWP2.Name, Sierra.LP1_WP2)
        ControlDictionary.Add(Me.cboLoopBI2CWP3.Name, Sierra.LP1_WP3)
        ControlDictionary.Add(Me.cboLoopBI2CWP4.Name, Sierra.LP1_WP4)
        ControlDictionary.Add(Me.cboLoopBI2CIVID1VID.Name, Sierra.LP1_IVID1_VID)
        ControlDictionary.Add(Me.nudLoopBI2CIVID1I.Name, Sierra.LP1_IVID1_CUR)
        ControlDictionary.Add(Me.cboLoopBI2CIVID2VID.Name, Sierra.LP1_IVID2_VID)
        ControlDictionary.Add(Me.nudLoopBI2CIVID2I.Name, Sierra.LP1_IVID2_CUR)
        ControlDictionary.Add(Me.cboLoopBI2CIVID3VID.Name, Sierra.LP1_IVID3_VID)
        ControlDictionary.Add(Me.nudLoopBI2CIVID3I.Name, Sierra.LP1_IVID3_CUR)
        ControlDictionary.Add(Me.cboLoopBI2CMultiVRConfigBit0.Name, Sierra.LP1_MULT_VR_CONF)
        ControlDictionary.Add(Me.cboLoopBI2CMultiVRConfigBit1.Name, Sierra.LP1_MULT_VR_CONF)


        ' Misc
        ControlDictionary.Add(Me.cboVIDDACHigh.Name, Sierra.VID_DAC_HIGH_EN)
        ControlDictionary.Add(Me.cboAlertOnVboot.Name, Sierra.MASK_VBOOT_ALERT_EN)
        ControlDictionary.Add(Me.cboVRReadyInPS4.Name, Sierra.PS4_RDY_MODE_SEL)
        ControlDictionary.Add(Me.chkVbootWhenVADDRGND.Name, Sierra.ALT_VBOOT_EN)
        ControlDictionary.Add(Me.txtMiscProductID.Name, Sierra.PROD_ID)
        ControlDictionary.Add(Me.txtMiscProductRevision.Name, Sierra.PROD_REV)
        ControlDictionary.Add(Me.nudMiscDateCode.Name, Sierra.PROD_DATE_CODE)
        ControlDictionary.Add(Me.nudMiscLotCode.Name, Sierra.LOT_CODE)
        ControlDictionary.Add(Me.txtMiscCapability.Name, Sierra.CAPABILITY)
        ControlDictionary.Add(Me.cboLoopAAddressBase.Name, Sierra.LP0_XV_VADDR_BASE)
        ControlDictionary.Add(Me.cboLoopBAddressBase.Name, Sierra.LP1_XV_VADDR_BASE)

        ' Loop 3 PSYS
        ControlDictionary.Add(Me.cboInputPowerSensorSVIDAddress.Name, Sierra.XV_SPS_ADDR1)
        ControlDictionary.Add(Me.txtMaxInputPower.Name, Sierra.PIN_MAX)
        ControlDictionary.Add(Me.cboProtocolID.Name, Sierra.LP3_PROT_ID)
        ControlDictionary.Add(Me.cboAllCallSelection.Name, Sierra.LP3_ALLCALL_SEL)
        ControlDictionary.Add(Me.cboPowerState.Name, Sierra.LP3_PWR_STATE)
        ControlDictionary.Add(Me.nudPinAlert.Name, Sierra.LP3_PIN_ALERT_THR)
        ControlDictionary.Add(Me.nudPinAlertAdd.Name, Sierra.LP3_PIN_ALERT_ADD)

        ControlDictionary.Add(Me.cboPsysSource.Name, Sierra.PSYS_2P0_SRC_SEL)
        ControlDictionary.Add(Me.nudPsysPinGain.Name, Sierra.PIN_PWL_SLOPE)
        ControlDictionary.Add(Me.nudPsysPinOffset.Name, Sierra.PIN_PWL_OFFSET)

        ' Critical and two warning levels, their counters, and the assertion and deassertion
        ' debounce values.
        ControlDictionary.Add(Me.nudPsysCritical.Name, Sierra.LP3_PSYS_CR_LVL_H)
        ControlDictionary.Add(Me.nudPsysWarning1.Name, Sierra.LP3_PSYS_W1_LVL_H)
        ControlDictionary.Add(Me.nudPsysWarning2.Name, Sierra.LP3_PSYS_W2_LVL_H)
        ControlDictionary.Add(Me.nudPsysCounter1.Name, Sierra.LP3_PSYS_WARN1_CNT)
        ControlDictionary.Add(Me.nudPsysCounter2.Name, Sierra.LP3_PSYS_WARN2_CNT)
        ControlDictionary.Add(Me.nudPsysAssertion.Name, Sierra.LP3_PSYSC_DBC_SET)
        ControlDictionary.Add(Me.nudPsysDeassertion.Name, Sierra.LP3_PSYSC_DBC_CLR)
    End Sub

    ''' <summary>
    ''' Has no body. The same event is also listed in cbo_SelectedIndexChanged's Handles clause, and
    ''' that handler does the validation for this combo.
    ''' </summary>
    Private Sub cboLoopAI2CMultiVRConfigBit1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopAI2CMultiVRConfigBit1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Shared handler for the register combo boxes. An enabled combo with no selection gets "Select
    ''' a valid item"; any other state clears the error. It then marks Write as pending and runs
    ''' CheckVIDTableErrors. The next timer tick picks up the error and disables Write.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboLoopAVoutMax.SelectedIndexChanged, cboLoopAVboot.SelectedIndexChanged, cboLoopASRSlow.SelectedIndexChanged, cboLoopADefaultMultiVRConfigBit1.SelectedIndexChanged, cboLoopADefaultMultiVRConfigBit0.SelectedIndexChanged, cboLoopAProtocolID.SelectedIndexChanged, cboLoopASVIDIoutReportScaling.SelectedIndexChanged, cboLoopAAllCallSelection.SelectedIndexChanged, cboLoopAI2CPowerState.SelectedIndexChanged, cboLoopAI2CVoutMax.SelectedIndexChanged, cboLoopAI2CSRSlow.SelectedIndexChanged, cboLoopAI2CIVID1VID.SelectedIndexChanged, cboLoopAI2CWP4.SelectedIndexChanged, cboLoopAI2CWP3.SelectedIndexChanged, cboLoopAI2CWP2.SelectedIndexChanged, cboLoopAI2CWP1.SelectedIndexChanged, cboLoopAI2CWP0.SelectedIndexChanged, cboLoopAI2CIVID3VID.SelectedIndexChanged, cboLoopAI2CIVID2VID.SelectedIndexChanged, cboLoopBSVIDIoutReportScaling.SelectedIndexChanged, cboLoopBAllCallSelection.SelectedIndexChanged, cboLoopBDefaultMultiVRConfigBit1.SelectedIndexChanged, cboLoopBDefaultMultiVRConfigBit0.SelectedIndexChanged, cboLoopBProtocolID.SelectedIndexChanged, cboLoopBVoutMax.SelectedIndexChanged, cboLoopBVboot.SelectedIndexChanged, cboLoopBSRSlow.SelectedIndexChanged, cboLoopBI2CIVID3VID.SelectedIndexChanged, cboLoopBI2CIVID2VID.SelectedIndexChanged, cboLoopBI2CIVID1VID.SelectedIndexChanged, cboLoopBI2CWP4.SelectedIndexChanged, cboLoopBI2CWP3.SelectedIndexChanged, cboLoopBI2CWP2.SelectedIndexChanged, cboLoopBI2CWP1.SelectedIndexChanged, cboLoopBI2CWP0.SelectedIndexChanged, cboLoopBI2CPowerState.SelectedIndexChanged, cboLoopBI2CVoutMax.SelectedIndexChanged, cboLoopBI2CSRSlow.SelectedIndexChanged, cboAlertOnVboot.SelectedIndexChanged, cboVIDDACHigh.SelectedIndexChanged, cboVRReadyInPS4.SelectedIndexChanged, cboProtocolID.SelectedIndexChanged, cboAllCallSelection.SelectedIndexChanged, cboPowerState.SelectedIndexChanged, cboLoopAI2CMultiVRConfigBit1.SelectedIndexChanged, cboLoopAI2CMultiVRConfigBit0.SelectedIndexChanged, cboLoopBI2CMultiVRConfigBit1.SelectedIndexChanged, cboLoopBI2CMultiVRConfigBit0.SelectedIndexChanged, cboPsysSource.SelectedIndexChanged, cboLoopAI2cHcActive.SelectedIndexChanged
        Dim strError As String = ""
        If FormLoaded = False Then Exit Sub

        ' The cast assumes every handled sender is a ComboBox, which holds for each control in the
        ' Handles clause.
        Dim CurrrentControl As ComboBox = sender
        ' A disabled combo left at -1 is not flagged, so sections switched off by other settings
        ' do not block Write.
        If CurrrentControl.SelectedIndex = -1 And CurrrentControl.Enabled = True Then
            strError = "Select a valid item"
        Else
            strError = ""
        End If
        SetError(CurrrentControl, strError)

        ' The "*" shows the form differs from the device; btnRefresh_Click restores the plain
        ' text.
        btnWrite.Text = "Write to device*"
        CheckVIDTableErrors()

    End Sub

End Class
