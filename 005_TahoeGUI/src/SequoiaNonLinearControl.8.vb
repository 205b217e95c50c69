Imports System.Math

Partial Public Class SequoiaNonLinearControl
    Inherits System.Windows.Forms.Form


''' <summary>
''' trackerValue indexes the 32 rows directly, so any value outside 0 to 31 throws
''' IndexOutOfRangeException. Position 12 gives 1.0 and 1.0, the pair the default button sets.
''' </summary>
Private Sub GetOvershootValues(ByRef trackerValue As Integer, ByRef CompGain As Single, ByRef GainAdjust As Single)
    'Gain Comp, Gain Adjust
    Dim TrackerList(,) As Single = {
        {-0.25, 0.0},
        {-0.125, 0.125},
        {0.0, 0.25},
        {0.125, 0.375},
        {0.25, 0.5},
        {0.375, 0.625},
        {0.5, 0.75},
        {0.625, 0.875},
        {0.75, 1.0},
        {0.75, 1.0},
        {0.875, 1.0},
        {0.875, 1.0},
        {1.0, 1.0},
        {1.0, 1.0},
        {1.125, 1.0},
        {1.125, 1.0},
        {1.25, 1.0},
        {1.375, 1.125},
        {1.5, 1.125},
        {1.625, 1.125},
        {1.875, 1.25},
        {2.0, 1.25},
        {2.125, 1.25},
        {2.25, 1.375},
        {2.5, 1.375},
        {2.875, 1.375},
        {3.25, 1.5},
        {3.625, 1.5},
        {4.0, 1.5},
        {4.375, 1.625},
        {4.75, 1.625},
        {5.125, 1.75}
       }
    CompGain = TrackerList(trackerValue, 0)
    GainAdjust = TrackerList(trackerValue, 1)
End Sub

''' <summary>
''' Same contract as GetOvershootValues. Position 16 gives 0.0 and 0.5, the pair the default button
''' sets.
''' </summary>
Private Sub GetUndershootValues(ByRef trackerValue As Integer, ByRef CompGain As Single, ByRef GainAdjust As Single)
    'Gain Comp, Gain Adjust
    Dim TrackerList(,) As Single = {
        {-2.0, 0.0},
        {-2.0, 0.0},
        {-2.0, 0.0},
        {-2.0, 0.0},
        {-2.0, 0.125},
        {-2.0, 0.125},
        {-2.0, 0.125},
        {-2.0, 0.125},
        {-2.0, 0.25},
        {-1.75, 0.25},
        {-1.5, 0.25},
        {-1.25, 0.25},
        {-1.0, 0.375},
        {-0.75, 0.375},
        {-0.5, 0.375},
        {-0.25, 0.375},
        {0.0, 0.5},
        {0.0, 0.5},
        {0.125, 0.5},
        {0.25, 0.625},
        {0.25, 0.625},
        {0.375, 0.625},
        {0.5, 0.75},
        {0.5, 0.75},
        {0.625, 0.75},
        {0.75, 0.875},
        {0.75, 0.875},
        {0.875, 0.875},
        {1.0, 1.0},
        {1.0, 1.0},
        {1.125, 1.0},
        {1.25, 1.125}
        }
    CompGain = TrackerList(trackerValue, 0)
    GainAdjust = TrackerList(trackerValue, 1)
End Sub
''' <summary>
''' Reads loop 0's voltage-step gain registers and decides whether the screen shows the sliders or
''' the advanced gain boxes.
''' </summary>
Private Sub Action_35_2A()
    Dim LP0_DVID_K_UP As Integer
    Dim LP0_K_DVID_ESR_UP As Integer
    Dim LP0_DVID_K_DN As Integer
    Dim LP0_K_DVID_ESR_DN As Integer

    LP0_DVID_K_UP = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_DVID_K_UP)
    LP0_K_DVID_ESR_UP = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_K_DVID_ESR_UP)
    LP0_DVID_K_DN = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_DVID_K_DN)
    LP0_K_DVID_ESR_DN = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_K_DVID_ESR_DN)

    ' Row i is the register pair for slider position i and mirrors row i of GetOvershootValues.
    ' The first column is CompGain * 8 + 48 wrapped into 0..63, and the second is GainAdjust * 8.
    ' For example, row 21 is 2.0 * 8 + 48 = 64, which wraps to 0, and 1.25 * 8 = 10. Change both
    ' tables together.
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

    ' This uses the same encoding against GetUndershootValues. Row 0 is -2.0 * 8 + 48 = 32 with 0
    ' * 8 = 0. Row 31 is 1.25 * 8 + 48 = 58 with 1.125 * 8 = 9.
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

    ' The first matching row wins. A pair shared by several rows (rows 8 and 9 are both 54, 8)
    ' always maps to the lowest position. The slider can therefore come back on a different stop
    ' than the one chosen, but with identical gains.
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

    ' Sliders are shown only when both register pairs land exactly on a table row. Any other pair
    ' switches the screen to advanced mode and leaves the slider positions untouched.
    If oUnlock = True And uUnlock = True Then
        chkLoopADvidAdvancedSettings.Checked = False
        pnlLoopAOvershootTracker.Visible = True
        pnlLoopAUndershootTracker.Visible = True
        pnlLoopAOvershootGain.Enabled = False
        pnlLoopAUndershootGain.Enabled = False
        ' Setting TrackBar.Value from code does not raise Scroll. The gain boxes therefore keep
        ' the values already loaded rather than being rewritten from GetOvershootValues and
        ' GetUndershootValues.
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
''' Loop 1 counterpart of Action_35_2A. Its tables must stay identical to that method's.
''' </summary>
Private Sub Action_35_2B()
    Dim LP1_DVID_K_UP As Integer
    Dim LP1_K_DVID_ESR_UP As Integer
    Dim LP1_DVID_K_DN As Integer
    Dim LP1_K_DVID_ESR_DN As Integer

    LP1_DVID_K_UP = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_DVID_K_UP)
    LP1_K_DVID_ESR_UP = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_K_DVID_ESR_UP)
    LP1_DVID_K_DN = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_DVID_K_DN)
    LP1_K_DVID_ESR_DN = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_K_DVID_ESR_DN)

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

Private Sub cboLoopAATRPhaseCount_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopAAtrPhaseCount.SelectedIndexChanged
    ' Changes made while FormLoaded is False do not recalculate or read registers.
    If FormLoaded = True Then
        Action_34_1A()
    End If
End Sub

Private Sub cboLoopBATRPhaseCount_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopBAtrPhaseCount.SelectedIndexChanged
    If FormLoaded = True Then
        Action_34_1B()
    End If
End Sub

Private Sub cboLoopAFatrPhaseCount_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopAFatrPhaseCount.SelectedIndexChanged
    ' Unlike the ATR phase-count handlers, this one does not check FormLoaded. Any index change
    ' reads the registers, including changes made before loading finishes.
    Action_37_4A()
End Sub

Private Sub cboLoopBFatrPhaseCount_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopBFatrPhaseCount.SelectedIndexChanged
    Action_37_4B()
End Sub

Private Sub btnLoopADVIDDefaultDVIDSetting_Click(sender As Object, e As EventArgs) Handles btnLoopADefaultDvidSetting.Click
    ' Positions 12 and 16 are the rows whose gains equal the values set below. Assigning Value
    ' raises no Scroll event, so those gains are set explicitly.
    trkLoopADvidOvershoot.Value = 12
    trkLoopADvidUndershoot.Value = 16

    SetValue(Me.nudLoopADvidOvershootCurrentGain, 1)
    SetValue(Me.nudLoopADvidOvershootVoltageGain, 1)
    SetValue(Me.nudLoopADvidUndershootCurrentGain, 0)
    SetValue(Me.nudLoopADvidUndershootVoltageGain, 0.5)
    UpdateLoopACompensationIndex()

    ' All four step offsets and durations return to 0 as part of the default.
    SetValue(Me.nudLoopADvidPositiveStepVoffsetDuration, 0)
    SetValue(Me.nudLoopADvidPositiveStepVoffset, 0)
    SetValue(Me.nudLoopADvidNegativeStepVoffsetDuration, 0)
    SetValue(Me.nudLoopADvidNegativeStepVoffset, 0)

    MsgBox("Please note that the compensation is set based on your output model.", MsgBoxStyle.Information)

    btnWrite.Text = "Write to device*"
End Sub

Private Sub btnLoopBDVIDDefaultDVIDSetting_Click(sender As Object, e As EventArgs) Handles btnLoopBDefaultDvidSetting.Click
    trkLoopBDvidOvershoot.Value = 12
    trkLoopBDvidUndershoot.Value = 16

    SetValue(Me.nudLoopBDvidOvershootCurrentGain, 1)
    SetValue(Me.nudLoopBDvidOvershootVoltageGain, 1)
    SetValue(Me.nudLoopBDvidUndershootCurrentGain, 0)
    SetValue(Me.nudLoopBDvidUndershootVoltageGain, 0.5)
    UpdateLoopBCompensationIndex()

    SetValue(Me.nudLoopBDvidPositiveStepVoffsetDuration, 0)
    SetValue(Me.nudLoopBDvidPositiveStepVoffset, 0)
    SetValue(Me.nudLoopBDvidNegativeStepVoffsetDuration, 0)
    SetValue(Me.nudLoopBDvidNegativeStepVoffset, 0)

    MsgBox("Please note that the compensation is set based on your output model.", MsgBoxStyle.Information)

    btnWrite.Text = "Write to device*"
End Sub

Private Sub trkLoopADVIDOvershoot_Scroll(sender As Object, e As EventArgs) Handles trkLoopADvidOvershoot.Scroll
    ' This acts only after loading and in slider mode. In advanced mode the gain boxes are edited
    ' directly and the slider position is ignored.
    If FormLoaded = True And chkLoopADvidAdvancedSettings.Checked = False Then
        Dim trackerValue As Integer = trkLoopADvidOvershoot.Value
        Dim CompGain As Single = 0.0
        Dim GainAdjust As Single = 0.0
        GetOvershootValues(trackerValue, CompGain, GainAdjust)
        SetValue(Me.nudLoopADvidOvershootCurrentGain, CompGain)
        SetValue(Me.nudLoopADvidOvershootVoltageGain, GainAdjust)
    End If
End Sub

Private Sub trkLoopBDVIDOvershoot_Scroll(sender As Object, e As EventArgs) Handles trkLoopBDvidOvershoot.Scroll
    If FormLoaded = True And chkLoopBDvidAdvancedSettings.Checked = False Then
        Dim trackerValue As Integer = trkLoopBDvidOvershoot.Value
        Dim CompGain As Single = 0.0
        Dim GainAdjust As Single = 0.0
        GetOvershootValues(trackerValue, CompGain, GainAdjust)
        SetValue(Me.nudLoopBDvidOvershootCurrentGain, CompGain)
        SetValue(Me.nudLoopBDvidOvershootVoltageGain, GainAdjust)
    End If
    btnWrite.Text = "Write to device*"
End Sub

Private Sub trkLoopADVIDUndershoot_Scroll(sender As Object, e As EventArgs) Handles trkLoopADvidUndershoot.Scroll
    If FormLoaded = True And chkLoopADvidAdvancedSettings.Checked = False Then
        Dim trackerValue As Integer = trkLoopADvidUndershoot.Value
        Dim CompGain As Single = 0.0
        Dim GainAdjust As Single = 0.0
        GetUndershootValues(trackerValue, CompGain, GainAdjust)
        SetValue(Me.nudLoopADvidUndershootCurrentGain, CompGain)
        SetValue(Me.nudLoopADvidUndershootVoltageGain, GainAdjust)
    End If
    btnWrite.Text = "Write to device*"
End Sub

Private Sub trkLoopBDVIDUndershoot_Scroll(sender As Object, e As EventArgs) Handles trkLoopBDvidUndershoot.Scroll
    If FormLoaded = True And chkLoopBDvidAdvancedSettings.Checked = False Then
        Dim trackerValue As Integer = trkLoopBDvidUndershoot.Value
        Dim CompGain As Single = 0.0
        Dim GainAdjust As Single = 0.0
        GetUndershootValues(trackerValue, CompGain, GainAdjust)
        SetValue(Me.nudLoopBDvidUndershootCurrentGain, CompGain)
        SetValue(Me.nudLoopBDvidUndershootVoltageGain, GainAdjust)
    End If
End Sub

''' <summary>
''' Recomputes the ATR Kp text boxes for the selected phase count from the current register values.
''' </summary>
Private Sub Action_34_1A()  'ATR PHASE
    Dim indx As Integer
    Dim sfSQRTN As Integer
    Dim LP0_PID_NPH_SCALE_STRENGTH As Integer
    Dim LP0_KP_AVP_INDEX_1PH As Integer

    ' SelectedIndex 0 stands for one phase, so indx is the phase count. With nothing selected,
    ' indx is 0.
    indx = cboLoopAAtrPhaseCount.SelectedIndex + 1
    LP0_PID_NPH_SCALE_STRENGTH = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PID_NPH_SCALE_STRENGTH)
    sfSQRTN = CalculateSF_SQRTN(LP0_PID_NPH_SCALE_STRENGTH, indx)

    LP0_KP_AVP_INDEX_1PH = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_KP_AVP_INDEX_1PH)
    ' Steady state is the one-phase register plus the phase scaling, and actual adds the user
    ' delta. Register 10, scaling 2 and delta 3 give 12 and 15.
    txtLoopAAtrKpSteadyState.Text = (LP0_KP_AVP_INDEX_1PH + sfSQRTN).ToString
    txtLoopAAtrKpActual.Text = (nudLoopAAtrKpDelta.Value + LP0_KP_AVP_INDEX_1PH + sfSQRTN).ToString
End Sub

Private Sub Action_34_1B()  'ATR PHASE
    Dim indx As Integer
    Dim sfSQRTN As Integer
    Dim LP1_PID_NPH_SCALE_STRENGTH As Integer
    Dim LP1_KP_AVP_INDEX_1PH As Integer

    indx = cboLoopBAtrPhaseCount.SelectedIndex + 1
    LP1_PID_NPH_SCALE_STRENGTH = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PID_NPH_SCALE_STRENGTH)
    sfSQRTN = CalculateSF_SQRTN(LP1_PID_NPH_SCALE_STRENGTH, indx)

    LP1_KP_AVP_INDEX_1PH = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_KP_AVP_INDEX_1PH)
    txtLoopBAtrKpSteadyState.Text = (LP1_KP_AVP_INDEX_1PH + sfSQRTN).ToString
    txtLoopBAtrKpActual.Text = (nudLoopBAtrKpDelta.Value + LP1_KP_AVP_INDEX_1PH + sfSQRTN).ToString
End Sub

Private Sub btnLoopADisableFatr_Click(sender As Object, e As EventArgs) Handles btnLoopADisableFatr.Click
    ' The button caption holds the toggle state. Changing either caption string without changing
    ' this comparison leaves the button stuck on one branch.
    If btnLoopADisableFatr.Text = "Disable FATR Behavior" Then
        ' Disable FATR Behavior button
        LoopADisabledAtrh = cboLoopAFatrDisabledAtrh.SelectedIndex
        LoopADisabledAtrl = cboLoopAFatrDisabledAtrl.SelectedIndex
        LoopADisabledAutoPhasing = cboLoopAFatrDisabledAutoPhasing.SelectedIndex
        LoopASwitchIbal = cboLoopAFatrSwitchIbal.SelectedIndex
        LoopAAdjustPidSwitch = cboLoopAFatrAdjustPid.SelectedIndex
        cboLoopAFatrDisabledAtrh.SelectedIndex = 0
        cboLoopAFatrDisabledAtrl.SelectedIndex = 0
        cboLoopAFatrDisabledAutoPhasing.SelectedIndex = 0
        cboLoopAFatrSwitchIbal.SelectedIndex = 0
        cboLoopAFatrAdjustPid.SelectedIndex = 0

        btnLoopADisableFatr.Text = "Restore FATR Behavior"
    Else
        ' Enable FATR Behavior button
        cboLoopAFatrDisabledAtrh.SelectedIndex = LoopADisabledAtrh
        cboLoopAFatrDisabledAtrl.SelectedIndex = LoopADisabledAtrl
        cboLoopAFatrDisabledAutoPhasing.SelectedIndex = LoopADisabledAutoPhasing
        cboLoopAFatrSwitchIbal.SelectedIndex = LoopASwitchIbal
        cboLoopAFatrAdjustPid.SelectedIndex = LoopAAdjustPidSwitch

        btnLoopADisableFatr.Text = "Disable FATR Behavior"
    End If
    btnWrite.Text = "Write to device*"
End Sub
Private Sub btnLoopBDisableFatr_Click(sender As Object, e As EventArgs) Handles btnLoopBDisableFatr.Click
    ' Same caption-driven toggle as loop A, saving into the LoopB fields.
    If btnLoopBDisableFatr.Text = "Disable FATR Behavior" Then
        ' Disable FATR Behavior button
        LoopBDisabledAtrh = cboLoopBFatrDisabledAtrh.SelectedIndex
        LoopBDisabledAtrl = cboLoopBFatrDisabledAtrl.SelectedIndex
        LoopBDisabledAutoPhasing = cboLoopBFatrDisabledAutoPhasing.SelectedIndex
        LoopBSwitchIbal = cboLoopBFatrSwitchIbal.SelectedIndex
        LoopBAdjustPidSwitch = cboLoopBFatrAdjustPid.SelectedIndex
        cboLoopBFatrDisabledAtrh.SelectedIndex = 0
        cboLoopBFatrDisabledAtrl.SelectedIndex = 0
        cboLoopBFatrDisabledAutoPhasing.SelectedIndex = 0
        cboLoopBFatrSwitchIbal.SelectedIndex = 0
        cboLoopBFatrAdjustPid.SelectedIndex = 0

        btnLoopBDisableFatr.Text = "Restore FATR Behavior"
    Else
        ' Enable FATR Behavior button
        cboLoopBFatrDisabledAtrh.SelectedIndex = LoopBDisabledAtrh
        cboLoopBFatrDisabledAtrl.SelectedIndex = LoopBDisabledAtrl
        cboLoopBFatrDisabledAutoPhasing.SelectedIndex = LoopBDisabledAutoPhasing
        cboLoopBFatrSwitchIbal.SelectedIndex = LoopBSwitchIbal
        cboLoopBFatrAdjustPid.SelectedIndex = LoopBAdjustPidSwitch

        btnLoopBDisableFatr.Text = "Disable FATR Behavior"
    End If
    btnWrite.Text = "Write to device*"
End Sub

''' <summary>
''' Recomputes the FATR steady-state index boxes for the selected phase count from the current
''' register values.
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

    ' As in Action_34_1A, indx is the selected phase count, one-based.
    indx = cboLoopAFatrPhaseCount.SelectedIndex + 1
    LP0_PID_NPH_SCALE_STRENGTH = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PID_NPH_SCALE_STRENGTH)
    sfSQRTN = CalculateSF_SQRTN(LP0_PID_NPH_SCALE_STRENGTH, indx)
    sfN = CalculateSF_N(LP0_PID_NPH_SCALE_STRENGTH, indx)

    LP0_KP_INDEX_1PH = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_KP_INDEX_1PH)
    ' Kp and Kd have their scaling subtracted, while Kfp1 and Kfp2 have it added. Kd uses
    ' CalculateSF_N rather than CalculateSF_SQRTN. The Integer results reach Text through implicit
    ' conversion.
    txtLoopAFatrKpSteadyState.Text = (LP0_KP_INDEX_1PH - sfSQRTN)
    LP0_KD_INDEX_1PH = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_KD_INDEX_1PH)
    txtLoopAFatrKdSteadyState.Text = (LP0_KD_INDEX_1PH - sfN)
    LP0_KFP1_INDEX_1PH = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_KFP1_INDEX_1PH)
    txtLoopAFatrKfp1SteadyState.Text = (LP0_KFP1_INDEX_1PH + sfSQRTN)
    LP0_KFP2_INDEX_1PH = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_KFP2_INDEX_1PH)
    txtLoopAFatrKfp2SteadyState.Text = (LP0_KFP2_INDEX_1PH + sfSQRTN)

End Sub


    Private Sub Action_37_4B()
        ' Item 0 means one phase. With no item selected, SelectedIndex is -1, so this passes zero
        ' phases.
        Dim PhaseCount As Integer = cboLoopBFatrPhaseCount.SelectedIndex + 1

        ' This strength value and the phase count together give both scale factors, so read it
        ' before computing them.
        Dim N As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PID_NPH_SCALE_STRENGTH)
        Dim _SF_SQRTN As Integer = CalculateSF_SQRTN(N, PhaseCount)
        Dim _SF_N As Integer = CalculateSF_N(N, PhaseCount)

        Dim _KP As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_KP_INDEX_1PH)
        ' Steady-state gains are the single-phase indices shifted by the phase scale factors: Kp
        ' and Kd go down, Kfp1 and Kfp2 go up. For example, Kp index 20 with _SF_SQRTN 3 shows 17.
        txtLoopBFatrKpSteadyState.Text = CStr(_KP - _SF_SQRTN)
        Dim _KD As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_KD_INDEX_1PH)
        txtLoopBFatrKdSteadyState.Text = CStr(_KD - _SF_N)
        Dim _KFP1 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_KFP1_INDEX_1PH)
        txtLoopBFatrKfp1SteadyState.Text = CStr(_KFP1 + _SF_SQRTN)
        Dim _KFP2 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_KFP2_INDEX_1PH)
        txtLoopBFatrKfp2SteadyState.Text = CStr(_KFP2 + _SF_SQRTN)
    End Sub

    Private Sub UpdateLoopACompensationIndex()

        ' These reads sit outside the Try, so a bad group or device index is not reported by the
        ' load-model message below.
        Dim N1 As Single = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank1Ncap
        Dim RC1 As Single = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank1RC1
        Dim C1 As Single = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank1C1

        Dim N2 As Single = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank2Ncap
        Dim RC2 As Single = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank2RC1
        Dim C2 As Single = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank2C1

        Dim N3 As Single = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank3Ncap
        Dim RC3 As Single = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank3RC1
        Dim C3 As Single = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank3C1

        Dim N4 As Single = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank4Ncap
        Dim RC4 As Single = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank4RC1
        Dim C4 As Single = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank4C1

        Try
            ' Single and Double division by zero gives Infinity or NaN instead of throwing.
            ' Whether the message appears for a zero count or capacitance depends on SetValue
            ' rejecting that value.
            Dim ESR As Single = (N1 * RC1 * C1 * C1 + N2 * RC2 * C2 * C2 + N3 * RC3 * C3 * C3 + N4 * RC4 * C4 * C4) / Pow(N1 * C1 + N2 * C2 + N3 * C3 + N4 * C4, 2.0)
            Dim SumC As Single = N1 * C1 + N2 * C2 + N3 * C3 + N4 * C4

            ' The index is 4096 / (ESR * SumC * 0.03), rounded half to even. For example, ESR *
            ' SumC = 2 gives 4096 / 0.06 = 68266.67, which rounds to 68267.
            SetValue(nudLoopADvidESRCompensationIndex, CSng(Round(4096 / (ESR * SumC * 0.03), MidpointRounding.ToEven)))
        Catch ex As Exception
            MsgBox("Invalid load model. Number of capacitors should be greater than 1.")
        End Try

    End Sub

    Private Sub UpdateLoopBCompensationIndex()

        Dim N1 As Single = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank1Ncap
        Dim RC1 As Single = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank1RC1
        Dim C1 As Single = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank1C1

        Dim N2 As Single = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank2Ncap
        Dim RC2 As Single = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank2RC1
        Dim C2 As Single = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank2C1

        Dim N3 As Single = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank3Ncap
        Dim RC3 As Single = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank3RC1
        Dim C3 As Single = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank3C1

        Dim N4 As Single = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank4Ncap
        Dim RC4 As Single = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank4RC1
        Dim C4 As Single = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank4C1

        Try
            ' Same formula as loop A. Keep the two in step.
            Dim ESR As Single = (N1 * RC1 * C1 * C1 + N2 * RC2 * C2 * C2 + N3 * RC3 * C3 * C3 + N4 * RC4 * C4 * C4) / Pow(N1 * C1 + N2 * C2 + N3 * C3 + N4 * C4, 2.0)
            Dim SumC As Single = N1 * C1 + N2 * C2 + N3 * C3 + N4 * C4

            SetValue(nudLoopBDvidEsrCompensationIndex, CSng(Round(4096 / (ESR * SumC * 0.03), MidpointRounding.ToEven)))
        Catch ex As Exception
            MsgBox("Invalid load model. Number of capacitors should be greater than 1.")
        End Try

    End Sub

    ''' <summary>
    ''' The range is inclusive at both ends. An empty message clears the warning.
    ''' </summary>
    Private Sub CheckKxActual(ByRef nud As NumericUpDown, ByVal KxActual As Integer, ByVal Min As Integer, ByVal Max As Integer)
        If KxActual < Min Or KxActual > Max Then
            ' The label is cut from the first "K" up to the last "Delta" in the control name, so
            ' "nudKpDeltaX" gives "Kp". A name without both parts, or with "Delta" before "K",
            ' makes Substring throw. This only runs when the value is out of range.
            SetWarning(nud, "Actual " & nud.Name.Substring(nud.Name.IndexOf("K"), nud.Name.LastIndexOf("Delta") - nud.Name.IndexOf("K")) & " should be between " & Min & " and " & Max)
        Else
            SetWarning(nud, "")
        End If
    End Sub

    Private Sub btnLoopAAtrlDefaultHiZSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopAAtrlDefaultHiZSetting.Click
        SetValue(nudLoopAAtrlOnThreshold, 45)
        SetValue(nudLoopAAtrlHysteresis, 10)
        ' These indices are positions in the combo lists, so reordering the items changes the
        ' defaults.
        cboLoopAAtrlMaxOnTime.SelectedIndex = 7
        cboLoopAAtrlMinOffTime.SelectedIndex = 0
        cboLoopAAtrlMinCurrent.SelectedIndex = 2
        cboLoopAAtrlMinTonTime.SelectedIndex = 4

        ' The asterisk flags settings not yet written to the device.
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub btnLoopBAtrlDefaultHiZSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopBAtrlDefaultHiZSetting.Click
        ' Loop B uses the same defaults as loop A. Change both together.
        SetValue(nudLoopBAtrlOnThreshold, 45)
        SetValue(nudLoopBAtrlHysteresis, 10)
        cboLoopBAtrlMaxOnTime.SelectedIndex = 7
        cboLoopBAtrlMinOffTime.SelectedIndex = 0
        cboLoopBAtrlMinCurrent.SelectedIndex = 2
        cboLoopBAtrlMinTonTime.SelectedIndex = 4

        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Call HelpDocuments.LaunchHelpFile(SequoiaHelpDocuments.NonLinearControl)
    End Sub
    ''' <summary>
    ''' 0 selects loop A; the loop B handler passes 1.
    ''' </summary>
    Private Sub lblLoopAEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblLoopAEdit.Click
        frmMain.SequoiaShowVoutSettings(0)
    End Sub

    Private Sub lblLoopBEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblLoopBEdit.Click
        frmMain.SequoiaShowVoutSettings(1)
    End Sub

    ''' <summary>
    ''' Index 0 is the band-pass loadline, the only choice that uses KpAvpF2. Any other index,
    ''' including -1 for no selection, shows the low-pass picture and disables KpAvpF2.
    ''' </summary>
    Private Sub cboLoopALoadline_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopALoadline.SelectedIndexChanged
        If cboLoopALoadline.SelectedIndex = 0 Then
            picLoopAFilter.Image = My.Resources.LoadlineBandPass
            Me.nudLoopAKpAvpF2.Enabled = True
        Else
            picLoopAFilter.Image = My.Resources.LoadlineLowPass
            Me.nudLoopAKpAvpF2.Enabled = False
        End If

        ' An empty message clears any error set by an earlier invalid selection.
        Dim strMessage As String = ""
        If cboLoopALoadline.SelectedIndex = -1 Then
            strMessage = "Select a valid item"
        End If
        SetError(cboLoopALoadline, strMessage)

        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub cboloopBLoadline_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBLoadline.SelectedIndexChanged
        If cboLoopBLoadline.SelectedIndex = 0 Then
            picLoopBFilter.Image = My.Resources.LoadlineBandPass
            Me.nudLoopBKpAvpF2.Enabled = True
        Else
            picLoopBFilter.Image = My.Resources.LoadlineLowPass
            Me.nudLoopBKpAvpF2.Enabled = False
        End If

        Dim strMessage As String = ""
        If cboLoopBLoadline.SelectedIndex = -1 Then
            strMessage = "Select a valid item"
        End If
        SetError(cboLoopBLoadline, strMessage)

        btnWrite.Text = "Write to device*"
    End Sub


End Class
