' Handles the feedback-loop form: it tracks validation errors through the error and warning
' providers and keeps read-only boxes for Loop A in step with its inputs. It turns a pole/zero
' design into register indices. BuildControlDictionary maps control names to Loop A and Loop B
' registers, and LoopAPid_ValueChanged looks each gain box up there to range-check it. Most
' handlers do nothing until FormLoaded is set, so values loaded into controls neither redraw the
' Bode plot nor mark a pending write. Any user change adds an asterisk to btnWrite's text to show
' the screen differs from the device.
#Region "Namespaces"
Imports System.Numerics
Imports TahoeGUI.TahoeRegisterModule
Imports TahoeGUI.UsbCommandModule
Imports TahoeGUI.UtilityModule
#End Region

Partial Public Class TahoeFeedbackLoop
    Inherits Form

    ''' <summary>
    ''' Walks the control tree depth-first, descending only into TabControl pages and GroupBox
    ''' children. Any other container is judged by its own error text alone. The flags are only ever
    ''' set True, never cleared, so the caller must pass them in as False. Example: an error on a
    ''' box inside a group box on the second tab page sets that page's Tag to 1 and sets both flags.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim controlType As Type = controlItem.GetType()

        'If the tab control then checks the tab pages
        If controlType Is GetType(TabControl) Then

            'Loops through tab page
            For Each tPage As TabPage In CType(controlItem, TabControl).TabPages

                ' This is a fresh flag for each page, so an error on one page does not mark the
                ' pages after it.
                Dim tabFail As Boolean = False
                'Sets the tab pages tag to 0(no error)
                tPage.Tag = 0

                'Checks the controls on the tab pages
                For Each eControl As Control In tPage.Controls
                    CheckErrors(eControl, formError, tabFail)
                Next

                'Sets the tag to 1(error)
                If tabFail Then
                    tPage.Tag = 1
                    ' Passes the page failure upward, so a page holding a nested tab control with
                    ' an error is flagged too.
                    tabError = True
                End If
            Next

            'Loops though group boxes
        ElseIf controlType Is GetType(GroupBox) Then

            For Each eControl As Control In CType(controlItem, GroupBox).Controls
                ' The outer tabError goes straight through, so an error inside a group box marks
                ' the tab page that contains it.
                CheckErrors(eControl, formError, tabError)
            Next
        Else
            'Checks to see if there are errors
            If ErrorProvider1.GetError(controlItem).Length > 0 Then
                tabError = True
                formError = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recurses over the whole control tree, placing each control's icon 5 pixels out at middle
    ''' right. Only the provider passed in is affected, so each provider needs its own call.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As Windows.Forms.ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each ctl As Control In controls
            Provider.SetIconPadding(ctl, 5)
            Provider.SetIconAlignment(ctl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctl.Controls)
        Next ctl
    End Sub

    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)
        ' An empty string removes the icon from that provider.
        SetError(targetControl, "")      'Clear error span if any.
        SetWarning(targetControl, "")    'Clear warning span if any.
        ' Lets pending window messages run so the cleared icons repaint before any child work.
        Application.DoEvents()
        ' Clearing goes only one level down, because the recursive call passes False.
        If (clearChildren AndAlso targetControl.HasChildren) Then
            For Each Control As Control In targetControl.Controls
                ClearMessages(Control, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Appends every non-empty error text in the tree, parent before children. The list is never
    ''' cleared, so reusing one list across calls accumulates entries, and equal messages on
    ''' different controls each appear.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        For Each ctl As Control In controls
            Dim errorString As String = provider.GetError(ctl)
            If (errorString.Length > 0) Then
                errors.Add(errorString)
            End If
            ErrorProviderErrorsList(provider, ctl.Controls, errors)
        Next
    End Sub

    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        ' Warnings use a second provider's SetError, so they show apart from errors and are
        ' ignored by CheckErrors.
        WarningProvider.SetError(sender, warningString)
    End Sub


    Public Sub New(Optional ByVal LoopNumber As Integer = 0)
        ' RegisterUpdate is assigned before InitializeComponent, ahead of any designer-raised
        ' events.
        RegisterUpdate = frmMain
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        SetTabSelection(LoopNumber)
    End Sub

    ''' <summary>
    ''' LoopNumber picks the top-level tab, with 0 as the default. Both inner loop tab controls are
    ''' always opened on their third page whichever loop is chosen.
    ''' </summary>
    Public Sub SetTabSelection(ByVal LoopNumber As Integer)
        tbcTopLevel.SelectedIndex = LoopNumber
        tbcLoopA.SelectedIndex = 2
        tbcLoopB.SelectedIndex = 2
    End Sub

    Private Sub BuildControlDictionary()
        ' The keys are control Names, which is how LoopAPid_ValueChanged finds a box's register
        ' limits. Every NumericUpDown range-checked there needs an entry here.
        Me.ControlDictionary.Add(txtLoopANph.Name, Tahoe.LP0_NPH_MAX)
        Me.ControlDictionary.Add(chkLoopAVinScaleEnable.Name, Tahoe.LP0_PID_SCALE_VIN_EN)
        Me.ControlDictionary.Add(cboLoopAPidScaling.Name, Tahoe.LP0_PID_NPH_SCALE_STRENGTH)
        Me.ControlDictionary.Add(nudLoopAIndexKpAVP.Name, Tahoe.LP0_KP_AVP_INDEX_1PH)
        Me.ControlDictionary.Add(nudLoopAIndexKi.Name, Tahoe.LP0_KI_INDEX_1PH)
        Me.ControlDictionary.Add(nudLoopAIndexKfp2.Name, Tahoe.LP0_KFP2_INDEX_1PH)
        Me.ControlDictionary.Add(nudLoopAIndexKfp1.Name, Tahoe.LP0_KFP1_INDEX_1PH)
        Me.ControlDictionary.Add(nudLoopAIndexKd.Name, Tahoe.LP0_KD_INDEX_1PH)
        Me.ControlDictionary.Add(nudLoopAIndexKp.Name, Tahoe.LP0_KP_INDEX_1PH)
        Me.ControlDictionary.Add(nudLoopAPidReduction.Name, Tahoe.LP0_KPID_DELTA_SS)
        Me.ControlDictionary.Add(nudLoopALbuck.Name, Tahoe.LP0_L_DIV_TCLK)
        Me.ControlDictionary.Add(nudLoopAFeedForwardKp.Name, Tahoe.LP0_KP_FF_LPF)

        ' Loop B mirrors Loop A with the LP1 registers.
        Me.ControlDictionary.Add(txtLoopBNph.Name, Tahoe.LP1_NPH_MAX)
        Me.ControlDictionary.Add(chkLoopBVinScaleEnable.Name, Tahoe.LP1_PID_SCALE_VIN_EN)
        Me.ControlDictionary.Add(cboLoopBPidScaling.Name, Tahoe.LP1_PID_NPH_SCALE_STRENGTH)
        Me.ControlDictionary.Add(nudLoopBIndexKpAvp.Name, Tahoe.LP1_KP_AVP_INDEX_1PH)
        Me.ControlDictionary.Add(nudLoopBIndexKi.Name, Tahoe.LP1_KI_INDEX_1PH)
        Me.ControlDictionary.Add(nudLoopBIndexKfp2.Name, Tahoe.LP1_KFP2_INDEX_1PH)
        Me.ControlDictionary.Add(nudLoopBIndexKfp1.Name, Tahoe.LP1_KFP1_INDEX_1PH)
        Me.ControlDictionary.Add(nudLoopBIndexKd.Name, Tahoe.LP1_KD_INDEX_1PH)
        Me.ControlDictionary.Add(nudLoopBIndexKp.Name, Tahoe.LP1_KP_INDEX_1PH)
        Me.ControlDictionary.Add(nudLoopBPIDReduction.Name, Tahoe.LP1_KPID_DELTA_SS)
        Me.ControlDictionary.Add(nudLoopBLbuck.Name, Tahoe.LP1_L_DIV_TCLK)
        Me.ControlDictionary.Add(nudLoopBFeedForwardKp.Name, Tahoe.LP1_KP_FF_LPF)
    End Sub

    Private Sub btnLoopAPolesToPID_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLoopAPolesToPID.Click
        ' The gains are computed first so the plot is redrawn with the new indices.
        ConvertLoopAPZtoPID()
        RedrawLoopABodeplot()
    End Sub

    Private Sub btnLoopACopyToPID_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLoopACopyToPID.Click
        ' The phase count is the list index plus one, so the first entry means one phase.
        Dim perPhase As Integer = cboLoopASelectedPhase.SelectedIndex + 1
        Dim scaling As Integer = cboLoopAPidScaling.SelectedIndex

        Try
            ' Recommended indices are shifted by the phase scale factor just as in
            ' ConvertLoopAPZtoPID. Every box is converted before any gain is set, so on a failure no
            ' gain changes and the user is told.
            Dim recKp As Integer = CType(txtLoopARecKp.Text, Integer)
            Dim recKi As Integer = CType(txtLoopARecKi.Text, Integer)
            Dim recKd As Integer = CType(txtLoopARecKd.Text, Integer)
            Dim recKfp1 As Integer = CType(txtLoopARecKfp1.Text, Integer)
            Dim recKfp2 As Integer = CType(txtLoopARecKfp2.Text, Integer)
            Dim recKpAVP As Integer = CType(txtLoopARecKpAVP.Text, Integer)
            ' Kp and Kd have the shift added while the filter and AVP gains have it subtracted.
            ' This is the inverse of UpdateLoopAPidNph, so the per-phase boxes read back the
            ' recommended numbers. Example: with a CalculateSF_SQRTN result of 2, a recommended Kp
            ' of 10 sets the box to 12, and a Kfp1 of 30 sets it to 28. Ki is never shifted.
            SetValue(nudLoopAIndexKp, recKp + CalculateSF_SQRTN(scaling, perPhase))
            SetValue(nudLoopAIndexKi, recKi)
            SetValue(nudLoopAIndexKd, recKd + CalculateSF_N(scaling, perPhase))
            SetValue(nudLoopAIndexKfp1, recKfp1 - CalculateSF_SQRTN(scaling, perPhase))
            SetValue(nudLoopAIndexKfp2, recKfp2 - CalculateSF_SQRTN(scaling, perPhase))
            SetValue(nudLoopAIndexKpAVP, recKpAVP - CalculateSF_SQRTN(scaling, perPhase))
        Catch excep As Exception
            ' The exception is dropped; only the warning dialog reports it.
            MessageBox.Show("A recommended value is empty or not a number. No gains were changed.", "Feedback Loop", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub cboLoopAPlotType_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboLoopAPlotType.SelectedIndexChanged
        ' The guard skips redraws while the combo is filled during loading.
        If FormLoaded Then
            RedrawLoopABodeplot()
        End If
    End Sub

    Private Sub cboLoopASelectedPhase_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboLoopASelectedPhase.SelectedIndexChanged
        If FormLoaded Then
            UpdateLoopAPidNph()
            RedrawLoopABodeplot()
            ' The limit comes from the stored LP0_NPH_MAX for the selected group and device, not
            ' from the on-screen box.
            Dim max_phases As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_NPH_MAX)
            Dim max_phase_in_use As Integer = (cboLoopASelectedPhase.SelectedIndex + 1)
            ' Example: with a stored maximum of 4, choosing the sixth entry gives 6 > 4 and shows
            ' "Highest selectable phase is 4". The selection itself is left in place and only
            ' flagged.
            If (max_phase_in_use > max_phases) Then
                SetError(cboLoopASelectedPhase, "Highest selectable phase is " & CStr(max_phases))
            Else
                SetError(cboLoopASelectedPhase, "")
            End If
        End If
    End Sub

    Private Sub LoopAPid_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboLoopAPidScaling.SelectedIndexChanged, nudLoopAIndexKpAVP.ValueChanged, nudLoopAIndexKi.ValueChanged, nudLoopAIndexKfp2.ValueChanged, nudLoopAIndexKfp1.ValueChanged, nudLoopAIndexKd.ValueChanged, nudLoopAIndexKp.ValueChanged
        If FormLoaded Then
            ' Make sure the index is within the max and min
            ' If wihtin range then clear error warning
            ' Else give error
            ' Check to see if the object is a numericupdown

            If (sender.GetType = GetType(NumericUpDown)) Then
                Dim NudBox As NumericUpDown = sender
                Dim tempRegister As RegisterClass = Me.ControlDictionary.Item(NudBox.Name)

                ' Example: a register with Min 0 and Max 63 and a box value of 70 gets the
                ' message, but the value is kept.
                If CType(NudBox.Value, Single) < tempRegister.Min Or CType(NudBox.Value, Single) > tempRegister.Max Then
                    SetError(NudBox, "Invalid value. The valid range is from " & CStr(tempRegister.Min) & " to " & CStr(tempRegister.Max) & ".")
                Else
                    SetError(NudBox, "")
                End If
            End If

            ' This recompute also moves the gain boxes' Minimum and Maximum for the current phase
            ' count and scaling.
            UpdateLoopAPidNph()
            RedrawLoopABodeplot()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudLoopAPidReduction_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudLoopAPidReduction.ValueChanged
        If FormLoaded Then
            ' The reduction display is rebuilt from stored register values, so the other gain
            ' boxes do not feed it directly.
            UpdateLoopAPidReduction()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub chkLoopAVinScaleEnable_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkLoopAVinScaleEnable.CheckedChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub LoopAModel_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudLoopABank1C.ValueChanged, nudLoopABank1Ncap.ValueChanged, nudLoopABank1Rc.ValueChanged, nudLoopABank2C.ValueChanged, nudLoopABank2Ncap.ValueChanged, nudLoopABank2Rc.ValueChanged, nudLoopABank3C.ValueChanged, nudLoopABank3Ncap.ValueChanged, nudLoopABank3Rc.ValueChanged, nudLoopABank4C.ValueChanged, nudLoopABank4Ncap.ValueChanged, nudLoopABank4RC.ValueChanged
        ' The total capacitance is the sum of C times the capacitor count over the four banks. It
        ' runs even before FormLoaded, so the read-only boxes are filled while loading.
        txtLoopACtotal.Text = ((nudLoopABank1C.Value * nudLoopABank1Ncap.Value) + (nudLoopABank2C.Value * nudLoopABank2Ncap.Value) + (nudLoopABank3C.Value * nudLoopABank3Ncap.Value) + (nudLoopABank4C.Value * nudLoopABank4Ncap.Value)).ToString()
        ' A bank with a count of zero has its C and Rc inputs disabled, since they add nothing.
        If (nudLoopABank1Ncap.Value = 0) Then
            nudLoopABank1C.Enabled = False
            nudLoopABank1Rc.Enabled = False
        Else
            nudLoopABank1C.Enabled = True
            nudLoopABank1Rc.Enabled = True
        End If
        If (nudLoopABank2Ncap.Value = 0) Then
            nudLoopABank2C.Enabled = False
            nudLoopABank2Rc.Enabled = False
        Else
            nudLoopABank2C.Enabled = True
            nudLoopABank2Rc.Enabled = True
        End If
        If (nudLoopABank3Ncap.Value = 0) Then
            nudLoopABank3C.Enabled = False
            nudLoopABank3Rc.Enabled = False
        Else
            nudLoopABank3C.Enabled = True
            nudLoopABank3Rc.Enabled = True
        End If
        If (nudLoopABank4Ncap.Value = 0) Then
            nudLoopABank4C.Enabled = False
            nudLoopABank4RC.Enabled = False
        Else
            nudLoopABank4C.Enabled = True
            nudLoopABank4RC.Enabled = True
        End If
        Dim aesr1, aesr2, aesr3, aesr4 As Single
        ' Each bank contributes Ncap / Rc, and an Rc of zero drops the bank out instead of
        ' dividing by zero.
        If (nudLoopABank1Rc.Value = 0) Then
            aesr1 = 0.0
        Else
            aesr1 = CType(nudLoopABank1Ncap.Value / nudLoopABank1Rc.Value, Single)
        End If
        If (nudLoopABank2Rc.Value = 0) Then
            aesr2 = 0.0
        Else
            aesr2 = CType(nudLoopABank2Ncap.Value / nudLoopABank2Rc.Value, Single)
        End If
        If (nudLoopABank3Rc.Value = 0) Then
            aesr3 = 0.0
        Else
            aesr3 = CType(nudLoopABank3Ncap.Value / nudLoopABank3Rc.Value, Single)
        End If
        If (nudLoopABank4RC.Value = 0) Then
            aesr4 = 0.0
        Else
            aesr4 = CType(nudLoopABank4Ncap.Value / nudLoopABank4RC.Value, Single)
        End If

        Dim totalAesr As Single = aesr1 + aesr2 + aesr3 + aesr4

        ' The effective ESR is the reciprocal of the summed terms. Example: bank 1 with Ncap 4 and
        ' Rc 2 gives 2, and bank 2 with Ncap 2 and Rc 1 gives 2. The total of 4 then shows 0.250.
        ' When every term is zero, "0" is shown.
        If (totalAesr = 0) Then
            txtLoopAESReff.Text = "0"
        Else
            txtLoopAESReff.Text = Format(CType(1 / totalAesr, Single), "0.000")
        End If

        If FormLoaded Then
            RedrawLoopABodeplot()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nud_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles nudLoopABank1Ncap.Leave, nudLoopABank1Rc.Leave, nudLoopABank1C.Leave, nudLoopABank2Ncap.Leave, nudLoopABank2Rc.Leave, nudLoopABank2C.Leave, nudLoopABank3Ncap.Leave, nudLoopABank3Rc.Leave, nudLoopABank3C.Leave, nudLoopABank4Ncap.Leave, nudLoopABank4RC.Leave, nudLoopABank4C.Leave, nudLoopALbuck.Leave, nudLoopALbuckDCR.Leave, nudLoopAL2.Leave, nudLoopARL2.Leave, nudLoopAExtCfb.Leave, nudLoopAExtRfb.Leave, nudLoopARecVout.Leave, nudLoopAAvpBW.Leave, nudLoopAZ1.Leave, nudLoopAP1.Leave, nudLoopAP2.Leave, nudLoopAZ2.Leave, nudLoopAGain1Hz.Leave, nudLoopAPidReduction.Leave, nudLoopAIndexKp.Leave, nudLoopAIndexKd.Leave, nudLoopAIndexKfp1.Leave, nudLoopAIndexKfp2.Leave, nudLoopAIndexKi.Leave, nudLoopAIndexKpAVP.Leave, nudLoopBIndexKp.Leave, nudLoopBIndexKd.Leave, nudLoopBIndexKfp1.Leave, nudLoopBIndexKfp2.Leave, nudLoopBIndexKi.Leave, nudLoopBIndexKpAvp.Leave, nudLoopBAvpBW.Leave, nudLoopBZ1.Leave, nudLoopBP1.Leave, nudLoopBP2.Leave, nudLoopBZ2.Leave, nudLoopBGain1Hz.Leave, nudLoopBPIDReduction.Leave, nudLoopBRL2.Leave, nudLoopBL2.Leave, nudLoopBExtCfb.Leave, nudLoopBExtRfb.Leave, nudLoopBLbuckDCR.Leave, nudLoopBLbuck.Leave, nudLoopBBank1Ncap.Leave, nudLoopBBank1Rc.Leave, nudLoopBBank1C.Leave, nudLoopBBank2Ncap.Leave, nudLoopBBank2Rc.Leave, nudLoopBBank2C.Leave, nudLoopBBank3Ncap.Leave, nudLoopBBank3Rc.Leave, nudLoopBBank3C.Leave, nudLoopBBank4Ncap.Leave, nudLoopBBank4RC.Leave, nudLoopBBank4C.Leave, nudLoopAVinNormal.Leave, nudLoopBVinNormal.Leave, nudLoopBRecVout.Leave
        ' Restores the display when the user leaves a box with its edit text emptied. Index 1 of
        ' the box's child controls is used as that edit text.
        Dim nudCtrl As NumericUpDown = sender
        If (nudCtrl.Controls(1).Text = "") Then
            ' The pattern gets one zero per decimal place, so DecimalPlaces 2 gives "0.00" and the
            ' box shows its current Value again.
            nudCtrl.Controls(1).Text = Format(nudCtrl.Value, "0.".PadRight(nudCtrl.DecimalPlaces + 2, "0"c))
        End If
    End Sub

    ''' <summary>
    ''' Despite the name, this handles ValueChanged and only marks a write as pending.
    ''' </summary>
    Private Sub nudOthers_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles nudLoopARL2.ValueChanged, nudLoopAL2.ValueChanged, nudLoopALbuckDCR.ValueChanged, nudLoopALbuck.ValueChanged, nudLoopARecVout.ValueChanged, nudLoopAVinNormal.ValueChanged, nudLoopBVinNormal.ValueChanged, nudLoopBRecVout.ValueChanged, nudLoopBRL2.ValueChanged, nudLoopBL2.ValueChanged, nudLoopBLbuckDCR.ValueChanged, nudLoopBLbuck.ValueChanged, nudLoopAFeedForwardKp.ValueChanged, nudLoopBFeedForwardKp.ValueChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    'Attenuator Nudbox

    Private Sub LoopACfbRfb_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudLoopAExtCfb.ValueChanged, nudLoopAExtRfb.ValueChanged
        If FormLoaded Then
            ' The pole is 1000000 / (6.28312 · C · R), with 6.28312 used as an approximation of
            ' 2π. Example: C 10 and R 1000 give 1000000 / 62831.2, shown as 15.9.
            txtLoopAExtVsenFilterPole.Text = Format(1000000 / (6.28312 * CType(nudLoopAExtCfb.Value, Double) * CType(nudLoopAExtRfb.Value, Double)), "0.0")
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub LoopBCfbRfb_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudLoopBExtCfb.ValueChanged, nudLoopBExtRfb.ValueChanged
        If FormLoaded Then
            ' This is the same pole formula applied to the Loop B inputs.
            txtLoopBExtVsenFilterPole.Text = Format(1000000 / (6.28312 * CType(nudLoopBExtCfb.Value, Double) * CType(nudLoopBExtRfb.Value, Double)), "0.0")
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub UpdateLoopAPidNph()
        Dim NPH As Integer = (Me.cboLoopASelectedPhase.SelectedIndex + 1)
        Dim ScalingStengthVal As Integer = Me.cboLoopAPidScaling.SelectedIndex
        ' The limits keep the per-phase values inside the index range after the shift. Example: a
        ' shift of 3 makes Kp's minimum 4 and Kfp1's maximum 52, so Kp minus 3 stays at least 1
        ' and Kfp1 plus 3 stays at most 55. Raising a Minimum above the current Value makes the
        ' box take the new Minimum, which raises ValueChanged.
        nudLoopAIndexKp.Minimum = 1 + CalculateSF_SQRTN(ScalingStengthVal, NPH)
        nudLoopAIndexKd.Minimum = 1 + CalculateSF_N(ScalingStengthVal, NPH)
        nudLoopAIndexKfp1.Maximum = 55 - CalculateSF_SQRTN(ScalingStengthVal, NPH)
        nudLoopAIndexKfp2.Maximum = 55 - CalculateSF_SQRTN(ScalingStengthVal, NPH)
        nudLoopAIndexKpAVP.Maximum = 63 - CalculateSF_SQRTN(ScalingStengthVal, NPH)

        ' Cast the numeric value as an integer
        Dim TempKP As Integer = nudLoopAIndexKp.Value
        Dim TempKi As Integer = nudLoopAIndexKi.Value
        Dim TempKd As Integer = nudLoopAIndexKd.Value
        Dim TempKfp1 As Integer = nudLoopAIndexKfp1.Value
        Dim TempKfp2 As Integer = nudLoopAIndexKfp2.Value
        Dim TempKpAVP As Integer = nudLoopAIndexKpAVP.Value

        ' These show the indices with the shift undone, the reverse of the conversion in
        ' ConvertLoopAPZtoPID.
        txtLoopANphKp.Text = (TempKP - (CalculateSF_SQRTN(ScalingStengthVal, NPH))).ToString
        txtLoopANphKi.Text = (TempKi).ToString
        txtLoopANphKd.Text = (TempKd - (CalculateSF_N(ScalingStengthVal, NPH))).ToString
        txtLoopANphKfp1.Text = (TempKfp1 + (CalculateSF_SQRTN(ScalingStengthVal, NPH))).ToString
        txtLoopANphKfp2.Text = (TempKfp2 + (CalculateSF_SQRTN(ScalingStengthVal, NPH))).ToString
        txtLoopANphKpAVP.Text = (TempKpAVP + (CalculateSF_SQRTN(ScalingStengthVal, NPH))).ToString
    End Sub

    Private Sub UpdateLoopAPidReduction()
        ' All inputs are read from the stored LP0 registers for the selected group and device, and
        ' the shift uses the maximum phase count rather than the selected one.
        Dim MAXNphs As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_NPH_MAX)
        Dim ScalingStengthVal As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_PID_NPH_SCALE_STRENGTH)
        Dim kp_nph As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_KP_INDEX_1PH)
        Dim ki_nph As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_KI_INDEX_1PH)
        Dim kd_nph As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_KD_INDEX_1PH)
        Dim kp_maxPhases As Integer = kp_nph - (CalculateSF_SQRTN(ScalingStengthVal, MAXNphs))
        Dim kd_maxPhases As Integer = kd_nph - (CalculateSF_N(ScalingStengthVal, MAXNphs))

        txtLoopASsMaxPhKp.Text = kp_maxPhases.ToString
        txtLoopASsMaxPhKi.Text = ki_nph.ToString
        txtLoopASsMaxPhKd.Text = kd_maxPhases.ToString

        ' Example: a stored Kp of 20, a shift of 3 and a reduction of 2 show 17 at maximum phases
        ' and 15 actual. Ki is reduced without any shift.
        txtLoopASsActualKp.Text = (kp_maxPhases - (nudLoopAPidReduction.Value)).ToString
        txtLoopASsActualKi.Text = (ki_nph - (nudLoopAPidReduction.Value)).ToString
        txtLoopASsActualKd.Text = (kd_maxPhases - (nudLoopAPidReduction.Value)).ToString
    End Sub

    Private Sub UpdateLoopAStartupSlewRate()
        Dim SR_FAST As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_DVID_SR_FAST)
        Dim SS_RATE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_SS_RATE)
        Dim SR_SS_OTP As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_SR_SLOW_SEL_OTP)
        Dim SR_SS As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_SS_SR_SLOW_SEL)

        ' When SS_RATE is 0, the rate is SR_FAST halved one to four times by SR_SS_OTP 0 to 3 or
        ' more. Example: an SR_FAST of 10 with OTP 1 shows 2.500. Otherwise SS_RATE is divided by
        ' 2 to the power SR_SS for SR_SS 0 to 5, and any larger value divides by 64.
        If (SS_RATE = 0) Then
            If (SR_SS_OTP = 0) Then
                txtLoopAStartupRate.Text = Format(SR_FAST / 2, "0.000")
            ElseIf (SR_SS_OTP = 1) Then
                txtLoopAStartupRate.Text = Format(SR_FAST / 4, "0.000")
            ElseIf (SR_SS_OTP = 2) Then
                txtLoopAStartupRate.Text = Format(SR_FAST / 8, "0.000")
            Else
                txtLoopAStartupRate.Text = Format(SR_FAST / 16, "0.000")
            End If
        Else
            If (SR_SS = 0) Then
                txtLoopAStartupRate.Text = Format(SS_RATE, "0.000")
            ElseIf (SR_SS = 1) Then
                txtLoopAStartupRate.Text = Format(SS_RATE / 2, "0.000")
            ElseIf (SR_SS = 2) Then
                txtLoopAStartupRate.Text = Format(SS_RATE / 4, "0.000")
            ElseIf (SR_SS = 3) Then
                txtLoopAStartupRate.Text = Format(SS_RATE / 8, "0.000")
            ElseIf (SR_SS = 4) Then
                txtLoopAStartupRate.Text = Format(SS_RATE / 16, "0.000")
            ElseIf (SR_SS = 5) Then
                txtLoopAStartupRate.Text = Format(SS_RATE / 32, "0.000")
            Else
                txtLoopAStartupRate.Text = Format(SS_RATE / 64, "0.000")
            End If
        End If
    End Sub

    Private Sub ConvertLoopAPZtoPID()
        ' Each box value is scaled by 1000 before the mapping. A pole maps to 2πw / (fs + 2πw).
        ' Example: a box value of 100 gives w = 100000, and 628318.5 / 50628318.5 ≈ 0.01241.
        Dim fs As Integer = 50000000
        Dim wp1 As Integer = CType(nudLoopAP1.Value * 1000, Integer)
        Dim wp2 As Integer = CType(nudLoopAP2.Value * 1000, Integer)
        Dim wz1 As Single = CType(nudLoopAZ1.Value * 1000, Single)
        Dim wz2 As Single = CType(nudLoopAZ2.Value * 1000, Single)
        Dim Gain1Hz As Integer = CType(nudLoopAGain1Hz.Value, Integer)
        Dim Vin As Single = CType(nudLoopAVinNormal.Value, Single)
        Dim Vpp As Single = 0.0025                                              'Typical value
        Dim fPID As Single
        Dim KP As Single
        Dim KI As Single
        Dim KD As Single
        Dim wpAVP As Integer = CType(nudLoopAAvpBW.Value * 1000, Integer)

        'Convert poles and zero to PID coefficients
        'Convert poles into digital
        Dim phat1, phat2 As Single
        Dim Kfp1, Kfp2, KpAvp As Single
        phat1 = CType(2 * System.Math.PI * wp1 / (fs + (2 * System.Math.PI * wp1)), Single)
        Dim DigitalKfp1 As Integer = CalculateKfpNph(phat1)
        ' The string converts back into the Single, so Kfp1 now holds the whole index number, not
        ' the continuous pole.
        Kfp1 = DigitalKfp1.ToString
        phat2 = CType(2 * System.Math.PI * wp2 / (fs + (2 * System.Math.PI * wp2)), Single)
        Dim DigitalKfp2 As Integer = CalculateKfpNph(phat2)
        Kfp2 = DigitalKfp2.ToString

        'convert zeros into digital
        fPID = CType(10 ^ ((Gain1Hz - (20 * System.Math.Log10(Vin / Vpp))) / 20) * 2 * System.Math.PI / (fs), Single)
        Dim DigitalKi As Integer = CalculateKiNph(fPID)
        KI = DigitalKi.ToString

        ' KP combines both zeros with the continuous fPID and phat2, not with the rounded Ki or
        ' Kfp2 indices.
        KP = CType(((wz1 * fs * fPID * phat2) + (wz2 * fs * fPID * phat2) - (2 * System.Math.PI * wz1 * wz2 * fPID) + (2 * System.Math.PI * wz1 * wz2 * fPID * phat2)) / (2 * System.Math.PI * wz1 * wz2 * phat2), Single)
        Dim DigitalKp As Integer = CalculateKpNph(KP)
        KP = DigitalKp.ToString

        ' KD is fs² · fPID / (4π² · wz1 · wz2).
        KD = CType(((fs ^ 2) * fPID) / (4 * System.Math.PI ^ 2 * wz1 * wz2), Single)
        Dim DigitalKd As Integer = CalculateKdNph(KD)
        KD = DigitalKd.ToString

        Dim DigitalKpavp As Integer
        ' The AVP bandwidth goes through the same pole mapping as the two filter poles.
        KpAvp = CType(2 * System.Math.PI * wpAVP / (fs + (2 * System.Math.PI * wpAVP)), Single)
        DigitalKpavp = CalculateKpavpNph(KpAvp)
        KpAvp = DigitalKpavp.ToString

        Dim perPhase As Integer = cboLoopASelectedPhase.SelectedIndex + 1
        Dim scaling As Integer = Me.cboLoopAPidScaling.SelectedIndex

        ' The phase shifts are applied after rounding to indices, with the same signs as
        ' btnLoopACopyToPID_Click.
        Dim DigitalKp_CONV As Integer = CType(KP + (CalculateSF_SQRTN(scaling, perPhase)), Integer)
        SetValue(nudLoopAIndexKp, CType(DigitalKp_CONV, Single))

        SetValue(nudLoopAIndexKi, KI)

        Dim DigitalKD_CONV As Integer = CType(KD + CalculateSF_N(scaling, perPhase), Integer)
        SetValue(nudLoopAIndexKd, CType(DigitalKD_CONV, Single))

        Dim DigitalKfp1_CONV As Integer = CType(Kfp1 - (CalculateSF_SQRTN(scaling, perPhase)), Integer)
        SetValue(nudLoopAIndexKfp1, CType(DigitalKfp1_CONV, Single))

        Dim DigitalKfp2_CONV As Integer = CType(Kfp2 - (CalculateSF_SQRTN(scaling, perPhase)), Integer)
        SetValue(nudLoopAIndexKfp2, CType(DigitalKfp2_CONV, Single))

        Dim DigitalKpAVP_CONV As Integer = CType(KpAvp - (CalculateSF_SQRTN(scaling, perPhase)), Integer)
        SetValue(nudLoopAIndexKpAVP, CType(DigitalKpAVP_CONV, Single))

    End Sub


End Class
