' Handles the events of a current-sense settings form for two loops, A and B, using the group and
' device picked by SelectedGroupIndex and SelectedDeviceIndex together with the register store
' reached through GetRegisterValue and UpdateRegisterValue. The loop B copy button moves typed
' calibration text into numeric controls. Per-index checkboxes enable the matching total-PS text
' boxes. Check and value changes mark the write button with an asterisk. Action_69_12 restores
' saved offset registers according to the loop mode and queues them in a command list. The Isen
' gain checkboxes lock or unlock the condition and gain-adjust controls, then warn the user.
Partial Public Class SierraBCurrentSense
    Inherits System.Windows.Forms.Form

#Region "Unique Declarations"

#End Region

    Private Sub btnLoopBCopyCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopBCopyCal.Click

        ' The phase register bounds the first loop. A value of 3 visits indices 0 to 2, and a
        ' value of 0 or less skips the phase copy entirely.
        Dim LoopBPhMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX)

        ' Any failure (empty or non-numeric text, or a value outside a NumericUpDown's Minimum and
        ' Maximum) stops the copy and shows a message. Fields copied before it keep their new values.
        Try
            For i = 0 To LoopBPhMax - 1
                If chkLoopBPh(i).Checked = True Then
                    ' The text is parsed with CSng using the current culture, then widened to
                    ' Decimal. Values therefore carry only single precision before they reach the
                    ' control.
                    nudLoopBIoffset(i).Value = CSng(txtLoopBCalIoffset(i).Text)
                    nudLoopBGain(i).Value = CSng(txtLoopBCalGain(i).Text)
                End If
            Next

            ' The total-PS copy always covers four entries, whatever the phase count read above.
            For i = 0 To 3
                If chkLoopBUpdate(i).Checked = True Then
                    nudLoopBTotalPS(i).Value = CSng(txtLoopBTotalPS(i).Text)
                End If
            Next i

        Catch ex As Exception
            MsgBox("The calibration copy stopped before all fields were updated: " & ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' The Tag on each checkbox must hold its index, 0 to 3, into txtLoopATotalPS. A sender that is
    ''' not a CheckBox throws on the implicit cast.
    ''' </summary>
    Private Sub chkloopAUpdate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLoopAUpdate0.CheckedChanged, chkLoopAUpdate1.CheckedChanged, chkLoopAUpdate2.CheckedChanged, chkLoopAUpdate3.CheckedChanged

        Dim chk As CheckBox = sender
        Dim index As Integer = chk.Tag

        ' The text box stays editable only while its checkbox is checked, so disabled boxes show
        ' which entries are skipped.
        If chk.Checked Then

            txtLoopATotalPS(index).Enabled = True

        Else
            txtLoopATotalPS(index).Enabled = False
        End If

    End Sub

    Private Sub chkLoopBUpdate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLoopBUpdate0.CheckedChanged, chkLoopBUpdate1.CheckedChanged, chkLoopBUpdate2.CheckedChanged, chkLoopBUpdate3.CheckedChanged

        ' This mirrors the loop A handler. The same checked state decides at the second loop of
        ' btnLoopBCopyCal_Click whether an entry is copied.
        Dim chk As CheckBox = sender
        Dim index As Integer = chk.Tag

        If chk.Checked Then

            txtLoopBTotalPS(index).Enabled = True

        Else
            txtLoopBTotalPS(index).Enabled = False
        End If
    End Sub

    Private Sub chkLoopAPh_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLoopAPh1.CheckedChanged, chkLoopAPh2.CheckedChanged, chkLoopAPh3.CheckedChanged, chkLoopAPh4.CheckedChanged, chkLoopAPh5.CheckedChanged, chkLoopAPh6.CheckedChanged, chkLoopAPh7.CheckedChanged, chkLoopAPh8.CheckedChanged
        ' The asterisk flags changes not yet written. No method in this file clears it.
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub chkLoopBPh_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLoopBPh1.CheckedChanged, chkLoopBPh2.CheckedChanged, chkLoopBPh3.CheckedChanged, chkLoopBPh4.CheckedChanged
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' The gain and total-PS handlers below set the same pending-write marker on every value
    ''' change, including changes made by the copy button.
    ''' </summary>
    Private Sub nudLoopAGain_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAGain1.ValueChanged, nudLoopAGain2.ValueChanged, nudLoopAGain3.ValueChanged, nudLoopAGain4.ValueChanged, nudLoopAGain5.ValueChanged, nudLoopAGain6.ValueChanged, nudLoopAGain7.ValueChanged, nudLoopAGain8.ValueChanged
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub nudLoopBGain_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopBGain1.ValueChanged, nudLoopBGain2.ValueChanged, nudLoopBGain3.ValueChanged, nudLoopBGain4.ValueChanged
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub nudLoopATotalPS_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopATotalPS0.ValueChanged, nudLoopATotalPS1.ValueChanged, nudLoopATotalPS2.ValueChanged, nudLoopATotalPS3.ValueChanged
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub nudloopbTotalPS_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopBTotalPS0.ValueChanged, nudLoopBTotalPS1.ValueChanged, nudLoopBTotalPS2.ValueChanged, nudLoopBTotalPS3.ValueChanged
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub btnHelp_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Opens the help document for the current-sense topic.
        LaunchHelpFile(SierraBHelpDocuments.CurrentSense)
    End Sub

    ''' <summary>
    ''' Reads LOOP_MODE, writes the matching ch*_ioffset_previous values back into the register
    ''' store for a mode-specific set of channels, and appends each register to commandList after
    ''' its value is updated. A mode with no Case, such as 8, changes nothing and adds nothing.
    ''' </summary>
    Private Sub Action_69_12(ByRef commandList As List(Of RegisterClass))
        Select Case GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LOOP_MODE)
            Case 0
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH7_IOFFSET, ch7_ioffset_previous)
                commandList.Add(SierraB.CH7_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH8_IOFFSET, ch8_ioffset_previous)
                commandList.Add(SierraB.CH8_IOFFSET)
            ' Modes 2 and 7 share one channel set, as do 5, 1 and 6 below.
            Case 2, 7
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH5_IOFFSET, ch5_ioffset_previous)
                commandList.Add(SierraB.CH5_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH6_IOFFSET, ch6_ioffset_previous)
                commandList.Add(SierraB.CH6_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH7_IOFFSET, ch7_ioffset_previous)
                commandList.Add(SierraB.CH7_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH8_IOFFSET, ch8_ioffset_previous)
                commandList.Add(SierraB.CH8_IOFFSET)
            ' For example, mode 3 restores CH4 and CH5 and adds two entries. Mode 4 adds only CH8.
            Case 3
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH4_IOFFSET, ch4_ioffset_previous)
                commandList.Add(SierraB.CH4_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH5_IOFFSET, ch5_ioffset_previous)
                commandList.Add(SierraB.CH5_IOFFSET)
            Case 4
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH8_IOFFSET, ch8_ioffset_previous)
                commandList.Add(SierraB.CH8_IOFFSET)
            ' Modes 5, 1 and 6 add three entries, CH6 to CH8, in that order.
            Case 5, 1, 6
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH6_IOFFSET, ch6_ioffset_previous)
                commandList.Add(SierraB.CH6_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH7_IOFFSET, ch7_ioffset_previous)
                commandList.Add(SierraB.CH7_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH8_IOFFSET, ch8_ioffset_previous)
                commandList.Add(SierraB.CH8_IOFFSET)
        End Select
    End Sub

    Private Sub chkLoopAIsenGain_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLoopAIsenGain.CheckedChanged
        ' The controls are switched before the warning, so the dialog appears with the new lock
        ' state already shown.
        Action_26_16()
        Action_26_17()
    End Sub

    Private Sub chkLoopBIsenGain_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLoopBIsenGain.CheckedChanged
        Action_26_1_16()
        Action_26_1_17_LoopB()
    End Sub

    ''' <summary>
    ''' A checked Isen gain enables its own control and freezes condition and gain adjust. ReadOnly
    ''' blocks typing, and an Increment of 0 makes the spin arrows leave the value unchanged.
    ''' </summary>
    Private Sub Action_26_16()
        If chkLoopAIsenGain.Checked Then
            nudLoopAIsenGain.Enabled = True
            nudLoopACondition.ReadOnly = True
            nudLoopACondition.Increment = 0
            nudLoopAGainAdjust.ReadOnly = True
            nudLoopAGainAdjust.Increment = 0
        Else
            nudLoopAIsenGain.Enabled = False
            nudLoopACondition.ReadOnly = False
            nudLoopACondition.Increment = 0.00097656D
            nudLoopAGainAdjust.ReadOnly = False
            nudLoopAGainAdjust.Increment = 0.015625D
        End If
    End Sub

    ''' <summary>
    ''' Loop B counterpart of Action_26_16, with the same step values.
    ''' </summary>
    Private Sub Action_26_1_16()
        If chkLoopBIsenGain.Checked Then
            nudLoopBIsenGain.Enabled = True
            nudLoopBCondition.ReadOnly = True
            nudLoopBCondition.Increment = 0
            nudLoopBGainAdjust.ReadOnly = True
            nudLoopBGainAdjust.Increment = 0
        Else
            nudLoopBIsenGain.Enabled = False
            nudLoopBCondition.ReadOnly = False
            nudLoopBCondition.Increment = 0.00097656D
            nudLoopBGainAdjust.ReadOnly = False
            nudLoopBGainAdjust.Increment = 0.015625D
        End If
    End Sub

    Private Sub Action_26_17()
        ' The warning appears only when the box becomes checked. Unchecking shows nothing.
        If chkLoopAIsenGain.Checked Then
            MsgBox("If calibrated, enabling Isen Gain will invalidate all gain calibration values.")
        End If
    End Sub

    Private Sub Action_26_1_17_LoopB()
        ' Same check-only warning for loop B.
        If chkLoopBIsenGain.Checked Then
            MsgBox("If calibrated, enabling Isen Gain will invalidate all gain calibration values.")
        End If
    End Sub
End Class
