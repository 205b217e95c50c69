Imports System.IO.Ports

Partial Public Class SequoiaVR14
    Inherits Form

#Region "Structures"
#End Region


#Region "Const & Enums"
#End Region

#Region "Form Event Handlers"
#End Region

#Region "Form Control Refresh Area"
#Region "VR Control"
    ''' <summary>
    ''' Shows the Loop A working-point registers in the form: one timing register split into four
    ''' 2-bit fields, then four slew registers that each hold two work points.
    ''' </summary>
    Private Sub RefreshForm_LoopAWorkPoint()

        ' nValue holds the whole register being decoded. It is overwritten at each of the five
        ' register reads, so every field of a register must be taken from it before the next
        ' GetRegisterValue call.
        Dim nValue As Integer = 0
        ' nSubValue carries one field at a time. For the slew lists it first holds the raw 3-bit
        ' code and then, after the remap, the list index.
        Dim nSubValue As Integer = 0
        ' str carries the error text for the list just handled, either empty or the invalid-item
        ' message, and is passed to SetError right after that list.
        Dim str As String = String.Empty
        ' strBin holds the binary text of the current slew register and is shared by the even and
        ' odd work-point reads of that register.
        Dim strBin As String = String.Empty

        ' Any exception, such as a Substring past the end of a short Int2Bin result, is swallowed
        ' here. The refresh then stops at that point, and every list after it keeps its previous
        ' selection.
        Try

            ' Table of all setup
            nValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_WP_SLEW_TT_OTP)
            Dim hex As String = Int2Bin(nValue)

            ' The timing register is split into four 2-bit fields, taken from the top down. For
            ' example, 182 (&HB6) gives Fast = 182 \ 64 = 2, Slow = (182 Mod 64) \ 16 = 3, Decay =
            ' (182 Mod 16) \ 4 = 1 and Table = 182 Mod 4 = 2.
            nSubValue = nValue \ 64
            ' The item count is the only range check. A 2-bit field can be 0 to 3, so a list with
            ' fewer than four items flags the codes it cannot show.
            If cboLoopAWpFastOtp.Items.Count > nSubValue Then
                ' The count check matters because a ComboBox throws when SelectedIndex is set to
                ' Items.Count or above. Setting a new index also raises SelectedIndexChanged, so
                ' any handler on this list runs during the refresh.
                cboLoopAWpFastOtp.SelectedIndex = nSubValue
                ' An empty string is passed so that a mark left on this list's parent by an
                ' earlier refresh is cleared once the value fits again.
                str = ""
            Else
                ' Only an enabled list is cleared and flagged. A disabled list with a field it
                ' cannot show keeps whatever it last selected, and no error is shown.
                If cboLoopAWpFastOtp.Enabled Then
                    cboLoopAWpFastOtp.SelectedIndex = -1
                    str = "Select a valid item"
                Else
                    ' The disabled path still sends an empty string, which removes a mark that was
                    ' set while the list was enabled.
                    str = ""
                End If
            End If
            ' Each error string is set on the list's Parent container, so each list needs its own
            ' parent for its message to stay separate.
            SetError(cboLoopAWpFastOtp.Parent, str)

            ' Bits 5..4 of the register.
            nSubValue = (nValue Mod 64) \ 16
            ' For 182, 182 Mod 64 = 54 and 54 \ 16 = 3, so this list needs at least four items to
            ' show that value.
            If cboLoopAWpSlowOtp.Items.Count > nSubValue Then
                cboLoopAWpSlowOtp.SelectedIndex = nSubValue
                str = ""
            Else
                If cboLoopAWpSlowOtp.Enabled Then
                    cboLoopAWpSlowOtp.SelectedIndex = -1
                    str = "Select a valid item"
                Else
                    str = ""
                End If
            End If
            SetError(cboLoopAWpSlowOtp.Parent, str)

            ' Bits 3..2 of the register.
            nSubValue = (nValue Mod 16) \ 4
            ' For 182, 182 Mod 16 = 6 and 6 \ 4 = 1, so the second item is selected.
            If cboLoopAWpDecayOtp.Items.Count > nSubValue Then
                cboLoopAWpDecayOtp.SelectedIndex = nSubValue
                str = ""
            Else
                If cboLoopAWpDecayOtp.Enabled Then
                    cboLoopAWpDecayOtp.SelectedIndex = -1
                    str = "Select a valid item"
                Else
                    str = ""
                End If
            End If
            SetError(cboLoopAWpDecayOtp.Parent, str)

            ' Bits 1..0 of the register.
            nSubValue = nValue Mod 4
            ' Mod 4 keeps only the two lowest bits. A register value above 255 therefore cannot
            ' push this field out of range, unlike Fast, where 300 \ 64 = 4 overflows a four-item
            ' list.
            If cboLoopAWpTableOtp.Items.Count > nSubValue Then
                cboLoopAWpTableOtp.SelectedIndex = nSubValue
                str = ""
            Else
                If cboLoopAWpTableOtp.Enabled Then
                    cboLoopAWpTableOtp.SelectedIndex = -1
                    str = "Select a valid item"
                Else
                    str = ""
                End If
            End If
            SetError(cboLoopAWpTableOtp.Parent, str)


            ' The settle-alert and slew-rate groups are enabled only when at least one of the four
            ' timing lists has index 3 selected. An out-of-range field leaves its index at -1, so
            ' it never enables them.
            If cboLoopAWpFastOtp.SelectedIndex = 3 Or cboLoopAWpSlowOtp.SelectedIndex = 3 Or
               cboLoopAWpDecayOtp.SelectedIndex = 3 Or cboLoopAWpTableOtp.SelectedIndex = 3 Then
                ' In WinForms a control reports Enabled as False while its container is disabled.
                ' Any list inside these groups therefore takes the silent no-error branch below
                ' whenever the groups are off.
                grpBLoopAWPVRSettlAlert.Enabled = True
                grpBLoopAWPSlewRate.Enabled = True
            Else
                ' The groups are switched off on every refresh in which no timing list ends at
                ' index 3. This includes the case where all four fields were rejected and left at
                ' -1.
                grpBLoopAWPVRSettlAlert.Enabled = False
                grpBLoopAWPSlewRate.Enabled = False
            End If


            ' Each slew register holds two work points. Bit 7 is the settle alert of the even
            ' point, followed by its 3-bit slew code. Bit 3 is the settle alert of the odd point,
            ' followed by its 3-bit slew code.
            nValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_WP_SLEW_0_OTP)
            ' Bit 7 of an 8-bit value. For example, &HB6 \ &H80 = 1.
            nSubValue = nValue \ &H80
            ' For a value of 256 or more, nValue \ &H80 is 2 or more, and a two-item alert list
            ' then fails this check. For 0 to 255 the result is only 0 or 1.
            If cboLoopAVRSetAlertWp0.Items.Count > nSubValue Then
                ' The alert flag maps straight to the index, 0 to the first item and 1 to the
                ' second.
                cboLoopAVRSetAlertWp0.SelectedIndex = nSubValue
                str = ""
            Else
                If cboLoopAVRSetAlertWp0.Enabled Then
                    cboLoopAVRSetAlertWp0.SelectedIndex = -1
                    str = "Select a valid item"
                Else
                    str = ""
                End If
            End If
            SetError(cboLoopAVRSetAlertWp0.Parent, str)

            ' The slew codes are read from the binary string rather than by arithmetic. The
            ' Substring calls need at least eight characters.
            strBin = Int2Bin(nValue)
            ' Takes the three characters right after the bit-7 alert flag, which is the slew code
            ' for the even work point.
            nSubValue = Bin2Int(strBin.Substring(1, 3), False)
            ' Slew code 5 is never shown. On an enabled list it clears the selection and raises
            ' the error.
            If nSubValue = 5 Then
                ' Code 5 is tested before the remap. Without this test it would pass through
                ' unchanged and land on index 5, the slot that code 6 now uses.
                If cboLoopASRWp0.Enabled Then
                    cboLoopASRWp0.SelectedIndex = -1
                    str = "Select a valid item"
                End If
            Else
                ' Codes 6 and 7 move down one slot to fill the gap left by 5. The codes
                ' 0,1,2,3,4,6,7 then map to list indexes 0..6, so a seven-item list covers every
                ' accepted code.
                Select Case nSubValue
                    ' Codes 0 to 4 fall through the Select Case unchanged and map to the same
                    ' index. Only 6 and 7 are shifted, so code 6 from &HE9 is shown at index 5.
                    Case 6
                        nSubValue = 5
                    Case 7
                        nSubValue = 6
                End Select

                ' After the remap the largest index is 6. A list of seven or more items accepts
                ' every code except 5, while a shorter list rejects the highest codes, for example
                ' code 7 on a six-item list.
                If cboLoopASRWp0.Items.Count > nSubValue Then
                    cboLoopASRWp0.SelectedIndex = nSubValue
                    str = ""
                Else
                    If cboLoopASRWp0.Enabled Then
                        cboLoopASRWp0.SelectedIndex = -1
                        str = "Select a valid item"
                    Else
                        ' Unlike the other lists, a disabled slew list that gets an out-of-range
                        ' code falls back to its first item, when it has one, instead of keeping
                        ' its old selection.
                        If cboLoopASRWp0.Items.Count > 0 Then
                            ' Index 0 is set only when the list has items, because setting
                            ' SelectedIndex to 0 on an empty ComboBox throws.
                            cboLoopASRWp0.SelectedIndex = 0
                        End If
                        str = ""
                    End If
                End If
            End If
            ' Each slew list gets one SetError call per refresh, whichever of the three outcomes
            ' (valid, rejected or fallback) was taken.
            SetError(cboLoopASRWp0.Parent, str)

            ' Bit 3, the settle alert of the odd work point. For example, (&HB6 Mod 16) \ 8 = 6 \
            ' 8 = 0.
            nSubValue = (nValue Mod 16) \ 8
            ' Mod 16 keeps the low nibble and \ 8 takes its top bit, so this is always 0 or 1 for
            ' a non-negative value. For &HE9, 233 Mod 16 = 9 and 9 \ 8 = 1.
            If cboLoopAVRSetAlertWp1.Items.Count > nSubValue Then
                cboLoopAVRSetAlertWp1.SelectedIndex = nSubValue
                str = ""
            Else
                If cboLoopAVRSetAlertWp1.Enabled Then
                    cboLoopAVRSetAlertWp1.SelectedIndex = -1
                    str = "Select a valid item"
                Else
                    str = ""
                End If
            End If
            SetError(cboLoopAVRSetAlertWp1.Parent, str)

            ' Takes the three characters after the bit-3 alert flag, which is the slew code for
            ' the odd work point. It reuses the strBin built from this same register above.
            nSubValue = Bin2Int(strBin.Substring(5, 3), False)
            ' For &H57, "01010111", characters 5 to 7 are "111", which is code 7. It passes this
            ' test and is remapped to index 6.
            If nSubValue = 5 Then
                If cboLoopASRWp1.Enabled Then
                    cboLoopASRWp1.SelectedIndex = -1
                    str = "Select a valid item"
                End If
            Else
                Select Case nSubValue
                    Case 6
                        nSubValue = 5
                    Case 7
                        nSubValue = 6
                End Select

                If cboLoopASRWp1.Items.Count > nSubValue Then
                    cboLoopASRWp1.SelectedIndex = nSubValue
                    str = ""
                Else
                    If cboLoopASRWp1.Enabled Then
                        cboLoopASRWp1.SelectedIndex = -1
                        str = "Select a valid item"
                    Else
                        If cboLoopASRWp1.Items.Count > 0 Then
                            cboLoopASRWp1.SelectedIndex = 0
                        End If
                        str = ""
                    End If

                End If
            End If
            SetError(cboLoopASRWp1.Parent, str)


            ' Same layout as the previous slew register, for work points 2 (bit 7 and the
            ' following code) and 3 (bit 3 and the following code).
            nValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_WP_SLEW_1_OTP)
            ' Dividing by 128 here is the same as dividing by &H80 in the first slew register.
            nSubValue = nValue \ 128
            If cboLoopAVRSetAlertWp2.Items.Count > nSubValue Then
                cboLoopAVRSetAlertWp2.SelectedIndex = nSubValue
                str = ""
            Else
                If cboLoopAVRSetAlertWp2.Enabled Then
                    cboLoopAVRSetAlertWp2.SelectedIndex = -1
                    str = "Select a valid item"
                Else
                    str = ""
                End If
            End If
            SetError(cboLoopAVRSetAlertWp2.Parent, str)

            ' strBin must be rebuilt from the new nValue. Otherwise these codes would come from
            ' the previous register.
            strBin = Int2Bin(nValue)
            ' Characters 1 to 3 are bits 6 to 4 of LP0_WP_SLEW_1_OTP. For &H57 they are "101",
            ' code 5, which work point 2 rejects.
            nSubValue = Bin2Int(strBin.Substring(1, 3), False)
            If nSubValue = 5 Then
                If cboLoopASRWp2.Enabled Then
                    cboLoopASRWp2.SelectedIndex = -1
                    str = "Select a valid item"
                End If
            Else
                Select Case nSubValue
                    Case 6
                        nSubValue = 5
                    Case 7
                        nSubValue = 6
                End Select

                If cboLoopASRWp2.Items.Count > nSubValue Then
                    cboLoopASRWp2.SelectedIndex = nSubValue
                    str = ""
                Else
                    If cboLoopASRWp2.Enabled Then
                        cboLoopASRWp2.SelectedIndex = -1
                        str = "Select a valid item"
                    Else
                        If cboLoopASRWp2.Items.Count > 0 Then
                            cboLoopASRWp2.SelectedIndex = 0
                        End If
                        str = ""
                    End If

                End If
            End If
            SetError(cboLoopASRWp2.Parent, str)

            ' Bit 3 of the same register. For &H3C, 60 Mod 16 = 12 and 12 \ 8 = 1.
            nSubValue = (nValue Mod 16) \ 8
            If cboLoopAVRSetAlertWp3.Items.Count > nSubValue Then
                cboLoopAVRSetAlertWp3.SelectedIndex = nSubValue
                str = ""
            Else
                If cboLoopAVRSetAlertWp3.Enabled Then
                    cboLoopAVRSetAlertWp3.SelectedIndex = -1
                    str = "Select a valid item"
                Else
                    str = ""
                End If
            End If
            SetError(cboLoopAVRSetAlertWp3.Parent, str)

            ' Characters 5 to 7 are bits 2 to 0. For &H3C, "00111100", they are "100", code 4,
            ' which stays at index 4.
            nSubValue = Bin2Int(strBin.Substring(5, 3), False)
            If nSubValue = 5 Then
                If cboLoopASRWp3.Enabled Then
                    cboLoopASRWp3.SelectedIndex = -1
                    str = "Select a valid item"
                End If
            Else
                Select Case nSubValue
                    Case 6
                        nSubValue = 5
                    Case 7
                        nSubValue = 6
                End Select

                If cboLoopASRWp3.Items.Count > nSubValue Then
                    cboLoopASRWp3.SelectedIndex = nSubValue
                    str = ""
                Else
                    If cboLoopASRWp3.Enabled Then
                        cboLoopASRWp3.SelectedIndex = -1
                        str = "Select a valid item"
                    Else
                        If cboLoopASRWp3.Items.Count > 0 Then
                            cboLoopASRWp3.SelectedIndex = 0
                        End If
                        str = ""
                    End If
                End If
            End If
            SetError(cboLoopASRWp3.Parent, str)


            ' Same layout, for work points 4 and 5.
            nValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_WP_SLEW_2_OTP)
            ' Work point 4 takes its alert from bit 7 of LP0_WP_SLEW_2_OTP, read just above.
            nSubValue = nValue \ 128
            If cboLoopAVRSetAlertWp4.Items.Count > nSubValue Then
                cboLoopAVRSetAlertWp4.SelectedIndex = nSubValue
                str = ""
            Else
                If cboLoopAVRSetAlertWp4.Enabled Then
                    cboLoopAVRSetAlertWp4.SelectedIndex = -1
                    str = "Select a valid item"
                Else
                    str = ""
                End If
            End If
            SetError(cboLoopAVRSetAlertWp4.Parent, str)

            ' Rebuilt for this register, for the same reason as above.
            strBin = Int2Bin(nValue)
            ' The even slew code of work point 4 comes from this register's string, not from the
            ' one built for work points 2 and 3.
            nSubValue = Bin2Int(strBin.Substring(1, 3), False)
            If nSubValue = 5 Then
                If cboLoopASRWp4.Enabled Then
                    cboLoopASRWp4.SelectedIndex = -1
                    str = "Select a valid item"
                End If
            Else
                Select Case nSubValue
                    Case 6
                        nSubValue = 5
                    Case 7
                        nSubValue = 6
                End Select

                If cboLoopASRWp4.Items.Count > nSubValue Then
                    cboLoopASRWp4.SelectedIndex = nSubValue
                    str = ""
                Else
                    If cboLoopASRWp4.Enabled Then
                        cboLoopASRWp4.SelectedIndex = -1
                        str = "Select a valid item"
                    Else
                        If cboLoopASRWp4.Items.Count > 0 Then
                            cboLoopASRWp4.SelectedIndex = 0
                        End If
                        str = ""
                    End If
                End If
            End If
            SetError(cboLoopASRWp4.Parent, str)

            ' Same bit-3 extraction, now for work point 5, using the nValue read for work point 4.
            nSubValue = (nValue Mod 16) \ 8
            If cboLoopAVRSetAlertWp5.Items.Count > nSubValue Then
                cboLoopAVRSetAlertWp5.SelectedIndex = nSubValue
                str = ""
            Else
                If cboLoopAVRSetAlertWp5.Enabled Then
                    cboLoopAVRSetAlertWp5.SelectedIndex = -1
                    str = "Select a valid item"
                Else
                    str = ""
                End If
            End If
            SetError(cboLoopAVRSetAlertWp5.Parent, str)

            ' Work point 5's code shares strBin with work point 4, so both come from
            ' LP0_WP_SLEW_2_OTP.
            nSubValue = Bin2Int(strBin.Substring(5, 3), False)
            If nSubValue = 5 Then
                If cboLoopASRWp5.Enabled Then
                    cboLoopASRWp5.SelectedIndex = -1
                    str = "Select a valid item"
                End If
            Else
                Select Case nSubValue
                    Case 6
                        nSubValue = 5
                    Case 7
                        nSubValue = 6
                End Select

                If cboLoopASRWp5.Items.Count > nSubValue Then
                    cboLoopASRWp5.SelectedIndex = nSubValue
                    str = ""
                Else
                    If cboLoopASRWp5.Enabled Then
                        cboLoopASRWp5.SelectedIndex = -1
                        str = "Select a valid item"
                    Else
                        If cboLoopASRWp5.Items.Count > 0 Then
                            cboLoopASRWp5.SelectedIndex = 0
                        End If
                        str = ""
                    End If
                End If
            End If
            SetError(cboLoopASRWp5.Parent, str)

            ' Same layout, for work points 6 and 7.
            nValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_WP_SLEW_3_OTP)
            ' Last register for Loop A. Work point 6's alert is its bit 7.
            nSubValue = nValue \ 128
            If cboLoopAVRSetAlertWp6.Items.Count > nSubValue Then
                cboLoopAVRSetAlertWp6.SelectedIndex = nSubValue
                str = ""
            Else
                If cboLoopAVRSetAlertWp6.Enabled Then
                    cboLoopAVRSetAlertWp6.SelectedIndex = -1
                    str = "Select a valid item"
                Else
                    str = ""
                End If
            End If
            SetError(cboLoopAVRSetAlertWp6.Parent, str)

            ' Rebuilt for this register, for the same reason as above.
            strBin = Int2Bin(nValue)
            ' Characters 1 to 3 give work point 6's slew code, with the same code-5 rejection and
            ' 6/7 remap.
            nSubValue = Bin2Int(strBin.Substring(1, 3), False)
            If nSubValue = 5 Then
                If cboLoopASRWp6.Enabled Then
                    cboLoopASRWp6.SelectedIndex = -1
                    str = "Select a valid item"
                End If
            Else
                Select Case nSubValue
                    Case 6
                        nSubValue = 5
                    Case 7
                        nSubValue = 6
                End Select

                If cboLoopASRWp6.Items.Count > nSubValue Then
                    cboLoopASRWp6.SelectedIndex = nSubValue
                    str = ""
                Else
                    If cboLoopASRWp6.Enabled Then
                        cboLoopASRWp6.SelectedIndex = -1
                        str = "Select a valid item"
                    Else
                        If cboLoopASRWp6.Items.Count > 0 Then
                            cboLoopASRWp6.SelectedIndex = 0
                        End If
                        str = ""
                    End If
                End If
            End If
            SetError(cboLoopASRWp6.Parent, str)

            ' Bit 3 of LP0_WP_SLEW_3_OTP is the alert of work point 7, the last Loop A work point.
            nSubValue = (nValue Mod 16) \ 8
            If cboLoopAVRSetAlertWp7.Items.Count > nSubValue Then
                cboLoopAVRSetAlertWp7.SelectedIndex = nSubValue
                str = ""
            Else
                If cboLoopAVRSetAlertWp7.Enabled Then
                    cboLoopAVRSetAlertWp7.SelectedIndex = -1
                    str = "Select a valid item"
                Else
                    str = ""
                End If
            End If
            SetError(cboLoopAVRSetAlertWp7.Parent, str)

            ' Work point 7's code is the last field decoded for Loop A. An exception before this
            ' point leaves the remaining lists with their previous selections.
            nSubValue = Bin2Int(strBin.Substring(5, 3), False)
            If nSubValue = 5 Then
                If cboLoopASRWp7.Enabled Then
                    cboLoopASRWp7.SelectedIndex = -1
                    str = "Select a valid item"
                End If
            Else
                Select Case nSubValue
                    Case 6
                        nSubValue = 5
                    Case 7
                        nSubValue = 6
                End Select

                If cboLoopASRWp7.Items.Count > nSubValue Then
                    cboLoopASRWp7.SelectedIndex = nSubValue
                    str = ""
                Else
                    If cboLoopASRWp7.Enabled Then
                        cboLoopASRWp7.SelectedIndex = -1
                        str = "Select a valid item"
                    Else
                        If cboLoopASRWp7.Items.Count > 0 Then
                            cboLoopASRWp7.SelectedIndex = 0
                        End If
                        str = ""
                    End If
                End If
            End If
            ' Reaching this call means every Loop A register was decoded without an exception. The
            ' Catch below is left empty.
            SetError(cboLoopASRWp7.Parent, str)


        Catch ex As Exception


        End Try
    End Sub

    ''' <summary>
    ''' Loop B counterpart of RefreshForm_LoopAWorkPoint. It uses the same field layout, slew-code
    ''' remap and error rules on the LP1 registers and the Loop B controls, so any change to the
    ''' decoding must be made in both methods.
    ''' </summary>
    Private Sub RefreshForm_LoopBWorkPoint()

        ' nValue is reused for each LP1 register, exactly as in Loop A.
        Dim nValue As Integer = 0
        ' nSubValue holds one field or, for slew codes, the remapped list index.
        Dim nSubValue As Integer = 0
        ' str is the error text handed to SetError after each Loop B list.
        Dim str As String = String.Empty
        ' strBin is shared by the even and odd work points of the LP1 slew register currently
        ' being read.
        Dim strBin As String = String.Empty

        ' An exception stops the Loop B refresh at that point and is swallowed, just as in Loop A.
        Try

            ' Table of all setup
            nValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_WP_SLEW_TT_OTP)
            Dim hex As String = Int2Bin(nValue)

            ' Same 2-bit split as Loop A. For example, 182 gives Fast 2, Slow 3, Decay 1 and Table
            ' 2.
            nSubValue = nValue \ 64
            ' Items.Count is the only guard, so a Fast field of 3 needs a list of at least four
            ' items. For 255, 255 \ 64 = 3.
            If cboLoopBWpFastOtp.Items.Count > nSubValue Then
                cboLoopBWpFastOtp.SelectedIndex = nSubValue
                str = ""
            Else
                If cboLoopBWpFastOtp.Enabled Then
                    cboLoopBWpFastOtp.SelectedIndex = -1
                    str = "Select a valid item"
                Else
                    str = ""
                End If
            End If
            SetError(cboLoopBWpFastOtp.Parent, str)

            ' For 255, 255 Mod 64 = 63 and 63 \ 16 = 3.
            nSubValue = (nValue Mod 64) \ 16
            If cboLoopBWpSlowOtp.Items.Count > nSubValue Then
                cboLoopBWpSlowOtp.SelectedIndex = nSubValue
                str = ""
            Else
                If cboLoopBWpSlowOtp.Enabled Then
                    cboLoopBWpSlowOtp.SelectedIndex = -1
                    str = "Select a valid item"
                Else
                    str = ""
                End If
            End If
            SetError(cboLoopBWpSlowOtp.Parent, str)

            ' For 255, 255 Mod 16 = 15 and 15 \ 4 = 3.
            nSubValue = (nValue Mod 16) \ 4
            If cboLoopBWpDecayOtp.Items.Count > nSubValue Then
                cboLoopBWpDecayOtp.SelectedIndex = nSubValue
                str = ""
            Else
                If cboLoopBWpDecayOtp.Enabled Then
                    cboLoopBWpDecayOtp.SelectedIndex = -1
                    str = "Select a valid item"
                Else
                    str = ""
                End If
            End If
            SetError(cboLoopBWpDecayOtp.Parent, str)

            ' Only bits 1 to 0 are kept. For 255 this is 3, so every timing list at 255 points to
            ' index 3.
            nSubValue = nValue Mod 4
            If cboLoopBWpTableOtp.Items.Count > nSubValue Then
                cboLoopBWpTableOtp.SelectedIndex = nSubValue
                str = ""
            Else
                If cboLoopBWpTableOtp.Enabled Then
                    cboLoopBWpTableOtp.SelectedIndex = -1
                    str = "Select a valid item"
                Else
                    str = ""
                End If
            End If
            SetError(cboLoopBWpTableOtp.Parent, str)


            ' Index 3 on any timing list enables the Loop B settle-alert and slew-rate groups.
            ' This is set before the slew registers so the Enabled checks below see the group
            ' state.
            If cboLoopBWpFastOtp.SelectedIndex = 3 Or cboLoopBWpSlowOtp.SelectedIndex = 3 Or
               cboLoopBWpDecayOtp.SelectedIndex = 3 Or cboLoopBWpTableOtp.SelectedIndex = 3 Then
                ' With the value 255 every timing list is at index 3, and the Loop B groups are
                ' enabled.
                grpBLoopBWPVRSettlAlert.Enabled = True
                grpBLoopBWPSlewRate.Enabled = True
            Else
                ' When the groups are off, a list inside them reports Enabled as False. Its
                ' out-of-range codes are then not flagged, and a slew list falls back to item 0.
                grpBLoopBWPVRSettlAlert.Enabled = False
                grpBLoopBWPSlewRate.Enabled = False
            End If


            ' Bit 7 and the code after it belong to work point 0. Bit 3 and the code after it
            ' belong to work point 1.
            nValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_WP_SLEW_0_OTP)
            ' Bit 7 of LP1_WP_SLEW_0_OTP is the alert of Loop B work point 0. A value of 256 or
            ' more makes this 2 or more and fails a two-item list.
            nSubValue = nValue \ &H80
            If cboLoopBVRSetAlertWp0.Items.Count > nSubValue Then
                cboLoopBVRSetAlertWp0.SelectedIndex = nSubValue
                str = ""
            Else
                If cboLoopBVRSetAlertWp0.Enabled Then
                    cboLoopBVRSetAlertWp0.SelectedIndex = -1
                    str = "Select a valid item"
                Else
                    str = ""
                End If
            End If
            SetError(cboLoopBVRSetAlertWp0.Parent, str)

            strBin = Int2Bin(nValue)
            ' Characters 1 to 3 hold bits 6 to 4. For &HE9 this is "110", code 6, which becomes
            ' index 5 below.
            nSubValue = Bin2Int(strBin.Substring(1, 3), False)
            ' Code 5 is rejected, and codes 6 and 7 map to indexes 5 and 6, as in Loop A.
            If nSubValue = 5 Then
                If cboLoopBSRWp0.Enabled Then
                    cboLoopBSRWp0.SelectedIndex = -1
                    str = "Select a valid item"
                End If
            Else
                Select Case nSubValue
                    Case 6
                        nSubValue = 5
                    Case 7
                        nSubValue = 6
                End Select

                ' The largest index after the remap is 6, so a seven-item list shows every
                ' accepted code.
                If cboLoopBSRWp0.Items.Count > nSubValue Then
                    cboLoopBSRWp0.SelectedIndex = nSubValue
                    str = ""
                Else
                    If cboLoopBSRWp0.Enabled Then
                        cboLoopBSRWp0.SelectedIndex = -1
                        str = "Select a valid item"
                    Else
                        ' A disabled list with an out-of-range code falls back to its first item.
                        If cboLoopBSRWp0.Items.Count > 0 Then
                            cboLoopBSRWp0.SelectedIndex = 0
                        End If
                        str = ""
                    End If
                End If
            End If
            SetError(cboLoopBSRWp0.Parent, str)

            ' The Loop B odd-point alert uses the same low-nibble test. &H3C gives 1.
            nSubValue = (nValue Mod 16) \ 8
            If cboLoopBVRSetAlertWp1.Items.Count > nSubValue Then
                cboLoopBVRSetAlertWp1.SelectedIndex = nSubValue
                str = ""
            Else
                If cboLoopBVRSetAlertWp1.Enabled Then
                    cboLoopBVRSetAlertWp1.SelectedIndex = -1
                    str = "Select a valid item"
                Else
                    str = ""
                End If
            End If
            SetError(cboLoopBVRSetAlertWp1.Parent, str)

            ' Odd work point slew code. It reuses the strBin built from this register.
            nSubValue = Bin2Int(strBin.Substring(5, 3), False)
            If nSubValue = 5 Then
                If cboLoopBSRWp1.Enabled Then
                    cboLoopBSRWp1.SelectedIndex = -1
                    str = "Select a valid item"
                End If
            Else
                Select Case nSubValue
                    Case 6
                        nSubValue = 5
                    Case 7
                        nSubValue = 6
                End Select

                ' For &H57 the odd code "111" is 7, which becomes index 6 and needs a list of
                ' seven items.
                If cboLoopBSRWp1.Items.Count > nSubValue Then
                    cboLoopBSRWp1.SelectedIndex = nSubValue
                    str = ""
                Else
                    If cboLoopBSRWp1.Enabled Then
                        cboLoopBSRWp1.SelectedIndex = -1
                        str = "Select a valid item"
                    Else
                        If cboLoopBSRWp1.Items.Count > 0 Then
                            cboLoopBSRWp1.SelectedIndex = 0
                        End If
                        str = ""
                    End If

                End If
            End If
            SetError(cboLoopBSRWp1.Parent, str)


            ' Work points 2 and 3 of Loop B come from LP1_WP_SLEW_1_OTP.
            nValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_WP_SLEW_1_OTP)
            ' Integer division by 128 leaves bit 7 as 0 or 1 for register values up to 255.
            nSubValue = nValue \ 128
            If cboLoopBVRSetAlertWp2.Items.Count > nSubValue Then
                cboLoopBVRSetAlertWp2.SelectedIndex = nSubValue
                str = ""
            Else
                If cboLoopBVRSetAlertWp2.Enabled Then
                    cboLoopBVRSetAlertWp2.SelectedIndex = -1
                    str = "Select a valid item"
                Else
                    str = ""
                End If
            End If
            SetError(cboLoopBVRSetAlertWp2.Parent, str)

            ' strBin is rebuilt for LP1_WP_SLEW_1_OTP before its codes are read.
            strBin = Int2Bin(nValue)
            ' The even code of work point 2 is read from the rebuilt string, characters 1 to 3.
            nSubValue = Bin2Int(strBin.Substring(1, 3), False)
            If nSubValue = 5 Then
                If cboLoopBSRWp2.Enabled Then
                    cboLoopBSRWp2.SelectedIndex = -1
                    str = "Select a valid item"
                End If
            Else
                Select Case nSubValue
                    Case 6
                        nSubValue = 5
                    Case 7
                        nSubValue = 6
                End Select

                If cboLoopBSRWp2.Items.Count > nSubValue Then
                    cboLoopBSRWp2.SelectedIndex = nSubValue
                    str = ""
                Else
                    If cboLoopBSRWp2.Enabled Then
                        cboLoopBSRWp2.SelectedIndex = -1
                        str = "Select a valid item"
                    Else
                        If cboLoopBSRWp2.Items.Count > 0 Then
                            cboLoopBSRWp2.SelectedIndex = 0
                        End If
                        str = ""
                    End If

                End If
            End If
            SetError(cboLoopBSRWp2.Parent, str)

            ' Work point 3's alert is bit 3 of the same LP1_WP_SLEW_1_OTP value.
            nSubValue = (nValue Mod 16) \ 8
            If cboLoopBVRSetAlertWp3.Items.Count > nSubValue Then
                cboLoopBVRSetAlertWp3.SelectedIndex = nSubValue
                str = ""
            Else
                If cboLoopBVRSetAlertWp3.Enabled Then
                    cboLoopBVRSetAlertWp3.SelectedIndex = -1
                    str = "Select a valid item"
                Else
                    str = ""
                End If
            End If
            SetError(cboLoopBVRSetAlertWp3.Parent, str)

            ' Work point 3's slew code shares strBin with work point 2.
            nSubValue = Bin2Int(strBin.Substring(5, 3), False)
            If nSubValue = 5 Then
                If cboLoopBSRWp3.Enabled Then
                    cboLoopBSRWp3.SelectedIndex = -1
                    str = "Select a valid item"
                End If
            Else
                Select Case nSubValue
                    Case 6
                        nSubValue = 5
                    Case 7
                        nSubValue = 6
                End Select

                If cboLoopBSRWp3.Items.Count > nSubValue Then
                    cboLoopBSRWp3.SelectedIndex = nSubValue
                    str = ""
                Else
                    If cboLoopBSRWp3.Enabled Then
                        cboLoopBSRWp3.SelectedIndex = -1
                        str = "Select a valid item"
                    Else
                        If cboLoopBSRWp3.Items.Count > 0 Then
                            cboLoopBSRWp3.SelectedIndex = 0
                        End If
                        str = ""
                    End If
                End If
            End If
            SetError(cboLoopBSRWp3.Parent, str)


            ' Work points 4 and 5 of Loop B come from LP1_WP_SLEW_2_OTP.
            nValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_WP_SLEW_2_OTP)
            nSubValue = nValue \ 128
            If cboLoopBVRSetAlertWp4.Items.Count > nSubValue Then
                cboLoopBVRSetAlertWp4.SelectedIndex = nSubValue
                str = ""
            Else
                If cboLoopBVRSetAlertWp4.Enabled Then
                    cboLoopBVRSetAlertWp4.SelectedIndex = -1
                    str = "Select a valid item"
                Else
                    str = ""
                End If
            End If
            SetError(cboLoopBVRSetAlertWp4.Parent, str)

            ' strBin is rebuilt for LP1_WP_SLEW_2_OTP before its codes are read.
            strBin = Int2Bin(nValue)
            ' Characters 1 to 3 of this register's string are the slew code of work point 4.
            nSubValue = Bin2Int(strBin.Substring(1, 3), False)
            If nSubValue = 5 Then
                If cboLoopBSRWp4.Enabled Then
                    cboLoopBSRWp4.SelectedIndex = -1
                    str = "Select a valid item"
                End If
            Else
                Select Case nSubValue
                    Case 6
                        nSubValue = 5
                    Case 7
                        nSubValue = 6
                End Select

                If cboLoopBSRWp4.Items.Count > nSubValue Then
                    cboLoopBSRWp4.SelectedIndex = nSubValue
                    str = ""
                Else
                    If cboLoopBSRWp4.Enabled Then
                        cboLoopBSRWp4.SelectedIndex = -1
                        str = "Select a valid item"
                    Else
                        If cboLoopBSRWp4.Items.Count > 0 Then
                            cboLoopBSRWp4.SelectedIndex = 0
                        End If
                        str = ""
                    End If

                End If
            End If
            SetError(cboLoopBSRWp4.Parent, str)

            ' Work point 5's alert is bit 3, always 0 or 1 for a non-negative value.
            nSubValue = (nValue Mod 16) \ 8
            If cboLoopBVRSetAlertWp5.Items.Count > nSubValue Then
                cboLoopBVRSetAlertWp5.SelectedIndex = nSubValue
                str = ""
            Else
                If cboLoopBVRSetAlertWp5.Enabled Then
                    cboLoopBVRSetAlertWp5.SelectedIndex = -1
                    str = "Select a valid item"
                Else
                    str = ""
                End If
            End If
            SetError(cboLoopBVRSetAlertWp5.Parent, str)

            ' Work point 5's code is characters 5 to 7 of the LP1_WP_SLEW_2_OTP string.
            nSubValue = Bin2Int(strBin.Substring(5, 3), False)
            If nSubValue = 5 Then
                If cboLoopBSRWp5.Enabled Then
                    cboLoopBSRWp5.SelectedIndex = -1
                    str = "Select a valid item"
                End If
            Else
                Select Case nSubValue
                    Case 6
                        nSubValue = 5
                    Case 7
                        nSubValue = 6
                End Select

                If cboLoopBSRWp5.Items.Count > nSubValue Then
                    cboLoopBSRWp5.SelectedIndex = nSubValue
                    str = ""
                Else
                    If cboLoopBSRWp5.Enabled Then
                        cboLoopBSRWp5.SelectedIndex = -1
                        str = "Select a valid item"
                    Else
                        If cboLoopBSRWp5.Items.Count > 0 Then
                            cboLoopBSRWp5.SelectedIndex = 0
                        End If
                        str = ""
                    End If
                End If
            End If
            SetError(cboLoopBSRWp5.Parent, str)

            ' The last Loop B register holds work points 6 and 7.
            nValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_WP_SLEW_3_OTP)
            nSubValue = nValue \ 128
            If cboLoopBVRSetAlertWp6.Items.Count > nSubValue Then
                cboLoopBVRSetAlertWp6.SelectedIndex = nSubValue
                str = ""
            Else
                If cboLoopBVRSetAlertWp6.Enabled Then
                    cboLoopBVRSetAlertWp6.SelectedIndex = -1
                    str = "Select a valid item"
                Else
                    str = ""
                End If
            End If
            SetError(cboLoopBVRSetAlertWp6.Parent, str)

            ' strBin is rebuilt for LP1_WP_SLEW_3_OTP before its codes are read.
            strBin = Int2Bin(nValue)
            ' Work point 6's slew code is characters 1 to 3. Code 5 is rejected here like
            ' everywhere else.
            nSubValue = Bin2Int(strBin.Substring(1, 3), False)
            If nSubValue = 5 Then
                If cboLoopBSRWp6.Enabled Then
                    cboLoopBSRWp6.SelectedIndex = -1
                    str = "Select a valid item"
                End If
            Else
                Select Case nSubValue
                    Case 6
                        nSubValue = 5
                    Case 7
                        nSubValue = 6
                End Select

                If cboLoopBSRWp6.Items.Count > nSubValue Then
                    cboLoopBSRWp6.SelectedIndex = nSubValue
                    str = ""
                Else
                    If cboLoopBSRWp6.Enabled Then
                        cboLoopBSRWp6.SelectedIndex = -1
                        str = "Select a valid item"
                    Else
                        If cboLoopBSRWp6.Items.Count > 0 Then
                            cboLoopBSRWp6.SelectedIndex = 0
                        End If
                        str = ""
                    End If
                End If
            End If
            SetError(cboLoopBSRWp6.Parent, str)

            ' Work point 7's alert is bit 3 of LP1_WP_SLEW_3_OTP.
            nSubValue = (nValue Mod 16) \ 8
            If cboLoopBVRSetAlertWp7.Items.Count > nSubValue Then
                cboLoopBVRSetAlertWp7.SelectedIndex = nSubValue
                str = ""
            Else
                If cboLoopBVRSetAlertWp7.Enabled Then
                    cboLoopBVRSetAlertWp7.SelectedIndex = -1
                    str = "Select a valid item"
                Else
                    str = ""
                End If
            End If
            SetError(cboLoopBVRSetAlertWp7.Parent, str)

            ' Work point 7's slew code is the last field decoded for Loop B.
            nSubValue = Bin2Int(strBin.Substring(5, 3), False)
            If nSubValue = 5 Then
                If cboLoopBSRWp7.Enabled Then
                    cboLoopBSRWp7.SelectedIndex = -1
                    str = "Select a valid item"
                End If
            Else
                Select Case nSubValue
                    Case 6
                        nSubValue = 5
                    Case 7
                        nSubValue = 6
                End Select

                If cboLoopBSRWp7.Items.Count > nSubValue Then
                    cboLoopBSRWp7.SelectedIndex = nSubValue
                    str = ""
                Else
                    If cboLoopBSRWp7.Enabled Then
                        cboLoopBSRWp7.SelectedIndex = -1
                        str = "Select a valid item"
                    Else
                        If cboLoopBSRWp7.Items.Count > 0 Then
                            cboLoopBSRWp7.SelectedIndex = 0
                        End If
                        str = ""
                    End If
                End If
            End If
            ' After this call every Loop B list has been refreshed. The empty Catch below only
            ' applies when an earlier step throws.
            SetError(cboLoopBSRWp7.Parent, str)


        Catch ex As Exception


        End Try
    End Sub


#End Region
#End Region

#Region "Form Data Structure Update Area"

#End Region
End Class
