' Maps the controls of the loop-design tabs onto device register values, converts loop
' coefficients to and from compact exponent-plus-mantissa codes, and derives pole, zero and
' bandwidth figures from those codes for display. UpdateRegisters walks the control tree and, for
' each mapped control, queues the register in the caller's command list and stores its new value
' under the current SelectedGroupIndex and SelectedDeviceIndex. The Calculate*Nph encoders and the
' PID-to-poles handlers use the same scale exponents (12, 15, 25, 16 and 18), so a code produced
' by one decodes to roughly the same value in the other. The remaining handlers export the plotted
' Bode points to a text file, flag a low 1 Hz gain, and keep the zero labels and the poles-to-PID
' button in step with the chosen zero type.
Imports System.IO
Imports System.Math
Imports System.Numerics

Partial Public Class SequoiaFeedbackLoop
    Inherits Form

#Region "Reusable subroutines"
    ''' <summary>
    ''' Recursive walk over a control and its children; commandList collects every register touched,
    ''' in visit order, and the caller decides what to do with it. Each register value is written
    ''' with UpdateRegisterValue for the currently selected group and device.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        ' Matching compares the exact runtime type, so a control of a derived type (a
        ' FlowLayoutPanel or a subclassed NumericUpDown, for example) matches no case and is
        ' skipped along with its children.
        Select Case controlItem.GetType()
            Case GetType(TabControl)
                ' Every tab page is visited, not just the selected one, so hidden tabs are written
                ' too.
                For Each obj As TabPage In DirectCast(controlItem, TabControl).TabPages
                    For Each subItem As Control In obj.Controls
                        UpdateRegisters(subItem, commandList)
                    Next
                Next
            Case GetType(GroupBox)
                For Each subItem As Control In DirectCast(controlItem, GroupBox).Controls
                    UpdateRegisters(subItem, commandList)
                Next
            Case GetType(Panel)
                For Each subItem As Control In DirectCast(controlItem, Panel).Controls
                    UpdateRegisters(subItem, commandList)
                Next
            Case GetType(CheckBox)
                ' Controls are tied to registers by control name; a checkbox with no entry in
                ' ControlDictionary is ignored.
                If ControlDictionary.ContainsKey(controlItem.Name) Then
                    Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                    commandList.Add(reg)
                    Dim currChkBox As CheckBox = DirectCast(controlItem, CheckBox)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Bln2Int(currChkBox.Checked))
                End If
            Case GetType(NumericUpDown)
                Select Case controlItem.Name
                    ' Each of the two inductor boxes feeds several derived registers instead of a
                    ' single mapped one, so it is handled apart from the ControlDictionary lookup.
                    Case nudLoopALbuck.Name
                        'Calculate One Over Leff (normaliz to Stepsize/Vref)
                        ''''''LoopA
                        Dim LA_L_Rounded As Single = CInt(Convert.ToSingle(nudLoopALbuck.Value) / Sequoia.LP0_L_DIV_TCLK.Delta) * Sequoia.LP0_L_DIV_TCLK.Delta

                        ' The inductance is first snapped to a whole number of L_DIV_TCLK steps,
                        ' and that snapped value, not the raw entry, drives both derived registers
                        ' below.
                        Dim LA_LeffOverVref As Single = 327680 / LA_L_Rounded
                        Dim LA_1_OVER_L As String
                        ' Finds the power-of-two band holding the ratio and packs a 4-bit band
                        ' code with a 5-bit mantissa equal to the ratio divided by the band's
                        ' step, minus 32, capped at 31. Example: a snapped value of 100 gives
                        ' 3276.8, which falls in the 2048 to 4095 band, so 3276.8 / 64 - 32 = 19.2
                        ' rounds to 19 and the bits are 0110 followed by 10011.
                        If LA_LeffOverVref > 2 ^ 13 - 1 Then
                            LA_1_OVER_L = Int2Bin(8, 4) + Int2Bin(Math.Min(31, CInt(LA_LeffOverVref / 256 - 32)), 5)
                        ElseIf LA_LeffOverVref > 2 ^ 12 - 1 Then
                            LA_1_OVER_L = Int2Bin(7, 4) + Int2Bin(Math.Min(31, CInt(LA_LeffOverVref / 128 - 32)), 5)
                        ElseIf LA_LeffOverVref > 2 ^ 11 - 1 Then
                            LA_1_OVER_L = Int2Bin(6, 4) + Int2Bin(Math.Min(31, CInt(LA_LeffOverVref / 64 - 32)), 5)
                        ElseIf LA_LeffOverVref > 2 ^ 10 - 1 Then
                            LA_1_OVER_L = Int2Bin(5, 4) + Int2Bin(Math.Min(31, CInt(LA_LeffOverVref / 32 - 32)), 5)
                        ElseIf LA_LeffOverVref > 2 ^ 9 - 1 Then
                            LA_1_OVER_L = Int2Bin(4, 4) + Int2Bin(Math.Min(31, CInt(LA_LeffOverVref / 16 - 32)), 5)
                        ElseIf LA_LeffOverVref > 2 ^ 8 - 1 Then
                            LA_1_OVER_L = Int2Bin(3, 4) + Int2Bin(Math.Min(31, CInt(LA_LeffOverVref / 8 - 32)), 5)
                        ElseIf LA_LeffOverVref > 2 ^ 7 - 1 Then
                            LA_1_OVER_L = Int2Bin(2, 4) + Int2Bin(Math.Min(31, CInt(LA_LeffOverVref / 4 - 32)), 5)
                        ElseIf LA_LeffOverVref > 2 ^ 6 - 1 Then
                            LA_1_OVER_L = Int2Bin(1, 4) + Int2Bin(Math.Min(31, CInt(LA_LeffOverVref / 2 - 32)), 5)
                        Else
                            ' Ratios of 63 or less take band code 0 with a step of 1.
                            LA_1_OVER_L = Int2Bin(0, 4) + Int2Bin(CInt(LA_LeffOverVref / 1 - 32), 5)
                        End If
                        Dim LA_1_OVER_L_Int As Integer = Bin2Int(LA_1_OVER_L, False)

                        ' The packed bit string is written as one unsigned value, with the band
                        ' code in the upper bits and the mantissa in the lower five.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ONE_OVER_L, LA_1_OVER_L_Int)
                        commandList.Add(Sequoia.LP0_ONE_OVER_L)

                        'Calculate Kslope_didv
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_L_DIV_TCLK, CInt(Convert.ToSingle(nudLoopALbuck.Value) / Sequoia.LP0_L_DIV_TCLK.Delta))
                        ' L_DIV_TCLK receives the step count for this inductance before
                        ' CalculateAPC(0) is called, and it is queued right after ONE_OVER_L.
                        commandList.Add(Sequoia.LP0_L_DIV_TCLK)
                        ' Index 0 selects loop A; the loop B branch passes 1.
                        Dim Klsb As Single = CalculateAPC(0)
                        GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_L_DIV_TCLK)

                        ' Assigning the Double quotient to an Integer rounds it to the nearest
                        ' whole number, with halves going to the even neighbour.
                        Dim Ksd_Num As Integer = 3276.8 / (LA_L_Rounded * Klsb)

                        ' The combined value is limited to 8 bits; it is then split across two
                        ' registers.
                        If Ksd_Num > 2 ^ 8 - 1 Then
                            Ksd_Num = 2 ^ 8 - 1
                        End If
                        ' The low 7 bits go to KSLOPE_DIDV and bit 7 goes to KSLOPE_DIDV_SMALLL;
                        ' for example 200 is written as 72 and 1.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_KSLOPE_DIDV, Ksd_Num Mod 128)
                        commandList.Add(Sequoia.LP0_KSLOPE_DIDV)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_KSLOPE_DIDV_SMALLL, Ksd_Num \ 128)
                        commandList.Add(Sequoia.LP0_KSLOPE_DIDV_SMALLL)
                    ' Same sequence as loop A, using the LP1 registers and CalculateAPC(1).
                    Case nudLoopBLbuck.Name
                        'Calculate One Over Leff (normaliz to Stepsize/Vref)
                        ''''''LoopB
                        Dim LB_L_Rounded As Single = CInt(Convert.ToSingle(nudLoopBLbuck.Value) / Sequoia.LP1_L_DIV_TCLK.Delta) * Sequoia.LP1_L_DIV_TCLK.Delta

                        Dim LB_LeffOverVref As Single = 327680 / LB_L_Rounded
                        Dim LB_1_OVER_L As String
                        If LB_LeffOverVref > 2 ^ 13 - 1 Then
                            LB_1_OVER_L = Int2Bin(8, 4) + Int2Bin(Math.Min(31, CInt(LB_LeffOverVref / 256 - 32)), 5)
                        ElseIf LB_LeffOverVref > 2 ^ 12 - 1 Then
                            LB_1_OVER_L = Int2Bin(7, 4) + Int2Bin(Math.Min(31, CInt(LB_LeffOverVref / 128 - 32)), 5)
                        ElseIf LB_LeffOverVref > 2 ^ 11 - 1 Then
                            LB_1_OVER_L = Int2Bin(6, 4) + Int2Bin(Math.Min(31, CInt(LB_LeffOverVref / 64 - 32)), 5)
                        ElseIf LB_LeffOverVref > 2 ^ 10 - 1 Then
                            LB_1_OVER_L = Int2Bin(5, 4) + Int2Bin(Math.Min(31, CInt(LB_LeffOverVref / 32 - 32)), 5)
                        ElseIf LB_LeffOverVref > 2 ^ 9 - 1 Then
                            LB_1_OVER_L = Int2Bin(4, 4) + Int2Bin(Math.Min(31, CInt(LB_LeffOverVref / 16 - 32)), 5)
                        ElseIf LB_LeffOverVref > 2 ^ 8 - 1 Then
                            LB_1_OVER_L = Int2Bin(3, 4) + Int2Bin(Math.Min(31, CInt(LB_LeffOverVref / 8 - 32)), 5)
                        ElseIf LB_LeffOverVref > 2 ^ 7 - 1 Then
                            LB_1_OVER_L = Int2Bin(2, 4) + Int2Bin(Math.Min(31, CInt(LB_LeffOverVref / 4 - 32)), 5)
                        ElseIf LB_LeffOverVref > 2 ^ 6 - 1 Then
                            LB_1_OVER_L = Int2Bin(1, 4) + Int2Bin(Math.Min(31, CInt(LB_LeffOverVref / 2 - 32)), 5)
                        Else
                            LB_1_OVER_L = Int2Bin(0, 4) + Int2Bin(CInt(LB_LeffOverVref / 1 - 32), 5)
                        End If
                        Dim LB_1_OVER_L_Int As Integer = Bin2Int(LB_1_OVER_L, False)

                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ONE_OVER_L, LB_1_OVER_L_Int)
                        commandList.Add(Sequoia.LP1_ONE_OVER_L)

                        'Calculate Kslope_didv
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_L_DIV_TCLK, CInt(Convert.ToSingle(nudLoopBLbuck.Value) / Sequoia.LP1_L_DIV_TCLK.Delta))
                        commandList.Add(Sequoia.LP1_L_DIV_TCLK)
                        Dim Klsb As Single = CalculateAPC(1)
                        GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_L_DIV_TCLK)

                        Dim Ksd_Num As Integer = 3276.8 / (LB_L_Rounded * Klsb)

                        If Ksd_Num > 2 ^ 8 - 1 Then
                            Ksd_Num = 2 ^ 8 - 1
                        End If
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_KSLOPE_DIDV, Ksd_Num Mod 128)
                        commandList.Add(Sequoia.LP1_KSLOPE_DIDV)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_KSLOPE_DIDV_SMALLL, Ksd_Num \ 128)
                        commandList.Add(Sequoia.LP1_KSLOPE_DIDV_SMALLL)
                    ' Any other NumericUpDown maps linearly onto its register: the code is (value
                    ' - Offset) / Delta, rounded with Math.Round's default round-half-to-even.
                    Case Else
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            commandList.Add(reg)
                            ' Example: with Offset 0.5 and Delta 0.25, an entry of 1.5 gives (1.5
                            ' - 0.5) / 0.25 = 4.
                            Dim val As Integer = Math.Round((Convert.ToSingle(DirectCast(controlItem, NumericUpDown).Value) - reg.Offset) / reg.Delta)
                            ' A negative code is passed through Int2UInt with the register's
                            ' Length, so it is stored as an unsigned field of that width and not
                            ' as a negative integer.
                            If val < 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Int2UInt(val, reg.Length))
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, val)
                            End If
                        End If
                End Select
            Case GetType(ComboBox)
                ' The selected item's position is written as the register value.
                If ControlDictionary.ContainsKey(controlItem.Name) AndAlso DirectCast(controlItem, ComboBox).SelectedIndex >= 0 Then
                    Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                    commandList.Add(reg)
                    Dim currComboBox As ComboBox = DirectCast(controlItem, ComboBox)
                    ' The item order must match the register's encoding. A combo box with nothing
                    ' selected is skipped.
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, currComboBox.SelectedIndex)
                End If
        End Select
    End Sub
#End Region


    ''' <summary>
    ''' Encodes kfp as a 3-bit exponent p and a 3-bit mantissa N, so that kfp is about (8 + N) *
    ''' 2^(p - 12). Example: 0.01 gives 32.96 at p = 0 and 12.48 at p = 1, then 2.24 at p = 2, which
    ''' rounds to 2, so the code is 010 010, which decodes to 10 / 1024, about 0.00977.
    ''' </summary>
    Private Function CalculateKfpNph(ByVal kfp As Single) As Integer
        Dim NphScaled As Single
        Dim PwrofTwo As Integer = 0
        Dim PwrofTwoFinal As Integer
        Dim NphFinal As Integer

        ' The search runs from the largest scale downward, and the first p whose rounded, offset
        ' product lands in 0 to 7 wins.
        While PwrofTwo <= 7
            NphScaled = Math.Round(kfp * 2 ^ (12 - PwrofTwo) - 2 ^ 3)
            If NphScaled < 2 ^ 3 And NphScaled >= 0 Then
                PwrofTwoFinal = PwrofTwo
                NphFinal = NphScaled
                Exit While
            End If
            PwrofTwo += 1
        End While

        ' If no exponent fits, both parts keep their default of 0 and the whole code is 0.
        Return Bin2Int(Int2Bin(PwrofTwoFinal, 3) + Int2Bin(NphFinal, 3), False)
    End Function
    ''' <summary>
    ''' Same scheme as CalculateKfpNph with a scale of 2^(15 - p). Example: 0.001 gives 24.77 and
    ''' 8.38 for p = 0 and 1, then 0.19 at p = 2, so the code is 010 000, which decodes to 8 *
    ''' 2^-13.
    ''' </summary>
    Private Function CalculateKpNph(ByVal kp As Single) As Integer
        Dim NphScaled As Single
        Dim PwrofTwo As Integer = 0
        Dim PwrofTwoFinal As Integer
        Dim NphFinal As Integer

        While PwrofTwo <= 7
            NphScaled = Math.Round(kp * 2 ^ (15 - PwrofTwo) - 2 ^ 3)
            If NphScaled < 2 ^ 3 And NphScaled >= 0 Then
                PwrofTwoFinal = PwrofTwo
                NphFinal = NphScaled
                Exit While
            End If
            PwrofTwo += 1
        End While

        Return Bin2Int(Int2Bin(PwrofTwoFinal, 3) + Int2Bin(NphFinal, 3), False)
    End Function
    ''' <summary>
    ''' Same scheme as CalculateKfpNph with a scale of 2^(25 - p); an input too small or too large
    ''' for any p in 0 to 7 encodes as 0.
    ''' </summary>
    Private Function CalculateKiNph(ByVal ki As Single) As Integer
        Dim NphScaled As Single
        Dim PwrofTwo As Integer = 0
        Dim PwrofTwoFinal As Integer
        Dim NphFinal As Integer

        While PwrofTwo <= 7
            NphScaled = Math.Round(ki * 2 ^ (25 - PwrofTwo) - 2 ^ 3)
            If NphScaled < 2 ^ 3 And NphScaled >= 0 Then
                PwrofTwoFinal = PwrofTwo
                NphFinal = NphScaled
                Exit While
            End If
            PwrofTwo += 1
        End While

        Return Bin2Int(Int2Bin(PwrofTwoFinal, 3) + Int2Bin(NphFinal, 3), False)
    End Function
    ''' <summary>
    ''' Uses a 4-bit exponent and searches from p = 15 down to 0, so the largest p that fits is
    ''' chosen. Example: kd = 5 gives 5 * 2 - 8 = 2 at p = 15, so the code is 1111 010.
    ''' </summary>
    Private Function CalculateKdNph(ByVal kd As Single) As Integer
        Dim NphScaled As Single
        Dim PwrofTwo As Integer = 15
        Dim PwrofTwoFinal As Integer
        Dim NphFinal As Integer

        While PwrofTwo >= 0
            NphScaled = Math.Round(kd * 2 ^ (16 - PwrofTwo) - 2 ^ 3)
            If NphScaled < 2 ^ 3 And NphScaled >= 0 Then
                PwrofTwoFinal = PwrofTwo
                NphFinal = NphScaled
                Exit While
            End If
            PwrofTwo -= 1
        End While

        Return Bin2Int(Int2Bin(PwrofTwoFinal, 4) + Int2Bin(NphFinal, 3), False)
    End Function
    ''' <summary>
    ''' Encodes kpavp as a 4-bit exponent and a 3-bit mantissa on a 2^18 scale, with exponent 0 set
    ''' aside for values below 8 after scaling.
    ''' </summary>
    Private Function CalculateKpavpNph(ByVal kpavp As Single) As Integer
        Dim NphScaled As Single
        Dim PwrofTwo As Integer
        Dim PwrofTwoFinal As Integer
        Dim NphFinal As Integer

        ' Small values skip the implicit 8: the mantissa is just the scaled value, so 2^-16 scales
        ' to 4 and encodes as 0000 100.
        If kpavp * 2 ^ (10 + 8) < 2 ^ 3 Then
            PwrofTwoFinal = 0
            NphFinal = Math.Round(kpavp * (2 ^ (10 + 8)))

        Else
            PwrofTwo = 1
            While PwrofTwo <= 15
                ' For p of 1 or more, the value is about (8 + N) * 2^(p - 1) / 2^18. Example:
                ' 0.001 first fits at p = 6, where 8.192 - 8 rounds to 0, giving 0110 000; the AVP
                ' block in the PID-to-poles handlers decodes that as 8 * 2^5 / 2^18, about
                ' 0.000977.
                NphScaled = Math.Round(kpavp * 2 ^ (10 + 8 - PwrofTwo + 1) - 2 ^ 3)
                If NphScaled < 2 ^ 3 And NphScaled >= 0 Then
                    PwrofTwoFinal = PwrofTwo
                    NphFinal = NphScaled
                    Exit While
                End If
                PwrofTwo += 1
            End While
        End If
        Return Bin2Int(Int2Bin(PwrofTwoFinal, 4) + Int2Bin(NphFinal, 3), False)
    End Function

    ''' <summary>
    ''' Writes the currently plotted Bode curve as comma-separated rows of frequency in kHz, gain
    ''' and phase, one row for each of the numOfPoints samples.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExport.Click
        Dim fileWriter As StreamWriter = Nothing
        Dim bodePointStreamer As SaveFileDialog = New SaveFileDialog()
        With bodePointStreamer
            .DefaultExt = "txt"
            .Filter = "Text File (*.txt)|*.txt|All files (*.*)|*.*"
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "Save File"
            ' When a register map was loaded, the dialog opens in that file's folder with its file
            ' name prefilled.
            If recentlyLoadedRegMap <> "" Then
                .InitialDirectory = Path.GetDirectoryName(recentlyLoadedRegMap)
                .FileName = Path.GetFileName(recentlyLoadedRegMap)
            End If
        End With
        If bodePointStreamer.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Invariant culture keeps the decimal separator a period, so the commas in each row
            ' stay unambiguous.
            Dim ci As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
            fileWriter = New StreamWriter(bodePointStreamer.FileName)
            Try
                fileWriter.WriteLine("Freq(kHz), Gain(dB), Phase(deg)")
                Dim i As Integer
                ' The tab name picks the loop, and that loop's plot-type combo box picks which
                ' stored gain and phase series is written.
                If tbcTopLevel.SelectedTab.Name = "tabLoopA" Then
                    For i = 0 To numOfPoints - 1
                        fileWriter.WriteLine((frequencyPoints(i) / 1000).ToString(ci) & "," & Convert.ToString(lstLoopAGainPoints(cboLoopAPlotType.SelectedIndex)(i), ci) & "," & Convert.ToString(lstLoopAPhasePoints(cboLoopAPlotType.SelectedIndex)(i), ci))
                    Next i
                Else
                    For i = 0 To numOfPoints - 1
                        fileWriter.WriteLine((frequencyPoints(i) / 1000).ToString(ci) & "," & Convert.ToString(lstLoopBGainPoints(cboLoopBPlotType.SelectedIndex)(i), ci) & "," & Convert.ToString(lstLoopBPhasePoints(cboLoopBPlotType.SelectedIndex)(i), ci))
                    Next i
                End If
            Finally
                ' The writer is closed even if a write throws; the dialog is disposed whether or
                ' not the user confirmed.
                fileWriter.Close()
            End Try
        End If
        bodePointStreamer.Dispose()
        bodePointStreamer = Nothing
    End Sub

    ''' <summary>
    ''' Values of 80 dB or less raise a warning on the box; any higher value replaces it with an
    ''' empty message.
    ''' </summary>
    Private Sub nudLoopAGain1Hz_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudLoopAGain1Hz.ValueChanged
        If nudLoopAGain1Hz.Value <= 80 Then
            SetWarning(nudLoopAGain1Hz, "The gain should be greater than 80dB @1Hz.")
        Else
            SetWarning(nudLoopAGain1Hz, "")
        End If
    End Sub
    Private Sub nudLoopBGain1Hz_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudLoopBGain1Hz.ValueChanged
        If nudLoopBGain1Hz.Value <= 80 Then
            SetWarning(nudLoopBGain1Hz, "The gain should be greater than 80dB @1Hz.")
        Else
            SetWarning(nudLoopBGain1Hz, "")
        End If
    End Sub

    ''' <summary>
    ''' Decodes the loop A coefficient codes typed in the text boxes back into gains, then shows the
    ''' filter poles, the PID zeros and the AVP bandwidth they imply.
    ''' </summary>
    Private Sub btnLoopAPIDToPoles_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLoopAPIDToPoles.Click
        Dim fs As Integer = 50000000
        ' The top 3 bits are the exponent and the low 3 bits the mantissa, and the value is
        ' rebuilt as (8 + N) * 2^(p - 15), mirroring CalculateKpNph.
        Dim SigNumKp As String = Int2Bin(txtLoopANphKp.Text, 6)
        Dim PofTwoOfKp As Integer = Bin2Int(SigNumKp.Substring(0, 3), False)
        ' Exponent codes of 7 are read as 6; the Kd code reads codes above 14 as 14.
        If PofTwoOfKp > 6 Then PofTwoOfKp = 6
        Dim NphOfKp As Integer = Bin2Int(SigNumKp.Substring(3), False)
        Dim Kp As Single = (2 ^ 3 + NphOfKp) * (2 ^ (PofTwoOfKp - 15))

        Dim SigNumKi As String = Int2Bin(txtLoopANphKi.Text, 6)
        Dim PofTwoOfKi As Integer = Bin2Int(SigNumKi.Substring(0, 3), False)
        If PofTwoOfKi > 6 Then PofTwoOfKi = 6
        Dim NphOfKi As Integer = Bin2Int(SigNumKi.Substring(3), False)
        Dim Ki As Single = (2 ^ 3 + NphOfKi) * (2 ^ (PofTwoOfKi - 25))

        ' Kd is a 7-bit code with a 4-bit exponent and a scale of 2^(p - 16).
        Dim SigNumKd As String = Int2Bin(txtLoopANphKd.Text, 7)
        Dim PofTwoOfKd As Integer = Bin2Int(SigNumKd.Substring(0, 4), False)
        If PofTwoOfKd > 14 Then PofTwoOfKd = 14
        Dim NphOfKd As Integer = Bin2Int(SigNumKd.Substring(4), False)
        Dim Kd As Single = (2 ^ 3 + NphOfKd) * (2 ^ (PofTwoOfKd - 16))

        Dim SigNumKfp1 As String = Int2Bin(txtLoopANphKfp1.Text, 6)
        Dim PofTwoOfKfp1 As Integer = Bin2Int(SigNumKfp1.Substring(0, 3), False)
        If PofTwoOfKfp1 > 6 Then PofTwoOfKfp1 = 6
        Dim NphOfKfp1 As Integer = Bin2Int(SigNumKfp1.Substring(3), False)
        Dim Kfp1 As Single = (2 ^ 3 + NphOfKfp1) * (2 ^ (PofTwoOfKfp1 - 12))

        Dim SigNumKfp2 As String = Int2Bin(txtLoopANphKfp2.Text, 6)
        Dim PofTwoOfKfp2 As Integer = Bin2Int(SigNumKfp2.Substring(0, 3), False)
        If PofTwoOfKfp2 > 6 Then PofTwoOfKfp2 = 6
        Dim NphOfKfp2 As Integer = Bin2Int(SigNumKfp2.Substring(3), False)
        Dim Kfp2 As Single = (2 ^ 3 + NphOfKfp2) * (2 ^ (PofTwoOfKfp2 - 12))

        ' Each pole is fs / (2π) * K / (1 - K) in Hz, shown in kHz. Example: Kfp = 10 / 1024 gives
        ' about 78.5 kHz.
        Dim nudFilterP1 As Single = fs / (2 * PI) * (Kfp1 / (1 - Kfp1))
        SetValue(nudLoopAP1, nudFilterP1 / 1000)
        Dim nudFilterP2 As Single = fs / (2 * PI) * (Kfp2 / (1 - Kfp2))
        SetValue(nudLoopAP2, nudFilterP2 / 1000)

        'Calculate zeros
        Dim a As Single = (1 / fs) ^ 2 * Kd * Kfp2
        ' The zeros are the roots of a*s^2 + b*s + c, each turned into a frequency as -root /
        ' (2π). Because every decoded gain is positive, a and c are always positive.
        Dim b As Single = 1 / fs * (Kp * Kfp2 - Kfp2 * Ki + Ki)
        Dim c As Single = Ki * Kfp2

        ' A negative discriminant means a complex pair, so the boxes show magnitudes of the
        ' imaginary and real parts in place of two separate frequencies.
        If b ^ 2 - 4 * a * c < 0 Then
            lblLoopAZhigh.Text = "Z_Real"
            lblLoopAZlow.Text = "Z_Imag"
            Dim sqrtTerm As Complex = Complex.Sqrt(b ^ 2 - 4 * a * c)
            Dim Z_pos As Complex = -1 / (2 * PI) * ((-b + sqrtTerm) / (2 * a))
            Dim Z_neg As Complex = -1 / (2 * PI) * ((-b - sqrtTerm) / (2 * a))
            ' Squaring and taking the square root gives the absolute value; only the +sqrt root is
            ' used, since the other is its conjugate.
            SetValue(nudLoopAZ1, Math.Sqrt(Z_pos.Imaginary ^ 2) / 1000)
            SetValue(nudLoopAZ2, Math.Sqrt(Z_pos.Real ^ 2) / 1000)
            ' The labels are also set directly above, because setting Checked to a value it
            ' already holds raises no CheckedChanged event.
            radLoopAComplexZeroes.Checked = True
        Else
            lblLoopAZhigh.Text = "Z_High"
            lblLoopAZlow.Text = "Z_Low"
            ' For real roots, Z1 takes the +sqrt root and Z2 the -sqrt root, both in kHz.
            Dim sqrtTerm As Single = Math.Sqrt(b ^ 2 - 4 * a * c)
            Dim Z_pos As Single = -1 / (2 * PI) * ((-b + sqrtTerm) / (2 * a))
            Dim Z_neg As Single = -1 / (2 * PI) * ((-b - sqrtTerm) / (2 * a))
            SetValue(nudLoopAZ1, Z_pos / 1000)
            SetValue(nudLoopAZ2, Z_neg / 1000)
            radLoopARealZeroes.Checked = True
        End If

        'Calculate AVP
        Dim AvpRemainder As Single
        ' The KpAVP index is decoded the way CalculateKpavpNph builds it: the low 3 bits are the
        ' mantissa and index \ 8 is the exponent, with the implicit 8 added only when the exponent
        ' is nonzero.
        If nudLoopAIndexKpAVP.Value < 8 Then
            AvpRemainder = nudLoopAIndexKpAVP.Value Mod 8
        Else
            AvpRemainder = 8 + nudLoopAIndexKpAVP.Value Mod 8
        End If

        Dim PwrTwo As Single
        If nudLoopAIndexKpAVP.Value < 8 Then
            PwrTwo = 0
        Else
            PwrTwo = (nudLoopAIndexKpAVP.Value \ 8) - 1
        End If

        Dim AvpNum As Single = (1 / 2 ^ 18) * AvpRemainder * (2 ^ PwrTwo)
        ' The Integer assignment rounds the result. Example: index 48 gives 8 * 2^5 / 2^18, about
        ' 0.000977, and 0.000977 * 50000 / (0.999 * 2π) is about 7.8, shown as 8.
        Dim AvpBW As Integer = (AvpNum * 50000) / ((1 - AvpNum) * 2 * PI)
        SetValue(nudLoopAAvpBW, AvpBW)
    End Sub
    ''' <summary>
    ''' Loop B counterpart of btnLoopAPIDToPoles_Click, reading the loop B text boxes and writing to
    ''' the loop B display controls.
    ''' </summary>
    Private Sub btnLoopBPIDToPoles_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLoopBPIDToPoles.Click

        Dim fs As Integer = 50000000
        Dim SigNumKp As String = Int2Bin(txtLoopBNphKp.Text, 6)
        Dim PofTwoOfKp As Integer = Bin2Int(SigNumKp.Substring(0, 3), False)
        If PofTwoOfKp > 6 Then PofTwoOfKp = 6
        Dim NphOfKp As Integer = Bin2Int(SigNumKp.Substring(3), False)
        Dim Kp As Single = (2 ^ 3 + NphOfKp) * (2 ^ (PofTwoOfKp - 15))

        Dim SigNumKi As String = Int2Bin(txtLoopBNphKi.Text, 6)
        Dim PofTwoOfKi As Integer = Bin2Int(SigNumKi.Substring(0, 3), False)
        If PofTwoOfKi > 6 Then PofTwoOfKi = 6
        Dim NphOfKi As Integer = Bin2Int(SigNumKi.Substring(3), False)
        Dim Ki As Single = (2 ^ 3 + NphOfKi) * (2 ^ (PofTwoOfKi - 25))

        Dim SigNumKd As String = Int2Bin(txtLoopBNphKd.Text, 7)
        Dim PofTwoOfKd As Integer = Bin2Int(SigNumKd.Substring(0, 4), False)
        If PofTwoOfKd > 14 Then PofTwoOfKd = 14
        Dim NphOfKd As Integer = Bin2Int(SigNumKd.Substring(4), False)
        Dim Kd As Single = (2 ^ 3 + NphOfKd) * (2 ^ (PofTwoOfKd - 16))

        Dim SigNumKfp1 As String = Int2Bin(txtLoopBNphKfp1.Text, 6)
        Dim PofTwoOfKfp1 As Integer = Bin2Int(SigNumKfp1.Substring(0, 3), False)
        If PofTwoOfKfp1 > 6 Then PofTwoOfKfp1 = 6
        Dim NphOfKfp1 As Integer = Bin2Int(SigNumKfp1.Substring(3), False)
        Dim Kfp1 As Single = (2 ^ 3 + NphOfKfp1) * (2 ^ (PofTwoOfKfp1 - 12))

        Dim SigNumKfp2 As String = Int2Bin(txtLoopBNphKfp2.Text, 6)
        Dim PofTwoOfKfp2 As Integer = Bin2Int(SigNumKfp2.Substring(0, 3), False)
        If PofTwoOfKfp2 > 6 Then PofTwoOfKfp2 = 6
        Dim NphOfKfp2 As Integer = Bin2Int(SigNumKfp2.Substring(3), False)
        Dim Kfp2 As Single = (2 ^ 3 + NphOfKfp2) * (2 ^ (PofTwoOfKfp2 - 12))

        Dim nudFilterP1 As Single = fs / (2 * PI) * (Kfp1 / (1 - Kfp1))
        SetValue(nudLoopBP1, nudFilterP1 / 1000)
        Dim nudFilterP2 As Single = fs / (2 * PI) * (Kfp2 / (1 - Kfp2))
        SetValue(nudLoopBP2, nudFilterP2 / 1000)

        'Calculate zeros
        Dim a As Single = (1 / fs) ^ 2 * Kd * Kfp2
        Dim b As Single = 1 / fs * (Kp * Kfp2 - Kfp2 * Ki + Ki)
        Dim c As Single = Ki * Kfp2

        ' The complex and real branches match loop A, including which root feeds each box.
        If b ^ 2 - 4 * a * c < 0 Then
            lblLoopBZhigh.Text = "Z_Real"
            lblLoopBZLow.Text = "Z_Imag"
            Dim sqrtTerm As Complex = Complex.Sqrt(b ^ 2 - 4 * a * c)
            Dim Z_pos As Complex = -1 / (2 * PI) * ((-b + sqrtTerm) / (2 * a))
            Dim Z_neg As Complex = -1 / (2 * PI) * ((-b - sqrtTerm) / (2 * a))
            SetValue(nudLoopBZ1, Math.Sqrt(Z_pos.Imaginary ^ 2) / 1000)
            SetValue(nudLoopBZ2, Math.Sqrt(Z_pos.Real ^ 2) / 1000)
            radLoopBComplexZeroes.Checked = True
        Else
            lblLoopBZhigh.Text = "Z_High"
            lblLoopBZLow.Text = "Z_Low"
            Dim sqrtTerm As Single = Math.Sqrt(b ^ 2 - 4 * a * c)
            Dim Z_pos As Single = -1 / (2 * PI) * ((-b + sqrtTerm) / (2 * a))
            Dim Z_neg As Single = -1 / (2 * PI) * ((-b - sqrtTerm) / (2 * a))
            SetValue(nudLoopBZ1, Z_pos / 1000)
            SetValue(nudLoopBZ2, Z_neg / 1000)
            radLoopBRealZeroes.Checked = True
        End If

        'Calculate AVP
        Dim AvpRemainder As Single
        If nudLoopBIndexKpAvp.Value < 8 Then
            AvpRemainder = nudLoopBIndexKpAvp.Value Mod 8
        Else
            AvpRemainder = 8 + nudLoopBIndexKpAvp.Value Mod 8
        End If

        Dim PwrTwo As Single
        If nudLoopBIndexKpAvp.Value < 8 Then
            PwrTwo = 0
        Else
            PwrTwo = (nudLoopBIndexKpAvp.Value \ 8) - 1
        End If

        Dim AvpNum As Single = (1 / 2 ^ 18) * AvpRemainder * (2 ^ PwrTwo)
        Dim AvpBW As Integer = (AvpNum * 50000) / ((1 - AvpNum) * 2 * PI)
        SetValue(nudLoopBAvpBW, AvpBW)
    End Sub

    ''' <summary>
    ''' With complex zeros chosen, the poles-to-PID button is disabled and the two zero boxes are
    ''' relabelled as real and imaginary parts; choosing real zeros restores both.
    ''' </summary>
    Private Sub radLoopAComplexZeroes_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radLoopAComplexZeroes.CheckedChanged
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

End Class
