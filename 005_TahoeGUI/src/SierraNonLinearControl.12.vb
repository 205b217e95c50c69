' Repeats the DVID slider-mode detection and the ATR and FATR steady-state displays of the SierraB
' form, reading registers through the Sierra enum instead. Each loop's DVID register pairs are
' matched against 32-row tables to choose between slider mode and advanced mode. Phase-count
' selections add or subtract scale factors from the per-phase index registers. CheckKxActual
' range-checks an actual Kx index and builds a warning whose label comes from the control's own
' name.
Partial Public Class SierraNonLinearControl

''' <summary>
''' Loop A DVID mode detection. Slider mode is chosen only if both the up and down register pairs
''' appear in the tables; the first matching row becomes the slider position.
''' </summary>
Private Sub Action_35_2A()
    Dim LP0_DVID_K_UP As Integer
    Dim LP0_K_DVID_ESR_UP As Integer
    Dim LP0_DVID_K_DN As Integer
    Dim LP0_K_DVID_ESR_DN As Integer

    LP0_DVID_K_UP = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_DVID_K_UP)
    LP0_K_DVID_ESR_UP = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_K_DVID_ESR_UP)
    LP0_DVID_K_DN = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_DVID_K_DN)
    LP0_K_DVID_ESR_DN = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_K_DVID_ESR_DN)

    Dim overshootTable1(,) As Single = {
        {46, 0},
        {47, 1},
        {48, 2},
        {49, 3},
        {50, 4},
        {51, 5},
        {52, 6},
        {53, 7},
        {54, 8},
        {54, 8},
        {55, 8},
        {55, 8},
        {56, 8},
        {56, 8},
        {57, 8},
        {57, 8},
        {58, 8},
        {59, 9},
        {60, 9},
        {61, 9},
        {63, 10},
        {0, 10},
        {1, 10},
        {2, 11},
        {4, 11},
        {7, 11},
        {10, 12},
        {13, 12},
        {16, 12},
        {19, 13},
        {22, 13},
        {25, 14}
    }

    Dim undershootTable1(,) As Single = {
        {32, 0},
        {32, 0},
        {32, 0},
        {32, 0},
        {32, 1},
        {32, 1},
        {32, 1},
        {32, 1},
        {32, 2},
        {34, 2},
        {36, 2},
        {38, 2},
        {40, 3},
        {42, 3},
        {44, 3},
        {46, 3},
        {48, 4},
        {48, 4},
        {49, 4},
        {50, 5},
        {50, 5},
        {51, 5},
        {52, 6},
        {52, 6},
        {53, 6},
        {54, 7},
        {54, 7},
        {55, 7},
        {56, 8},
        {56, 8},
        {57, 8},
        {58, 9}
    }

    Dim i As Integer
    Dim overshootVal As Integer
    Dim undershootVal As Integer
    Dim oUnlock As Boolean = False
    Dim uUnlock As Boolean = False

    ' Where rows repeat, for example {54, 8} at 8 and 9, Exit For keeps the lower index, so the
    ' higher duplicate is never selected.
    For i = 0 To 31
        If overshootTable1(i, 0) = LP0_DVID_K_UP AndAlso overshootTable1(i, 1) = LP0_K_DVID_ESR_UP Then
            oUnlock = True
            overshootVal = i
            Exit For
        End If
    Next

    For i = 0 To 31
        If undershootTable1(i, 0) = LP0_DVID_K_DN AndAlso undershootTable1(i, 1) = LP0_K_DVID_ESR_DN Then
            uUnlock = True
            undershootVal = i
            Exit For
        End If
    Next

    If oUnlock = True And uUnlock = True Then
        chkLoopADvidAdvancedSettings.Checked = False
        pnlLoopAOvershootTracker.Visible = True
        pnlLoopAUndershootTracker.Visible = True
        pnlLoopAOvershootGain.Enabled = False
        pnlLoopAUndershootGain.Enabled = False
        ' Setting Value in code raises no Scroll event, so the gain fields read from the registers
        ' are not overwritten by slider-table values.
        trkLoopADvidOvershoot.Value = overshootVal
        trkLoopADvidUndershoot.Value = undershootVal

    Else
        chkLoopADvidAdvancedSettings.Checked = True
        pnlLoopAOvershootTracker.Visible = False
        pnlLoopAUndershootTracker.Visible = False
        pnlLoopAOvershootGain.Enabled = True
        pnlLoopAUndershootGain.Enabled = True
    End If
End Sub

''' <summary>
''' Loop B version using the LP1 registers. Matching only one of its two pairs still puts it in
''' advanced mode.
''' </summary>
Private Sub Action_35_2B()
    Dim LP1_DVID_K_UP As Integer
    Dim LP1_K_DVID_ESR_UP As Integer
    Dim LP1_DVID_K_DN As Integer
    Dim LP1_K_DVID_ESR_DN As Integer

    LP1_DVID_K_UP = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_DVID_K_UP)
    LP1_K_DVID_ESR_UP = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_K_DVID_ESR_UP)
    LP1_DVID_K_DN = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_DVID_K_DN)
    LP1_K_DVID_ESR_DN = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_K_DVID_ESR_DN)

    Dim overshootTable1(,) As Single = {
        {46, 0},
        {47, 1},
        {48, 2},
        {49, 3},
        {50, 4},
        {51, 5},
        {52, 6},
        {53, 7},
        {54, 8},
        {54, 8},
        {55, 8},
        {55, 8},
        {56, 8},
        {56, 8},
        {57, 8},
        {57, 8},
        {58, 8},
        {59, 9},
        {60, 9},
        {61, 9},
        {63, 10},
        {0, 10},
        {1, 10},
        {2, 11},
        {4, 11},
        {7, 11},
        {10, 12},
        {13, 12},
        {16, 12},
        {19, 13},
        {22, 13},
        {25, 14}
    }

    Dim undershootTable1(,) As Single = {
        {32, 0},
        {32, 0},
        {32, 0},
        {32, 0},
        {32, 1},
        {32, 1},
        {32, 1},
        {32, 1},
        {32, 2},
        {34, 2},
        {36, 2},
        {38, 2},
        {40, 3},
        {42, 3},
        {44, 3},
        {46, 3},
        {48, 4},
        {48, 4},
        {49, 4},
        {50, 5},
        {50, 5},
        {51, 5},
        {52, 6},
        {52, 6},
        {53, 6},
        {54, 7},
        {54, 7},
        {55, 7},
        {56, 8},
        {56, 8},
        {57, 8},
        {58, 9}
    }

    Dim i As Integer
    Dim overshootVal As Integer
    Dim undershootVal As Integer
    Dim oUnlock As Boolean = False
    Dim uUnlock As Boolean = False


    For i = 0 To 31
        If overshootTable1(i, 0) = LP1_DVID_K_UP AndAlso overshootTable1(i, 1) = LP1_K_DVID_ESR_UP Then
            oUnlock = True
            overshootVal = i
            Exit For
        End If
    Next

    For i = 0 To 31
        If undershootTable1(i, 0) = LP1_DVID_K_DN AndAlso undershootTable1(i, 1) = LP1_K_DVID_ESR_DN Then
            uUnlock = True
            undershootVal = i
            Exit For
        End If
    Next

    If oUnlock = True And uUnlock = True Then
        chkLoopBDvidAdvancedSettings.Checked = False
        pnlLoopBOvershootTracker.Visible = True
        pnlLoopBUndershootTracker.Visible = True
        pnlLoopBOvershootGain.Enabled = False
        pnlLoopBUnderShootGain.Enabled = False
        trkLoopBDvidOvershoot.Value = overshootVal
        trkLoopBDvidUndershoot.Value = undershootVal


    Else
        chkLoopBDvidAdvancedSettings.Checked = True
        pnlLoopBOvershootTracker.Visible = False
        pnlLoopBUndershootTracker.Visible = False
        pnlLoopBOvershootGain.Enabled = True
        pnlLoopBUnderShootGain.Enabled = True
    End If

End Sub

''' <summary>
''' ATR Kp for loop A: steady state is KP_AVP_INDEX_1PH plus sfSQRTN, and actual adds
''' nudLoopAAtrKpDelta. The phase count is SelectedIndex + 1, so the first entry means one phase.
''' </summary>
Private Sub Action_34_1A()  'ATR PHASE
    Dim indx As Integer
    Dim sfSQRTN As Integer
    Dim LP0_PID_NPH_SCALE_STRENGTH As Integer
    Dim LP0_KP_AVP_INDEX_1PH As Integer

    indx = cboLoopAAtrPhaseCount.SelectedIndex + 1
    LP0_PID_NPH_SCALE_STRENGTH = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_PID_NPH_SCALE_STRENGTH)
    sfSQRTN = CalculateSF_SQRTN(LP0_PID_NPH_SCALE_STRENGTH, indx)

    LP0_KP_AVP_INDEX_1PH = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_KP_AVP_INDEX_1PH)
    txtLoopAAtrKpSteadyState.Text = (LP0_KP_AVP_INDEX_1PH + sfSQRTN).ToString
    txtLoopAAtrKpActual.Text = (nudLoopAAtrKpDelta.Value + LP0_KP_AVP_INDEX_1PH + sfSQRTN).ToString
End Sub

Private Sub Action_34_1B()  'ATR PHASE
    Dim indx As Integer
    Dim sfSQRTN As Integer
    Dim LP1_PID_NPH_SCALE_STRENGTH As Integer
    Dim LP1_KP_AVP_INDEX_1PH As Integer

    indx = cboLoopBAtrPhaseCount.SelectedIndex + 1
    LP1_PID_NPH_SCALE_STRENGTH = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_PID_NPH_SCALE_STRENGTH)
    sfSQRTN = CalculateSF_SQRTN(LP1_PID_NPH_SCALE_STRENGTH, indx)

    LP1_KP_AVP_INDEX_1PH = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_KP_AVP_INDEX_1PH)
    txtLoopBAtrKpSteadyState.Text = (LP1_KP_AVP_INDEX_1PH + sfSQRTN).ToString
    txtLoopBAtrKpActual.Text = (nudLoopBAtrKpDelta.Value + LP1_KP_AVP_INDEX_1PH + sfSQRTN).ToString
End Sub

''' <summary>
''' FATR steady states for loop A: Kp minus sfSQRTN, Kd minus sfN, and Kfp1 and Kfp2 plus sfSQRTN.
''' Integer results are put into Text by implicit conversion.
''' </summary>
Private Sub Action_37_4A()  'FATR Phase Settings
    Dim indx As Integer
    Dim sfSQRTN As Integer
    Dim sfN As Integer
    Dim LP0_PID_NPH_SCALE_STRENGTH As Integer
    Dim LP0_KP_INDEX_1PH As Integer
    Dim LP0_KD_INDEX_1PH As Integer
    Dim LP0_KFP1_INDEX_1PH As Integer
    Dim LP0_KFP2_INDEX_1PH As Integer

    indx = cboLoopAFatrPhaseCount.SelectedIndex + 1
    LP0_PID_NPH_SCALE_STRENGTH = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_PID_NPH_SCALE_STRENGTH)
    sfSQRTN = CalculateSF_SQRTN(LP0_PID_NPH_SCALE_STRENGTH, indx)
    sfN = CalculateSF_N(LP0_PID_NPH_SCALE_STRENGTH, indx)

    LP0_KP_INDEX_1PH = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_KP_INDEX_1PH)
    txtLoopAFatrKpSteadyState.Text = (LP0_KP_INDEX_1PH - sfSQRTN)
    LP0_KD_INDEX_1PH = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_KD_INDEX_1PH)
    txtLoopAFatrKdSteadyState.Text = (LP0_KD_INDEX_1PH - sfN)
    LP0_KFP1_INDEX_1PH = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_KFP1_INDEX_1PH)
    txtLoopAFatrKfp1SteadyState.Text = (LP0_KFP1_INDEX_1PH + sfSQRTN)
    LP0_KFP2_INDEX_1PH = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_KFP2_INDEX_1PH)
    txtLoopAFatrKfp2SteadyState.Text = (LP0_KFP2_INDEX_1PH + sfSQRTN)

End Sub

    ''' <summary>
    ''' Loop B FATR steady states. The arithmetic is the same as Action_37_4A, using the LP1
    ''' registers and explicit CStr conversion. Example: KP 20, KD 15 and scale factors 2 (SQRTN)
    ''' and 4 (N) give Kp 18 and Kd 11.
    ''' </summary>
    Private Sub Action_37_4B()
        Dim PhaseCount As Integer = cboLoopBFatrPhaseCount.SelectedIndex + 1

        Dim N As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_PID_NPH_SCALE_STRENGTH)
        Dim _SF_SQRTN As Integer = CalculateSF_SQRTN(N, PhaseCount)
        Dim _SF_N As Integer = CalculateSF_N(N, PhaseCount)

        Dim _KP As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_KP_INDEX_1PH)
        txtLoopBFatrKpSteadyState.Text = CStr(_KP - _SF_SQRTN)
        Dim _KD As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_KD_INDEX_1PH)
        txtLoopBFatrKdSteadyState.Text = CStr(_KD - _SF_N)
        Dim _KFP1 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_KFP1_INDEX_1PH)
        txtLoopBFatrKfp1SteadyState.Text = CStr(_KFP1 + _SF_SQRTN)
        Dim _KFP2 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_KFP2_INDEX_1PH)
        txtLoopBFatrKfp2SteadyState.Text = CStr(_KFP2 + _SF_SQRTN)
    End Sub

    ''' <summary>
    ''' Warns when an actual Kx index lies outside Min..Max. Both bounds are allowed, so a value
    ''' equal to Min or Max passes. The nud is passed ByRef but is never reassigned.
    ''' </summary>
    Private Sub CheckKxActual(ByRef nud As NumericUpDown, ByVal KxActual As Integer, ByVal Min As Integer, ByVal Max As Integer)
        If KxActual < Min Or KxActual > Max Then
            ' The label is the part of the control name from the first "K" up to the last "Delta".
            ' For nudLoopAAtrKpDelta that is "Kp", giving "Actual Kp should be between …". A name
            ' with no uppercase K before "Delta" makes the length negative, and Substring throws.
            SetWarning(nud, "Actual " & nud.Name.Substring(nud.Name.IndexOf("K"), nud.Name.LastIndexOf("Delta") - nud.Name.IndexOf("K")) & " should be between " & Min & " and " & Max)
        Else
            ' In range, the same control gets an empty message.
            SetWarning(nud, "")
        End If
    End Sub

End Class
