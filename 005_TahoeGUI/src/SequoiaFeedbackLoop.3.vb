Imports System.Windows.Forms.DataVisualization.Charting
Imports TahoeGUI.SequoiaRegisterModule.Sequoia

Partial Public Class SequoiaFeedbackLoop
    Inherits Form

    ''' <summary>
    ''' -1 means no device is selected. Both indices are copied from GlobalVariables on each tick,
    ''' so other methods see them up to one tick late.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0

#Region " Form and Tab Control Error Indication "

    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' Stopping here and restarting only at the end keeps another tick from starting these
        ' checks while this one is still running.
        tmrErrorProvider.Stop()

        ' A change in SelectedDeviceIndex (or group) indicates that a new device has been selected on the main form.  Global devices that are displayed by other forms are disabled
        ' until that happens via the Load event.  Check that here.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex <> -1 Then
            If Use8BitAddress = True Then
                ' In 8-bit mode the stored address is shifted left one bit, so 0x20 shows as
                ' "0x40". PadLeft keeps at least two hex digits, so 0x5 shows as "0x05".
                Me.Text = "Feedback Loop - 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
            Else
                Me.Text = "Feedback Loop - 0x" + Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
            End If
        End If
        ' Branch order matters. No device disables everything first. Form errors are tested before
        ' the connection, so when both apply, Refresh stays enabled.
        If SelectedDeviceIndex = -1 Then
            ' Only top-level controls are switched. Disabling a container also disables everything
            ' inside it.
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() = True Then   ' check for any form errors
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")

            ' safe to send a read command
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
        ElseIf OnLineMode = True And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            ' Not connected to the device
            For Each ctrl As Control In Me.Controls
                ' This branch is reached only in online mode with i2cOK at 0. Offline mode falls
                ' through to the last branch and keeps both buttons enabled.
                ctrl.Enabled = True
            Next
            btnWrite.Enabled = False  ' prevent the I2C transaction to a lost device
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False  ' prevent the I2C transaction to a lost device
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If

        ' Repaint the tab headers after CheckErrors has updated the Tag flags.
        Me.tbcTopLevel.Refresh()
        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Returns True when any control on any page holds an ErrorProvider1 message. Each top-level
    ''' page's Tag is set to 1 if it holds one, otherwise 0.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim tabError As Boolean = False
        Dim formError As Boolean = False

        For Each t As TabPage In tbcTopLevel.TabPages
            t.Tag = 0
            For Each ctrl As Control In t.Controls
                CheckErrors(ctrl, formError, tabError)

                If tabError = True Then
                    t.Tag = 1
                End If
                ' Resetting per control is harmless because a page's Tag is only ever raised to 1
                ' here, never set back to 0 within the loop.
                tabError = False
            Next
        Next

        Return formError
    End Function

    ''' <summary>
    ''' Types are matched exactly, so only TabControl and GroupBox are descended into. A Panel or a
    ''' class derived from either is checked as a single leaf, and its children are not scanned.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Select Case controlItem.GetType
            Case GetType(TabControl)
                Dim tab As TabControl = DirectCast(controlItem, TabControl)
                Dim containerTabError As Boolean

                For Each t As TabPage In tab.TabPages
                    ' Each inner page gets its own flag, so its Tag reflects only its own
                    ' controls. Any error on it is then passed up to mark the enclosing page.
                    containerTabError = False
                    t.Tag = 0
                    ' now traverse the control and all child controls to check for errors
                    For Each ctrl As Control In t.Controls
                        CheckErrors(ctrl, formError, containerTabError)
                    Next
                    If containerTabError Then
                        ' There was an error on a sub-tab control, we need to set the tag of this tab
                        t.Tag = 1
                        tabError = True
                    End If
                Next

            Case GetType(GroupBox)
                Dim group As GroupBox = DirectCast(controlItem, GroupBox)

                ' now traverse the control and all child controls to check for errors
                For Each ctrl As Control In group.Controls
                    CheckErrors(ctrl, formError, tabError)
                Next

            Case Else
                ' standard control found.  May need to be errorProvider checked!

                ' Check for the individual error condition (exclude display only ones)
                If ErrorProvider1.GetError(controlItem).Length > 0 Then
                    ' Only ErrorProvider1 messages count; WarningProvider messages never block
                    ' writing. GetError returns an empty string for a control with no error.
                    tabError = True
                    formError = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Sets all of the error providers for field entries to the right justified indication and offsets it from the control some by a padding amount specified.  This routine handles the case of nested tables or
    ''' panels full of GroupBox.  Calling it once for the Form passed in will handle setting the format and the padding for the entire form.  Handles the special cases of fields inside group boxes inside panel-tables,
    ''' which is an unusual construct for the main window.
    ''' </summary>
    ''' <param name="Provider">Provider for the error type.  Ensure that the correct Provider is selected based upon the type of error display you're looking for.</param>
    ''' <param name="controls">The Form or controls in a top level container (typically a PictureBox for this GUI) that are to be processed recursively looking for sub-controls to handle.</param>
    ''' <remarks></remarks>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        ' change the default error icon placement to right, 5 pixels out from the field
        For Each controlItem As Control In controls
            ' Recursing into every child means one call with the form's Controls covers all nested
            ' containers.
            Provider.SetIconPadding(controlItem, 5)
            Provider.SetIconAlignment(controlItem, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, controlItem.Controls)
        Next

    End Sub

    ''' <summary>
    ''' Clears out all tooltip warning associated with the control and set error to nothing.
    ''' </summary>
    ''' <param name="targetControl">The control that errors and warnings are to be cleared.</param>
    ''' <param name="clearChildren">Recursively clears out all subcontrols of targetControl.</param>
    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)
        SetError(targetControl, "")
        SetWarning(targetControl, "")
        ' DoEvents runs once per control visited, so queued UI events, including timer ticks, can
        ' run partway through a clear.
        Application.DoEvents()
        If clearChildren AndAlso targetControl.HasChildren Then
            For Each child As Control In targetControl.Controls()
                ClearMessages(child, True)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Gathers all errors set using the ErrorProvider SetError method and returns them in a list.
    ''' </summary>
    ''' <param name="errors">The list of errors for containers that were passed to this routine.</param>
    ''' <param name="provider">The ErrorProvider used to set and read error icons.</param>
    ''' <param name="controls">The controls to be traversed to create the errors list.</param>
    ''' <remarks></remarks>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        Dim value As String


        ' The list is appended to and never cleared, depth first with each parent before its
        ' children. Identical messages are all kept.
        For Each controlItem As Control In controls
            value = provider.GetError(controlItem)
            If value.Length > 0 Then
                errors.Add(value)
            End If
            ErrorProviderErrorsList(provider, controlItem.Controls, errors)
        Next

    End Sub

    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    ''' <summary>
    ''' A Nothing sender is ignored rather than passed to the provider.
    ''' </summary>
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        If sender IsNot Nothing Then
            ErrorProvider1.SetError(sender, errorString)
        End If
    End Sub
    ''' <summary>
    ''' WarningProvider is separate from ErrorProvider1, so warnings show their own icons and never
    ''' count in CheckErrors.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        If sender IsNot Nothing Then
            WarningProvider.SetError(sender, warningString)
        End If
    End Sub


#End Region

#Region " Constructor and Main Form v2 Changes "

    ' Keep a shortcut to the main form for when Form double buffering causes major issues.  Can be deleted after form is redone.

    ' List for all of the BODE coefficients in order.  Only these controls will be added (no proxy).
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)

    ''' <summary>
    ''' Until this is True, the change handlers skip redraws and the unsaved marker, so values
    ''' filled in during load don't count as edits.
    ''' </summary>
    Private FormLoaded As Boolean = False

    ''' <summary>
    ''' LoopNumber becomes the top-level tab index and must be a valid index there.
    ''' </summary>
    Public Sub New(Optional ByVal LoopNumber As Integer = 0)
        ' Setup the register update receiver
        RegisterUpdate = frmMain

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Set the active tab to the appropriate position.
        SetTabSelection(LoopNumber)
    End Sub

    Public Sub SetTabSelection(ByVal LoopNumber As Integer)
        tbcTopLevel.SelectedIndex = LoopNumber

        ' Default tabs to Pole-Zero view.
        tbcLoopA.SelectedIndex = 2
        ' Index 2 relies on the designer tab order of both tbcLoopA and tbcLoopB. Reordering their
        ' tabs changes which view opens. Calling this again always resets both.
        tbcLoopB.SelectedIndex = 2
    End Sub

    ''' <summary>
    ''' Keys are control Names, so a control's Name must not change without updating this map.
    ''' Dictionary.Add throws on a duplicate key, so running this twice without clearing fails.
    ''' </summary>
    Private Sub BuildControlDictionary()
        ' Build a dictionary here of objects that can be sent to registers.  Matching by register name shorthand (PWM_LS) means that a correctly named register and control
        ' will be loaded at runtime when this procedure is called and that register sent to the connected device when the ApplySettings routine is called.

        ' To address multiphase stuff, there will be two versions of these in the loops now.
        ' Section 4 - VID Options
        ControlDictionary.Add(txtLoopANph.Name, Sequoia.LP0_NPH_MAX)
        ControlDictionary.Add(chkLoopAVinScaleEnable.Name, Sequoia.LP0_PID_SCALE_VIN_EN)
        ControlDictionary.Add(cboLoopAPidScaling.Name, Sequoia.LP0_PID_NPH_SCALE_STRENGTH)
        ControlDictionary.Add(nudLoopAIndexKpAVP.Name, Sequoia.LP0_KP_AVP_INDEX_1PH)

        ' Section 5 - Compensator Parameters, First PID Gains
        '   - AVP Kp is gain on models, setup lower down.
        '   - The pre-amp gains need more thought before setting up.
        ControlDictionary.Add(nudLoopAIndexKi.Name, Sequoia.LP0_KI_INDEX_1PH)
        ControlDictionary.Add(nudLoopAIndexKfp2.Name, Sequoia.LP0_KFP2_INDEX_1PH)
        ControlDictionary.Add(nudLoopAIndexKfp1.Name, Sequoia.LP0_KFP1_INDEX_1PH)
        ControlDictionary.Add(nudLoopAIndexKd.Name, Sequoia.LP0_KD_INDEX_1PH)
        ControlDictionary.Add(nudLoopAIndexKp.Name, Sequoia.LP0_KP_INDEX_1PH)

        ' This value is range-checked by no handler in this window.
        ControlDictionary.Add(nudLoopAPidReduction.Name, Sequoia.LP0_KPID_DELTA_SS)

        ' Section 6 - Compensator Parameters, second level
        ' External Vsen/Fsen section handled with Offline mode update.
        ControlDictionary.Add(nudLoopALbuck.Name, Sequoia.LP0_L_DIV_TCLK)
        ControlDictionary.Add(nudLoopAFeedForwardKp.Name, Sequoia.LP0_KP_FF_LPF)

        ' Setup for B loop.
        ControlDictionary.Add(txtLoopBNph.Name, Sequoia.LP1_NPH_MAX)
        ControlDictionary.Add(chkLoopBVinScaleEnable.Name, Sequoia.LP1_PID_SCALE_VIN_EN)
        ControlDictionary.Add(cboLoopBPidScaling.Name, Sequoia.LP1_PID_NPH_SCALE_STRENGTH)
        ControlDictionary.Add(nudLoopBIndexKpAvp.Name, Sequoia.LP1_KP_AVP_INDEX_1PH)
        ControlDictionary.Add(nudLoopBIndexKi.Name, Sequoia.LP1_KI_INDEX_1PH)
        ControlDictionary.Add(nudLoopBIndexKfp2.Name, Sequoia.LP1_KFP2_INDEX_1PH)
        ControlDictionary.Add(nudLoopBIndexKfp1.Name, Sequoia.LP1_KFP1_INDEX_1PH)
        ControlDictionary.Add(nudLoopBIndexKd.Name, Sequoia.LP1_KD_INDEX_1PH)
        ControlDictionary.Add(nudLoopBIndexKp.Name, Sequoia.LP1_KP_INDEX_1PH)
        ControlDictionary.Add(nudLoopBPIDReduction.Name, Sequoia.LP1_KPID_DELTA_SS)


        ControlDictionary.Add(nudLoopBLbuck.Name, Sequoia.LP1_L_DIV_TCLK)
        ControlDictionary.Add(nudLoopBFeedForwardKp.Name, Sequoia.LP1_KP_FF_LPF)

    End Sub

#End Region

#Region "FB Loop User Interface Methods"

    Private Sub btnLoopAPolesToPID_Click(sender As Object, e As EventArgs) Handles btnLoopAPolesToPID.Click
        ConvertLoopAPZtoPID()
        RedrawLoopABodeplot()
    End Sub

    Private Sub btnLoopACopyToPID_Click(sender As Object, e As EventArgs) Handles btnLoopACopyToPID.Click
        Dim ScaleStrength As Integer
        Dim Nphases As Integer
        ' Combo index 0 means one phase. With nothing selected this becomes 0.
        Nphases = cboLoopASelectedPhase.SelectedIndex + 1
        ScaleStrength = cboLoopAPidScaling.SelectedIndex

        ' CInt throws on an empty or non-numeric recommendation box. Every box is converted before
        ' any gain is set, so on a failure no gain changes and the user is told.
        Try
            Dim recKp As Integer = CInt(txtLoopARecKp.Text)
            Dim recKi As Integer = CInt(txtLoopARecKi.Text)
            Dim recKd As Integer = CInt(txtLoopARecKd.Text)
            Dim recKfp1 As Integer = CInt(txtLoopARecKfp1.Text)
            Dim recKfp2 As Integer = CInt(txtLoopARecKfp2.Text)
            Dim recKpAVP As Integer = CInt(txtLoopARecKpAVP.Text)
            ' Kp and Kd add the scale factor here, while Kfp1, Kfp2 and KpAVP subtract it. This is
            ' the exact inverse of the displayed values in UpdateLoopAPidNph, so a value copied in
            ' shows back unchanged. Keep the two in step. Ki is unscaled in both.
            SetValue(nudLoopAIndexKp, recKp + CalculateSF_SQRTN(ScaleStrength, Nphases))
            SetValue(nudLoopAIndexKi, recKi)
            SetValue(nudLoopAIndexKd, recKd + CalculateSF_N(ScaleStrength, Nphases))
            SetValue(nudLoopAIndexKfp1, recKfp1 - CalculateSF_SQRTN(ScaleStrength, Nphases))
            SetValue(nudLoopAIndexKfp2, recKfp2 - CalculateSF_SQRTN(ScaleStrength, Nphases))
            SetValue(nudLoopAIndexKpAVP, recKpAVP - CalculateSF_SQRTN(ScaleStrength, Nphases))
        Catch ex As Exception
            MessageBox.Show("A recommended value is empty or not a number. No gains were changed.", "Feedback Loop", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    Private Sub cboLoopAPlotType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopAPlotType.SelectedIndexChanged
        If FormLoaded Then RedrawLoopABodeplot()
    End Sub

    Private Sub cboLoopASelectedPhase_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopASelectedPhase.SelectedIndexChanged
        If FormLoaded Then
            UpdateLoopAPidNph()
            RedrawLoopABodeplot()
            ' The limit is the stored LP0_NPH_MAX register, not the Nph text box. With a maximum
            ' of 4, picking index 4 (5 phases) sets the error.
            Dim maxphase As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX)

            ' The error goes on the combo's parent container, not on the combo itself.
            If cboLoopASelectedPhase.SelectedIndex + 1 > maxphase Then
                SetError(cboLoopASelectedPhase.Parent, "Highest selectable phase is " & maxphase)
            Else
                SetError(cboLoopASelectedPhase.Parent, "")
            End If
        End If
    End Sub

    Private Sub LoopAPid_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopAIndexKp.ValueChanged, _
                                                                                  nudLoopAIndexKd.ValueChanged, _
                                                                                  nudLoopAIndexKfp1.ValueChanged, _
                                                                                  nudLoopAIndexKfp2.ValueChanged, _
                                                                                  nudLoopAIndexKpAVP.ValueChanged, _
                                                                                  nudLoopAIndexKi.ValueChanged, _
                                                                                  cboLoopAPidScaling.SelectedIndexChanged
        If FormLoaded Then
            ' ComboBox senders skip the range check and only refresh the derived values.
            If sender.GetType = GetType(NumericUpDown) Then
                Dim numericUd As NumericUpDown = DirectCast(sender, NumericUpDown)
                ' Every NumericUpDown wired to this handler must be registered in
                ' BuildControlDictionary, or the lookup throws KeyNotFoundException.
                Dim bitdef As RegisterClass = ControlDictionary(numericUd.Name)
                ' Bounds come from the register definition, not from the control's own Minimum and
                ' Maximum, and both ends are inclusive.
                If CSng(numericUd.Value) < bitdef.Min Or CSng(numericUd.Value) > bitdef.Max Then
                    SetError(numericUd, "Invalid value. The valid range is from " & bitdef.Min & " to " & bitdef.Max & ".")
                Else
                    SetError(numericUd, "")
                End If
            End If
            ' UpdateLoopAPidNph can raise a Minimum above the current Value or lower a Maximum
            ' below it. NumericUpDown then moves Value into range and raises ValueChanged again,
            ' so this handler re-enters once before it returns.
            UpdateLoopAPidNph()
            RedrawLoopABodeplot()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudLoopAPidReduction_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopAPidReduction.ValueChanged
        If FormLoaded Then
            ' Only the soft-start display is refreshed. The Bode plot is not redrawn for this
            ' value.
            UpdateLoopAPidReduction()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub chkLoopAVinScaleEnable_CheckedChanged(sender As Object, e As EventArgs) Handles chkLoopAVinScaleEnable.CheckedChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub


    Private Sub LoopAModel_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopABank1C.ValueChanged, _
                                                                                 nudLoopABank1Ncap.ValueChanged, _
                                                                                 nudLoopABank2C.ValueChanged, _
                                                                                 nudLoopABank2Ncap.ValueChanged, _
                                                                                 nudLoopABank3C.ValueChanged, _
                                                                                 nudLoopABank3Ncap.ValueChanged, _
                                                                                 nudLoopABank4C.ValueChanged, _
                                                                                 nudLoopABank4Ncap.ValueChanged, _
                                                                                 nudLoopABank1Rc.ValueChanged, _
                                                                                 nudLoopABank2Rc.ValueChanged, _
                                                                                 nudLoopABank3Rc.ValueChanged, _
                                                                                 nudLoopABank4RC.ValueChanged
        Dim Rc1, Rc2, Rc3, Rc4, esr As Single

        ' This runs even before FormLoaded, so totals are filled in during load. For example, 22 x
        ' 10 + 47 x 4 gives 408.
        txtLoopACtotal.Text = CStr(nudLoopABank1C.Value * nudLoopABank1Ncap.Value + _
                                   nudLoopABank2C.Value * nudLoopABank2Ncap.Value + _
                                   nudLoopABank3C.Value * nudLoopABank3Ncap.Value + _
                                   nudLoopABank4C.Value * nudLoopABank4Ncap.Value)

        ' A bank with zero capacitors contributes nothing to either the C total or the ESR sum, so
        ' its value fields are greyed out.
        If nudLoopABank1Ncap.Value = 0 Then
            nudLoopABank1C.Enabled = False
            nudLoopABank1Rc.Enabled = False
        Else
            nudLoopABank1C.Enabled = True
            nudLoopABank1Rc.Enabled = True
        End If
        If nudLoopABank2Ncap.Value = 0 Then
            nudLoopABank2C.Enabled = False
            nudLoopABank2Rc.Enabled = False
        Else
            nudLoopABank2C.Enabled = True
            nudLoopABank2Rc.Enabled = True
        End If
        If nudLoopABank3Ncap.Value = 0 Then
            nudLoopABank3C.Enabled = False
            nudLoopABank3Rc.Enabled = False
        Else
            nudLoopABank3C.Enabled = True
            nudLoopABank3Rc.Enabled = True
        End If
        If nudLoopABank4Ncap.Value = 0 Then
            nudLoopABank4C.Enabled = False
            nudLoopABank4RC.Enabled = False
        Else
            nudLoopABank4C.Enabled = True
            nudLoopABank4RC.Enabled = True
        End If

        ' Each bank is Ncap equal capacitors in parallel, so its conductance is Ncap/Rc. For
        ' example, 10 caps at 5 give 2 and 4 caps at 2 give 2. The sum is 4, shown as ESR 0.250. A
        ' bank with zero Rc is left out of the sum rather than divided by.
        If nudLoopABank1Rc.Value = 0 Then
            Rc1 = 0
        Else
            Rc1 = nudLoopABank1Ncap.Value / nudLoopABank1Rc.Value
        End If
        If nudLoopABank2Rc.Value = 0 Then
            Rc2 = 0
        Else
            Rc2 = nudLoopABank2Ncap.Value / nudLoopABank2Rc.Value
        End If
        If nudLoopABank3Rc.Value = 0 Then
            Rc3 = 0
        Else
            Rc3 = nudLoopABank3Ncap.Value / nudLoopABank3Rc.Value
        End If
        If nudLoopABank4RC.Value = 0 Then
            Rc4 = 0
        Else
            Rc4 = nudLoopABank4Ncap.Value / nudLoopABank4RC.Value
        End If

        esr = Rc1 + Rc2 + Rc3 + Rc4

        ' esr holds the summed conductance at this point. With every bank left out it stays 0,
        ' which is shown directly.
        If esr = 0 Then
            txtLoopAESReff.Text = "0"
        Else
            txtLoopAESReff.Text = Format(1 / esr, "0.000")
        End If

        If FormLoaded Then
            ' Refresh the bode plot
            RedrawLoopABodeplot()

            ' Set the write to device text
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nud_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles nudLoopAIndexKp.Leave, _
                                                                                      nudLoopAIndexKi.Leave, _
                                                                                      nudLoopAIndexKd.Leave, _
                                                                                      nudLoopAIndexKfp1.Leave, _
                                                                                      nudLoopAIndexKfp2.Leave, _
                                                                                      nudLoopAIndexKpAVP.Leave, _
                                                                                      nudLoopAAvpBW.Leave, _
                                                                                      nudLoopAZ1.Leave, _
                                                                                      nudLoopAP1.Leave, _
                                                                                      nudLoopAGain1Hz.Leave, _
                                                                                      nudLoopAZ2.Leave, _
                                                                                      nudLoopAPidReduction.Leave, _
                                                                                      nudLoopBIndexKp.Leave, _
                                                                                      nudLoopBIndexKi.Leave, _
                                                                                      nudLoopBIndexKd.Leave, _
                                                                                      nudLoopBIndexKfp1.Leave, _
                                                                                      nudLoopBIndexKfp2.Leave, _
                                                                                      nudLoopBIndexKpAvp.Leave, _
                                                                                      nudLoopBAvpBW.Leave, _
                                                                                      nudLoopBZ1.Leave, _
                                                                                      nudLoopBP1.Leave, _
                                                                                      nudLoopBGain1Hz.Leave, _
                                                                                      nudLoopBZ2.Leave, _
                                                                                      nudLoopBPIDReduction.Leave, _
                                                                                      nudLoopAExtCfb.Leave, _
                                                                                      nudLoopAExtRfb.Leave, _
                                                                                      nudLoopALbuck.Leave, _
                                                                                      nudLoopALbuckDCR.Leave, _
                                                                                      nudLoopBExtCfb.Leave, _
                                                                                      nudLoopBExtRfb.Leave, _
                                                                                      nudLoopBP2.Leave, _
                                                                                      nudLoopAP2.Leave, _
                                                                                      nudLoopBLbuck.Leave, _
                                                                                      nudLoopBLbuckDCR.Leave, _
                                                                                      nudLoopARecVout.Leave, _
                                                                                      nudLoopBRecVout.Leave, _
                                                                                      nudLoopAL2.Leave, _
                                                                                      nudLoopARL2.Leave, _
                                                                                      nudLoopBL2.Leave, _
                                                                                      nudLoopBRL2.Leave, _
                                                                                      nudLoopBVinNormal.Leave, _
                                                                                      nudLoopAVinNormal.Leave, _
                                                                                      nudLoopBBank1C.Leave, _
                                                                                      nudLoopBBank1Ncap.Leave, _
                                                                                      nudLoopBBank2C.Leave, _
                                                                                      nudLoopBBank2Ncap.Leave, _
                                                                                      nudLoopBBank3C.Leave, _
                                                                                      nudLoopBBank3Ncap.Leave, _
                                                                                      nudLoopBBank4C.Leave, _
                                                                                      nudLoopBBank4Ncap.Leave, _
                                                                                      nudLoopABank1C.Leave, _
                                                                                      nudLoopABank1Ncap.Leave, _
                                                                                      nudLoopABank2C.Leave, _
                                                                                      nudLoopABank2Ncap.Leave, _
                                                                                      nudLoopABank3C.Leave, _
                                                                                      nudLoopABank3Ncap.Leave, _
                                                                                      nudLoopABank4C.Leave, _
                                                                                      nudLoopABank4Ncap.Leave, _
                                                                                      nudLoopABank1Rc.Leave, _
                                                                                      nudLoopABank2Rc.Leave, _
                                                                                      nudLoopABank3Rc.Leave, _
                                                                                      nudLoopABank4RC.Leave, _
                                                                                      nudLoopBBank1Rc.Leave, _
                                                                                      nudLoopBBank2Rc.Leave, _
                                                                                      nudLoopBBank3Rc.Leave, _
                                                                                      nudLoopBBank4RC.Leave
        ' Force the .00 numbers to display.
        Dim tempUpDown As NumericUpDown = DirectCast(sender, NumericUpDown)

        ' Controls(1) is relied on as the NumericUpDown's edit box. If the user cleared it, it is
        ' refilled with the current Value. For example, DecimalPlaces 2 builds "0.00", so 1.5
        ' shows as "1.50".
        If tempUpDown.Controls(1).Text = "" Then
            tempUpDown.Controls(1).Text = Format(tempUpDown.Value, "0.".PadRight(tempUpDown.DecimalPlaces + 2, "0"))
        End If
    End Sub

    ''' <summary>
    ''' This runs on ValueChanged for these controls. It only marks unsaved changes and recalculates
    ''' nothing.
    ''' </summary>
    Private Sub nudOthers_Leave(sender As Object, e As EventArgs) Handles nudLoopARL2.ValueChanged,
                                                                          nudLoopAL2.ValueChanged,
                                                                          nudLoopALbuckDCR.ValueChanged,
                                                                          nudLoopALbuck.ValueChanged,
                                                                          nudLoopARecVout.ValueChanged,
                                                                          nudLoopBRecVout.ValueChanged,
                                                                          nudLoopBRL2.ValueChanged,
                                                                          nudLoopBL2.ValueChanged,
                                                                          nudLoopBLbuckDCR.ValueChanged,
                                                                          nudLoopBLbuck.ValueChanged,
                                                                          nudLoopAVinNormal.ValueChanged,
                                                                          nudLoopBVinNormal.ValueChanged,
                                                                          nudLoopAFeedForwardKp.ValueChanged,
                                                                          nudLoopBFeedForwardKp.ValueChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub LoopACfbRfb_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopAExtRfb.ValueChanged, nudLoopAExtCfb.ValueChanged
        If FormLoaded Then
            ' The pole is 1000000 / (6.28312 x Cfb x Rfb). A product of 1000 gives 159.2. The
            ' arithmetic is Double, so a zero Cfb or Rfb shows the culture's infinity text instead
            ' of throwing.
            txtLoopAExtVsenFilterPole.Text = Format(1000000 / (6.28312 * nudLoopAExtCfb.Value * nudLoopAExtRfb.Value), "0.0")
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    Private Sub LoopBCfbRfb_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopBExtRfb.ValueChanged, nudLoopBExtCfb.ValueChanged
        If FormLoaded Then
            txtLoopBExtVsenFilterPole.Text = Format(1000000 / (6.28312 * Convert.ToDouble(nudLoopBExtCfb.Value) * Convert.ToDouble(nudLoopBExtRfb.Value)), "0.0")
            btnWrite.Text = "Write to device*"
        End If
    End Sub


    Private Sub UpdateLoopAPidNph()
        ' Update all NPH related controls and calculations.
        Dim Nphases As Integer
        Dim ScaleStrength As Integer
        Nphases = cboLoopASelectedPhase.SelectedIndex + 1
        ScaleStrength = cboLoopAPidScaling.SelectedIndex

        ' The limits keep the derived N-phase index in range. If CalculateSF_SQRTN returned 3, the
        ' Kp minimum is 4, Kfp1 and Kfp2 max out at 52, and the KpAVP maximum is 124.
        nudLoopAIndexKp.Minimum = 1 + CalculateSF_SQRTN(ScaleStrength, Nphases)
        nudLoopAIndexKd.Minimum = 1 + CalculateSF_N(ScaleStrength, Nphases)
        nudLoopAIndexKfp1.Maximum = 55 - CalculateSF_SQRTN(ScaleStrength, Nphases)
        nudLoopAIndexKfp2.Maximum = 55 - CalculateSF_SQRTN(ScaleStrength, Nphases)
        nudLoopAIndexKpAVP.Maximum = 127 - CalculateSF_SQRTN(ScaleStrength, Nphases)

        ' note Ki is not scaled at this point!

        Dim ActualKpIndex As Integer = CInt(nudLoopAIndexKp.Value)
        Dim ActualKiIndex As Integer = CInt(nudLoopAIndexKi.Value)
        Dim ActualKdIndex As Integer = CInt(nudLoopAIndexKd.Value)
        Dim ActualKfp1Index As Integer = CInt(nudLoopAIndexKfp1.Value)
        Dim ActualKfp2Index As Integer = CInt(nudLoopAIndexKfp2.Value)
        Dim ActualKpAVPIndex As Integer = CInt(nudLoopAIndexKpAVP.Value)

        ' The displayed N-phase index is the 1-phase index with the scale factor removed. For
        ' example, Kp 10 with a factor of 3 shows 7.
        txtLoopANphKp.Text = CStr(ActualKpIndex - CalculateSF_SQRTN(ScaleStrength, Nphases))
        txtLoopANphKi.Text = CStr(ActualKiIndex)
        txtLoopANphKd.Text = CStr(ActualKdIndex - CalculateSF_N(ScaleStrength, Nphases))
        txtLoopANphKfp1.Text = CStr(ActualKfp1Index + CalculateSF_SQRTN(ScaleStrength, Nphases))
        txtLoopANphKfp2.Text = CStr(ActualKfp2Index + CalculateSF_SQRTN(ScaleStrength, Nphases))
        txtLoopANphKpAVP.Text = CStr(ActualKpAVPIndex + CalculateSF_SQRTN(ScaleStrength, Nphases))

    End Sub


    Private Sub UpdateLoopAPidReduction()
        ' Set SS Reduction for Loop A
        Dim Nphases As Integer
        Dim ScaleStrength As Integer
        Dim ActualKpIndex As Integer
        Dim ActualKiIndex As Integer
        Dim ActualKdIndex As Integer
        Dim ActualKp1Phase As Integer
        Dim ActualKd1Phase As Integer

        ' Unlike UpdateLoopAPidNph, the phase count and scaling come from the stored LP0 registers
        ' (NPH_MAX), not from the combo boxes. Only the reduction value comes from the form, so
        ' unsaved gain edits don't show here.
        Nphases = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX)
        ScaleStrength = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PID_NPH_SCALE_STRENGTH)
        ActualKpIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_KP_INDEX_1PH)
        ActualKiIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_KI_INDEX_1PH)
        ActualKdIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_KD_INDEX_1PH)

        ActualKp1Phase = ActualKpIndex - CalculateSF_SQRTN(ScaleStrength, Nphases)
        ActualKd1Phase = ActualKdIndex - CalculateSF_N(ScaleStrength, Nphases)

        ' note Ki is not scaled at this point!
        txtLoopASsMaxPhKp.Text = CStr(ActualKp1Phase)
        txtLoopASsMaxPhKi.Text = CStr(ActualKiIndex)
        txtLoopASsMaxPhKd.Text = CStr(ActualKd1Phase)

        ' The results are not clamped and can go negative. For example, a 1-phase Kp of 7 with a
        ' reduction of 2 shows 5. Ki is reduced too, although it is not phase-scaled.
        txtLoopASsActualKp.Text = CStr(ActualKp1Phase - nudLoopAPidReduction.Value)
        txtLoopASsActualKi.Text = CStr(ActualKiIndex - nudLoopAPidReduction.Value)
        txtLoopASsActualKd.Text = CStr(ActualKd1Phase - nudLoopAPidReduction.Value)
    End Sub

    Private Sub UpdateLoopAStartupSlewRate()
        Dim dvid_fast As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_DVID_SR_FAST)
        Dim ssRate As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_SS_RATE)
        Dim slowrate As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_SR_SLOW_SEL_OTP)
        Dim SsSrSlow As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_SS_SR_SLOW_SEL)
        ' Startup Slew Rate
        If ssRate = 0 Then
            If slowrate = 0 Then
                txtLoopAStartupRate.Text = Format(dvid_fast / 2.0, "0.000")
            ElseIf slowrate = 1 Then
                txtLoopAStartupRate.Text = Format(dvid_fast / 4.0, "0.000")
            ElseIf slowrate = 2 Then
                txtLoopAStartupRate.Text = Format(dvid_fast / 8.0, "0.000")
            Else
                txtLoopAStartupRate.Text = Format(dvid_fast / 16.0, "0.000")
            End If
        Else
            If SsSrSlow = 0 Then
                txtLoopAStartupRate.Text = Format(ssRate, "0.000")
            ElseIf SsSrSlow = 1 Then
                txtLoopAStartupRate.Text = Format(ssRate / 2.0, "0.000")
            ElseIf SsSrSlow = 2 Then
                txtLoopAStartupRate.Text = Format(ssRate / 4.0, "0.000")
            ElseIf SsSrSlow = 3 Then
                txtLoopAStartupRate.Text = Format(ssRate / 8.0, "0.000")
            ElseIf SsSrSlow = 4 Then
                txtLoopAStartupRate.Text = Format(ssRate / 16.0, "0.000")
            ElseIf SsSrSlow = 5 Then
                txtLoopAStartupRate.Text = Format(ssRate / 32.0, "0.000")
            Else
                txtLoopAStartupRate.Text = Format(ssRate / 64.0, "0.000")
            End If
        End If
    End Sub

#End Region

#Region " Bode Plot Data "

    ' This section contains variables and methods relating to the Bode Plotting function

    ' Note that we are not storing the entire data table in another table since we
    ' can set Series points using doubles, which is what this is.

    ' Store an array with the Frequency Point for each data point in the Table.
    '    numOfPoints                 Number of Points in the data set.  This number needs to match
    '                                the Firmware generating the RAM values
    '    dtBodePlot                  Stores points for the curve along with initialization for 
    '                                all of the points.
    '    frequencyPoints             Handles the frequency data points

    Private numOfPoints As Integer = 301
    Friend dtBodePlot As New DataTable
    ''' <summary>
    ''' Field initializers run in declaration order, so numOfPoints must stay above this line. With
    ''' 301 the indices run 0 to 300.
    ''' </summary>
    Friend frequencyPoints(numOfPoints - 1) As Single
    Private lstLoopAPhasePoints As New List(Of Single())        ' Contains a list of phase curves.
    Private lstLoopAGainPoints As New List(Of Single())         ' Contains a list of gain curves.
    Private lstLoopBPhasePoints As New List(Of Single())        ' Contains a list of phase curves.
    Private lstLoopBGainPoints As New List(Of Single())         ' Contains a list of gain curves.


    ' The following Arrays contain specialized data associated with various cursors for
    ' individual phases.

    '    loopXgainMargin            At what amplitude do we cross Zero DB?  The closer this number
    '                                is to Zero, the more accurate.  Array contains value for
    '                                1-6 phases (subtract 1 to access).
    '    loopXphaseMargin           How much phase must be added to bring it to -180 from the angle
    '                                measured at zero db crossing.
    '    loopXcrossFsw              At what frequency does the actual zero db crossing occur.  Each
    '                                phase can have a distinct crossover frequency.

    Public loopAgainMargin(6) As Single
    ''' <summary>
    ''' Like loopAgainMargin, each array declared with (6) has seven slots, 0 to 6. With
    ''' phase-minus-one indexing, phases 1 to 6 use 0 to 5.
    ''' </summary>
    Public loopAphaseMargin(6) As Single
    Public loopAcrossFsw(6) As Single
    Public loopBgainMargin(6) As Single
    Public loopBphaseMargin(6) As Single
    Public loopBcrossFsw(6) As Single

    ' Constants for bodeplot types.
    Public BODETYPE_NONE As Integer = 0
    Public BODETYPE_OUTPUTMODEL As Integer = 1      ' Output loop model type (no electrical or VID/AVP models)
    Public BODETYPE_LOOPGAIN_AVP As Integer = 2     ' Includes AVP model, does not include electrical
    Public BODETYPE_LOOPGAIN_NOAVP As Integer = 3   ' Excludes AVP model, does not include electrical
    Public BODETYPE_COMPENSATOR As Integer = 4      ' Does not include electrical or AVP
    Public BODETYPE_ZOUT_AVP As Integer = 5
    Public BODETYPE_ZOUT_NOAVP As Integer = 6

    ' Minimum and maximum frequency this form supports.
    Private fswMin As Integer = 1000
    Private fswMax As Integer = 1000000

#End Region

End Class
