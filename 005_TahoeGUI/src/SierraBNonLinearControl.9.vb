' Form logic for the non-linear control settings of the device picked by SelectedGroupIndex and
' SelectedDeviceIndex, with separate controls for loop A and loop B. Loop B steady-state gains are
' read from device registers and offset by scale factors that depend on the phase count. Each
' loop's ESR compensation index is derived from the four capacitor banks held in the Board model.
' Other handlers range-check gains, load preset ATRL values, and swap the loadline filter picture.
' Most handlers append "*" to btnWrite's text to show there are edits not yet written.
Imports System.Windows.Forms
Partial Public Class SierraBNonLinearControl
    Inherits System.Windows.Forms.Form

#Region "Pre-Calcuate all the Values in Form Lode to save time for the whole GUI"
    'Power Stage Loop B
    Private Sub Action_37_4B()
        ' Combo index 0 means one phase. With no selection the index is -1, which gives zero
        ' phases.
        Dim Nphase As Integer = cboLoopBFatrPhaseCount.SelectedIndex + 1
        Dim Kpidf As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_PID_NPH_SCALE_STRENGTH)
        ' Both scale factors come from the same register value and phase count and are applied to
        ' the 1-phase register indexes below.
        Dim SF_N_SQRTN As Integer = UtilityModule.CalculateSF_SQRTN(Kpidf, Nphase)
        Dim SF_N As Integer = UtilityModule.CalculateSF_N(Kpidf, Nphase)
        'Kp_mode1_1phase
        Dim Kp As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_KP_INDEX_1PH)
        ' Kp and Kd have a scale factor subtracted, while Kfp1 and Kfp2 have SF_N_SQRTN added. For
        ' example, Kp = 20 with SF_N_SQRTN = 3 shows "17". The Integer result is converted to text
        ' implicitly.
        txtLoopBFatrKpSteadyState.Text = Kp - SF_N_SQRTN
        'Kd_mode1_1 phase
        Dim Kd As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_KD_INDEX_1PH)
        txtLoopBFatrKdSteadyState.Text = Kd - SF_N
        'KfpF1_1phase
        Dim KfpF1 As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_KFP1_INDEX_1PH)
        txtLoopBFatrKfp1SteadyState.Text = KfpF1 + SF_N_SQRTN
        '' Kfp_mode1_1 phase
        Dim KfpF2 As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_KFP2_INDEX_1PH)
        txtLoopBFatrKfp2SteadyState.Text = KfpF2 + SF_N_SQRTN
    End Sub

#End Region


    Private Sub UpdateLoopACompensationIndex()
        ' Bank values come from the Board model rather than from registers, so they reflect
        ' whatever that model currently holds.
        Dim Ncap1 As Single = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank1Ncap
        Dim RC1 As Single = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank1RC1
        Dim Cap1 As Single = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank1C1

        Dim Ncap2 As Single = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank2Ncap
        Dim RC2 As Single = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank2RC1
        Dim Cap2 As Single = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank2C1

        Dim Ncap3 As Single = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank3Ncap
        Dim RC3 As Single = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank3RC1
        Dim Cap3 As Single = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank3C1

        Dim Ncap4 As Single = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank4Ncap
        Dim RC4 As Single = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank4RC1
        Dim Cap4 As Single = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank4C1

        Try
            ' tau is the sum of N·RC·C² divided by (the sum of N·C)². With one bank N=2, RC=1,
            ' C=10 and the rest zero: 200 / 20² = 0.5.
            Dim tau As Single = (Ncap1 * RC1 * Cap1 * Cap1 + Ncap2 * RC2 * Cap2 * Cap2 + Ncap3 * RC3 * Cap3 * Cap3 + Ncap4 * RC4 * Cap4 * Cap4) / Math.Pow(Ncap1 * Cap1 + Ncap2 * Cap2 + Ncap3 * Cap3 + Ncap4 * Cap4, 2) '2^12=4096
            Dim Cterm As Single = Ncap1 * Cap1 + Ncap2 * Cap2 + Ncap3 * Cap3 + Ncap4 * Cap4
            ' Continuing the example: 4096 / (0.5 · 20 · 0.03) = 4096 / 0.3 ≈ 13653.3, which
            ' rounds to 13653.
            UtilityModule.SetValue(nudLoopADvidESRCompensationIndex, Math.Round(4096 / (tau * Cterm * 0.03)))
        Catch ex As Exception
            ' Any exception in the calculation or in SetValue ends up at this one message, and the
            ' control keeps its previous value.
            MsgBox("Invalid load model. Number of capacitors should be greater than 1.")

        End Try
    End Sub

    ''' <summary>
    ''' Same formula as loop A, using the loop B banks and writing to the loop B control.
    ''' </summary>
    Private Sub UpdateLoopBCompensationIndex()
        Dim Ncap1 As Single = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank1Ncap
        Dim RC1 As Single = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank1RC1
        Dim Cap1 As Single = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank1C1

        Dim Ncap2 As Single = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank2Ncap
        Dim RC2 As Single = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank2RC1
        Dim Cap2 As Single = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank2C1

        Dim Ncap3 As Single = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank3Ncap
        Dim RC3 As Single = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank3RC1
        Dim Cap3 As Single = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank3C1

        Dim Ncap4 As Single = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank4Ncap
        Dim RC4 As Single = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank4RC1
        Dim Cap4 As Single = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank4C1

        Try
            Dim tau As Single = (Ncap1 * RC1 * Cap1 * Cap1 + Ncap2 * RC2 * Cap2 * Cap2 + Ncap3 * RC3 * Cap3 * Cap3 + Ncap4 * RC4 * Cap4 * Cap4) / Math.Pow(Ncap1 * Cap1 + Ncap2 * Cap2 + Ncap3 * Cap3 + Ncap4 * Cap4, 2) '2^12=4096
            Dim Cterm As Single = Ncap1 * Cap1 + Ncap2 * Cap2 + Ncap3 * Cap3 + Ncap4 * Cap4
            UtilityModule.SetValue(nudLoopBDvidEsrCompensationIndex, Math.Round(4096 / (tau * Cterm * 0.03)))
        Catch ex As Exception
            MsgBox("Invalid load model. Number of capacitors should be greater than 1.")

        End Try
    End Sub

    ''' <summary>
    ''' Builds the label from the control's name, taking the text from the first capital "K" up to
    ''' the last "Delta". For example, "nudLoopAKpDelta" yields "Kp". The name must contain both, or
    ''' Substring throws. The range check includes both ends, so Min and Max themselves pass.
    ''' </summary>
    Private Sub CheckKxActual(ByRef nud As NumericUpDown, ByVal KxActual As Integer, ByVal Min As Integer, ByVal Max As Integer)
        If KxActual < Min Or KxActual > Max Then
            SetWarning(nud, "Actual " & nud.Name.Substring(nud.Name.IndexOf("K"), nud.Name.LastIndexOf("Delta") - nud.Name.IndexOf("K")) & " should be between " & Min & " and " & Max)
        Else
            ' An empty message clears the warning that an earlier out-of-range value left.
            SetWarning(nud, "")
        End If
    End Sub

    ''' <summary>
    ''' Restores loop A ATRL defaults. The combo indexes pick entries by position, so they depend on
    ''' the order of each list. Nothing is sent to the device here.
    ''' </summary>
    Private Sub btnLoopAAtrlDefaultHiZSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopAAtrlDefaultHiZSetting.Click
        UtilityModule.SetValue(nudLoopAAtrlOnThreshold, 45)
        UtilityModule.SetValue(nudLoopAAtrlHysteresis, 10)
        cboLoopAAtrlMaxOnTime.SelectedIndex = 7
        cboLoopAAtrlMinOffTime.SelectedIndex = 0
        cboLoopAAtrlMinCurrent.SelectedIndex = 2
        cboLoopAAtrlMinTonTime.SelectedIndex = 4

        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Same preset for loop B.
    ''' </summary>
    Private Sub btnLoopBAtrlDefaultHiZSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopBAtrlDefaultHiZSetting.Click
        UtilityModule.SetValue(nudLoopBAtrlOnThreshold, 45)
        UtilityModule.SetValue(nudLoopBAtrlHysteresis, 10)
        cboLoopBAtrlMaxOnTime.SelectedIndex = 7
        cboLoopBAtrlMinOffTime.SelectedIndex = 0
        cboLoopBAtrlMinCurrent.SelectedIndex = 2
        cboLoopBAtrlMinTonTime.SelectedIndex = 4

        btnWrite.Text = "Write to device*"
    End Sub



    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As EventArgs)
        HelpDocuments.LaunchHelpFile(SierraBHelpDocuments.NonLinearControl)
    End Sub

    Private Sub lblLoopAEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblLoopAEdit.Click
        ' Loop index 0 is loop A and 1 is loop B.
        frmMain.SierraBShowVoutSettings(0)
    End Sub

    Private Sub lblLoopBEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblLoopBEdit.Click
        frmMain.SierraBShowVoutSettings(1)
    End Sub

    Private Sub cboLoopALoadline_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopALoadline.SelectedIndexChanged
        ' Only index 0 selects band-pass and enables KpAvpF2. Any other index, including -1 for no
        ' selection, shows low-pass and disables it.
        If cboLoopALoadline.SelectedIndex = 0 Then
            picLoopAFilter.Image = My.Resources.LoadlineBandPass
            Me.nudLoopAKpAvpF2.Enabled = True
        Else
            picLoopAFilter.Image = My.Resources.LoadlineLowPass
            Me.nudLoopAKpAvpF2.Enabled = False
        End If

        Dim strMessage As String = ""
        If cboLoopALoadline.SelectedIndex = -1 Then
            strMessage = "Select a valid item"
        End If
        ' Passing an empty string clears any earlier error on the combo.
        SetError(cboLoopALoadline, strMessage)

        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub btnHelp_Click_1(sender As Object, e As EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(SierraBHelpDocuments.NonLinearControl)
    End Sub

    Private Sub cboloopBLoadline_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBLoadline.SelectedIndexChanged
        ' Mirrors the loop A handler for loop B controls.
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
