' Handles the feedback-loop screen of the Tahoe form. It packs PID gains into exponent/mantissa
' codes and unpacks those codes to compute loop poles and zeros, shown in kHz. It also exports the
' current gain/phase curve to a comma-separated text file, warns on low gain at 1 Hz, and averages
' channel APC registers. The methods share form controls, the plot arrays (frequencyPoints,
' numOfPoints and the per-loop gain/phase lists) and SelectedGroupIndex/SelectedDeviceIndex. The
' PID-to-poles handlers check a zeroes radio button, which in turn raises that button's
' CheckedChanged handler to switch the poles-to-PID button on or off.
Imports System.Globalization
Imports System.Numerics


Partial Public Class TahoeFeedbackLoop
    Inherits System.Windows.Forms.Form

    'Group and Device information

    ''' <summary>
    ''' Calculates the loop coefficients given the PID values
    ''' </summary>
    ''' <param name="ki">float representing the PID Ki value</param>
    ''' <returns>int representing the nê_pid nIê_pid part of the Loop Coefficient for Tahoe</returns>
    Private Function CalculateKiNph(ByVal ki As Single) As Integer

        ' Encodes ki as a 3-bit exponent and 3-bit mantissa so that ki ≈ (8 + m0) * 2^(i0 - 25),
        ' the form btnLoopAPIDToPoles_Click decodes. If no exponent in 0..7 gives a mantissa in
        ' range, i0 and m0 stay 0 and the result is 0.
        Dim o, m0, i0 As Integer
        Dim tempkiRes As Single

        ' Each step halves the scale, so the first o whose rounded remainder lands in 0..7 is
        ' kept. Example: ki = 10 * 2^-23 gives 32 at o = 0, 12 at o = 1, then 2 at o = 2, so i0 =
        ' 2 and m0 = 2.
        For o = 0 To 7
            ' Math.Round rounds halves to even, so a remainder exactly between two mantissas goes
            ' to the even one.
            tempkiRes = Math.Round(ki * (2 ^ (25 - o)) - 8)

            If (tempkiRes < 8 And tempkiRes >= 0) Then
                i0 = o
                m0 = CInt(tempkiRes)
                Exit For
            End If
        Next

        ' Concatenating the two binary strings puts the exponent in the high bits: i0 = 2, m0 = 2
        ' gives "010010", returned as 18.
        Return Bin2Int(Int2Bin(i0, 3) & Int2Bin(m0, 3), False)

    End Function

    ''' <summary>
    ''' Calculates the loop coefficients given the PID values
    ''' </summary>
    ''' <param name="kd">float representing the PID Kd value</param>
    ''' <returns>int representing the nn_pid part of the Loop Coefficient for Tahoe</returns>
    Private Function CalculateKdNph(ByVal kd As Single) As Integer

        ' Same packing with a 4-bit exponent over 0..15 and offset 16, so kd ≈ (8 + mDNN) * 2^(i0
        ' - 16). Input that never fits returns 0.
        Dim o, mDNN, i0 As Integer
        Dim tempkdRes As Single

        For o = 0 To 15
            tempkdRes = Math.Round(kd * (2 ^ (16 - o)) - 8)

            If (tempkdRes < 8 And tempkdRes >= 0) Then
                i0 = o
                mDNN = CInt(tempkdRes)
                Exit For
            End If
        Next

        ' The code spans 7 bits; for example, i0 = 3 and mDNN = 5 give "0011101", which is 29.
        Return Bin2Int(Int2Bin(i0, 4) & Int2Bin(mDNN, 3), False)

    End Function

    ''' <summary>
    ''' Calculates the loop coefficients given the PID values
    ''' </summary>
    ''' <param name="kpavp">float representing the PID Kpavp value</param>
    ''' <returns>int representing the npavp_pid part of the Loop Coefficient for Tahoe</returns>
    ''' <remarks>npavp_pid = npavp_pid part of the fc coefficient</remarks>
    Private Function CalculateKpavpNph(ByVal kpavp As Single) As Integer

        ' Uses two ranges. Below 8/8192 the mantissa is linear, kpavp ≈ m * 2^-13 with exponent 0.
        ' Above it, kpavp ≈ (8 + m) * 2^(i0 - 14) with exponent 1..7, so exponent 1 picks up where
        ' the linear range ends.
        Dim o, mnpavp, i0 As Integer
        Dim tempkpavpRes As Single

        ' Example: kpavp = 5/8192 takes this branch and returns 5; kpavp = 20/8192 goes to the
        ' loop.
        If (kpavp * 8192 < 8) Then
            i0 = 0
            ' No offset of 8 applies in the linear range; CInt rounds to nearest with halves to
            ' even.
            mnpavp = CInt(kpavp * 8192)
        Else
            ' 13 - o + 1 is 14 - o. For kpavp = 20/8192, o = 1 gives 12 and o = 2 gives 2, so i0 =
            ' 2, m = 2 and the code is 18.
            For o = 1 To 7
                tempkpavpRes = Math.Round(kpavp * (2 ^ (13 - o + 1)) - 8)

                If (tempkpavpRes < 8 And tempkpavpRes >= 0) Then
                    i0 = o
                    mnpavp = CInt(tempkpavpRes)
                    Exit For
                End If
            Next
        End If


        Return Bin2Int(Int2Bin(i0, 3) & Int2Bin(mnpavp, 3), False)

    End Function

    ''' <summary>
    ''' Event handler that saves the open plot to a tab-delimited text file
    ''' </summary>
    ''' <remarks>On Click Event</remarks>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click

        Dim ctr As Integer
        Dim outputStream As IO.StreamWriter = Nothing

        ' When a register map was loaded, the dialog opens in its folder with its file name, and
        ' asks before overwriting.
        Dim saveDialog As New SaveFileDialog()
        With saveDialog
            .DefaultExt = "txt"
            .Filter = "Text File (*.txt)|*.txt|All files (*.*)|*.*"
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "Save File"

            If recentlyLoadedRegMap <> "" Then
                .InitialDirectory = IO.Path.GetDirectoryName(recentlyLoadedRegMap)
                .FileName = IO.Path.GetFileName(recentlyLoadedRegMap)
            End If
        End With

        If saveDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' Invariant culture keeps '.' as the decimal mark, which matters because the fields
            ' are separated by commas.
            Dim myCultureInfo As CultureInfo = CultureInfo.InvariantCulture

            outputStream = New IO.StreamWriter(saveDialog.FileName)
            ' Finally closes the writer even if an index or a write throws, so the file handle is
            ' released.
            Try
                outputStream.WriteLine("Freq(kHz), Gain(dB), Phase(deg)")

                ' Loop A data is written only when the selected tab is named "tabLoopA"; any other
                ' tab exports loop B.
                If tbcTopLevel.SelectedTab.Name = "tabLoopA" Then
                    For ctr = 0 To numOfPoints - 1
                        ' Each line holds the frequency in kHz (Hz / 1000, so 2500 Hz is written
                        ' as 2.5), then the gain and phase of the curve chosen in the plot-type
                        ' combo. Both lists need at least numOfPoints entries.
                        outputStream.WriteLine((frequencyPoints(ctr) / 1000).ToString(myCultureInfo) & "," & lstLoopAGainPoints(cboLoopAPlotType.SelectedIndex)(ctr).ToString(myCultureInfo) & "," & lstLoopAPhasePoints(cboLoopAPlotType.SelectedIndex)(ctr).ToString(myCultureInfo))
                    Next
                Else
                    For ctr = 0 To numOfPoints - 1
                        outputStream.WriteLine((frequencyPoints(ctr) / 1000).ToString(myCultureInfo) & "," & lstLoopBGainPoints(cboLoopBPlotType.SelectedIndex)(ctr).ToString(myCultureInfo) & "," & lstLoopBPhasePoints(cboLoopBPlotType.SelectedIndex)(ctr).ToString(myCultureInfo))
                    Next
                End If

            Finally
                outputStream.Close()
            End Try
        End If

        ' The dialog is disposed whether or not the user confirmed.
        saveDialog.Dispose()
        saveDialog = Nothing

    End Sub

    ''' <summary>
    ''' Event handler to activate warning in Gain @1Hz alteration
    ''' </summary>
    ''' <remarks>Update event</remarks>
    Private Sub nudLoopAGain1Hz_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAGain1Hz.ValueChanged
        ' 80 itself counts as too low; only values strictly above 80 receive the empty message.
        If nudLoopAGain1Hz.Value <= 80 Then
            SetWarning(nudLoopAGain1Hz, "The gain should be greater than 80dB @1Hz.")
        Else
            SetWarning(nudLoopAGain1Hz, "")
        End If
    End Sub

    ''' <summary>
    ''' Event handler to activate warning in Gain @1Hz alteration
    ''' </summary>
    ''' <remarks>Update event</remarks>
    Private Sub nudLoopBGain1Hz_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBGain1Hz.ValueChanged
        ' Same threshold as loop A, applied to loop B's control.
        If nudLoopBGain1Hz.Value <= 80 Then
            SetWarning(nudLoopBGain1Hz, "The gain should be greater than 80dB @1Hz.")
        Else
            SetWarning(nudLoopBGain1Hz, "")
        End If
    End Sub

    ''' <summary>
    ''' Event handler to convert PID values to loop poles
    ''' </summary>
    Private Sub btnLoopAPIDToPoles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopAPIDToPoles.Click

        ' fs scales every pole and zero below; the results are divided by 1000 for display.
        Dim fs As Integer = 50000000
        ' Each code is parsed with CInt and split as binary into a high 3-bit exponent and a low
        ' 3-bit mantissa. It is then decoded as (8 + mantissa) * 2^(exponent - offset); Kp uses
        ' offset 15.
        Dim Kivalue_temp As String = Int2Bin(CInt(txtLoopANphKp.Text), 6)
        Dim nIvalueKp As Integer = Bin2Int(Kivalue_temp.Substring(0, 3), False)

        ' Capping the exponent at 6 bounds the gain. For the filter terms below, this keeps Kfp at
        ' or below 15 * 2^-6 ≈ 0.234, so 1 - Kfp never reaches zero.
        If nIvalueKp > 6 Then nIvalueKp = 6
        Dim nPvalueKp As Integer = Bin2Int(Kivalue_temp.Substring(3), False)
        Dim calKp As Single = (8 + nPvalueKp) * (2 ^ (nIvalueKp - 15))

        Dim Kivalue_temp1 As String = Int2Bin(CInt(txtLoopANphKi.Text), 6)
        Dim nIvalueKi As Integer = Bin2Int(Kivalue_temp1.Substring(0, 3), False)

        If nIvalueKi > 6 Then nIvalueKi = 6
        Dim nPvalueKi As Integer = Bin2Int(Kivalue_temp1.Substring(3), False)
        ' Offset 25 matches CalculateKiNph: code 18 → "010010" → exponent 2, mantissa 2 → 10 *
        ' 2^-23.
        Dim calKi As Single = (8 + nPvalueKi) * (2 ^ (nIvalueKi - 25))

        ' Kd uses 7 bits: a 4-bit exponent capped at 14 and offset 16, matching CalculateKdNph.
        Dim kivalue_temp2 As String = Int2Bin(CInt(txtLoopANphKd.Text), 7)
        Dim nIvalueKd As Integer = Bin2Int(kivalue_temp2.Substring(0, 4), False)
        If nIvalueKd > 14 Then nIvalueKd = 14
        Dim nPvalueKd As Integer = Bin2Int(kivalue_temp2.Substring(4), False)
        Dim calKd As Single = (8 + nPvalueKd) * (2 ^ (nIvalueKd - 16))

        Dim Kivalue_temp3 As String = Int2Bin(CInt(txtLoopANphKfp1.Text), 6)
        Dim nIvalueKfp1 As Integer = Bin2Int(Kivalue_temp3.Substring(0, 3), False)
        If nIvalueKfp1 > 6 Then nIvalueKfp1 = 6
        Dim nPvalueKfp1 As Integer = Bin2Int(Kivalue_temp3.Substring(3), False)
        Dim calKfp1 As Single = (8 + nPvalueKfp1) * (2 ^ (nIvalueKfp1 - 12))

        Dim Kivalue_temp4 As String = Int2Bin(CInt(txtLoopANphKfp2.Text), 6)
        Dim nIvalueKfp2 As Integer = Bin2Int(Kivalue_temp4.Substring(0, 3), False)
        If nIvalueKfp2 > 6 Then nIvalueKfp2 = 6
        Dim nPvalueKfp2 As Integer = Bin2Int(Kivalue_temp4.Substring(3), False)
        Dim calKfp2 As Single = (8 + nPvalueKfp2) * (2 ^ (nIvalueKfp2 - 12))

        ' Maps a filter coefficient K to a pole at fs/(2π) * K/(1 - K) in Hz. Example: code 0
        ' gives K = 8 * 2^-12 ≈ 0.00195, so p1 ≈ 7,957,747 × 0.00196 ≈ 15,573 Hz, shown as 15.57.
        Dim p1 As Single = (fs / (2 * Math.PI)) * (calKfp1 / (1 - calKfp1))
        SetValue(nudLoopAP1, p1 / 1000)

        Dim p2 As Single = (fs / (2 * Math.PI)) * (calKfp2 / (1 - calKfp2))
        SetValue(nudLoopAP2, p2 / 1000)

        'now find the zeroes.
        Dim a, b, c As Single
        ' The zeros are the roots of a*s^2 + b*s + c. Kd and Kfp2 are at least 8 * 2^-16 and 8 *
        ' 2^-12, so a is never zero and dividing by 2a is defined.
        a = ((1 / fs) ^ 2) * calKd * calKfp2
        b = (1 / fs) * ((calKp * calKfp2) - (calKfp2 * calKi) + calKi)
        c = calKi * calKfp2

        Dim root1, root2 As Complex
        Dim tmp, tmpImg As Single
        ' A negative discriminant means a complex pair. The labels are set here as well as in the
        ' CheckedChanged handler because no event fires if the radio button was already checked.
        If ((b ^ 2 - (4 * a * c)) < 0) Then
            Me.lblLoopAZhigh.Text = "Z_Real"
            Me.lblLoopAZlow.Text = "Z_Imag"
            ' The negative real value converts to Complex, so the square root is purely imaginary;
            ' only one root of the conjugate pair is needed.
            root1 = (Complex.Sqrt(b ^ 2 - (4 * a * c)))
            root2 = (-1 / (2 * Math.PI)) * ((-b + root1) / (2 * a))
            ' Squaring then taking the square root gives a magnitude, so Z1 shows |imaginary| and
            ' Z2 shows |real|, both in kHz and never negative.
            SetValue(Me.nudLoopAZ1, (Math.Sqrt((root2.Imaginary) ^ 2)) / 1000)
            SetValue(Me.nudLoopAZ2, (Math.Sqrt((root2.Real) ^ 2)) / 1000)
            ' Checking this raises radLoopAComplexZeroes_CheckedChanged, which disables the
            ' poles-to-PID button.
            Me.radLoopAComplexZeroes.Checked = True
        Else
            Me.lblLoopAZhigh.Text = "Z_High"
            Me.lblLoopAZlow.Text = "Z_Low"
            tmp = Math.Sqrt(b ^ 2 - (4 * a * c))
            ' The -1/(2π) factor turns roots in rad/s on the negative axis into positive
            ' frequencies in Hz. tmp is then reused for the second root.
            tmpImg = (-1 / (2 * Math.PI)) * ((-b + tmp) / (2 * a))
            SetValue(Me.nudLoopAZ1, (tmpImg) / 1000)
            tmp = (-1 / (2 * Math.PI)) * ((-b - tmp) / (2 * a))
            SetValue(Me.nudLoopAZ2, (tmp) / 1000)
            Me.radLoopARealZeroes.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Event handler to convert PID values to loop poles
    ''' </summary>
    Private Sub btnLoopBPIDToPoles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopBPIDToPoles.Click

        ' Same decoding and pole/zero math as loop A, reading loop B's text boxes and writing loop
        ' B's controls.
        Dim fs As Integer = 50000000
        Dim Kivalue_temp As String = Int2Bin(CInt(txtLoopBNphKp.Text), 6)
        Dim nIvalueKp As Integer = Bin2Int(Kivalue_temp.Substring(0, 3), False)
        If nIvalueKp > 6 Then nIvalueKp = 6
        Dim nPvalueKp As Integer = Bin2Int(Kivalue_temp.Substring(3), False)
        Dim calKp As Single = (8 + nPvalueKp) * (2 ^ (nIvalueKp - 15))

        Dim Kivalue_temp1 As String = Int2Bin(CInt(txtLoopBNphKi.Text), 6)
        Dim nIvalueKi As Integer = Bin2Int(Kivalue_temp1.Substring(0, 3), False)
        If nIvalueKi > 6 Then nIvalueKi = 6
        Dim nPvalueKi As Integer = Bin2Int(Kivalue_temp1.Substring(3), False)
        Dim calKi As Single = (8 + nPvalueKi) * (2 ^ (nIvalueKi - 25))

        Dim kivalue_temp2 As String = Int2Bin(CInt(txtLoopBNphKd.Text), 7)
        Dim nIvalueKd As Integer = Bin2Int(kivalue_temp2.Substring(0, 4), False)
        If nIvalueKd > 14 Then nIvalueKd = 14
        Dim nPvalueKd As Integer = Bin2Int(kivalue_temp2.Substring(4), False)
        Dim calKd As Single = (8 + nPvalueKd) * (2 ^ (nIvalueKd - 16))

        Dim Kivalue_temp3 As String = Int2Bin(CInt(txtLoopBNphKfp1.Text), 6)
        Dim nIvalueKfp1 As Integer = Bin2Int(Kivalue_temp3.Substring(0, 3), False)
        If nIvalueKfp1 > 6 Then nIvalueKfp1 = 6
        Dim nPvalueKfp1 As Integer = Bin2Int(Kivalue_temp3.Substring(3), False)
        Dim calKfp1 As Single = (8 + nPvalueKfp1) * (2 ^ (nIvalueKfp1 - 12))

        Dim Kivalue_temp4 As String = Int2Bin(CInt(txtLoopBNphKfp2.Text), 6)
        Dim nIvalueKfp2 As Integer = Bin2Int(Kivalue_temp4.Substring(0, 3), False)
        If nIvalueKfp2 > 6 Then nIvalueKfp2 = 6
        Dim nPvalueKfp2 As Integer = Bin2Int(Kivalue_temp4.Substring(3), False)
        Dim calKfp2 As Single = (8 + nPvalueKfp2) * (2 ^ (nIvalueKfp2 - 12))

        Dim p1 As Single = (fs / (2 * Math.PI)) * (calKfp1 / (1 - calKfp1))
        SetValue(nudLoopBP1, p1 / 1000)

        Dim p2 As Single = (fs / (2 * Math.PI)) * (calKfp2 / (1 - calKfp2))

        SetValue(nudLoopBP2, p2 / 1000)

        'now find the zeroes.
        Dim a, b, c As Single
        a = ((1 / fs) ^ 2) * calKd * calKfp2
        b = (1 / fs) * ((calKp * calKfp2) - (calKfp2 * calKi) + calKi)
        c = calKi * calKfp2
        Dim root1, root2 As Complex
        Dim tmp, tmpImg As Single
        If ((b ^ 2 - (4 * a * c)) < 0) Then
            Me.lblLoopBZhigh.Text = "Z_Real"
            Me.lblLoopBZLow.Text = "Z_Imag"
            root1 = (Complex.Sqrt(b ^ 2 - (4 * a * c)))
            root2 = (-1 / (2 * Math.PI)) * ((-b + root1) / (2 * a))
            SetValue(Me.nudLoopBZ1, (Math.Sqrt((root2.Imaginary) ^ 2)) / 1000)
            SetValue(Me.nudLoopBZ2, (Math.Sqrt((root2.Real) ^ 2)) / 1000)
            ' This raises radLoopBComplexZeroes_CheckedChanged, which disables loop B's
            ' poles-to-PID button.
            Me.radLoopBComplexZeroes.Checked = True
        Else
            Me.lblLoopBZhigh.Text = "Z_High"
            Me.lblLoopBZLow.Text = "Z_Low"
            tmp = Math.Sqrt(b ^ 2 - (4 * a * c))
            tmpImg = (-1 / (2 * Math.PI)) * ((-b + tmp) / (2 * a))
            SetValue(Me.nudLoopBZ1, (tmpImg) / 1000)
            tmp = (-1 / (2 * Math.PI)) * ((-b - tmp) / (2 * a))
            SetValue(Me.nudLoopBZ2, (tmp) / 1000)
            Me.radLoopBRealZeroes.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Event handler that enables / disables poles conversion as the letters indicate
    ''' </summary>
    Private Sub radLoopAComplexZeroes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radLoopAComplexZeroes.CheckedChanged
        ' Runs on both checking and unchecking. While the zeros are complex, poles-to-PID is
        ' disabled and the labels name the real and imaginary parts.
        If radLoopAComplexZeroes.Checked = True Then
            Me.btnLoopAPolesToPID.Enabled = False
            Me.lblLoopAZhigh.Text = "Z_Real"
            Me.lblLoopAZlow.Text = "Z_Imag"
        Else
            Me.btnLoopAPolesToPID.Enabled = True
            Me.lblLoopAZhigh.Text = "Z_High"
            Me.lblLoopAZlow.Text = "Z_Low"

        End If
    End Sub

    ''' <summary>
    ''' Event handler that enables / disables poles conversion as the letters indicate
    ''' </summary>
    Private Sub radLoopBComplexZeroes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radLoopBComplexZeroes.CheckedChanged
        ' Mirror of the loop A handler for loop B's controls.
        If radLoopBComplexZeroes.Checked = True Then
            Me.btnLoopBPolesToPID.Enabled = False
            Me.lblLoopBZhigh.Text = "Z_Real"
            Me.lblLoopBZLow.Text = "Z_Imag"

        Else
            Me.btnLoopBPolesToPID.Enabled = True
            Me.lblLoopBZhigh.Text = "Z_High"
            Me.lblLoopBZLow.Text = "Z_Low"

        End If
    End Sub

    ''' <summary>
    ''' Calculates the Avg For each loop in Calibration
    ''' </summary>
    ''' <returns>Float, the average APC for the specified Loop and Group</returns>
    ''' <remarks>Used in both LP0_APC and LP1_APC calculations for Calibration</remarks>
    Public Function CalculateAPC(ByVal LoopNumber As Integer) As Single

        ' Sums channel APC registers for the selected group and device, divides by the count in
        ' the loop's NPH_MAX register, and scales at 1/512 per step.
        Dim sumCHAPC As Integer = 0
        Dim numAPCPerLoop As Integer
        Dim curLoopMode As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LOOP_MODE)

        Select Case LoopNumber
            Case 0
                ' Loop 0 takes channels from CH1 upward: LP0_NPH_MAX = 3 sums CH1, CH2 and CH3.
                Dim lstCHAPC As New List(Of RegisterClass)({Tahoe.CH1_APC, Tahoe.CH2_APC, Tahoe.CH3_APC, Tahoe.CH4_APC, Tahoe.CH5_APC, Tahoe.CH6_APC, Tahoe.CH7_APC, Tahoe.CH8_APC})
                numAPCPerLoop = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_NPH_MAX)

                For ctr = 0 To numAPCPerLoop - 1
                    sumCHAPC += GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, lstCHAPC(ctr))
                Next

            Case 1
                Dim lstCHAPC As New List(Of RegisterClass)({Tahoe.CH1_APC, Tahoe.CH2_APC, Tahoe.CH3_APC, Tahoe.CH4_APC, Tahoe.CH5_APC, Tahoe.CH6_APC, Tahoe.CH7_APC, Tahoe.CH8_APC})
                numAPCPerLoop = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX)

                ' In loop mode 3, loop 1 uses CH8 alone or CH8 plus CH4; any other count leaves
                ' the sum at 0.
                If curLoopMode = 3 Then
                    If numAPCPerLoop = 1 Then
                        sumCHAPC = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH8_APC)
                    ElseIf numAPCPerLoop = 2 Then
                        sumCHAPC = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH8_APC) + GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH4_APC)
                    Else
                        sumCHAPC = 0
                    End If
                Else
                    ' Otherwise loop 1 takes channels from CH8 downward: a count of 2 sums CH8 and
                    ' CH7.
                    For ctr = 0 To numAPCPerLoop - 1
                        sumCHAPC += GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, lstCHAPC(7 - ctr))
                    Next
                End If
        End Select

        ' A zero sum is replaced by the count, so the average becomes 1 and the result is 1/512
        ' rather than 0.
        If sumCHAPC = 0 Then
            sumCHAPC = numAPCPerLoop
        End If

        ' Integer "/" yields a Double before CSng. Example: a count of 2 with registers 256 and
        ' 512 gives 768 / 2 = 384, returned as 0.75.
        Dim avgCHAPC As Single = CSng(sumCHAPC / numAPCPerLoop)

        Return avgCHAPC * (1 / 512)

    End Function

    ''' <summary>
    ''' Converts the APC Value into the register value
    ''' </summary>
    ''' <param name="APCValue">float, value to convert to reg-val</param>
    ''' <returns>APC register value</returns>
    ''' <remarks>(1 / 512) is the delta (step value) according to the Tahoe Software Specs. (1/512) is 0.001953125</remarks>
    Public Function CalculateAPCRegisterValue(ByVal APCValue As Single) As Integer

        ' Inverse of CalculateAPC's scaling: 0.75 / (1/512) = 384. CInt rounds to nearest with
        ' halves to even, so 0.001 → 0.512 → 1.
        Dim delta As Single = 1 / 512
        Return CInt(APCValue / delta)

    End Function

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Opens the help document for the feedback-loop screen.
        HelpDocuments.LaunchHelpFile(TahoeHelpDocuments.FeedbackLoop)
    End Sub

End Class
