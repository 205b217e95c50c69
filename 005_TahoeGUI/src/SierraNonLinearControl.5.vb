' Keeps a nonlinear-control settings form for two loops, A and B, in step with user edits and with
' the selected device. While FormLoaded is set, value handlers turn coded detector
' minimum-frequency values into frequencies for display, flag an empty offset combo, and add an
' asterisk to the Write button to show unsaved changes. Leave handlers refill blank numeric
' entries, and the DVID checkboxes switch between tracker and gain panels. RefreshForm reads phase
' counts and other register values for the selected device, shows or hides the loop B tab, fills
' the phase-count combos and restores trackbar positions. It then refreshes each control on each
' tab through the per-control RefreshForm overload.
Option Explicit On


Partial Public Class SierraNonLinearControl
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Splits the coded value into an exponent (value \ 16) and a 4-bit mantissa (value Mod 16),
    ''' then takes frequency = 1e6 / (40 * (mantissa + 16) * 2^exponent). For example, 37 gives
    ''' exponent 2 and mantissa 5, so 1e6 / (40 * 21 * 4) = 1e6 / 3360, shown as "297.619"; 0 gives
    ''' 1e6 / 640 = "1562.500".
    ''' </summary>
    Private Sub nudLoopAFatrDetector1MinFreq_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopAFatrDetector1MinFreq.ValueChanged
        If FormLoaded Then
            Dim Detector1MinFreqExp As Integer = CInt(CLng(nudLoopAFatrDetector1MinFreq.Value) \ CLng(16))
            Dim Detector1MinFreqInt As Integer = CInt(nudLoopAFatrDetector1MinFreq.Value Mod 16)
            Dim Detector1MinFreqFreq As Double = (10 ^ 6) / ((40 * (Detector1MinFreqInt + 16)) * (2 ^ Detector1MinFreqExp))
            Me.txtLoopAFatrDetector1MinFrequency.Text = Format(Detector1MinFreqFreq, "0.000")

            ' The asterisk marks the form as holding edits not yet written; the FormLoaded check
            ' keeps values filled in while loading from setting it.
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Same code-to-frequency conversion as loop A detector 1, written to the detector 2 text box.
    ''' </summary>
    Private Sub nudLoopAFatrDetector2MinFreq_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopAFatrDetector2MinFreq.ValueChanged
        If FormLoaded Then
            Dim Detector2MinFreqExp As Integer = CInt(CLng(nudLoopAFatrDetector2MinFreq.Value) \ CLng(16))
            Dim Detector2MinFreqInt As Integer = CInt(nudLoopAFatrDetector2MinFreq.Value Mod 16)
            Dim Detector2MinFreqFreq As Double = (10 ^ 6) / ((40 * (Detector2MinFreqInt + 16)) * (2 ^ Detector2MinFreqExp))
            Me.txtLoopAFatrDetector2MinFrequency.Text = Format(Detector2MinFreqFreq, "0.000")

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Same conversion for loop B detector 1.
    ''' </summary>
    Private Sub nudLoopBFatrDetector1MinFreq_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopBFatrDetector1MinFreq.ValueChanged
        If FormLoaded Then
            Dim Detector1MinFreqExp As Integer = CInt(CLng(nudLoopBFatrDetector1MinFreq.Value) \ CLng(16))
            Dim Detector1MinFreqInt As Integer = CInt(nudLoopBFatrDetector1MinFreq.Value Mod 16)
            Dim Detector1MinFreqFreq As Double = (10 ^ 6) / ((40 * (Detector1MinFreqInt + 16)) * (2 ^ Detector1MinFreqExp))
            Me.txtLoopBFatrDetector1MinFrequency.Text = Format(Detector1MinFreqFreq, "0.000")

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Same conversion for loop B detector 2.
    ''' </summary>
    Private Sub nudLoopBFatrDetector2MinFreq_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopBFatrDetector2MinFreq.ValueChanged
        If FormLoaded Then
            Dim Detector2MinFreqExp As Integer = CInt(CLng(nudLoopBFatrDetector2MinFreq.Value) \ CLng(16))
            Dim Detector2MinFreqInt As Integer = CInt(nudLoopBFatrDetector2MinFreq.Value Mod 16)
            Dim Detector2MinFreqFreq As Double = (10 ^ 6) / ((40 * (Detector2MinFreqInt + 16)) * (2 ^ Detector2MinFreqExp))
            Me.txtLoopBFatrDetector2MinFrequency.Text = Format(Detector2MinFreqFreq, "0.000")

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Shared Leave handler for most numeric fields on both loops; it changes only the displayed
    ''' text, never Value.
    ''' </summary>
    Private Sub nud_Leave(sender As Object, e As EventArgs) Handles nudLoopAAtrh2Threshold.Leave, nudLoopAAtrh1Threshold.Leave, nudLoopAAtrKpDelta.Leave, nudLoopAAtrlKiDelta.Leave, nudLoopAAtrlOnThreshold.Leave, nudLoopAAtrlHysteresis.Leave,
    nudLoopAFatrDetector1VerrorThreshold.Leave, nudLoopAFatrKfp2Delta.Leave, nudLoopAFatrKfp1Delta.Leave, nudLoopAFatrKdDelta.Leave, nudLoopAFatrKpDelta.Leave, nudLoopAFatrIbalKp.Leave, nudLoopAFatrDetector2VerrorThreshold.Leave,
    nudLoopADvidESRCompensationIndex.Leave, nudLoopADvidOvershootVoltageGain.Leave, nudLoopADvidOvershootCurrentGain.Leave, nudLoopADvidDecayOperationVoffset.Leave, nudLoopADvidPositiveStepVoffset.Leave, nudLoopADvidPositiveStepVoffsetDuration.Leave, nudLoopADvidUndershootVoltageGain.Leave, nudLoopADvidUndershootCurrentGain.Leave, nudLoopADvidNegativeStepVoffset.Leave, nudLoopADvidNegativeStepVoffsetDuration.Leave,
    nudLoopANonLinearNegativeVerror.Leave, nudLoopANonLinearPositiveVerror.Leave, nudLoopANlNegVerrKiDelta.Leave, nudLoopANlPosVerrKiDelta.Leave, nudLoopANonLinearFeedForwardKi.Leave,
    nudLoopBAtrlHysteresis.Leave, nudLoopBAtrlOnThreshold.Leave, nudLoopBAtrKpDelta.Leave, nudLoopBAtrlKiDelta.Leave, nudLoopBATRH2Threshold.Leave, nudLoopBATRH1Threshold.Leave,
    nudLoopBFatrKfp2Delta.Leave, nudLoopBFatrKfp1Delta.Leave, nudLoopBFatrKdDelta.Leave, nudLoopBFatrKpDelta.Leave, nudLoopBFatrIbalKp.Leave, nudLoopBFatrDetector2VerrorThreshold.Leave, nudLoopBFatrDetector1VerrorThreshold.Leave,
    nudLoopBDvidNegativeStepVoffset.Leave, nudLoopBDvidNegativeStepVoffsetDuration.Leave, nudLoopBDvidUndershootVoltageGain.Leave, nudLoopBDvidUndershootCurrentGain.Leave, nudLoopBDvidDecayOperationVoffset.Leave, nudLoopBDvidPositiveStepVoffset.Leave, nudLoopBDvidPositiveStepVoffsetDuration.Leave, nudLoopBDvidOvershootVoltageGain.Leave, nudLoopBDvidOvershootCurrentGain.Leave, nudLoopBDvidEsrCompensationIndex.Leave,
    nudLoopBNonLinearFeedForwardKi.Leave, nudLoopBNonLinearNegativeVerror.Leave, nudLoopBNonLinearPositiveVerror.Leave, nudLoopBNlNegVerrKiDelta.Leave, nudLoopBNlPosVerrKiDelta.Leave,
    nudLoopAOffsetPS0.Leave, nudLoopAOffsetPS1.Leave, nudLoopBOffsetPS0.Leave, nudLoopBOffsetPS1.Leave

        Dim n As NumericUpDown = CType(sender, NumericUpDown)

        ' The child control at index 1 holds the typed text; when the user clears it, Value is
        ' kept but nothing shows, so the current Value is written back.
        If n.Controls.Item(1).Text = "" Then
            ' The format string has as many zeros after the point as the control has decimal
            ' places: DecimalPlaces 3 pads "0." to five characters, "0.000", so 1.5 is shown as
            ' "1.500".
            n.Controls.Item(1).Text = Format(n.Value, "0.".PadRight(n.DecimalPlaces + 2, "0"c))
        End If

    End Sub

    ''' <summary>
    ''' Has no FormLoaded check, so the Write button text changes whenever either checkbox changes,
    ''' including changes made in code.
    ''' </summary>
    Private Sub chkDVIDAdvancedSettings_CheckedChanged(sender As Object, e As EventArgs) Handles chkLoopADvidAdvancedSettings.CheckedChanged, chkLoopBDvidAdvancedSettings.CheckedChanged
        Dim chk As CheckBox = CType(sender, CheckBox)

        ' The sender's name picks which loop's panels to switch; both loops follow the same rule.
        Select Case chk.Name

            Case Me.chkLoopADvidAdvancedSettings.Name
                ' Checked hides the overshoot and undershoot tracker panels and enables the gain
                ' panels; unchecked does the opposite, so only one of the two ways of setting
                ' overshoot and undershoot can be used at a time.
                If Me.chkLoopADvidAdvancedSettings.Checked = True Then
                    Me.pnlLoopAOvershootTracker.Visible = False
                    Me.pnlLoopAUndershootTracker.Visible = False
                    Me.pnlLoopAOvershootGain.Enabled = True
                    Me.pnlLoopAUndershootGain.Enabled = True
                Else
                    Me.pnlLoopAOvershootTracker.Visible = True
                    Me.pnlLoopAUndershootTracker.Visible = True
                    Me.pnlLoopAOvershootGain.Enabled = False
                    Me.pnlLoopAUndershootGain.Enabled = False
                End If

            Case Me.chkLoopBDvidAdvancedSettings.Name
                If Me.chkLoopBDvidAdvancedSettings.Checked = True Then
                    Me.pnlLoopBOvershootTracker.Visible = False
                    Me.pnlLoopBUndershootTracker.Visible = False
                    Me.pnlLoopBOvershootGain.Enabled = True
                    Me.pnlLoopBUnderShootGain.Enabled = True
                Else
                    Me.pnlLoopBOvershootTracker.Visible = True
                    Me.pnlLoopBUndershootTracker.Visible = True
                    Me.pnlLoopBOvershootGain.Enabled = False
                    Me.pnlLoopBUnderShootGain.Enabled = False
                End If

        End Select

        Me.btnWrite.Text = "Write to device*"
    End Sub

    Private Sub cboVoutOffset_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopAVoutOffset.SelectedIndexChanged, cboLoopBVoutOffset.SelectedIndexChanged
        Dim combo As ComboBox
        Dim ErrorString As String = ""

        If FormLoaded Then
            combo = CType(sender, ComboBox)

            ' SelectedIndex is -1 when no item is selected, so an error message is set on the
            ' combo.
            If combo.SelectedIndex = -1 Then     'Control is empty.
                ErrorString = "Select a valid item"
            Else
                ' The valid case also calls SetError, with an empty message, so the same call
                ' covers both cases.
                ErrorString = ""
            End If

            SetError(combo, ErrorString)

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' The PS offset fields have no derived display, so a change only marks the form as edited.
    ''' </summary>
    Private Sub nudOffsetPS_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopAOffsetPS0.ValueChanged, nudLoopAOffsetPS1.ValueChanged, nudLoopBOffsetPS0.ValueChanged, nudLoopBOffsetPS1.ValueChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the form for whichever group and device are selected globally; the copied indices
    ''' are used by every register read below.
    ''' </summary>
    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        Dim i As Integer
        Dim NUMBER_PHASES_A As Integer
        Dim NUMBER_PHASES_B As Integer

        ' Each loop's maximum phase count comes from the device registers and sets the size of
        ' that loop's phase-count lists.
        NUMBER_PHASES_A = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_MAX)
        NUMBER_PHASES_B = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX)

        Dim Address As Integer

        ' In 8-bit mode the stored address is doubled, as a 7-bit address shifted left by one:
        ' 0x40 is shown as "0x80". Hex is padded to two digits, so 0x8 shows as "0x08".
        If Use8BitAddress = True Then
            Address = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2
            Me.Text = "Nonlinear Control - 0x" & Hex(Address).PadLeft(2, "0"c)
        Else
            Address = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress
            Me.Text = "Nonlinear Control - 0x" & Hex(Address).PadLeft(2, "0"c)
        End If

        ' The tab-count checks keep the loop B tab from being removed twice or inserted twice.
        ' Inserting at index 1 puts it back after loop A.
        If NUMBER_PHASES_B = 0 Then
            If tbcTopLevel.TabPages.Count = 2 Then tbcTopLevel.TabPages.Remove(tabLoopB)
        Else
            If tbcTopLevel.TabPages.Count = 1 Then tbcTopLevel.TabPages.Insert(1, tabLoopB)
        End If

        Me.cboLoopAAtrPhaseCount.Items.Clear()
        ' Items read "1 Ph" up to "N Ph", and the last one, the maximum count, is selected. With
        ' zero phases the list stays empty and SelectedIndex is set to -1, meaning no selection.
        For i = 1 To NUMBER_PHASES_A
            Me.cboLoopAAtrPhaseCount.Items.Add(i.ToString & " Ph")
        Next
        Me.cboLoopAAtrPhaseCount.SelectedIndex = NUMBER_PHASES_A - 1

        Me.cboLoopBAtrPhaseCount.Items.Clear()
        For i = 1 To NUMBER_PHASES_B
            Me.cboLoopBAtrPhaseCount.Items.Add(i.ToString & " Ph")
        Next
        Me.cboLoopBAtrPhaseCount.SelectedIndex = NUMBER_PHASES_B - 1

        Me.cboLoopAFatrPhaseCount.Items.Clear()
        For i = 1 To NUMBER_PHASES_A
            Me.cboLoopAFatrPhaseCount.Items.Add(i.ToString & " Ph")
        Next
        Me.cboLoopAFatrPhaseCount.SelectedIndex = NUMBER_PHASES_A - 1

        Me.cboLoopBFatrPhaseCount.Items.Clear()
        For i = 1 To NUMBER_PHASES_B
            Me.cboLoopBFatrPhaseCount.Items.Add(i.ToString & " Ph")
        Next
        Me.cboLoopBFatrPhaseCount.SelectedIndex = NUMBER_PHASES_B - 1

        ' The positive and negative steady-state Ki boxes both show the same single-phase Ki index
        ' register for the loop.
        Me.txtLoopANonLinearPositiveVerrorKiSteadyState.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_KI_INDEX_1PH).ToString
        Me.txtLoopANonLinearNegativeVerrorKiSteadyState.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_KI_INDEX_1PH).ToString

        Me.txtLoopBNonLinearPositiveVerrorKiSteadyState.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_KI_INDEX_1PH).ToString
        Me.txtLoopBNonLinearNegativeVerrorKiSteadyState.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_KI_INDEX_1PH).ToString

        ' Runs after the phase-count combos are filled and before the trackbars and controls are
        ' refreshed.
        Action_35_2A()
        Action_35_2B()

        ' Trackbar positions are kept per device on Board and loaded only when the selection has
        ' changed, so refreshing the same device leaves the user's current trackbar settings in
        ' place.
        If FormGroupIndex <> SelectedGroupIndex Or FormDeviceIndex <> SelectedDeviceIndex Then
            FormGroupIndex = SelectedGroupIndex
            FormDeviceIndex = SelectedDeviceIndex

            trkLoopADvidOvershoot.Value = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkLoopAOvershoot
            trkLoopADvidUndershoot.Value = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkLoopAundershoot
            trkLoopBDvidOvershoot.Value = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkloopBOvershoot
            trkLoopBDvidUndershoot.Value = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkloopBundershoot
        End If

        ' Walks only the tabs currently in the tab control, so the loop B controls are skipped
        ' when that tab has been removed. Only each page's direct child controls are passed to the
        ' per-control overload.
        For Each page As TabPage In tbcTopLevel.TabPages
            For Each ctrl As Control In page.Controls
                RefreshForm(ctrl)
            Next
        Next
    End Sub

End Class
