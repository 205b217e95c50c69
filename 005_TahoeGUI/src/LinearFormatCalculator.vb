''' <summary>
''' Converts between decimal numbers and a 16-bit linear encoding: a 5-bit signed exponent followed
''' by an 11-bit two's-complement mantissa. It also converts between a voltage and two command
''' bytes, where the voltage is the command integer times a power of two taken from nudVoutModeExp.
''' The exponent in nudExponent and the mantissa in txtSigned are shared state. The value and byte
''' buttons fill them, and the reverse buttons read them back. Changing nudExponent rescales the
''' mantissa, using previousExp to tell which way the exponent moved.
''' </summary>
Public Class LinearFormatCalculator

    ''' <summary>
    ''' Stays False until the Shown event, so nudVoutModeExp_ValueChanged does nothing for value
    ''' changes made before the form appears.
    ''' </summary>
    Dim FormLoaded As Boolean
    Private Sub Form1_shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        FormLoaded = True
    End Sub

    Private Sub btnValueToLinear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValueToLinear.Click
        Dim decValue As Single

        ' Implicit string-to-Single conversion throws InvalidCastException on text that is not a
        ' number.
        decValue = txtValue.Text


        Dim l As Single = Math.Round(decValue / Math.Pow(2, nudExponent.Value), 0)

        ' The mantissa is value / 2^exponent rounded to a whole number, e.g. 3.3 with exponent -8
        ' gives 844.8, rounded to 845.
        txtSigned.Text = Math.Round(decValue / Math.Pow(2, nudExponent.Value), 0).ToString


        ' Shows the value the rounded mantissa really encodes, e.g. 845 * 2^-8 = 3.30078125.
        lblExactValue.Text = "Exact Value:" & (CInt(txtSigned.Text) * Math.Pow(2, nudExponent.Value)).ToString

    End Sub

    ''' <summary>
    ''' Each hex box is padded to two digits and the high byte's bits come first, so characters 0-4
    ''' hold the exponent and characters 5-15 hold the mantissa.
    ''' </summary>
    Private Sub btnByteToLinear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnByteToLinear.Click

        'Calculate the linear value from the Hex bytes
        Dim BinCommand As String = Hex2Bin(txtHighByte.Text.PadLeft(2, "0"c), -1) & _
                                    Hex2Bin(txtLowByte.Text.PadLeft(2, "0"c), -1)

        'Convert Lin5 portion of bytes to exponent value

        nudExponent.Value = Sbin2Sng(BinCommand.Substring(0, 5))

        'Convert Lin11 portion of bytes to mantissa value
        txtSigned.Text = Sbin2Sng(BinCommand.Substring(5, 11)).ToString
    End Sub

    Private Sub btnLinearToValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLinearToValue.Click
     
        Dim Lin5Str As String

        'valid values of the exponent should be between -16 and 15
        If nudExponent.Value < 0 Then
            ' Adding 32 gives the 5-bit two's-complement pattern of a negative exponent, e.g. -8
            ' becomes 24 (11000).
            Lin5Str = Int2Bin(CInt(nudExponent.Value + 32), 5)
        Else
            Lin5Str = Int2Bin(CInt(nudExponent.Value), 5)
        End If

        Dim Lin11Str As String
        If CInt(txtSigned.Text) < 0 Then
            Lin11Str = Int2Bin(CInt(txtSigned.Text) + 2048, 11)
        Else
            Lin11Str = Int2Bin(CInt(txtSigned.Text), 11)
        End If

        ' Decodes the value as mantissa * 2^exponent and shows up to six decimal places.
        txtValue.Text = Format((CInt(txtSigned.Text) * Math.Pow(2, nudExponent.Value)), "##0.0#####")

    End Sub

    Private Sub btnLinearToByte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLinearToByte.Click

        '======================================================
        'Read Linear Exponent and convert to 5 bit signed binary
        '======================================================
        Dim Lin5Str As String

        'valid values of the exponent should be between -16 and 15
        If nudExponent.Value < 0 Then
            Lin5Str = Int2Bin(CInt(nudExponent.Value + 32), 5)
        Else
            Lin5Str = Int2Bin(CInt(nudExponent.Value), 5)
        End If

        '======================================================================
        'Read Linear Mantissa and convert to 11 bit 2's complement binary value
        '=======================================================================

        If CInt(txtSigned.Text) < -1024 Then
            ' The bounds -1024..1023 are the range of an 11-bit two's-complement number.
            MsgBox("Mantissa should be greater than -1024")
            Exit Sub
        ElseIf CInt(txtSigned.Text) > 1023 Then
            MsgBox("Mantissa should be less than 1024")
            Exit Sub
        End If

        'if the mantissa is negative, add a two's complement number to get the correct representation
        Dim Lin11Str As String
        If CInt(txtSigned.Text) < 0 Then
            ' Adding 2048 (2^11) gives the negative mantissa's 11-bit pattern, e.g. -5 becomes
            ' 2043.
            Lin11Str = Int2Bin(CInt(txtSigned.Text) + 2048, 11)
        Else
            Lin11Str = Int2Bin(CInt(txtSigned.Text), 11)
        End If


        ' Example: exponent -8 (11000) and mantissa 845 (01101001101) join as 1100001101001101, so
        ' the high byte is C3 and the low byte is 4D.
        Dim LinBin As String = Lin5Str & Lin11Str
     

        txtHighByte.Text = Bin2Hex(LinBin.Substring(0, 8))
        txtLowByte.Text = Bin2Hex(LinBin.Substring(8, 8))

     

    End Sub

    Private Sub nudVoutModeExp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudVoutModeExp.ValueChanged

        If FormLoaded Then

            Dim CommandStr As String = Hex2Bin(txtVoutCommandHigh.Text, -1) & _
                                       Hex2Bin(txtVoutCommandLow.Text, -1)

            Dim Vout As Integer = Bin2Int(CommandStr, False)

            'Convert linear directly into the mode bin string
            Dim outputBin As String
            ' Three zero bits are placed ahead of the 5-bit exponent to fill one byte, which is
            ' shown as two groups of four bits.
            outputBin = "000" & Sng2Bin(nudVoutModeExp.Value, 5)
            lblVoutMode.Text = outputBin.Substring(0, 4) & " " & outputBin.Substring(4, 4)

        End If


    End Sub

    Private Sub btnByte2Vout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnByte2Vout.Click

        Dim BinCommand As String = Hex2Bin(txtVoutCommandHigh.Text.PadLeft(2, "0"c), -1) & _
                                    Hex2Bin(txtVoutCommandLow.Text.PadLeft(2, "0"c), -1)

        lblVoutCommand.Text = BinCommand.Substring(0, 4) & " " & _
                              BinCommand.Substring(4, 4) & " " & _
                              BinCommand.Substring(8, 4) & " " & _
                              BinCommand.Substring(12, 4)

        Dim Command As Integer = Bin2Int(BinCommand, False)

        ' Voltage = command * 2^exponent, e.g. 0D33 hex = 3379 with exponent -10 gives 3379 /
        ' 1024, shown as 3.300 V.
        nudVout.Value = Command * Math.Pow(2, nudVoutModeExp.Value)

        lblActualVout.Text = Format(nudVout.Value, "0.000") & " V"

    End Sub

    Private Sub btnVout2Byte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVout2Byte.Click

        ' Assigning the Double quotient to an Integer rounds it to the nearest whole number, e.g.
        ' 3.3 V with exponent -10 gives 3379.2, stored as 3379.
        Dim CommandRaw As Integer = nudVout.Value / Math.Pow(2, nudVoutModeExp.Value)

        'fill each textbox with hex characters
        txtVoutCommandHigh.Text = Hex(CommandRaw \ 256).PadLeft(2, "0"c)
        ' Integer division by 256 yields the high byte and Mod 256 the low byte, each padded to
        ' two hex digits.
        txtVoutCommandLow.Text = Hex(CommandRaw Mod 256).PadLeft(2, "0"c)

        ' Shows the voltage the rounded command really produces, which can differ slightly from
        ' nudVout.
        Dim ActualVout As Single = CommandRaw * Math.Pow(2, nudVoutModeExp.Value)
        lblActualVout.Text = Format(ActualVout, "0.000") & " V"

    End Sub



    ''' <summary>
    ''' Last exponent handled by nudExponent_ValueChanged. It starts at 0 and is used to tell
    ''' whether the exponent went up or down.
    ''' </summary>
    Private previousExp As Single


    Private Sub nudExponent_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudExponent.ValueChanged

        Dim intValue As Integer
        Dim decValue As Single
        Single.TryParse(txtValue.Text, decValue)
        ' A higher exponent halves the mantissa so the encoded value stays about the same, e.g.
        ' 845 becomes 422.5, stored as 422.
        If CSng(nudExponent.Value) > previousExp Then
            intValue = CInt(txtSigned.Text) / 2
            txtSigned.Text = intValue.ToString
           

        ElseIf CSng(nudExponent.Value) < previousExp Then

            If intValue = 0 Then
                ' On a lower exponent the mantissa is recomputed from txtValue. If that text does
                ' not parse, TryParse leaves decValue at 0.
                intValue = Math.Round(decValue / Math.Pow(2, nudExponent.Value), 0)
            Else
                intValue = CInt(txtSigned.Text) * 2
                
            End If
            txtSigned.Text = intValue.ToString
        End If

        lblExactValue.Text = "Exact Value: " & (CInt(txtSigned.Text) * Math.Pow(2, nudExponent.Value)).ToString
        previousExp = CSng(nudExponent.Value)

    End Sub


    Private Sub txtValue_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValue.KeyPress

        ' Allow only numbers, dot, minus sign and backspace.
        If e.KeyChar <> ControlChars.Back AndAlso Not Char.IsNumber(e.KeyChar) Then
            ' A dot or minus sign is rejected only when the text already contains one. Digits and
            ' backspace always pass, and every other key is suppressed.
            If e.KeyChar.ToString = "." Then
                If txtValue.Text.Contains(e.KeyChar.ToString) Then
                    e.Handled = True
                    Exit Sub
                End If
            ElseIf e.KeyChar.ToString = "-" Then
                If txtValue.Text.Contains(e.KeyChar.ToString) Then
                    e.Handled = True
                    Exit Sub
                End If
            Else
                e.Handled = True
            End If
        End If
    End Sub


End Class
