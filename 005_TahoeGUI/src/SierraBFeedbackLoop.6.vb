' Backs the feedback-loop form for two loops, A and B. It exports the frequency response currently
' plotted for the selected loop to a text file and flags a low gain at 1 Hz. It also converts
' between packed exponent/mantissa register codes and frequency-domain poles, zeroes and
' bandwidth. The PID-to-poles handlers decode the register text boxes into gains and fill the pole
' and zero controls in kHz, while the Calculate*Nph functions do the inverse packing for one gain
' at a time. The APC functions read channel registers through the USB command module and average
' them into a value scaled by 1/512.
Imports System.IO
Imports System.Globalization
Imports System.Collections.Generic
Imports System.Numerics

Partial Public Class SierraBFeedbackLoop
  Inherits System.Windows.Forms.Form

#Region "Declarations"

  ' Number of frequency points used to create the plots in frequency domain
  ' Frequency points which can be used as the x-points for the transfer function
  ' List of phase points for the plots in frequency domain
  ' List of gain points for the plots in frequency domain
  ' List of phase points for the plots in frequency domain
  ' List of gain points for the plots in frequency domain

  ' We open a register map and we will save the path on it

#End Region

#Region "Export"

  ''' <summary>
  ''' Writes a header row and then numOfPoints comma-separated rows of frequency in kHz, gain in dB
  ''' and phase in degrees. The data is the curve chosen in the plot-type combo of whichever loop
  ''' tab is selected. Nothing is written if the dialog is cancelled.
  ''' </summary>
  Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
    Dim txtWriter As StreamWriter = Nothing

    ' The following code allows the user to select the path and file name of where logged 
    ' data should be saved
    Dim saveFileDialog1 As New SaveFileDialog
    With saveFileDialog1
      .DefaultExt = "txt"
      .Filter = "Text File (*.txt)|*.txt|All files (*.*)|*.*"
      .FilterIndex = 1
      .OverwritePrompt = True
      .Title = "Save File"
      ' The file name is prefilled from the map, which makes OverwritePrompt matter.
      If recentlyLoadedRegMap <> "" Then
        .InitialDirectory = Path.GetDirectoryName(recentlyLoadedRegMap)
        .FileName = Path.GetFileName(recentlyLoadedRegMap)
      End If
    End With
    If saveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

      ' Each plot has different frequency and gain points
      Dim i As Integer

      ' Invariant culture keeps the decimal separator a period, so the commas in each row only
      ' separate the three columns, whatever the user's locale.
      Dim cul As System.Globalization.CultureInfo = System.Globalization.CultureInfo.InvariantCulture

      txtWriter = New StreamWriter(saveFileDialog1.FileName)
      ' The Finally block closes the writer even if writing a row throws, so the file handle is
      ' not left open.
      Try
        txtWriter.WriteLine("Freq(kHz), Gain(dB), Phase(deg)")
        ' Any tab other than tabLoopA exports loop B's data.
        If tbcTopLevel.SelectedTab.Name = "tabLoopA" Then

          For i = 0 To numOfPoints - 1
            ' frequencyPoints holds Hz, so dividing by 1000 gives the kHz column. The gain and
            ' phase lists are indexed first by plot type, then by point, and each selected list
            ' must hold at least numOfPoints entries.
            txtWriter.WriteLine((frequencyPoints(i) / 1000.0F).ToString(cul) & "," & lstLoopAGainPoints(cboLoopAPlotType.SelectedIndex)(i).ToString(cul) & "," & lstLoopAPhasePoints(cboLoopAPlotType.SelectedIndex)(i).ToString(cul), cul)
          Next
        Else
          For i = 0 To numOfPoints - 1
            txtWriter.WriteLine((frequencyPoints(i) / 1000.0F).ToString(cul) & "," & lstLoopBGainPoints(cboLoopBPlotType.SelectedIndex)(i).ToString(cul) & "," & lstLoopBPhasePoints(cboLoopBPlotType.SelectedIndex)(i).ToString(cul), cul)
          Next
        End If
      Finally
        txtWriter.Close()
      End Try
    End If
    ' The dialog is disposed whether the user confirmed or cancelled.
    saveFileDialog1.Dispose()
    saveFileDialog1 = Nothing
  End Sub


#End Region

#Region "NUD ValueChanged"

  Private Sub nudLoopAGain1Hz_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAGain1Hz.ValueChanged
    ' The test is inclusive, so the warning also appears at exactly 80 dB. Any higher value sets
    ' an empty message.
    If nudLoopAGain1Hz.Value <= 80D Then
      SetWarning(nudLoopAGain1Hz, "The gain should be greater than 80dB @1Hz.")
    Else
      SetWarning(nudLoopAGain1Hz, "")
    End If
  End Sub

  ''' <summary>
  ''' Same inclusive 80 dB check as loop A, on loop B's control.
  ''' </summary>
  Private Sub nudLoopBGain1Hz_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBGain1Hz.ValueChanged
    If nudLoopBGain1Hz.Value <= 80D Then
      SetWarning(nudLoopBGain1Hz, "The gain should be greater than 80dB @1Hz.")
    Else
      SetWarning(nudLoopBGain1Hz, "")
    End If
  End Sub

#End Region

#Region "Btn_Click"


  ''' <summary>
  ''' Decodes loop A's five packed register codes into gains and derives two poles, two zeroes and
  ''' the AVP bandwidth, writing each into its numeric control. The text boxes must hold numeric
  ''' text or CInt throws.
  ''' </summary>
  Private Sub btnLoopAPIDToPoles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopAPIDToPoles.Click
    ' Fixed rate used to turn the discrete gains into frequencies in Hz.
    Dim Freq As Integer = 50000000

    'Acquire the PID register values from GUI
    Dim temp As String = Int2Bin(CInt(txtLoopANphKp.Text), 6)
    ' Each code is split into a three-character exponent field and a three-character mantissa
    ' field, and the gain is (8 + mantissa) * 2^(exponent - 15). For example, exponent 2 and
    ' mantissa 3 give 11 * 2^-13, about 0.00134.
    Dim KpExp As Integer = Bin2Int(temp.Substring(0, 3), False)
    ' Exponents above 6 are clamped to 6, so a field of 7 decodes the same as 6.
    If KpExp > 6 Then KpExp = 6
    Dim KpMantissa As Integer = Bin2Int(temp.Substring(3), False)
    Dim Kp As Single = (8 + KpMantissa) * (2 ^ (KpExp - 15))

    temp = Int2Bin(CInt(txtLoopANphKi.Text), 6)
    Dim KiExp As Integer = Bin2Int(temp.Substring(0, 3), False)
    If KiExp > 6 Then KiExp = 6
    Dim KiMantissa As Integer = Bin2Int(temp.Substring(3), False)
    ' Ki uses the same layout with offset 25 instead of 15, so for the same code it is 2^10 times
    ' smaller than Kp.
    Dim Ki As Single = (8 + KiMantissa) * (2 ^ (KiExp - 25))

    ' Kd is a seven-character code with a four-character exponent field, clamped at 14, and offset
    ' 16.
    temp = Int2Bin(CInt(txtLoopANphKd.Text), 7)
    Dim KdExp As Integer = Bin2Int(temp.Substring(0, 4), False)
    If KdExp > 14 Then KdExp = 14
    Dim KdMantissa As Integer = Bin2Int(temp.Substring(4), False)
    Dim Kd As Single = (8 + KdMantissa) * (2 ^ (KdExp - 16))

    temp = Int2Bin(CInt(txtLoopANphKfp1.Text), 6)
    Dim Kfp1Exp As Integer = Bin2Int(temp.Substring(0, 3), False)
    If Kfp1Exp > 6 Then Kfp1Exp = 6
    Dim Kfp1Mantissa As Integer = Bin2Int(temp.Substring(3), False)
    ' Kfp1 and Kfp2 use offset 12. With the clamp, their largest value is 15 * 2^-6 = 15/64, so 1
    ' - Kfp in the pole formulas stays positive.
    Dim Kfp1 As Single = (8 + Kfp1Mantissa) * (2 ^ (Kfp1Exp - 12))

    temp = Int2Bin(CInt(txtLoopANphKfp2.Text), 6)
    Dim Kfp2Exp As Integer = Bin2Int(temp.Substring(0, 3), False)
    If Kfp2Exp > 6 Then Kfp2Exp = 6
    Dim Kfp2Mantissa As Integer = Bin2Int(temp.Substring(3), False)
    Dim Kfp2 As Single = (8 + Kfp2Mantissa) * (2 ^ (Kfp2Exp - 12))

    'Calculate the real geometric parameters from register values
    Dim P1 As Single = Freq / (2 * System.Math.PI) * (Kfp1 / (1 - Kfp1))
    ' P = Freq/(2π) * Kfp/(1 - Kfp). At the smallest code (exponent 0, mantissa 0) Kfp is 1/512
    ' and P is about 15573 Hz, shown as 15.57 kHz.
    nudLoopAP1.SetValue(P1 / 1000)
    Dim P2 As Single = Freq / (2 * System.Math.PI) * (Kfp2 / (1 - Kfp2))
    nudLoopAP2.SetValue(P2 / 1000)
    ' A, B and C are the coefficients of A s^2 + B s + C, whose roots give the zeroes. A is never
    ' zero because Kd and Kfp2 are each at least 8 times a positive power of two.
    Dim A As Single = ((1 / Freq) ^ 2) * Kd * Kfp2
    Dim B As Single = 1 / Freq * (Kp * Kfp2 - Kfp2 * Ki + Ki)
    Dim C As Single = Ki * Kfp2

    'Calculate the real zeroes in Laplace domain from real geometric parameters
    If B ^ 2 - 4 * A * C < 0 Then
      ' A negative discriminant gives a conjugate pair of roots, so the labels switch to real and
      ' imaginary parts instead of a high and a low zero.
      lblLoopAZhigh.Text = "Z_Real"
      lblLoopAZlow.Text = "Z_Imag"
      'Unless you know the mathematical meaning of "Complex", use Real/Imag instead
      Dim Sq As Complex = Complex.Sqrt(B ^ 2 - 4 * A * C)
      ' Dividing a Laplace-domain root by -2π turns it into a frequency in Hz, which is positive
      ' for a root in the left half plane.
      Dim Z1 As Complex = -1 / (2 * System.Math.PI) * ((-B + Sq) / (2 * A))
      Dim Z2 As Complex = -1 / (2 * System.Math.PI) * ((-B - Sq) / (2 * A))
      'Pay attention: Z1/2 must be complex conjugation
      nudLoopAZ1.SetValue(System.Math.Sqrt(Z1.Imaginary ^ 2) / 1000)
      ' Together with the line above, the Z1 control receives the absolute imaginary part of Z1
      ' and the Z2 control its absolute real part, both in kHz.
      nudLoopAZ2.SetValue(System.Math.Sqrt(Z1.Real ^ 2) / 1000)
      ' Setting this radio button raises its CheckedChanged handler, which disables the
      ' poles-to-PID button.
      radLoopAComplexZeroes.Checked = True
    Else
      lblLoopAZhigh.Text = "Z_High"
      lblLoopAZlow.Text = "Z_Low"
      ' With a non-negative discriminant both roots are real: the + root goes to Z1 and the − root
      ' to Z2, each converted to kHz.
      Dim Sq As Single = System.Math.Sqrt(B ^ 2 - 4 * A * C)
      Dim Z1 As Single = -1 / (2 * System.Math.PI) * ((-B + Sq) / (2 * A))
      nudLoopAZ1.SetValue(Z1 / 1000)
      Dim Z2 As Single = -1 / (2 * System.Math.PI) * ((-B - Sq) / (2 * A))
      nudLoopAZ2.SetValue(Z2 / 1000)
      radLoopARealZeroes.Checked = True
    End If

    Dim mantissa As Single
    Dim exponent As Single
    ' The AVP index keeps the exponent in its quotient by 8 and the mantissa in its remainder.
    ' Below 8, the mantissa is the index itself and the exponent is 0. Otherwise an implicit 8 is
    ' added and the exponent is one less than the quotient, matching CalculateKpavpNph.
    If nudLoopAIndexKpAVP.Value < 8 Then
      mantissa = nudLoopAIndexKpAVP.Value Mod 8
    Else
      mantissa = 8 + (nudLoopAIndexKpAVP.Value Mod 8)
    End If
    If nudLoopAIndexKpAVP.Value < 8 Then
      exponent = 0
    Else
      exponent = (nudLoopAIndexKpAVP.Value \ 8) - 1
    End If

    ' The constant equals 2^-18. For index 10 the mantissa is 10 and the exponent 0, so KpAvp is
    ' 10 * 2^-18 and the bandwidth formula gives about 0.30 Hz, which CInt rounds to 0.
    Dim KpAvp As Single = 3.81469726562500E-06 * mantissa * (2 ^ exponent)
    Dim AvpBW As Integer = CInt(KpAvp * 50000 / ((1 - KpAvp) * 2 * System.Math.PI))
    nudLoopAAvpBW.SetValue(AvpBW)

  End Sub

  ''' <summary>
  ''' Mirrors the loop A handler on loop B's text boxes, pole, zero, label, radio and AVP controls,
  ''' with the same decoding, clamping and formulas.
  ''' </summary>
  Private Sub btnLoopBPIDToPoles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopBPIDToPoles.Click
    Dim Freq As Integer = 50000000

    'Acquire the PID register values from GUI
    Dim temp As String = Int2Bin(CInt(txtLoopBNphKp.Text), 6)
    Dim KpExp As Integer = Bin2Int(temp.Substring(0, 3), False)
    If KpExp > 6 Then KpExp = 6
    Dim KpMantissa As Integer = Bin2Int(temp.Substring(3), False)
    Dim Kp As Single = (8 + KpMantissa) * (2 ^ (KpExp - 15))

    temp = Int2Bin(CInt(txtLoopBNphKi.Text), 6)
    Dim KiExp As Integer = Bin2Int(temp.Substring(0, 3), False)
    If KiExp > 6 Then KiExp = 6
    Dim KiMantissa As Integer = Bin2Int(temp.Substring(3), False)
    Dim Ki As Single = (8 + KiMantissa) * (2 ^ (KiExp - 25))

    temp = Int2Bin(CInt(txtLoopBNphKd.Text), 7)
    Dim KdExp As Integer = Bin2Int(temp.Substring(0, 4), False)
    If KdExp > 14 Then KdExp = 14
    Dim KdMantissa As Integer = Bin2Int(temp.Substring(4), False)
    Dim Kd As Single = (8 + KdMantissa) * (2 ^ (KdExp - 16))

    temp = Int2Bin(CInt(txtLoopBNphKfp1.Text), 6)
    Dim Kfp1Exp As Integer = Bin2Int(temp.Substring(0, 3), False)
    If Kfp1Exp > 6 Then Kfp1Exp = 6
    Dim Kfp1Mantissa As Integer = Bin2Int(temp.Substring(3), False)
    Dim Kfp1 As Single = (8 + Kfp1Mantissa) * (2 ^ (Kfp1Exp - 12))

    temp = Int2Bin(CInt(txtLoopBNphKfp2.Text), 6)
    Dim Kfp2Exp As Integer = Bin2Int(temp.Substring(0, 3), False)
    If Kfp2Exp > 6 Then Kfp2Exp = 6
    Dim Kfp2Mantissa As Integer = Bin2Int(temp.Substring(3), False)
    Dim Kfp2 As Single = (8 + Kfp2Mantissa) * (2 ^ (Kfp2Exp - 12))

    'Calculate the real geometric parameters from register values
    Dim P1 As Single = Freq / (2 * System.Math.PI) * (Kfp1 / (1 - Kfp1))
    nudLoopBP1.SetValue(P1 / 1000)
    Dim P2 As Single = Freq / (2 * System.Math.PI) * (Kfp2 / (1 - Kfp2))
    nudLoopBP2.SetValue(P2 / 1000)
    Dim A As Single = ((1 / Freq) ^ 2) * Kd * Kfp2
    Dim B As Single = 1 / Freq * (Kp * Kfp2 - Kfp2 * Ki + Ki)
    Dim C As Single = Ki * Kfp2

    'Calculate the real zeroes in Laplace domain from real geometric parameters
    If B ^ 2 - 4 * A * C < 0 Then
      lblLoopBZhigh.Text = "Z_Real"
      lblLoopBZLow.Text = "Z_Imag"
      'Unless you know the mathematical meaning of "Complex", use Real/Imag instead
      Dim Sq As Complex = Complex.Sqrt(B ^ 2 - 4 * A * C)
      Dim Z1 As Complex = -1 / (2 * System.Math.PI) * ((-B + Sq) / (2 * A))
      Dim Z2 As Complex = -1 / (2 * System.Math.PI) * ((-B - Sq) / (2 * A))
      'Pay attention: Z1/2 must be complex conjugation
      nudLoopBZ1.SetValue(System.Math.Sqrt(Z1.Imaginary ^ 2) / 1000)
      nudLoopBZ2.SetValue(System.Math.Sqrt(Z1.Real ^ 2) / 1000)
      radLoopBComplexZeroes.Checked = True
    Else
      lblLoopBZhigh.Text = "Z_High"
      lblLoopBZLow.Text = "Z_Low"
      Dim Sq As Single = System.Math.Sqrt(B ^ 2 - 4 * A * C)
      Dim Z1 As Single = -1 / (2 * System.Math.PI) * ((-B + Sq) / (2 * A))
      nudLoopBZ1.SetValue(Z1 / 1000)
      Dim Z2 As Single = -1 / (2 * System.Math.PI) * ((-B - Sq) / (2 * A))
      nudLoopBZ2.SetValue(Z2 / 1000)
      radLoopBRealZeroes.Checked = True
    End If

    Dim mantissa As Single
    Dim exponent As Single
    ' Same AVP index unpacking as loop A.
    If nudLoopBIndexKpAvp.Value < 8 Then
      mantissa = nudLoopBIndexKpAvp.Value Mod 8
    Else
      mantissa = 8 + (nudLoopBIndexKpAvp.Value Mod 8)
    End If
    If nudLoopBIndexKpAvp.Value < 8 Then
      exponent = 0
    Else
      exponent = (nudLoopBIndexKpAvp.Value \ 8) - 1
    End If

    Dim KpAvp As Single = 3.81469726562500E-06 * mantissa * (2 ^ exponent)
    Dim AvpBW As Integer = CInt(KpAvp * 50000 / ((1 - KpAvp) * 2 * System.Math.PI))
    nudLoopBAvpBW.SetValue(AvpBW)

  End Sub

#End Region

#Region "Radio Button CheckedChanged"


  ''' <summary>
  ''' Complex zeroes disable loop A's poles-to-PID button and switch the labels to real and
  ''' imaginary parts. Clearing the button re-enables it and restores the high and low labels.
  ''' </summary>
  Private Sub radLoopAComplexZeroes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radLoopAComplexZeroes.CheckedChanged
    If radLoopAComplexZeroes.Checked = True Then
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
  ''' Loop B counterpart of the handler above.
  ''' </summary>
  Private Sub radLoopBComplexZeroes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radLoopBComplexZeroes.CheckedChanged
    If radLoopBComplexZeroes.Checked = True Then
      btnLoopBPolesToPID.Enabled = False
      lblLoopBZhigh.Text = "Z_Real"
      lblLoopBZLow.Text = "Z_Imag"
    Else
      btnLoopBPolesToPID.Enabled = True
      lblLoopBZhigh.Text = "Z_High"
      lblLoopBZLow.Text = "Z_Low"
    End If
  End Sub

#End Region

#Region "Calculations"

  ''' <summary>
  ''' Encodes Kp into the six-bit exponent and mantissa code that the PID-to-poles handlers decode
  ''' with offset 15. It tries exponents 0 to 7 upward and keeps the first whose rounded mantissa
  ''' falls in 0 to 7, so the smallest fitting exponent wins.
  ''' </summary>
  Private Function CalculateKpNph(ByVal kp As Single) As Integer
    Dim nphExp As Integer
    Dim mantissa As Single
    Dim nphMantissa As Integer

    For n As Integer = 0 To 7
      ' For kp = 11 * 2^-13 this gives 36 at n = 0, 14 at n = 1 and 3 at n = 2, so the result is
      ' exponent 2, mantissa 3, which decodes back to the same kp. Math.Round rounds halves to
      ' even.
      mantissa = System.Math.Round((kp * (2 ^ (15 - n))) - 8)
      If mantissa < 8 And mantissa >= 0 Then
        nphExp = n
        nphMantissa = mantissa
        Exit For
      End If
    Next
    ' If no exponent fits, both fields stay 0, and the code for exponent 0, mantissa 0 is
    ' returned.
    Dim bin As String = Int2Bin(nphExp, 3) & Int2Bin(nphMantissa, 3)
    Dim i As Integer = Bin2Int(bin, False)

    Return i
  End Function

  ''' <summary>
  ''' Same search as CalculateKpNph with offset 25, the inverse of the Ki decoding.
  ''' </summary>
  Private Function CalculateKiNph(ByVal ki As Single) As Integer
    Dim nphExp As Integer
    Dim mantissa As Single
    Dim nphMantissa As Integer

    For n As Integer = 0 To 7
      mantissa = System.Math.Round((ki * (2 ^ (25 - n))) - 8)
      If mantissa < 8 And mantissa >= 0 Then
        nphExp = n
        nphMantissa = mantissa
        Exit For
      End If
    Next
    Dim bin As String = Int2Bin(nphExp, 3) & Int2Bin(nphMantissa, 3)
    Dim i As Integer = Bin2Int(bin, False)

    Return i
  End Function

  ''' <summary>
  ''' Encodes Kd into a four-bit exponent and three-bit mantissa with offset 16. It searches from
  ''' exponent 14 down, so when rounding lets two exponents fit, such as a scaled value of 15.2
  ''' (mantissa 7) against 7.6 (mantissa 0), the larger exponent wins.
  ''' </summary>
  Private Function CalculateKdNph(ByVal kd As Single) As Integer

    Dim nphExp As Integer
    Dim mantissa As Single
    Dim nphMantissa As Integer

    For n As Integer = 14 To 0 Step -1
      mantissa = System.Math.Round((kd * (2 ^ (16 - n))) - 8)
      If mantissa < 8 And mantissa >= 0 Then
        nphExp = n
        nphMantissa = mantissa
        Exit For
      End If
    Next
    Dim bin As String = Int2Bin(nphExp, 4) & Int2Bin(nphMantissa, 3)
    Dim i As Integer = Bin2Int(bin, False)

    Return i
  End Function

  ''' <summary>
  ''' Encodes KpAvp into the index layout the PID-to-poles handlers decode. Values below 8 * 2^-18
  ''' keep exponent 0 with the scaled value as mantissa; others search exponents 1 to 15 with an
  ''' implicit 8.
  ''' </summary>
  Private Function CalculateKpavpNph(ByVal kpavp As Single) As Integer
    Dim nphExp As Integer
    Dim mantissa As Single
    Dim nphMantissa As Integer

    If kpavp * (2 ^ 18) < 8 Then
      nphExp = &H0
      nphMantissa = CInt(kpavp * (2 ^ 18))
    Else
      For j As Integer = 1 To 15
        ' At j the scale is 2^(19 - j), which undoes the decoder's exponent of j - 1. For example,
        ' kpavp = 10 * 2^-18 gives 2 at j = 1, so the code has exponent field 1 and mantissa 2,
        ' which is index 10.
        mantissa = System.Math.Round((kpavp * (2 ^ (18 - j + 1))) - 8)
        If mantissa < 8 And mantissa >= 0 Then
          nphExp = j
          nphMantissa = mantissa
          Exit For
        End If
      Next
    End If
    Dim bin As String = Int2Bin(nphExp, 4) & Int2Bin(nphMantissa, 3)
    Dim i As Integer = Bin2Int(bin, False)

    Return i
  End Function

#End Region

#Region "Calculate Average Power Control Loop"

  ''' <summary>
  ''' Averages the APC registers of the channels used by the given loop and returns the mean scaled
  ''' by 1/512. LoopNumber 0 reads CH1 to CH8 in order, 1 reads a list chosen by LOOP_MODE, and any
  ''' other number reads no channels.
  ''' </summary>
  Private Function CalculateAPC(ByVal LoopNumber As Integer) As Single
    '1T calculated sum and 2T calculated sum cannot be counted into the total sum.

    Dim AveCount As Integer
    Dim Total As Integer
    Dim RangeMode As Integer
    Dim APCOutput As Single = 0
    Total = 0
    ' LOOP_MODE is read on every call but only consulted for loop 1.
    RangeMode = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LOOP_MODE)

    Select Case LoopNumber
      Case 0   '1T mode
        Dim LoopCH As New List(Of RegisterClass) From {SierraBRegisterModule.SierraB.CH1_APC, SierraBRegisterModule.SierraB.CH2_APC, _
                                             SierraBRegisterModule.SierraB.CH3_APC, SierraBRegisterModule.SierraB.CH4_APC, _
                                             SierraBRegisterModule.SierraB.CH5_APC, SierraBRegisterModule.SierraB.CH6_APC, _
                                             SierraBRegisterModule.SierraB.CH7_APC, SierraBRegisterModule.SierraB.CH8_APC _
                                              }
        ' The number of channels summed comes from LP0_NPH_MAX and is used as an index into the
        ' eight-entry list, so it must not exceed 8.
        AveCount = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NPH_MAX)

        For i As Integer = 0 To AveCount - 1
          Total += UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, LoopCH(i))
        Next

      Case 1   '2T mode
        Dim LoopCH1 As New List(Of RegisterClass) From {SierraBRegisterModule.SierraB.CH8_APC, SierraBRegisterModule.SierraB.CH7_APC, _
                                            SierraBRegisterModule.SierraB.CH6_APC, SierraBRegisterModule.SierraB.CH5_APC _
                                            }
        Dim LoopCH2 As New List(Of RegisterClass) From {SierraBRegisterModule.SierraB.CH5_APC, SierraBRegisterModule.SierraB.CH4_APC}

        AveCount = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX)

        ' Modes 0, 2, 4 and 5 sum from CH8 downward, up to four channels. Other modes use CH5 then
        ' CH4, up to two, and the count must fit the chosen list.
        If RangeMode = 0 Or RangeMode = 2 Or RangeMode = 4 Or RangeMode = 5 Then
          For i As Integer = 0 To AveCount - 1
            Total += UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, LoopCH1(i))
          Next
        Else
          For i As Integer = 0 To AveCount - 1
            Total += UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, LoopCH2(i))
          Next
        End If
    End Select

    ' An all-zero sum is replaced by the count, which makes the average exactly 1. A zero count
    ' also gives 1, so either way the result is 1/512 (0.001953125).
    If Total = 0 Then
      Total = AveCount
    End If

    If AveCount = 0 Then
      APCOutput = 1.0
    Else
      APCOutput = Total / AveCount
    End If

    ' The / above is floating-point division. A count of 2 with registers 256 and 768 gives a
    ' total of 1024, an average of 512 and a result of 1.0.
    Return 0.001953125 * APCOutput

  End Function

  ''' <summary>
  ''' Inverse of the scaling in CalculateAPC: it divides by 1/512 and rounds with CInt, so 1.0 gives
  ''' 512.
  ''' </summary>
  Public Function CalculateAPCRegisterValue(ByVal APCValue As Single) As Integer
    Const RESOLUTION As Single = 0.001953125
    Return CInt(APCValue / RESOLUTION)
  End Function

#End Region


  ''' <summary>
  ''' Opens the feedback-loop help document through the shared help launcher.
  ''' </summary>
  Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
    HelpDocuments.LaunchHelpFile(SierraBHelpDocuments.FeedbackLoop)
  End Sub


End Class
