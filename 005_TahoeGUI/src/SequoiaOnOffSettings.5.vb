' Shows the start-up and shutdown rate controls for loops A and B to match the option picked in
' their rate combo boxes. When index 0 (OTP) is picked, each handler hides the manual index and
' rate selectors. It then shows a start-up rate equal to the loop's fast slew-rate register
' divided by 2, 4, 8 or 16, picked by the slow-select register, and copies that text to the
' shutdown box. For any other index it shows the selectors again, and the UG handlers first call
' the matching Action_x_1UG routine. The two buttons open the PMBus configuration and the help
' document.
Partial Public Class SequoiaOnOffSettings
    Inherits System.Windows.Forms.Form

    Private Sub Action_2_6()

        ' Both registers are read before the branch, even though only the OTP branch uses them.
        Dim LP1_DVID_SR_FAST As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_DVID_SR_FAST)
        ' get the register LP1_SR_SLOW_SEL_OTP for rate divisor
        Dim LP1_SR_SLOW_SEL_OTP As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_SR_SLOW_SEL_OTP)

        If (cboLoopBRateOption.SelectedIndex = 0) Then   'Loop B OTP selected

            ' Minimum is lowered first because NumericUpDown rejects a Value below its Minimum,
            ' and the other branch leaves Minimum at 1.
            nudLoopBStartUpShutdownRateIndex.Minimum = 0
            nudLoopBStartUpShutdownRateIndex.Value = 0
            lblLoopBStartUpShutdownRateIndex.Visible = False
            nudLoopBStartUpShutdownRateIndex.Visible = False
            lblLoopBStartupRateSelection.Visible = False
            cboLoopBStartupRate.Visible = False
            PanelcboLoopBStartupRate.Visible = False


            ' Divisor example: with a fast rate of 10 and a select value of 2, 10 / 8 gives
            ' "1.250". Integer "/" yields a Double, so fractions are kept. Any value other than 0,
            ' 1 or 2 falls to the divide-by-16 case.
            Select Case LP1_SR_SLOW_SEL_OTP
                Case 0
                    txtLoopBStartUpRate.Text = Format((LP1_DVID_SR_FAST / 2), "0.000")
                Case 1
                    txtLoopBStartUpRate.Text = Format((LP1_DVID_SR_FAST / 4), "0.000")
                Case 2
                    txtLoopBStartUpRate.Text = Format((LP1_DVID_SR_FAST / 8), "0.000")
                Case Else
                    txtLoopBStartUpRate.Text = Format((LP1_DVID_SR_FAST / 16), "0.000")
            End Select

            ' In OTP mode the shutdown box always shows the same rate as start-up.
            txtLoopBShutdownRate.Text = txtLoopBStartUpRate.Text

        Else
            ' Raising Minimum to 1 also moves a Value of 0, left by the OTP branch, up to 1.
            nudLoopBStartUpShutdownRateIndex.Minimum = 1
            lblLoopBStartUpShutdownRateIndex.Visible = True
            nudLoopBStartUpShutdownRateIndex.Visible = True
            lblLoopBStartupRateSelection.Visible = True
            cboLoopBStartupRate.Visible = True
            PanelcboLoopBStartupRate.Visible = True
        End If

    End Sub

    Private Sub Action_1_6UG()

        Dim LP0_DVID_SR_FAST As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_DVID_SR_FAST)
        Dim LP0_SR_SLOW_SEL_OTP As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_SR_SLOW_SEL_OTP)

        ' Unlike Action_2_6, this handler leaves the index control's Minimum and Value alone, and
        ' it has no panel to hide.
        If (cboLoopARateOption.SelectedIndex = 0) Then   'Loop A OTP selected

            lblLoopAStartUpShutdownRateIndex.Visible = False
            nudLoopAStartUpShutdownRateIndex.Visible = False
            lblLoopAStartupRateSelection.Visible = False
            cboLoopAStartupRate.Visible = False

            Select Case LP0_SR_SLOW_SEL_OTP
                Case 0
                    txtLoopAStartUpRate.Text = Format((LP0_DVID_SR_FAST / 2), "0.000")
                Case 1
                    txtLoopAStartUpRate.Text = Format((LP0_DVID_SR_FAST / 4), "0.000")
                Case 2
                    txtLoopAStartUpRate.Text = Format((LP0_DVID_SR_FAST / 8), "0.000")
                Case Else
                    txtLoopAStartUpRate.Text = Format((LP0_DVID_SR_FAST / 16), "0.000")
            End Select

            txtLoopAShutdownRate.Text = txtLoopAStartUpRate.Text

        Else
            ' Action_1_1UG runs before the manual selectors become visible again.
            Action_1_1UG()
            lblLoopAStartUpShutdownRateIndex.Visible = True
            nudLoopAStartUpShutdownRateIndex.Visible = True
            lblLoopAStartupRateSelection.Visible = True
            cboLoopAStartupRate.Visible = True
        End If

    End Sub

    Private Sub Action_2_6UG()

        Dim LP1_DVID_SR_FAST As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_DVID_SR_FAST)
        Dim LP1_SR_SLOW_SEL_OTP As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_SR_SLOW_SEL_OTP)

        ' This is the loop B twin of Action_1_6UG and uses the same divisor table on the LP1
        ' registers.
        If (cboLoopBRateOption.SelectedIndex = 0) Then   'Loop B OTP selected

            lblLoopBStartUpShutdownRateIndex.Visible = False
            nudLoopBStartUpShutdownRateIndex.Visible = False
            lblLoopBStartupRateSelection.Visible = False
            cboLoopBStartupRate.Visible = False

            Select Case LP1_SR_SLOW_SEL_OTP
                Case 0
                    txtLoopBStartUpRate.Text = Format((LP1_DVID_SR_FAST / 2), "0.000")
                Case 1
                    txtLoopBStartUpRate.Text = Format((LP1_DVID_SR_FAST / 4), "0.000")
                Case 2
                    txtLoopBStartUpRate.Text = Format((LP1_DVID_SR_FAST / 8), "0.000")
                Case Else
                    txtLoopBStartUpRate.Text = Format((LP1_DVID_SR_FAST / 16), "0.000")
            End Select

            txtLoopBShutdownRate.Text = txtLoopBStartUpRate.Text

        Else
            ' Action_2_1UG runs before the loop B manual selectors are shown.
            Action_2_1UG()
            lblLoopBStartUpShutdownRateIndex.Visible = True
            nudLoopBStartUpShutdownRateIndex.Visible = True
            lblLoopBStartupRateSelection.Visible = True
            cboLoopBStartupRate.Visible = True
        End If

    End Sub

    Private Sub btnPMBus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPMBus.Click
        ' The PMBus configuration is opened through the main form rather than by this form itself.
        frmMain.SequoiaShowPMBusConfiguration()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' The help file opens at the on/off settings document.
        LaunchHelpFile(SequoiaHelpDocuments.OnOffSettings)
    End Sub

End Class
