' Shows derived loop-tuning values on the non-linear control form and handles its default and help
' buttons. Loop B steady-state gains are register values shifted by scale factors computed from a
' strength register and the chosen phase count. Loop A and loop B ESR compensation indexes come
' from a four-bank capacitor load model stored on the selected device. Every register and model
' read uses SelectedGroupIndex and SelectedDeviceIndex, so both must identify the shown device
' before any of these methods run.
Imports System.Math

Partial Public Class TahoeNonLinearControl
    Inherits System.Windows.Forms.Form

    Private Sub Action_37_4B()
        ' Combo index 0 means one phase, so the list must start at a count of one.
        Dim PhaseCount As Integer = cboLoopBFatrPhaseCount.SelectedIndex + 1

        Dim N As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_PID_NPH_SCALE_STRENGTH)
        ' Both scale factors depend on N and PhaseCount, so changing either register or the phase
        ' selection changes all four displayed gains.
        Dim _SF_SQRTN As Integer = CalculateSF_SQRTN(N, PhaseCount)
        Dim _SF_N As Integer = CalculateSF_N(N, PhaseCount)

        Dim _KP As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_KP_INDEX_1PH)
        ' Kp and Kd subtract their factors while Kfp1 and Kfp2 add SF_SQRTN; for example a Kp
        ' register of 20 with SF_SQRTN of 3 shows 17.
        txtLoopBFatrKpSteadyState.Text = CStr(_KP - _SF_SQRTN)
        Dim _KD As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_KD_INDEX_1PH)
        txtLoopBFatrKdSteadyState.Text = CStr(_KD - _SF_N)
        Dim _KFP1 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_KFP1_INDEX_1PH)
        txtLoopBFatrKfp1SteadyState.Text = CStr(_KFP1 + _SF_SQRTN)
        Dim _KFP2 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_KFP2_INDEX_1PH)
        txtLoopBFatrKfp2SteadyState.Text = CStr(_KFP2 + _SF_SQRTN)
    End Sub

    Private Sub UpdateLoopACompensationIndex()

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
            ' ESR is the sum of N·RC·C² over the banks divided by the square of the total
            ' capacitance; a bank with N = 0 adds nothing to either sum.
            Dim ESR As Single = (N1 * RC1 * C1 * C1 + N2 * RC2 * C2 * C2 + N3 * RC3 * C3 * C3 + N4 * RC4 * C4 * C4) / Pow(N1 * C1 + N2 * C2 + N3 * C3 + N4 * C4, 2.0)
            Dim SumC As Single = N1 * C1 + N2 * C2 + N3 * C3 + N4 * C4

            ' Example with one bank N1 = 2, RC1 = 0.01, C1 = 100 and the others zero: ESR = 200 /
            ' 40000 = 0.005 and SumC = 200, so 4096 / (0.005 × 200 × 0.03) = 136533.33, which
            ' rounds to 136533. ToEven rounds exact halves to the even neighbour, so 2.5 becomes
            ' 2.
            SetValue(nudLoopADvidESRCompensationIndex, CSng(Round(4096 / (ESR * SumC * 0.03), MidpointRounding.ToEven)))
        Catch ex As Exception
            ' An exception from the calculation or from SetValue is not passed to the caller; the
            ' user sees this message instead.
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
            ' Same formula as loop A, but it reads the loop B bank properties and writes the loop
            ' B index control.
            Dim ESR As Single = (N1 * RC1 * C1 * C1 + N2 * RC2 * C2 * C2 + N3 * RC3 * C3 * C3 + N4 * RC4 * C4 * C4) / Pow(N1 * C1 + N2 * C2 + N3 * C3 + N4 * C4, 2.0)
            Dim SumC As Single = N1 * C1 + N2 * C2 + N3 * C3 + N4 * C4

            SetValue(nudLoopBDvidEsrCompensationIndex, CSng(Round(4096 / (ESR * SumC * 0.03), MidpointRounding.ToEven)))
        Catch ex As Exception
            MsgBox("Invalid load model. Number of capacitors should be greater than 1.")
        End Try

    End Sub

    Private Sub CheckKxActual(ByRef nud As NumericUpDown, ByVal KxActual As Integer, ByVal Min As Integer, ByVal Max As Integer)
        If KxActual < Min Or KxActual > Max Then
            ' The gain label is cut from the control name, from its first "K" up to its last
            ' "Delta"; for example "nudLoopAKpDelta" yields "Kp". The name must contain a "K"
            ' before a later "Delta", or Substring throws.
            SetWarning(nud, "Actual " & nud.Name.Substring(nud.Name.IndexOf("K"), nud.Name.LastIndexOf("Delta") - nud.Name.IndexOf("K")) & " should be between " & Min & " and " & Max)
        Else
            ' An in-range value passes an empty message in place of any earlier warning text.
            SetWarning(nud, "")
        End If
    End Sub

    Private Sub btnLoopAAtrlDefaultHiZSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopAAtrlDefaultHiZSetting.Click
        SetValue(nudLoopAAtrlOnThreshold, 45)
        SetValue(nudLoopAAtrlHysteresis, 10)
        ' These are list positions, not values, so reordering a combo box's items changes which
        ' setting the default selects.
        cboLoopAAtrlMaxOnTime.SelectedIndex = 7
        cboLoopAAtrlMinOffTime.SelectedIndex = 0
        cboLoopAAtrlMinCurrent.SelectedIndex = 2
        cboLoopAAtrlMinTonTime.SelectedIndex = 4

        ' Only the button caption changes here; the asterisk appears after defaults are applied.
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Uses the same defaults as loop A, so change both handlers together to keep them matching.
    ''' </summary>
    Private Sub btnLoopBAtrlDefaultHiZSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopBAtrlDefaultHiZSetting.Click
        SetValue(nudLoopBAtrlOnThreshold, 45)
        SetValue(nudLoopBAtrlHysteresis, 10)
        cboLoopBAtrlMaxOnTime.SelectedIndex = 7
        cboLoopBAtrlMinOffTime.SelectedIndex = 0
        cboLoopBAtrlMinCurrent.SelectedIndex = 2
        cboLoopBAtrlMinTonTime.SelectedIndex = 4

        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Opens the help document for the non-linear control topic.
        Call HelpDocuments.LaunchHelpFile(TahoeHelpDocuments.NonLinearControl)
    End Sub
End Class
