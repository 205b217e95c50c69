' Grades the result of a two-command sequence (command A, then command B) as pass or fail by
' reading cells of the lvwSvidTool list view and comparing them with the values expected for that
' pair of command codes. The form's other code is expected to have filled the list first. Row 0
' and row 1 hold each command's acknowledge code and returned data, and rows 0 to 4 hold five
' ending status values after GetStatus_251 refreshes them. The cboIntelMode text picks the
' constants used for expected values and for the slew-time thresholds. The outcome goes back to
' the caller as one string, either the joined failure messages or a "Pass," summary.
Partial Public Class SvidMFEmulator
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Returns the joined failure text, or a "Pass," line built from the five status values when no
  ''' check fails. The code arguments pick a branch of a two-level Select Case. The data arguments
  ''' are hex text without a prefix (for example "3A"), because they are compared as plain strings
  ''' against status cells whose first two characters were removed. All comparisons are ordinal
  ''' string comparisons, so "3a" and "3A" do not match.
  ''' </summary>
  Private Function TOOONEFIVE_PassFail(ByVal command_a_Code As String, ByVal command_a_Data As String, ByVal command_b_Code As String, ByVal command_b_Data As String) As String
    ' Column 11 of row 0 is read as text and only used in the "VoutSlew >=" threshold tests
    ' further down. Those tests compare it with a number, so Visual Basic converts the text to a
    ' number at that point. The cell must hold numeric text whenever one of those branches runs,
    ' or the conversion throws.
    Dim VoutSlew As String = lvwSvidTool.Items(0).SubItems(11).Text
    'Vid Values
    Dim Vid_A As String = lvwSvidTool.Items(0).SubItems(13).Text
    Dim Vid_Value_A As String = lvwSvidTool.Items(0).SubItems(14).Text
    Dim Temp_Feedback_Reg_Addr_A As String = lvwSvidTool.Items(0).SubItems(15).Text
    'Psi Values
    Dim PsiSlew As String = lvwSvidTool.Items(1).SubItems(11).Text
    ' Row 1 belongs to command B. Its acknowledge (Vid_B) and returned data (Psi_Value_A) are read
    ' here, still before the refresh. Every failure found in either value is reported with the
    ' suffix "B", whatever the variable names say.
    Dim Vid_B As String = lvwSvidTool.Items(1).SubItems(13).Text
    ' This value keeps the "0x" prefix, because it is compared with literals such as "0xFF",
    ' "0x01" and "0x00". The ending status values read after the refresh have that prefix removed.
    Dim Psi_Value_A As String = lvwSvidTool.Items(1).SubItems(14).Text
    Dim Stab_Thresh_Reg_Addr_A As String = lvwSvidTool.Items(1).SubItems(15).Text
    'Updating to make sure the data is ok to create errors
    GetStatus_251()
    ' Substring(2) drops the first two characters of each cell, so the result can be compared
    ' directly with two-character hex text such as command_b_Data or "00". A cell shorter than two
    ' characters makes Substring throw. The list must have at least five rows (0 to 4) by this
    ' point.
    Dim STAT_CUR_VOUT_CODE As String = lvwSvidTool.Items(0).SubItems(14).Text.Substring(2)
    Dim ENDING_PS As String = lvwSvidTool.Items(1).SubItems(14).Text.Substring(2)
    Dim ENDING_MULTI_VR As String = lvwSvidTool.Items(2).SubItems(14).Text.Substring(2)
    Dim WRITE_TARGET As String = lvwSvidTool.Items(3).SubItems(14).Text.Substring(2)
    Dim WP0 As String = lvwSvidTool.Items(4).SubItems(14).Text.Substring(2)

    ' These are the default expected values. The ending write target must equal
    ' WRITE_TARGET_AFTER_WP0_ENABLED and WP0 must equal WP0_VAL_5MV unless a case expects the
    ' command data instead. WP0_VALUE_AFTER_MODE_CHANGE never changes with the mode. It is the
    ' expected ending VID in many branches and one end of the code difference used by the slew
    ' thresholds.
    Dim WRITE_TARGET_AFTER_WP0_ENABLED As String = "3A"
    Dim WP0_VAL_5MV As String = "25"
    Dim WP0_VALUE_AFTER_MODE_CHANGE As String = "50"
    ' The mode is matched by exact, case-sensitive text. Any other text, including an empty box,
    ' keeps the defaults set just above. VR12.5 changes only two of the three expected codes.
    If cboIntelMode.Text = "VR12.5" Then
      WRITE_TARGET_AFTER_WP0_ENABLED = "30"
      WP0_VAL_5MV = "FE"
    End If

    ' IMVP8_HLVM starts as False and becomes True only when the box reads exactly "IMVP8". It then
    ' selects the IMVP8 constants below.
    Dim IMVP8_HLVM As Boolean
    If cboIntelMode.Text = "IMVP8" Then
      IMVP8_HLVM = True
    End If

    ' The two ranges are the divisors of the slew threshold. Their values by mode are: default 25
    ' and 6.25; IMVP8 30 and 15; VR12.5 20 and 5. PSI_RANGE is used only by the command A "02"
    ' thresholds. Because it is a quarter (or half) of VID_RANGE, those thresholds come out four
    ' (or two) times larger for the same code difference.
    Dim VID_RANGE As Single = 25 '25uV per step
    Dim PSI_RANGE As Single = VID_RANGE / 4
    If IMVP8_HLVM = True Then
      VID_RANGE = (30) '25*1.2
      PSI_RANGE = VID_RANGE / 2
    ElseIf cboIntelMode.Text = "VR12.5" Then
      VID_RANGE = 20
      PSI_RANGE = VID_RANGE / 4
    End If


    ' This is the multiplier applied to the code difference in every threshold. It is 10 in every
    ' mode except IMVP8, where it is 5. With the IMVP8 range of 30, a difference of 16 gives
    ' 16*5/30*100, about 266.7, instead of 640 in the default mode.
    Dim VR12_Comp_Value As Integer = 10
    If IMVP8_HLVM = True Then
      VR12_Comp_Value = 5
    End If
    ' The threshold is computed as |difference of the two converted codes| * VR12_Comp_Value /
    ' range * Time_Conv_VoutSlew. For example, in the default mode a difference of 16 gives
    ' 16*10/25*100 = 640. A slew cell of 640 or more then takes the ">=" branch, and 639 takes the
    ' other branch. The division is floating point, so the threshold can have a fraction.
    Dim Time_Conv_VoutSlew As Integer = 100
    ' ErrorMsg collects every failure found in the chosen branch. Each message is appended with no
    ' separator, so several failures run together in one string. An empty ErrorMsg at the end
    ' means pass.
    Dim ErrorMsg As String = ""
    ' The acknowledge and returned-data messages get a trailing "A" or "B" to say which command
    ' failed. The ending-value messages below already contain the actual status value they found.
    Dim ErrString As String = "Fail: Incorrect ACK on Command "
    Dim ErrString_ReturnedData As String = "Fail: Incorrect Returned Data on Command "
    ' These five messages embed the stripped status values at the moment they are built. The text
    ' therefore shows what was read, not what was expected.
    Dim ErrString_Vid As String = "Fail: Incorrect Ending VID: " & STAT_CUR_VOUT_CODE
    Dim ErrString_Psi As String = "Fail: Incorrect Ending PS: " & ENDING_PS
    Dim ErrString_MultiVR As String = "Fail: Incorrect Ending MultiVR: " & ENDING_MULTI_VR
    Dim ErrString_WriteTarget As String = "Fail: Incorrect Ending Write Target: " & WRITE_TARGET
    Dim ErrString_WP0 As String = "Fail: Incorrect Ending WP0: " & WP0

    ' The outer Select chooses by command A's code and the inner Select chooses by command B's
    ' code. Only "01" to "07" and "09" are handled at either level. Any other code, such as "08",
    ' runs no check, leaves ErrorMsg empty, and produces a "Pass," result.
    Select Case command_a_Code
      Case "01"
        ' For command A "01", every B case expects command A's returned data to be "0xFF" and both
        ' acknowledges to be "10", apart from the slew-dependent B acknowledge under B "04".
        Select Case command_b_Code
          ' When B is "01" or "02", the ending VID must equal B's own data. The ending PS and
          ' MultiVR must both be "00", and write target and WP0 must keep their mode defaults.
          Case "01", "02"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            ' The stripped status VID is compared with B's data as text, so both sides need the
            ' same two-character hex form.
            If STAT_CUR_VOUT_CODE <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          ' This is identical to the "01"/"02" checks except that the ending PS must be "02", not
          ' "00".
          Case "03"
            'Set VID from Previous Value
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "02" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          ' The ending VID must equal A's data. B's acknowledge and the ending PS depend on
          ' whether the slew cell reaches the threshold built from A's data and
          ' WP0_VALUE_AFTER_MODE_CHANGE. At or above the threshold, B's acknowledge must be "10"
          ' and PS must equal B's data. Below it, B's acknowledge must be "11" and PS must be
          ' "00".
          Case "04"
            'WRITE after 1 update after the write.  We are not updating this until the iReadVidTimer has a chance to read
            'the VID. So if we write back to back it will read back the VID value that was set before the write.
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            ' The threshold here uses VID_RANGE. For example, if A's converted code is 16 steps
            ' from the converted WP0_VALUE_AFTER_MODE_CHANGE, the default mode gives 640. A slew
            ' cell of 700 then needs Vid_B "10", and a slew cell of 500 needs Vid_B "11". Math.Abs
            ' makes the direction of the difference irrelevant.
            If VoutSlew >= ((Math.Abs(Bin2Int(Hex2Bin(command_a_Data, -1), False) - Bin2Int(Hex2Bin(WP0_VALUE_AFTER_MODE_CHANGE, -1), False)) * VR12_Comp_Value) / VID_RANGE) * Time_Conv_VoutSlew Then
              If Vid_B <> "10" Then 'Ensure VID is NOW_VID
                ErrorMsg = ErrorMsg & ErrString & "B"
              End If
            ElseIf Vid_B <> "11" Then 'Ensure VID is SOFT_LANDING
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> command_a_Data Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            ' This repeats the threshold from the acknowledge test with the same inputs, so both
            ' tests always take matching branches. If the formula changes, both copies must change
            ' together or the acknowledge and PS expectations will disagree.
            If VoutSlew >= ((Math.Abs(Bin2Int(Hex2Bin(command_a_Data, -1), False) - Bin2Int(Hex2Bin(WP0_VALUE_AFTER_MODE_CHANGE, -1), False)) * VR12_Comp_Value) / VID_RANGE) * Time_Conv_VoutSlew Then
              If ENDING_PS <> command_b_Data Then
                ErrorMsg = ErrorMsg & ErrString_Psi
              End If
            Else
              If ENDING_PS <> "00" Then
                ErrorMsg = ErrorMsg & ErrString_Psi
              End If
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          ' With B "05", the ending write target must equal B's data instead of the mode default.
          ' The ending VID is still A's data, and PS and MultiVR must be "00".
          Case "05"
            'WRITE after 2 updates After the write.  We are not updating this until the iReadVidTimer has a chance to read
            'the VID. So if we write back to back it will read back the VID value that was set before the write.
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> command_a_Data Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            ' This is the only check in this B case that uses B's data. The other expectations
            ' stay the same as under B "06" and B "09".
            If WRITE_TARGET <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          ' With B "06", WP0 must end equal to B's data instead of WP0_VAL_5MV. The write target
          ' keeps its mode default.
          Case "06"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> command_a_Data Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          ' With B "07", B's returned data is expected to be a value, not "0xFF". It must be
          ' "0x01" when the slew cell reaches the VID_RANGE threshold and "0x00" when it does not.
          ' The ending VID is A's data.
          Case "07"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            Dim Temp As Integer = CInt(Math.Abs(Bin2Int(Hex2Bin(command_a_Data, -1), False) - Bin2Int(Hex2Bin(WP0_VALUE_AFTER_MODE_CHANGE, -1), False)) * VR12_Comp_Value / VID_RANGE * Time_Conv_VoutSlew)
            ' This threshold has the same inputs as the one under B "04". For example, in VR12.5
            ' mode a 16-step difference gives 16*10/20*100 = 800.
            If VoutSlew >= ((Math.Abs(Bin2Int(Hex2Bin(command_a_Data, -1), False) - Bin2Int(Hex2Bin(WP0_VALUE_AFTER_MODE_CHANGE, -1), False)) * VR12_Comp_Value) / VID_RANGE) * Time_Conv_VoutSlew Then
              If Psi_Value_A <> "0x01" Then
                ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
              End If
            Else
              If Psi_Value_A <> "0x00" Then
                ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
              End If
            End If
            If STAT_CUR_VOUT_CODE <> command_a_Data Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          ' With B "09", the ending VID must equal WP0_VAL_5MV, which depends on the mode ("25" by
          ' default, "FE" in VR12.5). No command data appears in the expectations.
          Case "09"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
        End Select
      ' Command A "02" repeats the "01" expectations, except that the slew thresholds under B "04"
      ' and B "07" divide by PSI_RANGE instead of VID_RANGE.
      Case "02"
        Select Case command_b_Code
          Case "01", "02"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "03"
            'Set VID from Previous Value
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "02" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "04"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            ' Dividing by PSI_RANGE scales the threshold up. In the default mode, a 16-step
            ' difference gives 16*10/6.25*100 = 2560 instead of 640. So the same slew cell is much
            ' more likely to fall below it and require the "11" acknowledge.
            If VoutSlew >= ((Math.Abs(Bin2Int(Hex2Bin(command_a_Data, -1), False) - Bin2Int(Hex2Bin(WP0_VALUE_AFTER_MODE_CHANGE, -1), False)) * VR12_Comp_Value) / PSI_RANGE) * Time_Conv_VoutSlew Then
              If Vid_B <> "10" Then 'Ensure VID is NOW_VID
                ErrorMsg = ErrorMsg & ErrString & "B"
              End If
            ElseIf Vid_B <> "11" Then 'Ensure VID is SOFT_LANDING
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> command_a_Data Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            ' This repeats the PSI_RANGE threshold above. The two tests must stay identical so
            ' that the acknowledge and PS expectations come from the same branch.
            If VoutSlew >= ((Math.Abs(Bin2Int(Hex2Bin(command_a_Data, -1), False) - Bin2Int(Hex2Bin(WP0_VALUE_AFTER_MODE_CHANGE, -1), False)) * VR12_Comp_Value) / PSI_RANGE) * Time_Conv_VoutSlew Then
              If ENDING_PS <> command_b_Data Then
                ErrorMsg = ErrorMsg & ErrString_Psi
              End If
            Else
              If ENDING_PS <> "00" Then
                ErrorMsg = ErrorMsg & ErrString_Psi
              End If
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "05"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> command_a_Data Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            ' With B "05", the write target must equal B's data. Everything else matches the B
            ' "01" pattern except the ending VID, which here is A's data.
            If WRITE_TARGET <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "06"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> command_a_Data Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            ' With B "06", WP0 must equal B's data. The ending VID is A's data.
            If WP0 <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "07"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            ' This is the PSI_RANGE threshold again. At or above it, B's returned data must be
            ' "0x01". Below it, B's returned data must be "0x00".
            If VoutSlew >= ((Math.Abs(Bin2Int(Hex2Bin(command_a_Data, -1), False) - Bin2Int(Hex2Bin(WP0_VALUE_AFTER_MODE_CHANGE, -1), False)) * VR12_Comp_Value) / PSI_RANGE) * Time_Conv_VoutSlew Then
              If Psi_Value_A <> "0x01" Then
                ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
              End If
            Else
              If Psi_Value_A <> "0x00" Then
                ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
              End If
            End If
            If STAT_CUR_VOUT_CODE <> command_a_Data Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "09"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
        End Select
      ' Command A "03" keeps the same acknowledge checks as A "01". However, it expects PS "02" to
      ' persist through B codes "05", "06" and "07", and it uses no computed threshold.
      Case "03"
        Select Case command_b_Code
          Case "01", "02"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "03"
            'Set VID from Previous Value
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "02" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "04"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> command_a_Data Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            ' Unlike A "01" and A "02", B "04" here needs no slew test. B's acknowledge must be
            ' "10" and PS must equal B's data unconditionally.
            If ENDING_PS <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "05"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> command_a_Data Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            ' The PS of "02" is expected to remain after B "05", along with a write target equal
            ' to B's data.
            If ENDING_PS <> "02" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "06"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> command_a_Data Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            ' The PS of "02" also remains after B "06". WP0 must equal B's data.
            If ENDING_PS <> "02" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "07"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            ' This branch compares the slew cell with a fixed 1500 instead of a computed
            ' threshold. The choice between "0x01" and "0x00" therefore does not depend on the
            ' mode or on A's data. For example, a slew cell of 1500 needs "0x01" and 1499 needs
            ' "0x00".
            If VoutSlew >= 1500 Then
              If Psi_Value_A <> "0x01" Then
                ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
              End If
            Else
              If Psi_Value_A <> "0x00" Then
                ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
              End If
            End If
            If STAT_CUR_VOUT_CODE <> command_a_Data Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            ' The PS of "02" is still expected after B "07".
            If ENDING_PS <> "02" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "09"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            ' With B "09", the expected ending VID is WP0_VAL_5MV and PS falls back to "00", as in
            ' the other A codes.
            If STAT_CUR_VOUT_CODE <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
        End Select
      ' For command A "04", the expected ending VID becomes WP0_VALUE_AFTER_MODE_CHANGE in the B
      ' "04" to "07" cases. B "05", "06" and "07" expect PS to equal A's data.
      Case "04"
        Select Case command_b_Code
          Case "01", "02"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            ' B "01" and "02" still expect the ending VID to equal B's data, with the same
            ' defaults as under A "01".
            If STAT_CUR_VOUT_CODE <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "03"
            'Set VID from Previous Value
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "02" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "04"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            ' With B "04", the VID must end at WP0_VALUE_AFTER_MODE_CHANGE ("50" in every mode)
            ' and PS must equal B's data. There is no slew test.
            If STAT_CUR_VOUT_CODE <> WP0_VALUE_AFTER_MODE_CHANGE Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "05"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> WP0_VALUE_AFTER_MODE_CHANGE Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            ' Here PS must equal A's data, not B's. B's data instead sets the expected write
            ' target two checks below.
            If ENDING_PS <> command_a_Data Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "06"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> WP0_VALUE_AFTER_MODE_CHANGE Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            ' With B "06", PS must equal A's data and WP0 must equal B's data.
            If ENDING_PS <> command_a_Data Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "07"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            ' B's returned data must be "0x01" unconditionally, with no threshold. PS must equal
            ' A's data.
            If Psi_Value_A <> "0x01" Then
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> WP0_VALUE_AFTER_MODE_CHANGE Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> command_a_Data Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "09"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            ' With B "09", the expectations are the same as under A "01", B "09": VID must be
            ' WP0_VAL_5MV and PS must be "00".
            If STAT_CUR_VOUT_CODE <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
        End Select
      ' For command A "05", the write target is expected to equal A's data in every B case except
      ' B "05", where it must equal B's data.
      Case "05"
        Select Case command_b_Code
          Case "01", "02"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            ' Write target is compared with A's data instead of the mode default.
            If WRITE_TARGET <> command_a_Data Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "03"
            'Set VID from Previous Value
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "02" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> command_a_Data Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "04"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> WP0_VALUE_AFTER_MODE_CHANGE Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            ' With B "04", the ending VID is WP0_VALUE_AFTER_MODE_CHANGE, PS is B's data, and
            ' write target is A's data.
            If ENDING_PS <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> command_a_Data Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "05"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> WP0_VALUE_AFTER_MODE_CHANGE Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            ' When both commands are "05", the write target must end equal to B's data, the later
            ' of the two.
            If WRITE_TARGET <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "06"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> WP0_VALUE_AFTER_MODE_CHANGE Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            ' With B "06", B's data is expected in the MultiVR status, and WP0 keeps its default.
            ' This is the only branch where MultiVR is not "00".
            If ENDING_MULTI_VR <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> command_a_Data Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "07"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            ' With B "07", B's returned data must be "0x01" unconditionally, and the write target
            ' is A's data.
            If Psi_Value_A <> "0x01" Then
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> WP0_VALUE_AFTER_MODE_CHANGE Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> command_a_Data Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "09"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            ' Even with B "09", the write target is A's data. The VID must be WP0_VAL_5MV.
            If WRITE_TARGET <> command_a_Data Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
        End Select
      ' For command A "06", WP0 must end equal to A's data in every B case except B "06", where it
      ' must equal B's data. The write target keeps its mode default.
      Case "06"
        Select Case command_b_Code
          Case "01", "02"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            ' WP0 is compared with A's data instead of WP0_VAL_5MV.
            If WP0 <> command_a_Data Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "03"
            'Set VID from Previous Value
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "02" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> command_a_Data Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "04"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> WP0_VALUE_AFTER_MODE_CHANGE Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            ' With B "04", the VID must be WP0_VALUE_AFTER_MODE_CHANGE, PS must be B's data, and
            ' WP0 must be A's data.
            If ENDING_PS <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> command_a_Data Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "05"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> WP0_VALUE_AFTER_MODE_CHANGE Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            ' With B "05", the write target must be B's data and WP0 must be A's data.
            If WRITE_TARGET <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> command_a_Data Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "06"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> WP0_VALUE_AFTER_MODE_CHANGE Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            ' When both commands are "06", WP0 must end equal to B's data, the later of the two.
            If WP0 <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "07"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            ' With B "07", B's returned data must be "0x01". WP0 stays at A's data.
            If Psi_Value_A <> "0x01" Then
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> WP0_VALUE_AFTER_MODE_CHANGE Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> command_a_Data Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "09"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            ' Unlike the other A codes, B "09" here expects the ending VID to equal A's data
            ' instead of WP0_VAL_5MV.
            If STAT_CUR_VOUT_CODE <> command_a_Data Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> command_a_Data Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
        End Select
      ' For command A "07", A's returned data must be "0x01" in every B case, not "0xFF". The
      ' B-side checks follow the A "04" pattern without its PS changes.
      Case "07"
        Select Case command_b_Code
          Case "01", "02"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            ' This is A's returned data, expected as "0x01" rather than "0xFF" in this whole outer
            ' case.
            If Vid_Value_A <> "0x01" Then
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "03"
            'Set VID from Previous Value
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0x01" Then
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "02" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "04"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0x01" Then
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> WP0_VALUE_AFTER_MODE_CHANGE Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            ' With B "04", the VID must be WP0_VALUE_AFTER_MODE_CHANGE and PS must be B's data.
            ' There is no slew test.
            If ENDING_PS <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "05"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0x01" Then
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> WP0_VALUE_AFTER_MODE_CHANGE Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            ' With B "05", the write target must be B's data. PS stays "00".
            If WRITE_TARGET <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "06"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0x01" Then
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> WP0_VALUE_AFTER_MODE_CHANGE Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            ' With B "06", WP0 must be B's data.
            If WP0 <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "07"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0x01" Then
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            ' When both commands are "07", both returned-data cells must read "0x01".
            If Psi_Value_A <> "0x01" Then
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> WP0_VALUE_AFTER_MODE_CHANGE Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "09"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0x01" Then
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            ' With B "09", the VID must be WP0_VAL_5MV. A's returned data is still expected to be
            ' "0x01".
            If STAT_CUR_VOUT_CODE <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
        End Select
      ' For command A "09", A's data is not used at all. Thresholds are computed from the
      ' difference between WP0_VALUE_AFTER_MODE_CHANGE and WP0_VAL_5MV, so they depend only on the
      ' mode.
      Case "09"
        Select Case command_b_Code
          Case "01", "02"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "03"
            'Set VID from Previous Value
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            ' The branch meaning here is the reverse of the other slew tests. At or above the
            ' threshold, B's acknowledge must be "11". Below it, B's acknowledge must be "10". For
            ' example, with a 16-step difference in the default mode the threshold is 640, so a
            ' slew cell of 640 needs "11".
            If VoutSlew >= ((Math.Abs(Bin2Int(Hex2Bin(WP0_VALUE_AFTER_MODE_CHANGE, -1), False) - Bin2Int(Hex2Bin(WP0_VAL_5MV, -1), False)) * VR12_Comp_Value) / VID_RANGE) * Time_Conv_VoutSlew Then
              If Vid_B <> "11" Then 'Ensure VID is SOFT_LANDING
                ErrorMsg = ErrorMsg & ErrString & "B"
              End If
            ElseIf Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            ' This repeats the same threshold. At or above it, the VID must be WP0_VAL_5MV. Below
            ' it, the VID must be B's data.
            If VoutSlew >= ((Math.Abs(Bin2Int(Hex2Bin(WP0_VALUE_AFTER_MODE_CHANGE, -1), False) - Bin2Int(Hex2Bin(WP0_VAL_5MV, -1), False)) * VR12_Comp_Value) / VID_RANGE) * Time_Conv_VoutSlew Then
              If STAT_CUR_VOUT_CODE <> WP0_VAL_5MV Then
                ErrorMsg = ErrorMsg & ErrString_Vid
              End If
            Else
              If STAT_CUR_VOUT_CODE <> command_b_Data Then
                ErrorMsg = ErrorMsg & ErrString_Vid
              End If
            End If
            ' This repeats the threshold for PS. At or above it, PS must be "00"; below it, PS
            ' must be "02". All three copies must stay identical so that one slew value picks a
            ' consistent set of expectations.
            If VoutSlew >= ((Math.Abs(Bin2Int(Hex2Bin(WP0_VALUE_AFTER_MODE_CHANGE, -1), False) - Bin2Int(Hex2Bin(WP0_VAL_5MV, -1), False)) * VR12_Comp_Value) / VID_RANGE) * Time_Conv_VoutSlew Then
              If ENDING_PS <> "00" Then
                ErrorMsg = ErrorMsg & ErrString_Psi
              End If
            Else
              If ENDING_PS <> "02" Then
                ErrorMsg = ErrorMsg & ErrString_Psi
              End If
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "04"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            ' The operands are in the opposite order from B "03", but Math.Abs gives the same
            ' threshold. The branch directions match the A "01" pattern: at or above the
            ' threshold, B's acknowledge must be "10" and PS must be B's data.
            If VoutSlew >= ((Math.Abs(Bin2Int(Hex2Bin(WP0_VAL_5MV, -1), False) - Bin2Int(Hex2Bin(WP0_VALUE_AFTER_MODE_CHANGE, -1), False)) * VR12_Comp_Value) / VID_RANGE) * Time_Conv_VoutSlew Then
              If Vid_B <> "10" Then 'Ensure VID is NOW_VID
                ErrorMsg = ErrorMsg & ErrString & "B"
              End If
            ElseIf Vid_B <> "11" Then 'Ensure VID is SOFT_LANDING
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            ' The ending VID must be WP0_VAL_5MV here whichever branch the slew test takes.
            If STAT_CUR_VOUT_CODE <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If VoutSlew >= ((Math.Abs(Bin2Int(Hex2Bin(WP0_VAL_5MV, -1), False) - Bin2Int(Hex2Bin(WP0_VALUE_AFTER_MODE_CHANGE, -1), False)) * VR12_Comp_Value) / VID_RANGE) * Time_Conv_VoutSlew Then
              If ENDING_PS <> command_b_Data Then
                ErrorMsg = ErrorMsg & ErrString_Psi
              End If
            Else
              If ENDING_PS <> "00" Then
                ErrorMsg = ErrorMsg & ErrString_Psi
              End If
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "05"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            ' With B "05", the write target must be B's data. The VID must be WP0_VAL_5MV.
            If WRITE_TARGET <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "06"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            If STAT_CUR_VOUT_CODE <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            ' With B "06", WP0 must be B's data. The VID must be WP0_VAL_5MV.
            If WP0 <> command_b_Data Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "07"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            ' The mode-only threshold picks B's returned data: "0x01" at or above it, "0x00" below
            ' it. In IMVP8 mode a 16-step difference gives 16*5/30*100, about 266.7.
            If VoutSlew >= ((Math.Abs(Bin2Int(Hex2Bin(WP0_VAL_5MV, -1), False) - Bin2Int(Hex2Bin(WP0_VALUE_AFTER_MODE_CHANGE, -1), False)) * VR12_Comp_Value) / VID_RANGE) * Time_Conv_VoutSlew Then
              If Psi_Value_A <> "0x01" Then
                ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
              End If
            Else
              If Psi_Value_A <> "0x00" Then
                ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
              End If
            End If
            If STAT_CUR_VOUT_CODE <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
          Case "09"
            If Vid_A <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "A"
            End If
            If Vid_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "A"
            End If
            If Vid_B <> "10" Then 'Ensure VID is NOW_VID
              ErrorMsg = ErrorMsg & ErrString & "B"
            End If
            If Psi_Value_A <> "0xFF" Then 'Ensure VIDDAC is not returned
              ErrorMsg = ErrorMsg & ErrString_ReturnedData & "B"
            End If
            ' With B "09", the expectations are the same as under A "02", B "09".
            If STAT_CUR_VOUT_CODE <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_Vid
            End If
            If ENDING_PS <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_Psi
            End If
            If ENDING_MULTI_VR <> "00" Then
              ErrorMsg = ErrorMsg & ErrString_MultiVR
            End If
            If WRITE_TARGET <> WRITE_TARGET_AFTER_WP0_ENABLED Then
              ErrorMsg = ErrorMsg & ErrString_WriteTarget
            End If
            If WP0 <> WP0_VAL_5MV Then
              ErrorMsg = ErrorMsg & ErrString_WP0
            End If
        End Select
    End Select

    ' An empty ErrorMsg means no check in the chosen branch failed, or that no branch matched the
    ' codes. The pass text lists the five stripped status values separated by commas. "Write
    ' Target:" has no space after the colon, unlike the other labels.
    If ErrorMsg = "" Then
      ErrorMsg = "Pass," & "VID: " & STAT_CUR_VOUT_CODE & ",PS: " & ENDING_PS & ",MultiVR: " & ENDING_MULTI_VR & ",Write Target:" & WRITE_TARGET & ",WP0: " & WP0
    End If

    ' On failure, the returned string begins with the first "Fail:" message appended. Otherwise it
    ' begins with "Pass,".
    Return ErrorMsg

  End Function

End Class
