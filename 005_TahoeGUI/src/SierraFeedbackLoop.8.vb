' Converts between floating-point loop coefficients and the packed register codes of the feedback
' loop. Each code holds an upper field and a three-bit lower field that decode to (8 + data) ·
' 2^(upper − offset). The PID-to-poles handlers decode the Kp, Ki, Kd and two filter-pole-gain
' codes, then derive pole frequencies, the zero pair of the PID quadratic and the APC bandwidth,
' all in kHz at a 50 MHz sample rate. The Calculate*Nph functions do the reverse packing.
' Selecting complex zeros relabels the zero fields and disables poles-to-PID, and the export
' handler writes the selected loop's gain and phase curves to a comma-separated text file.
Imports System.Numerics
Partial Public Class SierraFeedbackLoop
    Inherits System.Windows.Forms.Form

#Region "Component Designer"

#End Region


#Region "Code for Plotting Tab"


    ''' <summary>
    ''' Packs an integral gain into a six-bit code, the inverse of the Ki decoding (8 + data) ·
    ''' 2^(upper − 25) in the PID-to-poles handlers. Each pass halves the scale until ki · 2^(25 −
    ''' ii), rounded, lands in 8..15. ii becomes the upper three bits and the excess over 8 becomes
    ''' the lower three. Example: ki = 12 · 2^-24 gives 16 at ii = 0 (rejected), then 4 at ii = 1,
    ''' so the code is binary 001 100 = 12. If no ii fits, both fields stay 0 and the result is 0.
    ''' </summary>
    Private Function CalculateKiNph(ByVal ki As Single) As Integer
        Dim test As Single
        Dim Nph_chrg, Nph_data As Integer
        Dim ii As Integer

        For ii = 0 To 7
            ' Math.Round uses banker's rounding, so a scaled value of 12.5 yields round(4.5) = 4,
            ' not 5.
            test = Math.Round(ki * ((2 ^ (25 - ii))) - 8)
            If test < 8 And test >= 0 Then
                Nph_chrg = ii
                Nph_data = test
                Exit For
            End If
        Next
        ' The upper field is placed ahead of the lower field before parsing, matching the
        ' Substring(0, 3) / Substring(3) split used when decoding.
        Return Bin2Int(Int2Bin(Nph_chrg, 3) & Int2Bin(Nph_data, 3), False)
    End Function

    ''' <summary>
    ''' Same search as the integral packing, but with sixteen candidate upper values and a four-bit
    ''' upper field. This gives a seven-bit code that decodes as (8 + data) · 2^(upper − 16), the Td
    ''' formula in the PID-to-poles handlers.
    ''' </summary>
    Private Function CalculateKdNph(ByVal kd As Single) As Integer
        Dim test As Single
        Dim Nph_chrg, Nph_data As Integer
        Dim ii As Integer

        For ii = 0 To 15
            test = Math.Round(kd * ((2 ^ (16 - ii))) - 8)
            If test < 8 And test >= 0 Then
                Nph_chrg = ii
                Nph_data = test
                Exit For
            End If
        Next
        Return Bin2Int(Int2Bin(Nph_chrg, 4) & Int2Bin(Nph_data, 3), False)
    End Function


    ''' <summary>
    ''' Packs the APC proportional gain, whose upper value 0 is a linear range: kpavp = data · 2^-13
    ''' for scaled values below 8. Otherwise kpavp = (8 + data) · 2^(upper − 14) for upper 1..7,
    ''' matching the index decoding at the end of the PID-to-poles handlers. Example: kpavp =
    ''' 10/8192 scales to 10, so ii = 1 gives 10 − 8 = 2 and the code is 001 010 = 10.
    ''' </summary>
    Private Function CalculateKpavpNph(ByVal kpavp As Single) As Integer
        Dim test As Single
        Dim Nph_chrg, Nph_data As Integer
        Dim ii As Integer

        If (kpavp * (2 ^ 13)) < 8 Then
            Nph_chrg = 0
            ' The implicit conversion to Integer rounds the scaled value to a whole number.
            Nph_data = kpavp * (2 ^ 13)
        Else
            For ii = 1 To 7
                ' The exponent 14 − ii means upper 1 covers scaled values 8..15 at the same 2^-13
                ' step as the linear range, and each later upper value doubles the step.
                test = Math.Round(kpavp * ((2 ^ (13 - ii + 1))) - 8)
                If test < 8 And test >= 0 Then
                    Nph_chrg = ii
                    Nph_data = test
                    Exit For
                End If
            Next
        End If

        Return Bin2Int(Int2Bin(Nph_chrg, 3) & Int2Bin(Nph_data, 3), False)
    End Function

    ''' <summary>
    ''' Writes a header row, then one row per frequency point, taken from whichever loop tab is
    ''' showing.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        Dim file As System.IO.StreamWriter = Nothing
        Dim savefile As New System.Windows.Forms.SaveFileDialog

        With savefile
            .DefaultExt = "txt"
            .Filter = "Text File (*.txt)|*.txt|All files (*.*)|*.*"
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "Save File"
            ' Opens the dialog in the folder of the last loaded register map and suggests that
            ' name; with none loaded, the dialog's defaults apply.
            If Not recentlyLoadedRegMap = "" Then
                .InitialDirectory = IO.Path.GetDirectoryName(recentlyLoadedRegMap)
                .FileName = IO.Path.GetFileName(recentlyLoadedRegMap)
            End If
        End With

        If savefile.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The invariant culture keeps the decimal point a period, so locales that use commas
            ' for decimals cannot break the comma-separated columns.
            Dim culture As System.Globalization.CultureInfo = System.Globalization.CultureInfo.InvariantCulture
            Dim ii As Integer
            file = New System.IO.StreamWriter(savefile.FileName)
            Try
                file.WriteLine("Freq(kHz), Gain(dB), Phase(deg)") 'copied form easy hz to display in excel
                ' Any tab other than Loop A exports Loop B's data.
                If tbcTopLevel.SelectedTab.Name = "tabLoopA" Then
                    For ii = 0 To numOfPoints - 1
                        ' Frequencies are stored in Hz and written in kHz. The plot-type combo
                        ' index picks which stored gain and phase series is written, and each
                        ' series must hold at least numOfPoints entries.
                        file.WriteLine((frequencyPoints(ii) / 1000).ToString(culture) & "," & lstLoopAGainPoints(cboLoopAPlotType.SelectedIndex)(ii).ToString(culture) & "," & lstLoopAPhasePoints(cboLoopAPlotType.SelectedIndex)(ii).ToString(culture))
                    Next ii
                Else
                    For ii = 0 To numOfPoints - 1
                        file.WriteLine((frequencyPoints(ii) / 1000).ToString(culture) & "," & lstLoopBGainPoints(cboLoopBPlotType.SelectedIndex)(ii).ToString(culture) & "," & lstLoopBPhasePoints(cboLoopBPlotType.SelectedIndex)(ii).ToString(culture))
                    Next ii
                End If
            Finally
                ' Closing in Finally releases the file even if a write throws.
                file.Close()
            End Try
        End If

        savefile.Dispose()
        savefile = Nothing
    End Sub
#End Region

#Region "Code for Loop Tabs"
    ''' <summary>
    ''' Exactly 80 dB still raises the warning; only values strictly above it clear the warning.
    ''' </summary>
    Private Sub nudLoopAGain1Hz_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAGain1Hz.ValueChanged
        If nudLoopAGain1Hz.Value <= 80 Then
            SetWarning(nudLoopAGain1Hz, "The gain should be greater than 80dB @1Hz.")
        Else
            SetWarning(nudLoopAGain1Hz, "")
        End If
    End Sub

    Private Sub nudLoopBGain1Hz_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBGain1Hz.ValueChanged
        If nudLoopBGain1Hz.Value <= 80 Then
            SetWarning(nudLoopBGain1Hz, "The gain should be greater than 80dB @1Hz.")
        Else
            SetWarning(nudLoopBGain1Hz, "")
        End If
    End Sub

    ''' <summary>
    ''' Decodes the Loop A codes into coefficients, then fills the pole, zero and APC bandwidth
    ''' fields in kHz. Each code decodes as (8 + data) · 2^(upper − offset), with offsets 15 for Kp,
    ''' 25 for Ki, 16 for Kd and 12 for both pole gains.
    ''' </summary>
    Private Sub btnLoopAPIDToPoles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopAPIDToPoles.Click
        Dim tmp As String
        Dim Kp, IntTime, Td, Pole1Gain, Pole2Gain As Single
        Dim fs As Integer
        Dim Nph_chrg, Nph_data As Integer

        ' The 50 MHz sample rate is used as fs/(2π) for the poles and as the sample period 1/fs
        ' for the zeros.
        fs = 50 * 1000 * 1000

        tmp = Int2Bin(txtLoopANphKp.Text, 6)
        Nph_chrg = Bin2Int(tmp.Substring(0, 3), False)
        ' Clamping makes upper value 7 decode like 6. For the pole gains this caps the value at 15
        ' · 2^-6 ≈ 0.234, keeping 1 − gain positive in the pole formula.
        If Nph_chrg > 6 Then Nph_chrg = 6
        Nph_data = Bin2Int(tmp.Substring(3), False)
        Kp = (8 + Nph_data) * (2 ^ (Nph_chrg - 15))

        tmp = Int2Bin(txtLoopANphKi.Text, 6)
        Nph_chrg = Bin2Int(tmp.Substring(0, 3), False)
        If Nph_chrg > 6 Then Nph_chrg = 6
        Nph_data = Bin2Int(tmp.Substring(3), False)
        IntTime = (8 + Nph_data) * (2 ^ (Nph_chrg - 25))

        tmp = Int2Bin(txtLoopANphKd.Text, 7)
        Nph_chrg = Bin2Int(tmp.Substring(0, 4), False)
        If Nph_chrg > 14 Then Nph_chrg = 14
        Nph_data = Bin2Int(tmp.Substring(4), False)
        Td = (8 + Nph_data) * (2 ^ (Nph_chrg - 16))

        tmp = Int2Bin(txtLoopANphKfp1.Text, 6)
        Nph_chrg = Bin2Int(tmp.Substring(0, 3), False)
        If Nph_chrg > 6 Then Nph_chrg = 6
        Nph_data = Bin2Int(tmp.Substring(3), False)
        ' Example: code 20 is 010 100, so upper 2 and data 4 give 12 · 2^-10 ≈ 0.0117.
        Pole1Gain = (8 + Nph_data) * (2 ^ (Nph_chrg - 12))

        tmp = Int2Bin(txtLoopANphKfp2.Text, 6)
        Nph_chrg = Bin2Int(tmp.Substring(0, 3), False)
        If Nph_chrg > 6 Then Nph_chrg = 6
        Nph_data = Bin2Int(tmp.Substring(3), False)
        Pole2Gain = (8 + Nph_data) * (2 ^ (Nph_chrg - 12))

        'Find Poles


        nudLoopAP1.SetValue(CSng(fs / 2 / Math.PI * (Pole1Gain / (1 - Pole1Gain))) / 1000)
        ' Each pole frequency is fs/(2π) · g/(1 − g), shown in kHz; the gain 0.0117 above gives
        ' about 94.4 kHz.
        nudLoopAP2.SetValue(CSng(fs / 2 / Math.PI * (Pole2Gain / (1 - Pole2Gain))) / 1000)

        'Find Zero

        Dim Z_A, Z_B, Z_C As Single

        ' The zeros are the roots of Z_A·s² + Z_B·s + Z_C. All three coefficients are positive
        ' because Td, Ki and the pole gain are positive and the pole gain stays below 1. Any real
        ' roots are therefore both negative.
        Z_A = ((1 / fs) ^ 2) * Td * Pole2Gain
        Z_B = (1 / fs) * (Kp * Pole2Gain - Pole2Gain * IntTime + IntTime)
        Z_C = IntTime * Pole2Gain

        ' A negative discriminant means a complex-conjugate pair; otherwise the zeros are two real
        ' values.
        If Z_B ^ 2 - 4 * Z_A * Z_C < 0 Then
            lblLoopAZhigh.Text = "Z_Real"
            lblLoopAZlow.Text = "Z_Imag"

            Dim TmpVar As Complex
            TmpVar = Complex.Sqrt(Z_B ^ 2 - 4 * Z_A * Z_C)

            Dim ZeroTmp, ZeroTmp2 As Complex
            ZeroTmp = (-Z_B + TmpVar) / (2 * Z_A)
            ZeroTmp2 = (-1 / 2 / Math.PI) * ZeroTmp
            ' Only the + root is evaluated, since its conjugate has the same magnitudes. Z1 gets
            ' the absolute imaginary part and Z2 the absolute real part, both scaled by −1/(2π)
            ' and shown in kHz.
            nudLoopAZ1.SetValue(Math.Sqrt(ZeroTmp2.Imaginary ^ 2) / 1000)
            nudLoopAZ2.SetValue(Math.Sqrt(ZeroTmp2.Real ^ 2) / 1000)
            ' Checking the radio also fires its CheckedChanged handler, which disables
            ' poles-to-PID and sets the same labels.
            radLoopAComplexZeroes.Checked = True

        Else
            lblLoopAZhigh.Text = "Z_High"
            lblLoopAZlow.Text = "Z_Low"

            Dim ZeroTmp As Single
            ZeroTmp = Math.Sqrt(Z_B ^ 2 - 4 * Z_A * Z_C)
            Dim ZeroTmp1, ZeroTmp2 As Single
            ' Multiplying by −1/(2π) turns each negative root into a positive frequency in Hz
            ' before the division by 1000. Z1 takes the root nearer zero, so it holds the lower
            ' frequency.
            ZeroTmp1 = (-Z_B + ZeroTmp) / (2 * Z_A)
            ZeroTmp1 = (-1 / 2 / Math.PI) * ZeroTmp1
            nudLoopAZ1.SetValue(ZeroTmp1 / 1000)
            ZeroTmp2 = (-Z_B - ZeroTmp) / (2 * Z_A)
            ZeroTmp2 = (-1 / 2 / Math.PI) * ZeroTmp2
            nudLoopAZ2.SetValue(ZeroTmp2 / 1000)
            radLoopARealZeroes.Checked = True

        End If

        'Find APC Bandwith from Kp_avp

        '******Calculate Numerator portion of APC Equation*******
        Dim APC As Single
        ' The KpAVP index decodes like the packed gain. Below 8 it is linear (APC = index);
        ' otherwise APC = 8 + index mod 8 and the exponent is index \ 8 − 1. Example: index 10
        ' gives APC 10 and exponent 0, so the gain is 10 · 2^-13.
        If nudLoopAIndexKpAVP.Value < 8 Then
            APC = Convert.ToSingle(nudLoopAIndexKpAVP.Value Mod 8)
        Else
            APC = Convert.ToSingle(8 + (nudLoopAIndexKpAVP.Value Mod 8))
        End If

        '******Calculate Denominator exponent portion of APC Equation*******
        Dim x As Single
        If nudLoopAIndexKpAVP.Value < 8 Then
            x = 0
        Else
            x = nudLoopAIndexKpAVP.Value \ 8 - 1
        End If

        Dim KpAVPEq1 As Single = (2 ^ -13) * APC * (2 ^ x)

        ' The bandwidth is K · 50000 / ((1 − K) · 2π), where 50000 equals fs/1000, so the result
        ' is in kHz like the poles. Storing it in an Integer rounds to whole kHz: index 10 gives
        ' about 9.7, shown as 10.
        Dim TmpXYZW As Integer = KpAVPEq1 * 50000 / ((1 - KpAVPEq1) * 2 * Math.PI)
        nudLoopAAvpBW.SetValue(CSng(TmpXYZW))
    End Sub

    ''' <summary>
    ''' Loop B counterpart of the Loop A handler: it reads the Loop B code fields and fills the Loop
    ''' B pole, zero and bandwidth controls using the same decoding and formulas.
    ''' </summary>
    Private Sub btnLoopBPIDToPoles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopBPIDToPoles.Click
        Dim tmp As String
        Dim Kp, IntTime, Td, Pole1Gain, Pole2Gain As Single
        Dim fs As Integer
        Dim Nph_chrg, Nph_data As Integer

        fs = 50 * 1000 * 1000

        tmp = Int2Bin(txtLoopBNphKp.Text, 6)
        Nph_chrg = Bin2Int(tmp.Substring(0, 3), False)
        If Nph_chrg > 6 Then Nph_chrg = 6
        Nph_data = Bin2Int(tmp.Substring(3), False)
        Kp = (8 + Nph_data) * (2 ^ (Nph_chrg - 15))

        tmp = Int2Bin(txtLoopBNphKi.Text, 6)
        Nph_chrg = Bin2Int(tmp.Substring(0, 3), False)
        If Nph_chrg > 6 Then Nph_chrg = 6
        Nph_data = Bin2Int(tmp.Substring(3), False)
        IntTime = (8 + Nph_data) * (2 ^ (Nph_chrg - 25))

        tmp = Int2Bin(txtLoopBNphKd.Text, 7)
        Nph_chrg = Bin2Int(tmp.Substring(0, 4), False)
        If Nph_chrg > 14 Then Nph_chrg = 14
        Nph_data = Bin2Int(tmp.Substring(4), False)
        Td = (8 + Nph_data) * (2 ^ (Nph_chrg - 16))

        tmp = Int2Bin(txtLoopBNphKfp1.Text, 6)
        Nph_chrg = Bin2Int(tmp.Substring(0, 3), False)
        If Nph_chrg > 6 Then Nph_chrg = 6
        Nph_data = Bin2Int(tmp.Substring(3), False)
        Pole1Gain = (8 + Nph_data) * (2 ^ (Nph_chrg - 12))

        tmp = Int2Bin(txtLoopBNphKfp2.Text, 6)
        Nph_chrg = Bin2Int(tmp.Substring(0, 3), False)
        If Nph_chrg > 6 Then Nph_chrg = 6
        Nph_data = Bin2Int(tmp.Substring(3), False)
        Pole2Gain = (8 + Nph_data) * (2 ^ (Nph_chrg - 12))

        'Find Poles

        nudLoopBP1.SetValue(CSng(fs / 2 / Math.PI * (Pole1Gain / (1 - Pole1Gain))) / 1000)
        nudLoopBP2.SetValue(CSng(fs / 2 / Math.PI * (Pole2Gain / (1 - Pole2Gain))) / 1000)

        'Find Zero

        Dim Z_A, Z_B, Z_C As Single

        Z_A = ((1 / fs) ^ 2) * Td * Pole2Gain
        Z_B = (1 / fs) * (Kp * Pole2Gain - Pole2Gain * IntTime + IntTime)
        Z_C = IntTime * Pole2Gain

        If Z_B ^ 2 - 4 * Z_A * Z_C < 0 Then
            lblLoopBZhigh.Text = "Z_Real"
            lblLoopBZLow.Text = "Z_Imag"

            Dim TmpVar As Complex
            TmpVar = Complex.Sqrt(Z_B ^ 2 - 4 * Z_A * Z_C)

            Dim ZeroTmp, ZeroTmp2 As Complex
            ZeroTmp = (-Z_B + TmpVar) / (2 * Z_A)
            ZeroTmp2 = (-1 / 2 / Math.PI) * ZeroTmp
            nudLoopBZ1.SetValue(Math.Sqrt(ZeroTmp2.Imaginary ^ 2) / 1000)
            nudLoopBZ2.SetValue(Math.Sqrt(ZeroTmp2.Real ^ 2) / 1000)
            ' As in Loop A, this also fires the radio's CheckedChanged handler, disabling Loop B's
            ' poles-to-PID button.
            radLoopBComplexZeroes.Checked = True

        Else
            lblLoopBZhigh.Text = "Z_High"
            lblLoopBZLow.Text = "Z_Low"

            Dim ZeroTmp As Single
            ZeroTmp = Math.Sqrt(Z_B ^ 2 - 4 * Z_A * Z_C)
            Dim ZeroTmp1, ZeroTmp2 As Single
            ZeroTmp1 = (-Z_B + ZeroTmp) / (2 * Z_A)
            ZeroTmp1 = (-1 / 2 / Math.PI) * ZeroTmp1
            nudLoopBZ1.SetValue(ZeroTmp1 / 1000)
            ZeroTmp2 = (-Z_B - ZeroTmp) / (2 * Z_A)
            ZeroTmp2 = (-1 / 2 / Math.PI) * ZeroTmp2
            nudLoopBZ2.SetValue(ZeroTmp2 / 1000)
            radLoopBRealZeroes.Checked = True

        End If

        'Find APC Bandwith from Kp_avp

        '******Calculate Numerator portion of APC Equation*******
        Dim APC As Single
        If nudLoopBIndexKpAvp.Value < 8 Then
            APC = Convert.ToSingle(nudLoopBIndexKpAvp.Value Mod 8)
        Else
            ' CDec(8) gives the same value as the plain 8 in the Loop A handler.
            APC = Convert.ToSingle(CDec(8) + (nudLoopBIndexKpAvp.Value Mod 8))
        End If

        '******Calculate Denominator exponent portion of APC Equation*******
        Dim x As Single
        If nudLoopBIndexKpAvp.Value < 8 Then
            x = 0
        Else
            x = nudLoopBIndexKpAvp.Value \ 8 - 1
        End If

        Dim KpAVPEq1 As Single = (2 ^ -13) * APC * (2 ^ x)

        Dim TmpXYZW As Integer = KpAVPEq1 * 50000 / ((1 - KpAVPEq1) * 2 * Math.PI)
        nudLoopBAvpBW.SetValue(CSng(TmpXYZW))


    End Sub

    ''' <summary>
    ''' The poles-to-PID button is enabled only while complex zeros are not selected, and the zero
    ''' labels switch between the real/imaginary and high/low names.
    ''' </summary>
    Private Sub radLoopAComplexZeroes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radLoopAComplexZeroes.CheckedChanged
        If radLoopAComplexZeroes.Checked Then
            btnLoopAPolesToPID.Enabled = False
            lblLoopAZhigh.Text = "Z_Real"
            lblLoopAZlow.Text = "Z_Imag"
        Else
            btnLoopAPolesToPID.Enabled = True
            lblLoopAZhigh.Text = "Z_High"
            lblLoopAZlow.Text = "Z_Low"
        End If
    End Sub

    ''' <summary>
    ''' Loop B version of the same button and label switching.
    ''' </summary>
    Private Sub radLoopBComplexZeroes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radLoopBComplexZeroes.CheckedChanged
        If radLoopBComplexZeroes.Checked Then
            btnLoopBPolesToPID.Enabled = False
            lblLoopBZhigh.Text = "Z_Real"
            lblLoopBZLow.Text = "Z_Imag"
        Else
            btnLoopBPolesToPID.Enabled = True
            lblLoopBZhigh.Text = "Z_High"
            lblLoopBZLow.Text = "Z_Low"
        End If
    End Sub

    ''' <summary>
    ''' Returns the APC weighting for loop 0 or 1: the average of the first Nph_max channel APC
    ''' registers, times 1/512. Nph_max comes from the loop's NPH_MAX register and must not exceed
    ''' the list length (8 for loop 0; 4 or 2 for loop 1), or indexing throws. Any other loop number
    ''' leaves Nph_max at 0, giving 1/512.
    ''' </summary>
    Private Function CalculateAPC(ByVal LoopNumber As Integer) As Single
        Dim Nph_sum As Integer = 0
        Dim Nph_max As Integer
        Dim LoopMode As Integer
        ' LOOP_MODE only matters for loop 1, where it chooses which channel list is summed.
        LoopMode = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LOOP_MODE)
        Select Case LoopNumber
            Case 0
                ' CH1 - CH8
                Dim CH1_8 As New List(Of RegisterClass)({Sierra.CH1_APC, Sierra.CH2_APC, Sierra.CH3_APC, Sierra.CH4_APC, _
                                               Sierra.CH5_APC, Sierra.CH6_APC, Sierra.CH7_APC, Sierra.CH8_APC})
                ' Loop A phase bins signed numbers
                Nph_max = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_MAX)
                For i As Integer = 0 To Nph_max - 1
                    Nph_sum += GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CH1_8(i))
                Next
            Case 1
                ' CH5 - CH8
                Dim CH5_8 As New List(Of RegisterClass)({Sierra.CH8_APC, Sierra.CH7_APC, Sierra.CH6_APC, Sierra.CH5_APC})
                ' Ch5-8 and Ch1-4
                Dim CH1_4 As New List(Of RegisterClass)({Sierra.CH5_APC, Sierra.CH4_APC})
                ' Loop B phase bins signed numbers
                Nph_max = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX)
                ' Modes 0, 2, 4 and 5 sum channels from CH8 downward; every other mode uses CH5
                ' and then CH4.
                If LoopMode = 0 Or LoopMode = 2 Or LoopMode = 4 Or LoopMode = 5 Then
                    For i As Integer = 0 To Nph_max - 1
                        Nph_sum += GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CH5_8(i))
                    Next
                Else
                    For i As Integer = 0 To Nph_max - 1
                        Nph_sum += GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, CH1_4(i))
                    Next
                End If
        End Select

        ' An all-zero sum is treated as equal weighting, which makes the weight 1.
        If Nph_sum = 0 Then
            Nph_sum = Nph_max
        End If

        Dim apc_weight As Single
        ' Guards the division when NPH_MAX reads 0; the summing loops then do not run. Example:
        ' Nph_max 4 with registers 2, 2, 1, 1 gives 6/4 = 1.5 and a result of 1.5/512 ≈ 0.00293.
        If Nph_max = 0 Then
            apc_weight = 1
        Else
            apc_weight = Nph_sum / Nph_max
        End If

        CalculateAPC = 0.001953125F * apc_weight '1/512
    End Function

    ''' <summary>
    ''' Inverse of the 1/512 scale in CalculateAPC. It multiplies by 512 and rounds with CInt's
    ''' banker's rounding, so 1.5/512 becomes 2 and 2.5/512 also becomes 2.
    ''' </summary>
    Public Function CalculateAPCRegisterValue(ByVal APCValue As Single) As Integer
        Dim APC_GAIN As Single

        APC_GAIN = 0.001953125 '1/512

        CalculateAPCRegisterValue = CInt(APCValue / APC_GAIN)
    End Function

    ''' <summary>
    ''' Opens the feedback-loop help document.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(SierraHelpDocuments.FeedbackLoop)
    End Sub
#End Region

End Class
