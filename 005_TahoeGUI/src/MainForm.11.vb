' Copies the Loop A design of the selected device onto its Loop B when the menu item is clicked.
' The click handler picks a copy routine from the device's Family string, raises a property-change
' notification named after that family, and reports success or the exception text in a message
' box. For SierraB, the copy first duplicates row 0 of the device's page buffer into row 1. It
' then reads single registers and writes their values to the Loop B counterparts, with the channel
' pairs chosen by the LOOP_MODE register. Both routines act on the device given by the shared
' SelectedGroupIndex and SelectedDeviceIndex.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports TahoeGUI.GlobalVariables

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
    Implements INotifyPropertyChanged
#Region " EVENTS "


    ''' <summary>
    ''' Any exception from either copy routine ends this handler with an error message, so the success
    ''' box appears only when the copy ran to the end.
    ''' </summary>
    Private Sub tsmCopyLoopAToLoopB_Click(ByVal sender As Object, e As EventArgs) Handles tsmCopyLoopAToLoopB.Click
        Try


            ' An index of -1 means no device is selected, so the click does nothing and shows no
            ' message.
            If (SelectedDeviceIndex <> -1) Then

                ' Family is matched as an exact string, so only these two values reach a copy
                ' routine.
                Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                    Case "SierraB"
                        CopySierraBLoopAtoB()
                        ' The notification is raised only after the copy returns, so anything
                        ' bound to the family name sees the finished Loop B values.
                        NotifyPropertyChanged("SierraB")
                    Case "Sequoia"
                        CopySequoiaLoopAtoB()
                        NotifyPropertyChanged("Sequoia")
                    Case Else
                        MsgBox("Not a supported device")
                        ' Leaving here skips the success message below, so an unsupported family
                        ' shows just one box.
                        Exit Sub
                End Select
                MsgBox("Loop A design is copied to Loop B.")
            End If

        Catch ex As Exception
            ' Registers already written before the exception keep their new values, because
            ' nothing here rolls them back.
            MsgBox("Loop A design could not be fully copied to Loop B: " & ex.Message)
        End Try
    End Sub
    Private Sub CopySierraBLoopAtoB()
        ' tempData carries each value from a Loop A register to its Loop B counterpart. LoopMode
        ' is read once and drives both mode-dependent blocks below.
        Dim LoopMode, tempData, i As Integer

        LoopMode = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LOOP_MODE)

        'copy loop A default buffer values to loop B
        For i = 0 To &HFF
            ' Row 0 of PageBuffer is copied into row 1 entry by entry across the 256 indexes 0 to
            ' &HFF, before any of the per-register copies below.
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(1, i) = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(0, i)
        Next

        ' Temperature sensor trim and measurement enable go from the A sensor to the B sensor in
        ' every loop mode.
        tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.ATSEN_TEMP_TRIM)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.BTSEN_TEMP_TRIM, tempData)
        tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.ATSEN_MEAS_EN)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.BTSEN_MEAS_EN, tempData)

        ' Each mode copies IOFFSET and APC for the same channel pairs. Modes 0, 2, 4 and 5 send
        ' channel n to channel 9 - n, so mode 2 sends CH3 to CH6. Modes 3 and 7 send n to 6 - n,
        ' so CH2 goes to CH4. LoopMode values not listed here, such as 1 or 6, copy no channel
        ' registers.
        If LoopMode = 0 Then
            tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH1_IOFFSET)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH8_IOFFSET, tempData)

            tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH2_IOFFSET)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH7_IOFFSET, tempData)

            tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH1_APC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH8_APC, tempData)

            tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH2_APC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH7_APC, tempData)

        ElseIf LoopMode = 2 Then
            tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH1_IOFFSET)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH8_IOFFSET, tempData)

            tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH2_IOFFSET)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH7_IOFFSET, tempData)

            tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH3_IOFFSET)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH6_IOFFSET, tempData)

            tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH4_IOFFSET)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH5_IOFFSET, tempData)

            tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH1_APC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH8_APC, tempData)

            tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH2_APC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH7_APC, tempData)

            tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH3_APC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH6_APC, tempData)

            tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH4_APC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH5_APC, tempData)

        ElseIf LoopMode = 3 Then
            tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH1_IOFFSET)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH5_IOFFSET, tempData)

            tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH2_IOFFSET)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH4_IOFFSET, tempData)

            tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH1_APC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH5_APC, tempData)

            tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH2_APC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH4_APC, tempData)

        ElseIf LoopMode = 4 Then
            tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH1_IOFFSET)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH8_IOFFSET, tempData)

            tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH1_APC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH8_APC, tempData)

        ElseIf LoopMode = 5 Then
            tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH1_IOFFSET)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH8_IOFFSET, tempData)

            tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH2_IOFFSET)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH7_IOFFSET, tempData)

            tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH3_IOFFSET)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH6_IOFFSET, tempData)

            tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH1_APC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH8_APC, tempData)

            tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH2_APC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH7_APC, tempData)

            tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH3_APC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH6_APC, tempData)

        ElseIf LoopMode = 7 Then
            tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH1_IOFFSET)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH5_IOFFSET, tempData)

            tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH1_APC)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH5_APC, tempData)

        End If
        ' The nonlinear gain and knee registers, the temperature source type and the ALT forms are
        ' copied to their LP1 or B versions whatever the loop mode.
        tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.DR_NL_GAIN)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.DR_NL_GAIN_LP1, tempData)

        tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.DR_NL_KNEE)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.DR_NL_KNEE_LP1, tempData)

        tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.ATSEN_TEMP_SOURCE_TYPE)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.BTSEN_TEMP_SOURCE_TYPE, tempData)

        tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.DR_NL_GAIN_ALT)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.DR_NL_GAIN_ALT_LP1, tempData)

        tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.DR_NL_KNEE_ALT)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.DR_NL_KNEE_ALT_LP1, tempData)

        'ALL faults A and B for IL & VP of both loops
        Dim tempValue As Integer
        ' Bit 1 of the mask is made to match bit 0. An even value clears both low bits and an odd
        ' value sets both, so 6 becomes 4 and 5 becomes 7, and all higher bits are kept.
        tempValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.FAULT1_MASK_LP)
        If tempValue Mod 2 = 0 Then
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.FAULT1_MASK_LP, tempValue And Not (3))
        Else
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.FAULT1_MASK_LP, tempValue Or 3)
        End If

        ' The second fault mask gets the same rule as the first, so its bit 1 also follows its own
        ' bit 0.
        tempValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.FAULT2_MASK_LP)
        If tempValue Mod 2 = 0 Then
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.FAULT2_MASK_LP, tempValue And Not (3))
        Else
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.FAULT2_MASK_LP, tempValue Or 3)
        End If

        ' Drop thresholds use the pairing 1 to 7, 2 to 6 and 3 to 5 in every mode that copies
        ' them. Modes 0 and 3 copy one pair, mode 5 copies two and mode 2 copies three. Modes 4
        ' and 7, and any other value, copy none.
        If LoopMode = 0 Or LoopMode = 3 Then
            tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PD_DROP_THRESH1)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PD_DROP_THRESH7, tempData)
        ElseIf LoopMode = 2 Then
            tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PD_DROP_THRESH1)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PD_DROP_THRESH7, tempData)
            tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PD_DROP_THRESH2)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PD_DROP_THRESH6, tempData)
            tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PD_DROP_THRESH3)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PD_DROP_THRESH5, tempData)
        ElseIf LoopMode = 5 Then
            tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PD_DROP_THRESH1)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PD_DROP_THRESH7, tempData)
            tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PD_DROP_THRESH2)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PD_DROP_THRESH6, tempData)

        End If

        ' The alternate offset goes to its LP1 copy in every mode, and it is the last write of the
        ' copy.
        tempData = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IOFFSET_ALT)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IOFFSET_ALT_LP1, tempData)

    End Sub

#End Region
End Class
