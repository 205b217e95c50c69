' Mirrors one loop's design settings onto the other loop for the device picked by
' SelectedGroupIndex and SelectedDeviceIndex, which is form state shared by both routines here.
' The Sequoia A-to-B routine first duplicates page 0 of the device's page buffer into page 1. It
' then moves individual register fields, each read with GetRegisterValue and written to its loop-B
' counterpart with UpdateRegisterValue. The LOOP_MODE register decides which channels pair up. The
' B-to-A menu handler picks a copy routine by device family, raises a change notification named
' after that family, and reports the outcome in a message box.
Imports System.ComponentModel
Imports TahoeGUI.TahoeSPI
Imports TahoeGUI.SierraB_RegisterMap
Imports Microsoft.Win32
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
    Implements INotifyPropertyChanged
    ''' <summary>
    ''' LOOP_MODE is read once, and that one value drives both the channel branch and the
    ''' drop-threshold branch. Modes are handled case by case. Modes 1, 6 and values above 7 copy no
    ''' channel offset or APC values. Only modes 0, 2 and 3 copy drop thresholds, so modes 4, 5 and
    ''' 7 copy channels but leave the thresholds alone.
    ''' </summary>
    Private Sub CopySequoiaLoopAtoB()
        Dim i As Integer
        Dim q As Integer
        Dim LoopMode As Integer

        ' This is read before anything is written, so the mode reflects the device state as it was
        ' when the copy started.
        LoopMode = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LOOP_MODE)

        ' Copies all 256 entries (0 through 255 inclusive) of page 0 into page 1. This assumes
        ' each page of PageBuffer holds at least 256 entries. The field-by-field updates come
        ' after this bulk copy, so it cannot overwrite them.
        For i = 0 To 255
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(1, i) = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(0, i)
        Next

        ' Copies the temperature sensor trim and the measurement enable from sensor A to sensor B.
        ' The variable q is reused as scratch for every read-then-write pair.
        q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ATSEN_TEMP_TRIM)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.BTSEN_TEMP_TRIM, q)
        q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ATSEN_MEAS_EN)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.BTSEN_MEAS_EN, q)

        'group together loopA/B channel setting
        If LoopMode = 0 Then
            ' Mode 0 pairs channels from opposite ends: CH1 to CH8 and CH2 to CH7, for both
            ' IOFFSET and APC.
            q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_IOFFSET)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH8_IOFFSET, q)

            q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_IOFFSET)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH7_IOFFSET, q)

            q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_APC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH8_APC, q)

            q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_APC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH7_APC, q)

        ElseIf LoopMode = 2 Then
            ' Mode 2 maps CHn to CH(9-n) for n = 1 to 4. For example, CH3 goes to CH6 and CH4 goes
            ' to CH5.
            q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_IOFFSET)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH8_IOFFSET, q)

            q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_IOFFSET)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH7_IOFFSET, q)

            q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH3_IOFFSET)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH6_IOFFSET, q)

            q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_IOFFSET)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_IOFFSET, q)

            q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_APC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH8_APC, q)

            q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_APC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH7_APC, q)

            q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH3_APC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH6_APC, q)

            q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_APC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_APC, q)
        ElseIf LoopMode = 3 Then
            ' Mode 3 maps CHn to CH(6-n): CH1 to CH5 and CH2 to CH4.
            q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_IOFFSET)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_IOFFSET, q)

            q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_IOFFSET)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_IOFFSET, q)

            q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_APC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_APC, q)

            q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_APC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_APC, q)
        ElseIf LoopMode = 4 Then
            ' Mode 4 copies only the single pair CH1 to CH8.
            q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_IOFFSET)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH8_IOFFSET, q)

            q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_APC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH8_APC, q)
        ElseIf LoopMode = 5 Then
            ' Mode 5 uses the same CHn to CH(9-n) rule as mode 2, but stops at n = 3. CH4 and CH5
            ' are not touched.
            q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_IOFFSET)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH8_IOFFSET, q)

            q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_IOFFSET)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH7_IOFFSET, q)

            q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH3_IOFFSET)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH6_IOFFSET, q)

            q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_APC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH8_APC, q)

            q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_APC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH7_APC, q)

            q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH3_APC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH6_APC, q)
        ElseIf LoopMode = 7 Then
            ' Mode 7 copies only CH1 to CH5.
            q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_IOFFSET)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_IOFFSET, q)

            q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_APC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_APC, q)
        End If

        ' The nonlinear gain and knee values, their ALT variants and the temperature source type
        ' are copied in every mode, not only the handled ones.
        q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.DR_NL_GAIN)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.DR_NL_GAIN_LP1, q)

        q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.DR_NL_KNEE)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.DR_NL_KNEE_LP1, q)

        q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ATSEN_TEMP_SOURCE_TYPE)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.BTSEN_TEMP_SOURCE_TYPE, q)

        q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.DR_NL_GAIN_ALT)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.DR_NL_GAIN_ALT_LP1, q)

        q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.DR_NL_KNEE_ALT)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.DR_NL_KNEE_ALT_LP1, q)

        Dim Data As Integer

        ' Forces bit 1 of the mask to match bit 0 and keeps all higher bits. &HFFFFFFFC is the
        ' Integer -4, so the And clears only the two low bits. For example, 6 (binary 110) is even
        ' and becomes 4, while 5 (binary 101) is odd and becomes 5 Or 3 = 7. A negative odd value
        ' gives Mod 2 = -1, which is not 0, so it correctly takes the set branch.
        Data = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT1_MASK_LP)
        If Data Mod 2 = 0 Then
            'Set bit 1 zero
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT1_MASK_LP, Data And &HFFFFFFFC)
        Else
            'Set bit 1 One
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT1_MASK_LP, Data Or &H3)
        End If

        ' The same bit 0 to bit 1 rule is applied to the second fault mask.
        Data = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT2_MASK_LP)
        If Data Mod 2 = 0 Then
            'Set bit 1 zero
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT2_MASK_LP, Data And &HFFFFFFFC)
        Else
            'Set bit 1 One
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT2_MASK_LP, Data Or &H3)
        End If

        ' Modes 0 and 3 both copy only THRESH1 to THRESH7. Mode 2 maps THRESH1, 2 and 3 to
        ' THRESH7, 6 and 5. Every other mode leaves the drop thresholds unchanged.
        If LoopMode = 0 Or LoopMode = 3 Then
            q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PD_DROP_THRESH1)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PD_DROP_THRESH7, q)

        ElseIf LoopMode = 2 Then
            q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PD_DROP_THRESH1)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PD_DROP_THRESH7, q)

            q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PD_DROP_THRESH2)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PD_DROP_THRESH6, q)

            q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PD_DROP_THRESH3)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PD_DROP_THRESH5, q)
        ElseIf LoopMode = 2 Then
            q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PD_DROP_THRESH1)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PD_DROP_THRESH7, q)

            q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PD_DROP_THRESH2)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PD_DROP_THRESH6, q)
        End If

        ' The alternate offset is copied in every mode, as the last step.
        q = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IOFFSET_ALT)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IOFFSET_ALT_LP1, q)
    End Sub
    ''' <summary>
    ''' Runs the B-to-A copy for whichever device is currently selected. It dispatches on the
    ''' device's Family string.
    ''' </summary>
    Private Sub tsmCopyLoopBToLoopA_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmCopyLoopBtoLoopA.Click
        Try

            ' An index of -1 means no device is selected. The handler returns silently, showing no
            ' message and raising no notification.
            If SelectedDeviceIndex = -1 Then Exit Sub
            Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family

                Case "SierraB"
                    CopySierraBLoopBtoA()
                    ' The notification is raised only after the copy returns. If the copy throws,
                    ' no notification is raised.
                    NotifyPropertyChanged("SierraB")
                Case "Sequoia"
                    CopySequoiaLoopBtoA()
                    NotifyPropertyChanged("Sequoia")
                Case Else
                    ' For an unsupported family, Exit Sub leaves before the success message, so
                    ' the user sees only this warning.
                    MsgBox("Not a supported device")
                    Exit Sub
            End Select
            ' This line is reached only after a SierraB or Sequoia copy has finished without
            ' throwing.
            MsgBox("Loop B design is copied to Loop A.")
        Catch ex As Exception
            ' Any exception from the copy or the notification is shown as its message. Nothing
            ' here undoes register updates that were made before the failure.
            MsgBox(ex.Message)
        End Try

    End Sub
End Class
