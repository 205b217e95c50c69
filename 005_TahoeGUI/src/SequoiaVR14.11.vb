' Turns the form's loop, slew-rate, wait-point and power-supply settings into device register
' values and sends them to the selected device over USB. UpdateRegisters first reads the current
' VID-offset high registers with GetRegisterValue, so that bits it does not set keep their present
' state. It stores each new value with UsbCommandModule.UpdateRegisterValue and queues the
' matching register object. The queued registers are sent with WriteRegisterList, and
' ReadRegisterList runs only when that returns 0. The same list is then refilled from the enabled
' controls on every tab of tbcTopLevel and sent in pieces of at most 127 entries. The result codes
' of both batches end up in a single error indicator on btnWrite.
Partial Public Class SequoiaVR14
    Inherits Form

#Region "Update registers"
    ''' <summary>
    ''' Combine the controls' values and write them to related registers, then read the registers back.
    ''' </summary>
    Private Sub UpdateRegisters()
        ' Settings are queued in register_list as they are encoded, then written and read back as
        ' one batch. A second batch gathered from the enabled controls on every tab follows. The
        ' button's error text reports a failure of the first batch ahead of the second batch's result.
        Dim result As Integer
        ' One list serves both batches: it first holds the fixed registers encoded below, and
        ' after the first write and read-back it is cleared and refilled from the controls.
        Dim register_list As New List(Of RegisterClass)
        Dim stp_watch As New Stopwatch
        Dim control_register(5) As String
        Dim arr() As String

        '--------------------LOOP A MAX VID OFFSET---------------------
        Dim LPA_VIDOMAX_H_CAPA As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VIDOMAX_H_CAPA)
        Dim LPA_VIDOMAX_L As Integer
        Dim max_vid_offset As Decimal = nudLoopAMaxVidOffset.Value
        ' Holds the same register value as an 8-character binary string; the paths for offsets
        ' under 256 rebuild the H value from it by replacing only the character at index 7.
        Dim VIDOMAX_H_bin_string As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VIDOMAX_H_CAPA), 8)
        Dim VIDOMAX_H_StringBuilder As New Text.StringBuilder(VIDOMAX_H_bin_string)
        ' The VID table index picks the scaling for offsets under 256. Index 0 uses (offset −
        ' 0.49) / 0.01, index 1 uses (offset − 0.245) / 0.005, and any other index, including −1
        ' when nothing is selected, uses (offset − 0.19) / 0.01.
        Select Case cboLoopAVIDTable.SelectedIndex
            Case 0
                ' An offset of exactly zero writes 0 to the L register and clears bit 0 of the H
                ' register, keeping its other bits.
                If max_vid_offset = 0 Then
                    ' Clearing bit 0 of a stored H value of 37 (binary 00100101) gives 36.
                    LPA_VIDOMAX_H_CAPA = LPA_VIDOMAX_H_CAPA And Not &H1
                    LPA_VIDOMAX_L = 0
                Else
                    ' At 256 or above, the H value starts from the current register value and
                    ' bit 0 is set. The low byte then takes the unscaled offset modulo 256.
                    If max_vid_offset >= 256 Then
                        ' Setting bit 0 turns 36 into 37 and leaves 37 unchanged.
                        LPA_VIDOMAX_H_CAPA = LPA_VIDOMAX_H_CAPA Or &H1
                    Else
                        ' Worked example: 3.10 gives (3.10 − 0.49) / 0.01 = 261, which has
                        ' quotient 1 by 256 and leaves a low byte of 5; 1.00 gives 51, which has
                        ' quotient 0 and a low byte of 51.
                        max_vid_offset = (max_vid_offset - 0.49) / 0.01
                        ' Convert.ToInt64 rounds the Decimal to the nearest whole number, with
                        ' halves going to the even neighbour. The quotient is then placed as one
                        ' character, so the string stays binary only while the scaled value is
                        ' under 512 (quotient 0 or 1).
                        Dim tmp_int As Integer = Convert.ToInt64(max_vid_offset) \ 256
                        ' Every position except index 7 is copied from the freshly read string, so
                        ' nothing left in the builder from earlier survives into the result.
                        For i As Integer = 0 To (VIDOMAX_H_bin_string.Length - 1)
                            If i = 7 Then
                                VIDOMAX_H_StringBuilder(i) = tmp_int.ToString
                            Else
                                VIDOMAX_H_StringBuilder(i) = VIDOMAX_H_bin_string(i)
                            End If
                        Next
                        VIDOMAX_H_bin_string = VIDOMAX_H_StringBuilder.ToString
                        ' Bin2Int turns the edited string back into the integer stored for the H
                        ' register.
                        LPA_VIDOMAX_H_CAPA = Bin2Int(VIDOMAX_H_bin_string, False)
                    End If
                    ' Here max_vid_offset holds the scaled count from the branch above, or the raw
                    ' offset when it was 256 or more. Mod on the Decimal followed by the implicit
                    ' conversion to Integer gives the low byte, e.g. 261 Mod 256 = 5.
                    LPA_VIDOMAX_L = max_vid_offset Mod 256
                End If
            ' Index 1 follows the same zero, 256-or-more and below-256 paths as index 0, but with
            ' half the step size in the scaling.
            Case 1
                If max_vid_offset = 0 Then
                    LPA_VIDOMAX_H_CAPA = LPA_VIDOMAX_H_CAPA And Not &H1
                    LPA_VIDOMAX_L = 0
                Else
                    If max_vid_offset >= 256 Then
                        LPA_VIDOMAX_H_CAPA = LPA_VIDOMAX_H_CAPA Or &H1
                    Else
                        ' Worked example: 0.50 gives (0.50 − 0.245) / 0.005 = 51, a low byte of 51
                        ' with index 7 set to 0; 1.525 gives 256, which sets index 7 to 1 and
                        ' leaves a low byte of 0.
                        max_vid_offset = (max_vid_offset - 0.245) / 0.005
                        Dim tmp_int As Integer = Convert.ToInt64(max_vid_offset) \ 256
                        For i As Integer = 0 To (VIDOMAX_H_bin_string.Length - 1)
                            If i = 7 Then
                                VIDOMAX_H_StringBuilder(i) = tmp_int.ToString
                            Else
                                VIDOMAX_H_StringBuilder(i) = VIDOMAX_H_bin_string(i)
                            End If
                        Next
                        VIDOMAX_H_bin_string = VIDOMAX_H_StringBuilder.ToString
                        LPA_VIDOMAX_H_CAPA = Bin2Int(VIDOMAX_H_bin_string, False)
                    End If
                    LPA_VIDOMAX_L = max_vid_offset Mod 256
                End If
            ' This branch is also taken when no table is selected (index −1), not only for index 2
            ' and above.
            Case Else
                If max_vid_offset = 0 Then
                    LPA_VIDOMAX_H_CAPA = LPA_VIDOMAX_H_CAPA And Not &H1
                    LPA_VIDOMAX_L = 0
                Else
                    If max_vid_offset >= 256 Then
                        LPA_VIDOMAX_H_CAPA = LPA_VIDOMAX_H_CAPA Or &H1
                    Else
                        ' Worked example for this table: 0.50 gives (0.50 − 0.19) / 0.01 = 31,
                        ' quotient 0 and low byte 31; 2.75 gives 256, quotient 1 and low byte 0.
                        max_vid_offset = (max_vid_offset - 0.19) / 0.01
                        Dim tmp_int As Integer = Convert.ToInt64(max_vid_offset) \ 256
                        For i As Integer = 0 To (VIDOMAX_H_bin_string.Length - 1)
                            If i = 7 Then
                                VIDOMAX_H_StringBuilder(i) = tmp_int.ToString
                            Else
                                VIDOMAX_H_StringBuilder(i) = VIDOMAX_H_bin_string(i)
                            End If
                        Next
                        VIDOMAX_H_bin_string = VIDOMAX_H_StringBuilder.ToString
                        LPA_VIDOMAX_H_CAPA = Bin2Int(VIDOMAX_H_bin_string, False)
                    End If
                    LPA_VIDOMAX_L = max_vid_offset Mod 256
                End If
        End Select
        ' The H and L registers are both stored and queued even when their values are unchanged,
        ' so the batch write and read-back always cover the pair.
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VIDOMAX_H_CAPA, LPA_VIDOMAX_H_CAPA)
        register_list.Add(Sequoia.LP0_VIDOMAX_H_CAPA)
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VIDOMAX_L, LPA_VIDOMAX_L)
        register_list.Add(Sequoia.LP0_VIDOMAX_L)

        '--------------------LOOP B MAX VID OFFSET---------------------
        Dim LPB_VIDOMAX_H_CAPA As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VIDOMAX_H_CAPA)
        Dim LPB_VIDOMAX_L As Integer
        max_vid_offset = nudLoopBMaxVidOffset.Value
        ' The binary string is reread from the LP1 high register so that the index-7 edit below
        ' keeps Loop B's own upper bits, not Loop A's.
        VIDOMAX_H_bin_string = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VIDOMAX_H_CAPA), 8)
        Select Case cboLoopBVIDTable.SelectedIndex
            Case 0
                If max_vid_offset = 0 Then
                    LPB_VIDOMAX_H_CAPA = LPB_VIDOMAX_H_CAPA And Not &H1
                    LPB_VIDOMAX_L = 0
                Else
                    ' An offset of 256 or more leaves the unscaled value in max_vid_offset, so the
                    ' low byte written below is that raw value Mod 256.
                    If max_vid_offset >= 256 Then
                        LPB_VIDOMAX_H_CAPA = LPB_VIDOMAX_H_CAPA Or &H1
                    Else
                        ' The ninth bit is merged into the same binary string and StringBuilder,
                        ' now refilled from the LP1 H register.
                        max_vid_offset = (max_vid_offset - 0.49) / 0.01
                        Dim tmp_int As Integer = Convert.ToInt64(max_vid_offset) \ 256
                        For i As Integer = 0 To (VIDOMAX_H_bin_string.Length - 1)
                            If i = 7 Then
                                VIDOMAX_H_StringBuilder(i) = tmp_int.ToString
                            Else
                                VIDOMAX_H_StringBuilder(i) = VIDOMAX_H_bin_string(i)
                            End If
                        Next
                        VIDOMAX_H_bin_string = VIDOMAX_H_StringBuilder.ToString
                        LPB_VIDOMAX_H_CAPA = Bin2Int(VIDOMAX_H_bin_string, False)
                    End If
                    ' This is the same low-byte rule as for Loop A; e.g. a Loop B offset of 1.00
                    ' with table 0 gives 51.
                    LPB_VIDOMAX_L = max_vid_offset Mod 256
                End If
            Case 1
                If max_vid_offset = 0 Then
                    LPB_VIDOMAX_H_CAPA = LPB_VIDOMAX_H_CAPA And Not &H1
                    LPB_VIDOMAX_L = 0
                Else
                    If max_vid_offset >= 256 Then
                        LPB_VIDOMAX_H_CAPA = LPB_VIDOMAX_H_CAPA Or &H1
                    Else
                        ' Worked example: 0.745 gives (0.745 − 0.245) / 0.005 = 100, a low byte of
                        ' 100 with index 7 set to 0.
                        max_vid_offset = (max_vid_offset - 0.245) / 0.005
                        Dim tmp_int As Integer = Convert.ToInt64(max_vid_offset) \ 256
                        For i As Integer = 0 To (VIDOMAX_H_bin_string.Length - 1)
                            If i = 7 Then
                                VIDOMAX_H_StringBuilder(i) = tmp_int.ToString
                            Else
                                VIDOMAX_H_StringBuilder(i) = VIDOMAX_H_bin_string(i)
                            End If
                        Next
                        VIDOMAX_H_bin_string = VIDOMAX_H_StringBuilder.ToString
                        LPB_VIDOMAX_H_CAPA = Bin2Int(VIDOMAX_H_bin_string, False)
                    End If
                    LPB_VIDOMAX_L = max_vid_offset Mod 256
                End If
            Case Else
                If max_vid_offset = 0 Then
                    LPB_VIDOMAX_H_CAPA = LPB_VIDOMAX_H_CAPA And Not &H1
                    LPB_VIDOMAX_L = 0
                Else
                    If max_vid_offset >= 256 Then
                        LPB_VIDOMAX_H_CAPA = LPB_VIDOMAX_H_CAPA Or &H1
                    Else
                        ' Worked example: 1.19 gives (1.19 − 0.19) / 0.01 = 100, the same count
                        ' the index-1 table gives for 0.745.
                        max_vid_offset = (max_vid_offset - 0.19) / 0.01
                        Dim tmp_int As Integer = Convert.ToInt64(max_vid_offset) \ 256
                        For i As Integer = 0 To (VIDOMAX_H_bin_string.Length - 1)
                            If i = 7 Then
                                VIDOMAX_H_StringBuilder(i) = tmp_int.ToString
                            Else
                                VIDOMAX_H_StringBuilder(i) = VIDOMAX_H_bin_string(i)
                            End If
                        Next
                        VIDOMAX_H_bin_string = VIDOMAX_H_StringBuilder.ToString
                        LPB_VIDOMAX_H_CAPA = Bin2Int(VIDOMAX_H_bin_string, False)
                    End If
                    LPB_VIDOMAX_L = max_vid_offset Mod 256
                End If
        End Select
        ' Both LP1 registers are queued for the first batch, after the two LP0 registers.
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VIDOMAX_H_CAPA, LPB_VIDOMAX_H_CAPA)
        register_list.Add(Sequoia.LP1_VIDOMAX_H_CAPA)
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VIDOMAX_L, LPB_VIDOMAX_L)
        register_list.Add(Sequoia.LP1_VIDOMAX_L)

        '-------------------------------SLEW RATE AND WAIT POINTS------------------------------
        Dim loop_sr_wp As String
        ' wp_0_sr and wp_1_sr hold the 3-bit slew codes for the even and the odd wait point of
        ' each pair. They are reused for every pair below.
        Dim wp_0_sr, wp_1_sr As Integer
        wp_0_sr = cboLoopASlewRateWp0.SelectedIndex
        wp_1_sr = cboLoopASlewRateWp1.SelectedIndex
        ' Combo indices 0–4 pass through unchanged, while 5 and 6 become 6 and 7, so code 5 is
        ' never produced; e.g. index 6 yields code 7.
        If cboLoopASlewRateWp0.SelectedIndex = 5 Then
            wp_0_sr = 6
        ElseIf cboLoopASlewRateWp0.SelectedIndex = 6 Then
            wp_0_sr = 7
        End If
        If cboLoopASlewRateWp1.SelectedIndex = 5 Then
            wp_1_sr = 6
        ElseIf cboLoopASlewRateWp1.SelectedIndex = 6 Then
            wp_1_sr = 7
        End If
        ' Byte layout: even-point alert index × 128 (bit 7), its slew code × 16 (bits 4–6),
        ' odd-point alert index × 8 (bit 3), and the odd slew code (bits 0–2). Example: alert 1,
        ' slew index 5 (code 6), alert 0 and slew index 2 give 128 + 96 + 0 + 2 = 226.
        Dim LPA_WP_0_SLEW As Integer = cboLoopAAlertWp0.SelectedIndex * 128 + wp_0_sr * 16 + cboLoopAAlertWp1.SelectedIndex * 8 + wp_1_sr
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_WP_SLEW_0, LPA_WP_0_SLEW)
        register_list.Add(Sequoia.LP0_WP_SLEW_0)

        wp_0_sr = cboLoopASlewRateWp2.SelectedIndex
        wp_1_sr = cboLoopASlewRateWp3.SelectedIndex
        If cboLoopASlewRateWp2.SelectedIndex = 5 Then
            wp_0_sr = 6
        ElseIf cboLoopASlewRateWp2.SelectedIndex = 6 Then
            wp_0_sr = 7
        End If
        If cboLoopASlewRateWp3.SelectedIndex = 5 Then
            wp_1_sr = 6
        ElseIf cboLoopASlewRateWp3.SelectedIndex = 6 Then
            wp_1_sr = 7
        End If
        ' Wait points 2 and 3 fill the second register with the same layout; points 4–5 and 6–7
        ' follow in the third and fourth registers.
        Dim LPA_WP_1_SLEW As Integer = cboLoopAAlertWp2.SelectedIndex * 128 + wp_0_sr * 16 + cboLoopAAlertWp3.SelectedIndex * 8 + wp_1_sr
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_WP_SLEW_1, LPA_WP_1_SLEW)
        register_list.Add(Sequoia.LP0_WP_SLEW_1)

        wp_0_sr = cboLoopASlewRateWp4.SelectedIndex
        wp_1_sr = cboLoopASlewRateWp5.SelectedIndex
        If cboLoopASlewRateWp4.SelectedIndex = 5 Then
            wp_0_sr = 6
        ElseIf cboLoopASlewRateWp4.SelectedIndex = 6 Then
            wp_0_sr = 7
        End If
        If cboLoopASlewRateWp5.SelectedIndex = 5 Then
            wp_1_sr = 6
        ElseIf cboLoopASlewRateWp5.SelectedIndex = 6 Then
            wp_1_sr = 7
        End If
        Dim LPA_WP_2_SLEW As Integer = cboLoopAAlertWp4.SelectedIndex * 128 + wp_0_sr * 16 + cboLoopAAlertWp5.SelectedIndex * 8 + wp_1_sr
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_WP_SLEW_2, LPA_WP_2_SLEW)
        register_list.Add(Sequoia.LP0_WP_SLEW_2)

        wp_0_sr = cboLoopASlewRateWp6.SelectedIndex
        wp_1_sr = cboLoopASlewRateWp7.SelectedIndex
        If cboLoopASlewRateWp6.SelectedIndex = 5 Then
            wp_0_sr = 6
        ElseIf cboLoopASlewRateWp6.SelectedIndex = 6 Then
            wp_0_sr = 7
        End If
        If cboLoopASlewRateWp7.SelectedIndex = 5 Then
            wp_1_sr = 6
        ElseIf cboLoopASlewRateWp7.SelectedIndex = 6 Then
            wp_1_sr = 7
        End If
        Dim LPA_WP_3_SLEW As Integer = cboLoopAAlertWp6.SelectedIndex * 128 + wp_0_sr * 16 + cboLoopAAlertWp7.SelectedIndex * 8 + wp_1_sr
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_WP_SLEW_3, LPA_WP_3_SLEW)
        register_list.Add(Sequoia.LP0_WP_SLEW_3)

        ' The string is emptied first because every later step appends to it. An index outside 0–3
        ' adds nothing for its field, which leaves a shorter string.
        loop_sr_wp = ""
        ' The fast, slow, decay and table selections each add two characters, in that order, so
        ' indices 1, 2, 0 and 3 build "01100011".
        If cboLoopAWpFast.SelectedIndex = 0 Then
            loop_sr_wp = "00"
        ElseIf cboLoopAWpFast.SelectedIndex = 1 Then
            loop_sr_wp = "01"
        ElseIf cboLoopAWpFast.SelectedIndex = 2 Then
            loop_sr_wp = "10"
        ElseIf cboLoopAWpFast.SelectedIndex = 3 Then
            loop_sr_wp = "11"
        End If
        If cboLoopAWpSlow.SelectedIndex = 0 Then
            loop_sr_wp = loop_sr_wp & "00"
        ElseIf cboLoopAWpSlow.SelectedIndex = 1 Then
            loop_sr_wp = loop_sr_wp & "01"
        ElseIf cboLoopAWpSlow.SelectedIndex = 2 Then
            loop_sr_wp = loop_sr_wp & "10"
        ElseIf cboLoopAWpSlow.SelectedIndex = 3 Then
            loop_sr_wp = loop_sr_wp & "11"
        End If
        If cboLoopAWpDecay.SelectedIndex = 0 Then
            loop_sr_wp = loop_sr_wp & "00"
        ElseIf cboLoopAWpDecay.SelectedIndex = 1 Then
            loop_sr_wp = loop_sr_wp & "01"
        ElseIf cboLoopAWpDecay.SelectedIndex = 2 Then
            loop_sr_wp = loop_sr_wp & "10"
        ElseIf cboLoopAWpDecay.SelectedIndex = 3 Then
            loop_sr_wp = loop_sr_wp & "11"
        End If
        If cboLoopAWpTable.SelectedIndex = 0 Then
            loop_sr_wp = loop_sr_wp & "00"
        ElseIf cboLoopAWpTable.SelectedIndex = 1 Then
            loop_sr_wp = loop_sr_wp & "01"
        ElseIf cboLoopAWpTable.SelectedIndex = 2 Then
            loop_sr_wp = loop_sr_wp & "10"
        ElseIf cboLoopAWpTable.SelectedIndex = 3 Then
            loop_sr_wp = loop_sr_wp & "11"
        End If
        ' LPA_WP_3_SLEW is reused to hold the packed fast/slow/decay/table value for the TT
        ' register.
        LPA_WP_3_SLEW = Bin2Int(loop_sr_wp, False)
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_WP_SLEW_TT, LPA_WP_3_SLEW)
        register_list.Add(Sequoia.LP0_WP_SLEW_TT)

        ' Loop B's four slew registers use the same packing as Loop A's, with cboLoopBAlertWp*
        ' supplying bits 7 and 3.
        wp_0_sr = cboLoopBSlewRateWp0.SelectedIndex
        wp_1_sr = cboLoopBSlewRateWp1.SelectedIndex
        If cboLoopBSlewRateWp0.SelectedIndex = 5 Then
            wp_0_sr = 6
        ElseIf cboLoopBSlewRateWp0.SelectedIndex = 6 Then
            wp_0_sr = 7
        End If
        If cboLoopBSlewRateWp1.SelectedIndex = 5 Then
            wp_1_sr = 6
        ElseIf cboLoopBSlewRateWp1.SelectedIndex = 6 Then
            wp_1_sr = 7
        End If
        Dim LPB_WP_0_SLEW As Integer = cboLoopBAlertWp0.SelectedIndex * 128 + wp_0_sr * 16 + cboLoopBAlertWp1.SelectedIndex * 8 + wp_1_sr
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_WP_SLEW_0, LPB_WP_0_SLEW)
        register_list.Add(Sequoia.LP1_WP_SLEW_0)
        wp_0_sr = cboLoopBSlewRateWp2.SelectedIndex
        wp_1_sr = cboLoopBSlewRateWp3.SelectedIndex
        If cboLoopBSlewRateWp2.SelectedIndex = 5 Then
            wp_0_sr = 6
        ElseIf cboLoopBSlewRateWp2.SelectedIndex = 6 Then
            wp_0_sr = 7
        End If
        If cboLoopBSlewRateWp3.SelectedIndex = 5 Then
            wp_1_sr = 6
        ElseIf cboLoopBSlewRateWp3.SelectedIndex = 6 Then
            wp_1_sr = 7
        End If
        Dim LPB_WP_1_SLEW As Integer = cboLoopBAlertWp2.SelectedIndex * 128 + wp_0_sr * 16 + cboLoopBAlertWp3.SelectedIndex * 8 + wp_1_sr
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_WP_SLEW_1, LPB_WP_1_SLEW)
        register_list.Add(Sequoia.LP1_WP_SLEW_1)

        wp_0_sr = cboLoopBSlewRateWp4.SelectedIndex
        wp_1_sr = cboLoopBSlewRateWp5.SelectedIndex
        If cboLoopBSlewRateWp4.SelectedIndex = 5 Then
            wp_0_sr = 6
        ElseIf cboLoopBSlewRateWp4.SelectedIndex = 6 Then
            wp_0_sr = 7
        End If
        If cboLoopBSlewRateWp5.SelectedIndex = 5 Then
            wp_1_sr = 6
        ElseIf cboLoopBSlewRateWp5.SelectedIndex = 6 Then
            wp_1_sr = 7
        End If
        Dim LPB_WP_2_SLEW As Integer = cboLoopBAlertWp4.SelectedIndex * 128 + wp_0_sr * 16 + cboLoopBAlertWp5.SelectedIndex * 8 + wp_1_sr
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_WP_SLEW_2, LPB_WP_2_SLEW)
        register_list.Add(Sequoia.LP1_WP_SLEW_2)

        wp_0_sr = cboLoopBSlewRateWp6.SelectedIndex
        wp_1_sr = cboLoopBSlewRateWp7.SelectedIndex
        If cboLoopBSlewRateWp6.SelectedIndex = 5 Then
            wp_0_sr = 6
        ElseIf cboLoopBSlewRateWp6.SelectedIndex = 6 Then
            wp_0_sr = 7
        End If
        If cboLoopBSlewRateWp7.SelectedIndex = 5 Then
            wp_1_sr = 6
        ElseIf cboLoopBSlewRateWp7.SelectedIndex = 6 Then
            wp_1_sr = 7
        End If
        Dim LPB_WP_3_SLEW As Integer = cboLoopBAlertWp6.SelectedIndex * 128 + wp_0_sr * 16 + cboLoopBAlertWp7.SelectedIndex * 8 + wp_1_sr
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_WP_SLEW_3, LPB_WP_3_SLEW)
        register_list.Add(Sequoia.LP1_WP_SLEW_3)
        ' Reset before Loop B's fast field, for the same reason as Loop A's string.
        loop_sr_wp = ""
        If cboLoopBWpFast.SelectedIndex = 0 Then
            loop_sr_wp = "00"
        ElseIf cboLoopBWpFast.SelectedIndex = 1 Then
            loop_sr_wp = "01"
        ElseIf cboLoopBWpFast.SelectedIndex = 2 Then
            loop_sr_wp = "10"
        ElseIf cboLoopBWpFast.SelectedIndex = 3 Then
            loop_sr_wp = "11"
        End If
        If cboLoopBWpSlow.SelectedIndex = 0 Then
            loop_sr_wp = loop_sr_wp & "00"
        ElseIf cboLoopBWpSlow.SelectedIndex = 1 Then
            loop_sr_wp = loop_sr_wp & "01"
        ElseIf cboLoopBWpSlow.SelectedIndex = 2 Then
            loop_sr_wp = loop_sr_wp & "10"
        ElseIf cboLoopBWpSlow.SelectedIndex = 3 Then
            loop_sr_wp = loop_sr_wp & "11"
        End If
        If cboLoopBWpDecay.SelectedIndex = 0 Then
            loop_sr_wp = loop_sr_wp & "00"
        ElseIf cboLoopBWpDecay.SelectedIndex = 1 Then
            loop_sr_wp = loop_sr_wp & "01"
        ElseIf cboLoopBWpDecay.SelectedIndex = 2 Then
            loop_sr_wp = loop_sr_wp & "10"
        ElseIf cboLoopBWpDecay.SelectedIndex = 3 Then
            loop_sr_wp = loop_sr_wp & "11"
        End If
        If cboLoopBWpTable.SelectedIndex = 0 Then
            loop_sr_wp = loop_sr_wp & "00"
        ElseIf cboLoopBWpTable.SelectedIndex = 1 Then
            loop_sr_wp = loop_sr_wp & "01"
        ElseIf cboLoopBWpTable.SelectedIndex = 2 Then
            loop_sr_wp = loop_sr_wp & "10"
        ElseIf cboLoopBWpTable.SelectedIndex = 3 Then
            loop_sr_wp = loop_sr_wp & "11"
        End If
        ' LPB_WP_3_SLEW is likewise reused for Loop B's TT value.
        LPB_WP_3_SLEW = Bin2Int(loop_sr_wp, False)
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_WP_SLEW_TT, LPB_WP_3_SLEW)
        register_list.Add(Sequoia.LP1_WP_SLEW_TT)

        '-------------------------------SLEW RATE AND WAIT POINTS OTP_UPDATE------------------------------
        wp_0_sr = cboLoopASRWp0.SelectedIndex
        wp_1_sr = cboLoopASRWp1.SelectedIndex
        If cboLoopASRWp0.SelectedIndex = 5 Then
            wp_0_sr = 6
        ElseIf cboLoopASRWp0.SelectedIndex = 6 Then
            wp_0_sr = 7
        End If
        If cboLoopASRWp1.SelectedIndex = 5 Then
            wp_1_sr = 6
        ElseIf cboLoopASRWp1.SelectedIndex = 6 Then
            wp_1_sr = 7
        End If
        ' Example: both alerts 0 with slew indices 1 and 4 give 0 + 16 + 0 + 4 = 20.
        Dim LPA_WP_0_SLEW_OTP As Integer = cboLoopAVRSetAlertWp0.SelectedIndex * 128 + wp_0_sr * 16 + cboLoopAVRSetAlertWp1.SelectedIndex * 8 + wp_1_sr
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_WP_SLEW_0_OTP, LPA_WP_0_SLEW_OTP)
        register_list.Add(Sequoia.LP0_WP_SLEW_0_OTP)

        wp_0_sr = cboLoopASRWp2.SelectedIndex
        wp_1_sr = cboLoopASRWp3.SelectedIndex
        If cboLoopASRWp2.SelectedIndex = 5 Then
            wp_0_sr = 6
        ElseIf cboLoopASRWp2.SelectedIndex = 6 Then
            wp_0_sr = 7
        End If
        If cboLoopASRWp3.SelectedIndex = 5 Then
            wp_1_sr = 6
        ElseIf cboLoopASRWp3.SelectedIndex = 6 Then
            wp_1_sr = 7
        End If
        Dim LPA_WP_1_SLEW_OTP As Integer = cboLoopAVRSetAlertWp2.SelectedIndex * 128 + wp_0_sr * 16 + cboLoopAVRSetAlertWp3.SelectedIndex * 8 + wp_1_sr
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_WP_SLEW_1_OTP, LPA_WP_1_SLEW_OTP)
        register_list.Add(Sequoia.LP0_WP_SLEW_1_OTP)

        wp_0_sr = cboLoopASRWp4.SelectedIndex
        wp_1_sr = cboLoopASRWp5.SelectedIndex
        If cboLoopASRWp4.SelectedIndex = 5 Then
            wp_0_sr = 6
        ElseIf cboLoopASRWp4.SelectedIndex = 6 Then
            wp_0_sr = 7
        End If
        If cboLoopASRWp5.SelectedIndex = 5 Then
            wp_1_sr = 6
        ElseIf cboLoopASRWp5.SelectedIndex = 6 Then
            wp_1_sr = 7
        End If
        Dim LPA_WP_2_SLEW_OTP As Integer = cboLoopAVRSetAlertWp4.SelectedIndex * 128 + wp_0_sr * 16 + cboLoopAVRSetAlertWp5.SelectedIndex * 8 + wp_1_sr
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_WP_SLEW_2_OTP, LPA_WP_2_SLEW_OTP)
        register_list.Add(Sequoia.LP0_WP_SLEW_2_OTP)

        wp_0_sr = cboLoopASRWp6.SelectedIndex
        wp_1_sr = cboLoopASRWp7.SelectedIndex
        If cboLoopASRWp6.SelectedIndex = 5 Then
            wp_0_sr = 6
        ElseIf cboLoopASRWp6.SelectedIndex = 6 Then
            wp_0_sr = 7
        End If
        If cboLoopASRWp7.SelectedIndex = 5 Then
            wp_1_sr = 6
        ElseIf cboLoopASRWp7.SelectedIndex = 6 Then
            wp_1_sr = 7
        End If
        Dim LPA_WP_3_SLEW_OTP As Integer = cboLoopAVRSetAlertWp6.SelectedIndex * 128 + wp_0_sr * 16 + cboLoopAVRSetAlertWp7.SelectedIndex * 8 + wp_1_sr
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_WP_SLEW_3_OTP, LPA_WP_3_SLEW_OTP)
        register_list.Add(Sequoia.LP0_WP_SLEW_3_OTP)
        ' Each fast index from 0 to 3 assigns loop_sr_wp outright, which starts the string afresh
        ' for Loop A's OTP fields.
        If cboLoopAWpFastOtp.SelectedIndex = 0 Then
            loop_sr_wp = "00"
        ElseIf cboLoopAWpFastOtp.SelectedIndex = 1 Then
            loop_sr_wp = "01"
        ElseIf cboLoopAWpFastOtp.SelectedIndex = 2 Then
            loop_sr_wp = "10"
        ElseIf cboLoopAWpFastOtp.SelectedIndex = 3 Then
            loop_sr_wp = "11"
        End If
        If cboLoopAWpSlowOtp.SelectedIndex = 0 Then
            loop_sr_wp = loop_sr_wp & "00"
        ElseIf cboLoopAWpSlowOtp.SelectedIndex = 1 Then
            loop_sr_wp = loop_sr_wp & "01"
        ElseIf cboLoopAWpSlowOtp.SelectedIndex = 2 Then
            loop_sr_wp = loop_sr_wp & "10"
        ElseIf cboLoopAWpSlowOtp.SelectedIndex = 3 Then
            loop_sr_wp = loop_sr_wp & "11"
        End If
        If cboLoopAWpDecayOtp.SelectedIndex = 0 Then
            loop_sr_wp = loop_sr_wp & "00"
        ElseIf cboLoopAWpDecayOtp.SelectedIndex = 1 Then
            loop_sr_wp = loop_sr_wp & "01"
        ElseIf cboLoopAWpDecayOtp.SelectedIndex = 2 Then
            loop_sr_wp = loop_sr_wp & "10"
        ElseIf cboLoopAWpDecayOtp.SelectedIndex = 3 Then
            loop_sr_wp = loop_sr_wp & "11"
        End If
        If cboLoopAWpTableOtp.SelectedIndex = 0 Then
            loop_sr_wp = loop_sr_wp & "00"
        ElseIf cboLoopAWpTableOtp.SelectedIndex = 1 Then
            loop_sr_wp = loop_sr_wp & "01"
        ElseIf cboLoopAWpTableOtp.SelectedIndex = 2 Then
            loop_sr_wp = loop_sr_wp & "10"
        ElseIf cboLoopAWpTableOtp.SelectedIndex = 3 Then
            loop_sr_wp = loop_sr_wp & "11"
        End If
        ' LPA_WP_3_SLEW is reused once more, here for the OTP TT register.
        LPA_WP_3_SLEW = Bin2Int(loop_sr_wp, False)
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_WP_SLEW_TT_OTP, LPA_WP_3_SLEW)
        register_list.Add(Sequoia.LP0_WP_SLEW_TT_OTP)

        ' Loop B's OTP registers mirror Loop A's OTP encoding, using cboLoopBSRWp* and
        ' cboLoopBVRSetAlertWp*.
        wp_0_sr = cboLoopBSRWp0.SelectedIndex
        wp_1_sr = cboLoopBSRWp1.SelectedIndex
        If cboLoopBSRWp0.SelectedIndex = 5 Then
            wp_0_sr = 6
        ElseIf cboLoopBSRWp0.SelectedIndex = 6 Then
            wp_0_sr = 7
        End If
        If cboLoopBSRWp1.SelectedIndex = 5 Then
            wp_1_sr = 6
        ElseIf cboLoopBSRWp1.SelectedIndex = 6 Then
            wp_1_sr = 7
        End If
        Dim LPB_WP_0_SLEW_OTP As Integer = cboLoopBVRSetAlertWp0.SelectedIndex * 128 + wp_0_sr * 16 + cboLoopBVRSetAlertWp1.SelectedIndex * 8 + wp_1_sr
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_WP_SLEW_0_OTP, LPB_WP_0_SLEW_OTP)
        register_list.Add(Sequoia.LP1_WP_SLEW_0_OTP)
        wp_0_sr = cboLoopBSRWp2.SelectedIndex
        wp_1_sr = cboLoopBSRWp3.SelectedIndex
        If cboLoopBSRWp2.SelectedIndex = 5 Then
            wp_0_sr = 6
        ElseIf cboLoopBSRWp2.SelectedIndex = 6 Then
            wp_0_sr = 7
        End If
        If cboLoopBSRWp3.SelectedIndex = 5 Then
            wp_1_sr = 6
        ElseIf cboLoopBSRWp3.SelectedIndex = 6 Then
            wp_1_sr = 7
        End If
        Dim LPB_WP_1_SLEW_OTP As Integer = cboLoopBVRSetAlertWp2.SelectedIndex * 128 + wp_0_sr * 16 + cboLoopBVRSetAlertWp3.SelectedIndex * 8 + wp_1_sr
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_WP_SLEW_1_OTP, LPB_WP_1_SLEW_OTP)
        register_list.Add(Sequoia.LP1_WP_SLEW_1_OTP)

        wp_0_sr = cboLoopBSRWp4.SelectedIndex
        wp_1_sr = cboLoopBSRWp5.SelectedIndex
        If cboLoopBSRWp4.SelectedIndex = 5 Then
            wp_0_sr = 6
        ElseIf cboLoopBSRWp4.SelectedIndex = 6 Then
            wp_0_sr = 7
        End If
        If cboLoopBSRWp5.SelectedIndex = 5 Then
            wp_1_sr = 6
        ElseIf cboLoopBSRWp5.SelectedIndex = 6 Then
            wp_1_sr = 7
        End If
        Dim LPB_WP_2_SLEW_OTP As Integer = cboLoopBVRSetAlertWp4.SelectedIndex * 128 + wp_0_sr * 16 + cboLoopBVRSetAlertWp5.SelectedIndex * 8 + wp_1_sr
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_WP_SLEW_2_OTP, LPB_WP_2_SLEW_OTP)
        register_list.Add(Sequoia.LP1_WP_SLEW_2_OTP)

        wp_0_sr = cboLoopBSRWp6.SelectedIndex
        wp_1_sr = cboLoopBSRWp7.SelectedIndex
        If cboLoopBSRWp6.SelectedIndex = 5 Then
            wp_0_sr = 6
        ElseIf cboLoopBSRWp6.SelectedIndex = 6 Then
            wp_0_sr = 7
        End If
        If cboLoopBSRWp7.SelectedIndex = 5 Then
            wp_1_sr = 6
        ElseIf cboLoopBSRWp7.SelectedIndex = 6 Then
            wp_1_sr = 7
        End If
        Dim LPB_WP_3_SLEW_OTP As Integer = cboLoopBVRSetAlertWp6.SelectedIndex * 128 + wp_0_sr * 16 + cboLoopBVRSetAlertWp7.SelectedIndex * 8 + wp_1_sr
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_WP_SLEW_3_OTP, LPB_WP_3_SLEW_OTP)
        register_list.Add(Sequoia.LP1_WP_SLEW_3_OTP)
        ' Emptied before Loop B's OTP fast field is appended.
        loop_sr_wp = ""
        If cboLoopBWpFastOtp.SelectedIndex = 0 Then
            loop_sr_wp = "00"
        ElseIf cboLoopBWpFastOtp.SelectedIndex = 1 Then
            loop_sr_wp = "01"
        ElseIf cboLoopBWpFastOtp.SelectedIndex = 2 Then
            loop_sr_wp = "10"
        ElseIf cboLoopBWpFastOtp.SelectedIndex = 3 Then
            loop_sr_wp = "11"
        End If
        If cboLoopBWpSlowOtp.SelectedIndex = 0 Then
            loop_sr_wp = loop_sr_wp & "00"
        ElseIf cboLoopBWpSlowOtp.SelectedIndex = 1 Then
            loop_sr_wp = loop_sr_wp & "01"
        ElseIf cboLoopBWpSlowOtp.SelectedIndex = 2 Then
            loop_sr_wp = loop_sr_wp & "10"
        ElseIf cboLoopBWpSlowOtp.SelectedIndex = 3 Then
            loop_sr_wp = loop_sr_wp & "11"
        End If
        If cboLoopBWpDecayOtp.SelectedIndex = 0 Then
            loop_sr_wp = loop_sr_wp & "00"
        ElseIf cboLoopBWpDecayOtp.SelectedIndex = 1 Then
            loop_sr_wp = loop_sr_wp & "01"
        ElseIf cboLoopBWpDecayOtp.SelectedIndex = 2 Then
            loop_sr_wp = loop_sr_wp & "10"
        ElseIf cboLoopBWpDecayOtp.SelectedIndex = 3 Then
            loop_sr_wp = loop_sr_wp & "11"
        End If
        If cboLoopBWpTableOtp.SelectedIndex = 0 Then
            loop_sr_wp = loop_sr_wp & "00"
        ElseIf cboLoopBWpTableOtp.SelectedIndex = 1 Then
            loop_sr_wp = loop_sr_wp & "01"
        ElseIf cboLoopBWpTableOtp.SelectedIndex = 2 Then
            loop_sr_wp = loop_sr_wp & "10"
        ElseIf cboLoopBWpTableOtp.SelectedIndex = 3 Then
            loop_sr_wp = loop_sr_wp & "11"
        End If
        ' The last value of the first batch built from combo selections; the PSYS settings follow.
        LPB_WP_3_SLEW = Bin2Int(loop_sr_wp, False)
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_WP_SLEW_TT_OTP, LPB_WP_3_SLEW)
        register_list.Add(Sequoia.LP1_WP_SLEW_TT_OTP)

        '----------------------------POWER SUPPLY SOURCES-----------------------------
        Select Case cboPsysSource.SelectedIndex
            Case 0
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_2P0_SRC_SEL, 1)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_INPUT_IS_ISYS, 1)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_ENABLE, 1)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_VR14_ENABLE, 1)
            Case 1
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_2P0_SRC_SEL, 3)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_INPUT_IS_ISYS, 1)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_ENABLE, 1)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_VR14_ENABLE, 1)
            Case 2
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_VR14_ENABLE, 0)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_ENABLE, 0)
        End Select
        ' All four registers are queued whichever case ran, so the read-back refreshes even the
        ' ones this step left alone.
        register_list.Add(Sequoia.PSYS_2P0_SRC_SEL)
        register_list.Add(Sequoia.LP3_PSYS_INPUT_IS_ISYS)
        register_list.Add(Sequoia.LP3_VR14_ENABLE)
        register_list.Add(Sequoia.PSYS_ENABLE)

        Dim LP3_PSYS_CR_LVL_H As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_CR_LVL_H)
        Dim LP3_PSYS_CR_LVL_L As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_CR_LVL_L)
        Dim LP3_PSYS_W1_LVL_H As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_W1_LVL_H)
        Dim LP3_PSYS_W1_LVL_L As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_W1_LVL_L)
        Dim LP3_PSYS_W2_LVL_H As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_W2_LVL_H)
        Dim LP3_PSYS_W2_LVL_L As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_W2_LVL_L)

        ' Each PSYS level is split into a high byte (value \ 256) and a low byte (value Mod 256);
        ' a level of 1000 gives H = 3 and L = 232. Convert.ToInt64 rounds the Decimal before the
        ' integer division.
        LP3_PSYS_CR_LVL_H = CInt(Convert.ToInt64(nudPsysCritical.Value) \ 256)
        LP3_PSYS_CR_LVL_L = CInt(nudPsysCritical.Value Mod 256)
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_CR_LVL_H, LP3_PSYS_CR_LVL_H)
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_CR_LVL_L, LP3_PSYS_CR_LVL_L)
        register_list.Add(Sequoia.LP3_PSYS_CR_LVL_H)
        register_list.Add(Sequoia.LP3_PSYS_CR_LVL_L)

        ' Warning level 1 is split in the same way; e.g. 300 gives H = 1 and L = 44.
        LP3_PSYS_W1_LVL_H = CInt(Convert.ToInt64(nudPsysWarning1.Value) \ 256)
        LP3_PSYS_W1_LVL_L = CInt(nudPsysWarning1.Value Mod 256)
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_W1_LVL_H, LP3_PSYS_W1_LVL_H)
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_W1_LVL_L, LP3_PSYS_W1_LVL_L)
        register_list.Add(Sequoia.LP3_PSYS_W1_LVL_H)
        register_list.Add(Sequoia.LP3_PSYS_W1_LVL_L)

        ' Warning level 2 follows the same rule; a value under 256 gives H = 0 and L equal to the
        ' value.
        LP3_PSYS_W2_LVL_H = CInt(Convert.ToInt64(nudPsysWarning2.Value) \ 256)
        LP3_PSYS_W2_LVL_L = CInt(nudPsysWarning2.Value Mod 256)
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_W2_LVL_H, LP3_PSYS_W2_LVL_H)
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_W2_LVL_L, LP3_PSYS_W2_LVL_L)
        register_list.Add(Sequoia.LP3_PSYS_W2_LVL_H)
        register_list.Add(Sequoia.LP3_PSYS_W2_LVL_L)

        ' The first batch is read back only when the write returns 0; otherwise the write's
        ' non-zero code stays in result.
        result = UsbCommandModule.WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, register_list)
        If result = 0 Then
            result = UsbCommandModule.ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, register_list)
        End If
        ' The first batch's code is saved because result is overwritten by the second batch; it
        ' takes priority further down.
        Dim first_result As Integer = result
        ' The first batch's write and read-back have already finished, so the list can be emptied
        ' and reused for the control-driven batch.
        register_list.Clear()
        ' Only the direct children of each tab page are visited, and disabled ones are skipped.
        ' What each control adds to register_list is decided by the two-argument UpdateRegisters
        ' overload.
        For Each page_channel As TabPage In tbcTopLevel.TabPages
            For Each ctrl As Control In page_channel.Controls
                If ctrl.Enabled Then
                    UpdateRegisters(ctrl, register_list)
                End If
            Next
        Next

        ' Lists of more than 127 entries are sent in two pieces, the first 127 entries and then
        ' the rest; e.g. 200 entries are sent as 127 and then 73.
        If register_list.Count > 127 Then
            Dim CutOff As Integer = 127
            Dim SmallRegisterList As List(Of RegisterClass) = register_list.GetRange(0, CutOff)
            Dim LargeRegisterList As List(Of RegisterClass) = register_list.GetRange(CutOff, register_list.Count - CutOff)
            ' Each piece is written and then read back, and every step runs only if the step
            ' before it returned 0.
            result = UsbCommandModule.WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, SmallRegisterList)
            If result = 0 Then
                result = UsbCommandModule.ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, SmallRegisterList)
            End If
            ' The second batch is written only if the first succeeded, so a failure of the first
            ' is kept.
            If result = 0 Then
                result = UsbCommandModule.WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, LargeRegisterList)
            End If
            If result = 0 Then
                result = UsbCommandModule.ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, LargeRegisterList)
            End If
        Else
            ' A list of 127 or fewer entries goes out in a single write followed by a read-back.
            result = UsbCommandModule.WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, register_list)
            If result = 0 Then
                result = UsbCommandModule.ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, register_list)
            End If
        End If
        If first_result <> 0 Then result = first_result
        ' A final code of 0 clears the indicator, −1 shows the cable message, and any other
        ' non-zero code shows the I2C interruption message.
        If result = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf result = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub
#End Region

End Class
