' Saves and zeroes the per-channel IOFFSET registers of the selected device, later writes the
' saved values back, and copies calibration text into the loop A entry controls. Action_69_2 and
' Action_69_3 share the ch1..ch8 _ioffset_previous fields: the clear step fills them and the
' restore step reads them, so the clear must run before the restore. Both methods pick channels
' from LOOP_MODE: mode 0 uses CH1-6, mode 1 uses CH1-8, modes 2 and 7 use CH1-4, mode 3 uses
' CH1-3, mode 4 uses CH1-7, and modes 5 and 6 use CH1-5. Each register they change is appended to
' the caller's commandList. The button handler is separate from the other two and only moves
' values between form controls.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math


Partial Public Class SequoiaCurrentSense
    Inherits System.Windows.Forms.Form

#Region "Action 69 2 - Clears Previous Values"
    ''' <summary>
    ''' Only calls Add on commandList, so the caller's list grows by one entry per cleared channel
    ''' and nothing already in it is removed. For example, with LOOP_MODE = 3 it appends CH1, CH2
    ''' and CH3 in that order and zeroes only those three cached values.
    ''' </summary>
    Private Sub Action_69_2(ByRef commandList As List(Of RegisterClass))
        ' The mode comes from the cached register of the selected group and device, so it must be
        ' current before this runs.
        Dim LoopMode As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LOOP_MODE)

        'record previous values from each phase
        Dim ch1_ioffset_current As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_IOFFSET)
        Dim ch2_ioffset_current As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_IOFFSET)
        Dim ch3_ioffset_current As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH3_IOFFSET)
        Dim ch4_ioffset_current As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_IOFFSET)
        Dim ch5_ioffset_current As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_IOFFSET)
        Dim ch6_ioffset_current As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH6_IOFFSET)
        Dim ch7_ioffset_current As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH7_IOFFSET)
        Dim ch8_ioffset_current As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH8_IOFFSET)

        ' A LOOP_MODE outside 0 to 7 matches no case. Then no register is changed, nothing is
        ' added to commandList, and the previous fields keep whatever they held before.
        Select Case LoopMode
            'Case 0th - actually 1 for GUI
            Case 0
                ' For each channel the old value is stored, the cache is set to 0, and the
                ' register is queued. The list therefore names exactly the registers whose cached
                ' value just became zero, in channel order.
                ch1_ioffset_previous = ch1_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_IOFFSET, 0)
                commandList.Add(Sequoia.CH1_IOFFSET)
                ch2_ioffset_previous = ch2_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_IOFFSET, 0)
                commandList.Add(Sequoia.CH2_IOFFSET)
                ch3_ioffset_previous = ch3_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH3_IOFFSET, 0)
                commandList.Add(Sequoia.CH3_IOFFSET)
                ch4_ioffset_previous = ch4_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_IOFFSET, 0)
                commandList.Add(Sequoia.CH4_IOFFSET)
                ch5_ioffset_previous = ch5_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_IOFFSET, 0)
                commandList.Add(Sequoia.CH5_IOFFSET)
                ch6_ioffset_previous = ch6_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH6_IOFFSET, 0)
                commandList.Add(Sequoia.CH6_IOFFSET)
                'Case 1st  - actually 2 for GUI
            Case 1
                ' Mode 1 is the only mode that touches CH8. ch8_ioffset_previous is refreshed only
                ' here, and CH7 is also handled by mode 4.
                ch1_ioffset_previous = ch1_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_IOFFSET, 0)
                commandList.Add(Sequoia.CH1_IOFFSET)
                ch2_ioffset_previous = ch2_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_IOFFSET, 0)
                commandList.Add(Sequoia.CH2_IOFFSET)
                ch3_ioffset_previous = ch3_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH3_IOFFSET, 0)
                commandList.Add(Sequoia.CH3_IOFFSET)
                ch4_ioffset_previous = ch4_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_IOFFSET, 0)
                commandList.Add(Sequoia.CH4_IOFFSET)
                ch5_ioffset_previous = ch5_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_IOFFSET, 0)
                commandList.Add(Sequoia.CH5_IOFFSET)
                ch6_ioffset_previous = ch6_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH6_IOFFSET, 0)
                commandList.Add(Sequoia.CH6_IOFFSET)
                ch7_ioffset_previous = ch7_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH7_IOFFSET, 0)
                commandList.Add(Sequoia.CH7_IOFFSET)
                ch8_ioffset_previous = ch8_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH8_IOFFSET, 0)
                commandList.Add(Sequoia.CH8_IOFFSET)
            ' Modes 2 and 7 share one branch, so a change here affects both of them. Action_69_3
            ' has the matching shared branch.
            Case 2, 7
                ch1_ioffset_previous = ch1_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_IOFFSET, 0)
                commandList.Add(Sequoia.CH1_IOFFSET)
                ch2_ioffset_previous = ch2_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_IOFFSET, 0)
                commandList.Add(Sequoia.CH2_IOFFSET)
                ch3_ioffset_previous = ch3_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH3_IOFFSET, 0)
                commandList.Add(Sequoia.CH3_IOFFSET)
                ch4_ioffset_previous = ch4_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_IOFFSET, 0)
                commandList.Add(Sequoia.CH4_IOFFSET)
            ' Mode 3 handles the fewest channels, clearing only CH1 to CH3.
            Case 3
                ch1_ioffset_previous = ch1_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_IOFFSET, 0)
                commandList.Add(Sequoia.CH1_IOFFSET)
                ch2_ioffset_previous = ch2_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_IOFFSET, 0)
                commandList.Add(Sequoia.CH2_IOFFSET)
                ch3_ioffset_previous = ch3_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH3_IOFFSET, 0)
                commandList.Add(Sequoia.CH3_IOFFSET)
            ' Mode 4 clears seven channels; it is the mode-1 set without CH8.
            Case 4
                ch1_ioffset_previous = ch1_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_IOFFSET, 0)
                commandList.Add(Sequoia.CH1_IOFFSET)
                ch2_ioffset_previous = ch2_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_IOFFSET, 0)
                commandList.Add(Sequoia.CH2_IOFFSET)
                ch3_ioffset_previous = ch3_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH3_IOFFSET, 0)
                commandList.Add(Sequoia.CH3_IOFFSET)
                ch4_ioffset_previous = ch4_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_IOFFSET, 0)
                commandList.Add(Sequoia.CH4_IOFFSET)
                ch5_ioffset_previous = ch5_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_IOFFSET, 0)
                commandList.Add(Sequoia.CH5_IOFFSET)
                ch6_ioffset_previous = ch6_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH6_IOFFSET, 0)
                commandList.Add(Sequoia.CH6_IOFFSET)
                ch7_ioffset_previous = ch7_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH7_IOFFSET, 0)
                commandList.Add(Sequoia.CH7_IOFFSET)
            ' Modes 5 and 6 share this five-channel branch, CH1 to CH5.
            Case 5, 6
                ch1_ioffset_previous = ch1_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_IOFFSET, 0)
                commandList.Add(Sequoia.CH1_IOFFSET)
                ch2_ioffset_previous = ch2_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_IOFFSET, 0)
                commandList.Add(Sequoia.CH2_IOFFSET)
                ch3_ioffset_previous = ch3_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH3_IOFFSET, 0)
                commandList.Add(Sequoia.CH3_IOFFSET)
                ch4_ioffset_previous = ch4_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_IOFFSET, 0)
                commandList.Add(Sequoia.CH4_IOFFSET)
                ch5_ioffset_previous = ch5_ioffset_current
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_IOFFSET, 0)
                commandList.Add(Sequoia.CH5_IOFFSET)
        End Select
    End Sub
#End Region

#Region "Action 69 3 - Return Previous Values"
    ''' <summary>
    ''' Writes the saved previous values back into the cache and queues each register, mirroring
    ''' Action_69_2. The channel set comes from LOOP_MODE as it is now, not as it was when the
    ''' values were cleared. The restored set matches the cleared set only if the mode has not
    ''' changed between the two calls. A channel that was never cleared receives whatever its
    ''' previous field last held.
    ''' </summary>
    Private Sub Action_69_3(ByRef commandList As List(Of RegisterClass))
        Dim LoopMode As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LOOP_MODE)

        ' This table must stay in step with the Select in Action_69_2, channel for channel.
        ' Otherwise a cleared register would not be restored, or an unsaved one would be
        ' overwritten.
        Select Case LoopMode
            'Case 0th - actually 1 for GUI
            Case 0
                ' Each register is queued right after its cached value is rewritten, so
                ' commandList ends up listing the restored channels in ascending order.
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_IOFFSET, ch1_ioffset_previous)
                commandList.Add(Sequoia.CH1_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_IOFFSET, ch2_ioffset_previous)
                commandList.Add(Sequoia.CH2_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH3_IOFFSET, ch3_ioffset_previous)
                commandList.Add(Sequoia.CH3_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_IOFFSET, ch4_ioffset_previous)
                commandList.Add(Sequoia.CH4_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_IOFFSET, ch5_ioffset_previous)
                commandList.Add(Sequoia.CH5_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH6_IOFFSET, ch6_ioffset_previous)
                commandList.Add(Sequoia.CH6_IOFFSET)
                'Case 1st  - actually 2 for GUI
            Case 1
                ' In mode 1 all eight channels come back, including CH7 and CH8. CH8's saved value
                ' is filled only by mode 1 of the clear step.
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_IOFFSET, ch1_ioffset_previous)
                commandList.Add(Sequoia.CH1_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_IOFFSET, ch2_ioffset_previous)
                commandList.Add(Sequoia.CH2_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH3_IOFFSET, ch3_ioffset_previous)
                commandList.Add(Sequoia.CH3_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_IOFFSET, ch4_ioffset_previous)
                commandList.Add(Sequoia.CH4_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_IOFFSET, ch5_ioffset_previous)
                commandList.Add(Sequoia.CH5_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH6_IOFFSET, ch6_ioffset_previous)
                commandList.Add(Sequoia.CH6_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH7_IOFFSET, ch7_ioffset_previous)
                commandList.Add(Sequoia.CH7_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH8_IOFFSET, ch8_ioffset_previous)
                commandList.Add(Sequoia.CH8_IOFFSET)
            ' Modes 2 and 7 restore the same four channels that their shared clear branch zeroed.
            Case 2, 7
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_IOFFSET, ch1_ioffset_previous)
                commandList.Add(Sequoia.CH1_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_IOFFSET, ch2_ioffset_previous)
                commandList.Add(Sequoia.CH2_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH3_IOFFSET, ch3_ioffset_previous)
                commandList.Add(Sequoia.CH3_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_IOFFSET, ch4_ioffset_previous)
                commandList.Add(Sequoia.CH4_IOFFSET)
            ' Mode 3 restores only the three channels that its clear branch saved.
            Case 3
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_IOFFSET, ch1_ioffset_previous)
                commandList.Add(Sequoia.CH1_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_IOFFSET, ch2_ioffset_previous)
                commandList.Add(Sequoia.CH2_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH3_IOFFSET, ch3_ioffset_previous)
                commandList.Add(Sequoia.CH3_IOFFSET)
            ' Mode 4 restores CH1 to CH7 from the fields its clear branch filled, leaving CH8's
            ' cached value untouched.
            Case 4
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_IOFFSET, ch1_ioffset_previous)
                commandList.Add(Sequoia.CH1_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_IOFFSET, ch2_ioffset_previous)
                commandList.Add(Sequoia.CH2_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH3_IOFFSET, ch3_ioffset_previous)
                commandList.Add(Sequoia.CH3_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_IOFFSET, ch4_ioffset_previous)
                commandList.Add(Sequoia.CH4_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_IOFFSET, ch5_ioffset_previous)
                commandList.Add(Sequoia.CH5_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH6_IOFFSET, ch6_ioffset_previous)
                commandList.Add(Sequoia.CH6_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH7_IOFFSET, ch7_ioffset_previous)
                commandList.Add(Sequoia.CH7_IOFFSET)
            ' Modes 5 and 6 write back five channels, matching their shared clear branch.
            Case 5, 6
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_IOFFSET, ch1_ioffset_previous)
                commandList.Add(Sequoia.CH1_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_IOFFSET, ch2_ioffset_previous)
                commandList.Add(Sequoia.CH2_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH3_IOFFSET, ch3_ioffset_previous)
                commandList.Add(Sequoia.CH3_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_IOFFSET, ch4_ioffset_previous)
                commandList.Add(Sequoia.CH4_IOFFSET)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_IOFFSET, ch5_ioffset_previous)
                commandList.Add(Sequoia.CH5_IOFFSET)
        End Select
    End Sub
#End Region

    'Copy Cal Values to entry boxes
    Private Sub btnLoopACopyCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopACopyCal.Click
        ' The phase count comes from the LP0_NPH_MAX register cache and bounds the first loop. If
        ' it is 0 or negative the loop body never runs. If it exceeds the length of the loop A
        ' control arrays, indexing throws, and the Catch below reports it.
        Dim MaxPhases As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX)

        ' One Try covers both loops, so the first failure stops all further copying. Entries
        ' already copied keep their new values; nothing is rolled back.
        Try
            Dim i As Integer

            For i = 0 To MaxPhases - 1
                ' Only phases whose check box is ticked are copied, and the entry boxes of
                ' unticked phases keep their current values.
                If chkLoopAPh(i).Checked = True Then
                    ' CSng parses the text with the current culture, so empty or non-numeric text
                    ' throws. The Single is then converted to Decimal for Value, and a value
                    ' outside the NumericUpDown's Minimum and Maximum also throws. Offset is set
                    ' before gain, so if the gain text is bad the offset of that phase has already
                    ' changed.
                    nudLoopAIoffset(i).Value = CSng(txtLoopACalIoffset(i).Text)
                    nudLoopAGain(i).Value = CSng(txtLoopACalGain(i).Text)
                End If
            Next

            ' Exactly four total entries are handled, independent of MaxPhases. Each is copied
            ' only when its own update box is ticked.
            For i = 0 To 3
                If chkLoopAUpdate(i).Checked = True Then
                    ' The same parse and range rules as the phase entries apply here. For example,
                    ' if entry 2 fails, entries 0 and 1 keep their copied values and entry 3 is
                    ' skipped.
                    nudLoopATotalPS(i).Value = CSng(txtLoopATotalPS(i).Text)
                End If
            Next

        Catch ex As Exception
            ' The exception message is shown as a warning and is not rethrown. The click therefore
            ' ends normally, leaving any copy done up to that point in place.
            MessageBox.Show(ex.Message, "Copy Cal Values", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
End Class
