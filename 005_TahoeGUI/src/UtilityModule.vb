' Provides the conversion, decoding and checksum helpers that the GUI calls, and most of them work
' on text strings of '0'/'1' or hex characters rather than on numeric bit operations. Binary
' strings come from Byte2Bin, Hex2Bin and Int2Bin and go into Bin2Int, Sbin2Sng and
' TwosComplement. Those in turn feed the linear-format converters and PMBusDecode, where a 5-bit
' exponent and an 11-bit mantissa are split out of two bytes. The CRC32 routines share one table
' that each call rebuilds before use. PMBusDecode keeps the last decoded exponent in a Static
' variable, so a VOUT_MODE decode must come before the voltage decodes that scale by it. The
' remaining members look up part names from ID bytes, clamp values into WinForms controls, walk
' control trees and pick per-phase scale factors from fixed tables.
Imports System.Globalization

Module UtilityModule

    'Append Regular Text
    Public Sub AppendRegularText(ByVal RTC As RichTextBox, ByVal text As String)
        ' Placing a zero-length selection at the end makes the font set on the next line apply to
        ' the text that AppendText adds, and earlier text keeps its style.
        RTC.Select(RTC.TextLength, 0)
        ' A new Font is built from the current selection font, so only the style changes and the
        ' family and size carry over.
        RTC.SelectionFont = New Font(RTC.SelectionFont, FontStyle.Regular)
        RTC.AppendText(text)
    End Sub

    'Append Bold Text
    Public Sub AppendBoldText(ByVal RTC As RichTextBox, ByVal text As String)
        RTC.Select(RTC.TextLength, 0)
        ' Same three steps as AppendRegularText, differing only in the style passed to the new
        ' Font.
        RTC.SelectionFont = New Font(RTC.SelectionFont, FontStyle.Bold)
        RTC.AppendText(text)
    End Sub

    ''' <summary>
    ''' Counts the digits after the decimal point in the invariant-culture text of a Single, so the
    ''' separator is '.' whatever the user's locale. For example, 2.375 gives '2.375' and returns 3,
    ''' and 4 gives '4' with no point and returns 0. Very small values print in exponent form, such
    ''' as 1E-05, which has no point and so returns 0.
    ''' </summary>
    Function NumberOfDecimalPlaces(ByVal number As Single) As Integer
        Dim strNumber = number.ToString(CultureInfo.InvariantCulture)

        'find the decimal point index
        Dim iIndex As Integer = strNumber.IndexOf(".")

        If iIndex = -1 Then
            Return 0
        Else
            Return strNumber.Substring(iIndex + 1).Length
        End If
    End Function

    'Convert byte value to string of hex
    Public Function Byte2Hex(ByVal value As Byte) As String
        ' Hex gives uppercase digits with no leading zeros, and padding to two makes &H0A come out
        ' as '0A'.
        Return Hex(value).PadLeft(2, "0")
    End Function

    'Convert integer value to string of hex
    Public Function Int2Hex(ByVal value As Integer) As String
        ' Pads to at least four digits, so 255 gives '00FF'. Values that need more digits are not
        ' cut, and a negative Integer yields Hex's eight-digit two's-complement text, such as
        ' 'FFFFFFFF' for -1.
        Return Hex(value).PadLeft(4, "0")
    End Function

    'Convert binary string to byte value
    Public Function Bin2Byte(ByVal bitString As String) As Byte
        ' Reads the string left to right with the most significant bit first: each '1' at position
        ' p of an n-character string adds 2^(n-p), so '00000101' gives 4 + 1 = 5. Any character
        ' other than '1' counts as zero, and a string whose value passes 255 raises an
        ' OverflowException in the Byte sum.
        Dim MyByte As Byte = 0
        Dim BitValue As Byte

        Dim length As Integer = bitString.Length

        For bit_postion As Integer = 1 To length
            If Mid(bitString, bit_postion, 1) = "1" Then
                ' 2 ^ x is a Double in VB and is converted back to Byte when assigned.
                BitValue = 2 ^ (length - bit_postion)
                MyByte += BitValue
            End If
        Next
        Return MyByte
    End Function

    'Convert binary string to string of hex
    Public Function Bin2Hex(ByVal bitString As String) As String
        ' Builds hex text four bits at a time, leftmost nibble first. Any exception, such as a
        ' null input, returns an empty string.
        Dim HexNum As String = ""
        Dim BinaryValue As Integer
        Dim bitstart As Integer

        Try
            ' A length that is not a multiple of four is padded on the left with zeros up to the
            ' next multiple. For 6 bits, Floor(6/4 + 1) * 4 = 8, so '101101' becomes '00101101'
            ' and converts to '2D'.
            If bitString.Length Mod 4 <> 0 Then
                bitstart = Math.Floor(((bitString.Length) / 4) + 1) * 4
                bitString = bitString.PadLeft(bitstart, "0")
            End If

            ' Each pass consumes the leftmost four characters, and the loop ends when the string
            ' is empty, so an empty input returns an empty string. Hex of a value from 0 to 15 is
            ' one character, so the output has one digit per four bits.
            Do While bitString.Length > 0
                BinaryValue = 0
                For iBitPosition As Integer = 0 To 3
                    If bitString.Substring(iBitPosition, 1) = "1" Then
                        BinaryValue += (2 ^ (3 - iBitPosition))
                    End If
                Next
                bitString = bitString.Substring(4)
                HexNum = HexNum & Hex(BinaryValue).ToString
            Loop
            Return HexNum
        Catch ex As Exception
            Return ""
        End Try
    End Function

    'Convert binary string to signed integer
    Public Function Bin2Int(ByVal bitString As String, Optional ByVal signed As Boolean = False) As Integer
        ' Unsigned mode sums each character's value times its place weight counted from the right.
        ' Signed mode treats the first character as a two's-complement sign bit.
        Dim SignedInteger As Integer = 0
        If signed Then
            ' Negative values are found by taking the two's complement of the whole string and
            ' negating its unsigned value: '11011' complements to '00101' = 5, giving -5. CDbl on
            ' the first character means a non-digit there throws.
            If CDbl(bitString.Substring(0, 1)) = 1 Then
                Dim positiveBits As String = bitString.Substring(1)
                Dim negative As Integer = Bin2Int(TwosComplement(bitString), False)
                Return -1 * negative
            Else
                ' A leading zero adds nothing, so the remaining bits are read unsigned, and
                ' '01010' gives 10.
                Dim positive As Integer = Bin2Int(bitString.Substring(1), False)
                Return positive
            End If
        Else
            Dim unsigned As Integer
            Dim iTrack As Integer = 0
            ' Walks from the rightmost character, whose weight is 2^0, leftward. CInt on each
            ' character means only digit characters are accepted, and a '2' would add twice its
            ' weight instead of failing. An empty string returns 0, and more than 31 significant
            ' bits overflow the Integer.
            For iBit As Integer = bitString.Length - 1 To 0 Step -1
                unsigned = CInt(bitString.Substring(iBit, 1))
                SignedInteger = SignedInteger + unsigned * 2 ^ (iTrack)
                iTrack += 1
            Next iBit
            Return SignedInteger
        End If
    End Function

    'Convert Logic to Byte
    Public Function Bln2Byte(ByVal logic As Boolean) As Byte
        If logic Then
            Return 1
        Else
            Return 0
        End If
    End Function

    'Convert Logic to Integer
    <System.Runtime.CompilerServices.Extension()>
    Public Function Bln2Int(ByVal logic As Boolean) As Integer
        ' Marked as an extension, so it can also be called as flag.Bln2Int().
        If logic Then
            Return 1
        Else
            Return 0
        End If
    End Function

    'Convert Logic to String
    Public Function Bln2Str(ByVal logic As Boolean) As String
        If logic Then
            Return "1"
        Else
            Return "0"
        End If
    End Function

    'Convert Byte to string of 8 bits
    Public Function Byte2Bin(ByVal number As Byte) As String
        ' Produces exactly eight characters, most significant bit first, by testing each power of
        ' two from 128 down to 1 and keeping the remainder, so 5 gives '00000101'.
        Dim tmpstring As String = ""
        Dim mask As Byte
        Dim bitLength As Integer = 8
        Try
            mask = 2 ^ (bitLength - 1)
            Do While bitLength > 0
                ' number / mask is a floating division, so the test is true exactly when the
                ' current bit is set, because Mod has already removed the higher bits.
                If (number / mask) >= 1 Then
                    tmpstring = tmpstring & "1"
                Else
                    tmpstring = tmpstring & "0"
                End If
                number = number Mod mask
                bitLength = bitLength - 1
                ' On the last pass bitLength becomes 0 and the mask becomes 2^-1 = 0.5, which
                ' rounds to 0 in the Byte conversion. The loop ends before that mask is used.
                mask = 2 ^ (bitLength - 1)
            Loop
            Return tmpstring
        Catch ex As Exception
            ' Callers such as PMBusDecode slice fixed positions, so the fallback returns a full
            ' eight-character string.
            Return "00000000"
        End Try
    End Function

    'Convert Byte to Logic
    Public Function Byte2Bln(ByVal value As Byte) As Boolean
        ' Only exactly 1 maps to True; 2 or 255 give False, unlike VB's usual rule that any
        ' nonzero value is True.
        If value = 1 Then
            Return True
        Else
            Return False
        End If
    End Function

    'Convert Byte Array to Hex String
    Public Function Byte2HexString(ByVal ByteArray() As Byte) As String
        ' Each byte is put in front of the string, so the last array element becomes the leftmost
        ' pair, and {&H34, &H12} gives '1234'. An empty array gives an empty string.
        Dim s As String = ""
        For Each Item As Byte In ByteArray
            s = Hex(Item).PadLeft(2, "0") & s
        Next Item
        Return s
    End Function

    'Convert hex string to string of bits
    Public Function Hex2Bin(ByVal hexString As String, Optional length As Integer = -1) As String
        ' Without a length the whole string is converted. A longer length pads the input on the
        ' left with '0' first, so Hex2Bin('F', 2) gives '00001111'. A length shorter than the
        ' string converts only the leftmost length digits.
        If length = -1 Then length = hexString.Length

        hexString = hexString.PadLeft(length, "0")

        Dim result As String = ""
        Dim BinaryValue As Integer
        Try
            For iHexPosition As Integer = 0 To length - 1
                ' Each hex digit expands to four bits by integer-dividing by 8, 4, 2 and 1 in turn
                ' and keeping the remainder, so 'B' = 11 gives 1, 0, 1, 1. A non-hex character
                ' makes CInt fail, and the method then returns an empty string.
                BinaryValue = CInt("&H" & hexString.Substring(iHexPosition, 1))
                For iBit As Integer = 1 To 4
                    result &= (BinaryValue \ (2 ^ (4 - iBit))).ToString
                    BinaryValue = BinaryValue Mod (2 ^ (4 - iBit))
                Next iBit
            Next iHexPosition
            Return result
        Catch ex As Exception
            Return ""
        End Try

    End Function

    'Convert hexString to Interger
    Public Function Hex2Int(ByVal hexString As String) As Integer
        ' -1 = error, zero or poitive =OK
        Dim s As String = ""
        ' Accumulates each digit times 16 raised to its position from the right, and accepts
        ' upper- or lowercase letters: '1F' gives 1*16 + 15 = 31. Empty input returns 0. A non-hex
        ' character is caught and returns -1.
        Dim Value As Integer
        Try
            For i As Integer = 0 To hexString.Length - 1
                s = hexString.Substring(i, 1).ToUpper
                Select Case s
                    Case "A"
                        Value = 10
                    Case "B"
                        Value = 11
                    Case "C"
                        Value = 12
                    Case "D"
                        Value = 13
                    Case "E"
                        Value = 14
                    Case "F"
                        Value = 15
                    Case Else
                        ' Digits fall through to CInt here, so a letter beyond F or a sign
                        ' character throws and lands in the Catch.
                        Value = CInt(s)
                End Select
                ' The function name serves as the running total and starts at 0. A string long
                ' enough to pass the Integer range overflows into the Catch and gives -1.
                Hex2Int += (16 ^ (hexString.Length - 1 - i)) * Value
            Next
            Return Hex2Int
        Catch ex As Exception
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Decodes a 16-bit linear-format word given as four hex characters. The first five bits are a
    ''' signed exponent, the remaining eleven a signed mantissa, and the value is mantissa *
    ''' 2^exponent. For 'D3C0', the bits 11010 give exponent -6 and 01111000000 gives mantissa 960,
    ''' so the result is 960 / 64 = 15. Fewer than four digits yield fewer than 16 bits and move the
    ''' split.
    ''' </summary>
    Function LinearDataFormat2Value(ByVal LinearDataByte As String) As Single

        Dim DataString As String = Hex2Bin(LinearDataByte)

        Dim ExpoString As String = DataString.Substring(0, 5)
        Dim MantiString As String = DataString.Substring(5)

        Dim Exponent As Integer = Bin2Int(ExpoString, True)
        Dim Value As Integer = Bin2Int(MantiString, True)
        LinearDataFormat2Value = Value * (2 ^ (Exponent))
    End Function
    'Convert ByteArray to Value

    Function LinearDataFormat2Value(ByVal LinearDataByte() As Byte) As Single
        'if the full data byte is stored in a byte array then use this function
        Dim LowByteString As String = Hex(LinearDataByte(1)).PadLeft(2, "0")
        ' Element 1 is placed first, so it supplies the upper eight bits. {&HC0, &HD3} is read as
        ' 'D3C0' and, with the same split as the string overload, decodes to 15.
        Dim HighByteString As String = Hex(LinearDataByte(0)).PadLeft(2, "0")
        Dim DataString As String = Hex2Bin(LowByteString & HighByteString)

        Dim ExpoString As String = DataString.Substring(0, 5)
        Dim MantiString As String = DataString.Substring(5)

        Dim Exponent As Integer = Bin2Int(ExpoString, True)
        Dim Value As Integer = Bin2Int(MantiString, True)
        LinearDataFormat2Value = Value * (2 ^ (Exponent))
    End Function

    ''' <summary>
    ''' Here the exponent comes from the caller and the whole mantissa string is the value. Hex2Bin
    ''' expands it to four bits per digit, and Bin2Int reads it unsigned, or as two's complement
    ''' when Signed is set. Mantissa '0200' with exponent -9 gives 512 / 512 = 1.0; with Signed,
    ''' 'FE00' gives -512 and -1.0.
    ''' </summary>
    Function LinearDataFormat2Vout(ByVal Mantissa As String, ByVal Exponent As Integer, Optional ByVal Signed As Boolean = False) As Single
        Dim ManString As String = Hex2Bin(Mantissa)
        'Convert mantissa to decimal to produce candidate control register range
        Dim ManDecimal As Integer = Bin2Int(ManString, Signed)
        'Compute voltage value in decimal
        LinearDataFormat2Vout = ManDecimal * (2 ^ (Exponent))
    End Function

    'Convert ByteArray to Vout in Linear Data Format
    Function LinearDataFormat2Vout(ByVal Mantissa() As Byte, ByVal Exponent As Integer, Optional ByVal Signed As Boolean = False) As Single
        'if the full data byte is stored in a byte array then use this function
        Dim LowByteString As String = Hex(Mantissa(1)).PadLeft(2, "0")
        ' As in the array overload of LinearDataFormat2Value, element 1 becomes the upper byte, so
        ' the mantissa has sixteen bits and, when Signed, bit 15 is the sign.
        Dim HighByteString As String = Hex(Mantissa(0)).PadLeft(2, "0")
        Dim MantiString As String = Hex2Bin(LowByteString & HighByteString)
        'Convert mantissa to decimal to produce candidate control register range
        Dim ManDecimal As Integer = Bin2Int(MantiString, Signed)
        'Compute voltage value in decimal
        LinearDataFormat2Vout = ManDecimal * (2 ^ Exponent)
    End Function

    'Convert Product ID to Product Part Number
    Public Function IDtoPN(ByVal productID As Byte, Optional ByVal siliconVersion As Byte = 0) As String
        ' The table is rebuilt on each call. An ID missing from it returns an empty string, the
        ' same result as the entries for 0 and 255.
        Dim PartNumbers As New Dictionary(Of Byte, String) From {
            {0, ""},
            {1, "CHL8225G"},
            {2, "CHL8225G"},
            {3, "CHL8225G"},
            {4, "CHL8225G"},
            {5, "CHL8225G"},
            {6, "CHL8225G"},
            {13, "CHL8228G"},
            {14, "CHL8228G"},
            {15, "CHL8228G"},
                                {39, "IR3595"},
                                {44, "IR3590"},
                                {45, "IR36021"},
                                {46, "IR3585A"},
                                {47, "IR3585B"},
                                {48, "IR38060"},
                                {50, "IR38062"},
                                {51, "IR38063"},
                                {52, "IR38064"},
                                {62, "IR3588"},
                                {63, "IR3596"},
                                {64, "IR3563B"},
                                {65, "IR3564B"},
                                {66, "IR3565B"},
                                {67, "IR3566B"},
                                {68, "IR3567B"},
                                {69, "IR3570B"},
                                {70, "ASP1257"},
                                {71, "IR3580"},
                                {72, "IR3581"},
                                {74, "IR3584"},
                                {75, "IR3594"},
                                {76, "IR3591"},
                                {77, "IR35201"},
                                {78, "ASP1405I"},
                                {79, "IR35203"},
                                {80, "IR35204"},
                                {82, "IRPS5401"},
                                {83, "IRPS5402"},
                                {84, "IR35211"},
                                {86, "IR35207"},
                                {88, "IR35209"},
                                {89, "IR35210"},
                                {90, "IR35212"},
                                {93, "IR35215"},
                                {95, "IR35217"},
                                {96, "IR35218"},
                                {97, "IR3590B"},
                                {98, "IR3595B"},
                                {99, "IR38163"},
                                {100, "IR38165"},
                                {101, "IR38263"},
                                {102, "IR38265"},
                                {103, "IR38363"},
                                {104, "IR38365"},
                                {105, "IR35211A"},
                                {109, "IR38164"},
                                {110, "IR38263Z"},
                                {111, "XDPE10281"},
                                {112, "XDPE10280"},
                                {113, "XDPE10250"},
                                {114, "XDPE10251"},
                                {120, "XDPE12286A"},
                                {121, "XDPE12284A"},
                                {122, "XDPE12250A"},
                                {123, "XDPE12283A"},
                                {125, "XDPE12254A"},
                                {128, "XDPE15286"},
                                {129, "XDPE15285"},
                                {133, "XDPE14243A"},
                                {134, "XDPE14283A"},
                                {135, "XDPE14284A"},
                                {136, "XDPE14286A"},
                                {147, "XDPE18284A"},
                                {148, "XDPE18287A"},
                                {255, ""}
                           }
        If PartNumbers.ContainsKey(productID) Then
            Dim partNumber As String = PartNumbers.Item(productID)
            ' For IDs 120 to 125, silicon version 1 replaces every capital A in the name with B
            ' and version 2 with C. Version 0 leaves the table name unchanged.
            If productID >= 120 And productID <= 125 And siliconVersion = 1 Then
                partNumber = partNumber.Replace("A", "B")
            ElseIf productID >= 120 And productID <= 125 And siliconVersion = 2 Then
                partNumber = partNumber.Replace("A", "C")
            ElseIf productID >= 130 And productID <= 132 And siliconVersion = 1 Then
                partNumber &= "R1"
            ElseIf productID >= 130 And productID <= 132 And siliconVersion = 2 Then
                partNumber &= "R2"
            End If
            Return partNumber
        Else
            Return ""
        End If
    End Function

    '   PXE Support Added.
    '-----------------------------------------
    Public Function OpusPartNumber(ByVal lowByte As Byte, ByVal highByte As Byte) As String

        ' Forms a four-digit uppercase key with the high byte first, so highByte &H04 and lowByte
        ' &H12 give '0412'. Dictionary string keys compare case-sensitively, so the key must stay
        ' in Hex's uppercase form to match the table.
        Dim productID As String = Hex(highByte).PadLeft(2, "0") & Hex(lowByte).PadLeft(2, "0")

        Dim PN As New Dictionary(Of String, String) From {
                            {0, ""},
                            {"0552", DeviceClassConstants.PN_PXC1331C},
                            {"054D", DeviceClassConstants.PN_PXC1410C},
                            {"0400", DeviceClassConstants.PN_PXE1100C},
                            {"0401", DeviceClassConstants.PN_PXE1110C},
                            {"0546", DeviceClassConstants.PN_PXE1211C},
                            {"0412", DeviceClassConstants.PN_PXE1331C},
                            {"040D", DeviceClassConstants.PN_PXE1410C},
                            {"0415", DeviceClassConstants.PN_PXE1610C},
                            {"0429", DeviceClassConstants.PN_PXE1520C},
                            {"0804", DeviceClassConstants.PN_PXM1200C},
                            {"0809", DeviceClassConstants.PN_PXM1310C},
                            {"080A", DeviceClassConstants.PN_PXM1311C},
                            {"0821", DeviceClassConstants.PN_PXM1330C},
                            {255, ""}
                            }
        ' A pair not in the table returns an empty string, the same as an entry that maps to one.
        If PN.ContainsKey(productID) Then
            Return PN.Item(productID)
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Accepts a device when the product ID byte stored in ScanBuffer at 128 + index appears in the
    ''' list chosen by ValidLicense: the longer list when it is set, the shorter one otherwise.
    ''' Every ID in the shorter list also appears in the longer one, so setting ValidLicense never
    ''' rejects a device that the other branch accepts.
    ''' </summary>
    Public Function ValidPartNumber(ByVal index As Integer) As Boolean

        Dim OemProductID() As Byte =
                                {
                                59,              'LQB
                                82,              'IRPS5401
                                99,              'IR38163
                                100,             'IR38165
                                101,             'IR38263
                                102,             'IR38265
                                103,             'IR38363
                                104,             'IR38365
                                109,             'IR38164
                                110,             'IR38263Z
                                111,             'XDPE10281
                                112,             'XDPE10280
                                113,             'XDPE10250
                                114,             'XDPE10251
                                120,             'XDPE12286A
                                121,             'XDPE12284A
                                122,             'XDPE12250A
                                123,             'XDPE12283A
                                125,             'XDPE12254A
                                128,             'XDPE15286
                                129,             'XDPE15285
                                133,             'XDPE14243A
                                134,             'XDPE14283A
                                135,             'XDPE14284A
                                136,             'XDPE14286A
                                147,             'XDPE18284A
                                148              'XDPE18287A
                                }

        Dim DemoProductID() As Byte =
                                {
                                99,              'IR38163
                                100,             'IR38165
                                101,             'IR38263
                                102,             'IR38265
                                103,             'IR38363
                                104,             'IR38365
                                109,             'IR38164
                                110              'IR38263Z
                                }


        If ValidLicense Then
            For Each element In OemProductID
                ' index 0 reads ScanBuffer(128). An index that takes 128 + index past the end of
                ' the buffer throws.
                If ScanBuffer(128 + index) = element Then Return True
            Next
        Else
            For Each element In DemoProductID
                If ScanBuffer(128 + index) = element Then Return True
            Next
        End If

        Return False

    End Function
    'Convert Integer to bit string
    Public Function Int2Bin(ByVal number As Integer, Optional ByVal bitLength As Integer = -1) As String

        ' Builds two's-complement bit text whose width depends on the sign and on bitLength, as
        ' the branches below show.
        Dim binString As String = ""

        If number < 0 Then
            'Negative number
            'Allocate 8 bits chunk for negative number
            binString = Convert.ToString(number, 2).PadLeft(8, "1")

            ' Convert.ToString(number, 2) gives the full 32-bit two's-complement text of a
            ' negative Integer. With no bitLength, one sign '1' is kept in front of the first '0',
            ' then ones are added up to a multiple of eight: for -5 the first zero is at index 29,
            ' '1' & '011' gives '1011', padded to '11111011'. With a bitLength, the rightmost
            ' bitLength bits are kept, so -5 with 4 gives '1011'.
            If bitLength = -1 Then
                'No bitLength option is defined
                'Find the first bit zero from the left
                'Change the First bit zero to one
                Dim index As Integer = binString.IndexOf("0")
                ' Only -1 has no zero in its text, and it is cut to '11111111'.
                If index = -1 Then
                    'All ones
                    binString = Microsoft.VisualBasic.Right(binString, 8)
                Else
                    'Pad left side with ones
                    binString = "1" & binString.Substring(index)
                    ' The length is rounded up to whole bytes, so the 9-bit result for -200,
                    ' '100111000', becomes '1111111100111000'.
                    binString = binString.PadLeft(Math.Ceiling(binString.Length / 8) * 8, "1")
                End If
            Else
                'Enforce bitLength on the negative number
                binString = Microsoft.VisualBasic.Right(binString, bitLength)
            End If
        Else
            'Positive Number or Zero
            If bitLength = -1 Then
                'No bitLength option is defined
                binString = Convert.ToString(number, 2).PadLeft(8, "0")
                ' Without a bitLength, positive values get 8 bits, or 16 once they need more than
                ' 8: 5 gives '00000101' and 300 gives '0000000100101100'. Values past 16 bits keep
                ' their natural length, because PadLeft never shortens.
                If binString.Length > 8 Then
                    binString = binString.PadLeft(16, "0")
                End If
            Else
                'Enforce bitLength option
                binString = Convert.ToString(number, 2).PadLeft(bitLength, "0")
                ' Right trims the high bits when the value needs more than bitLength bits, so 10
                ' with bitLength 3 gives '010' and no error is raised.
                binString = Microsoft.VisualBasic.Right(binString, bitLength)
            End If
        End If

        Return (binString)

    End Function

    'Convert Integer to Logic
    Public Function Int2Bln(ByVal value As Integer) As Boolean
        If value = 1 Then
            Return True
        Else
            Return False
        End If
    End Function

    'Convert Binary String to Complement String
    Public Function Negate(ByVal BitString As String) As String

        ' Flips each character: '1' becomes '0', and anything else, including non-binary
        ' characters, becomes '1'. '0110' gives '1001', and an empty string gives an empty string.
        Dim Compliment As String = ""

        For bit_postion As Integer = 1 To BitString.Length
            If Mid(BitString, bit_postion, 1) = "1" Then
                Compliment = Compliment & "0"
            Else
                Compliment = Compliment & "1"
            End If
        Next
        Return Compliment

    End Function

    'Convert Signed to Unsigned Integer without range constraint
    <System.Runtime.CompilerServices.Extension()>
    Public Function Int2UInt(ByVal value As Integer, ByVal length As Integer) As Integer
        ' Adding 2^length moves a negative value into the unsigned range of a length-bit field: -1
        ' with length 8 gives 255, and -128 gives 128. -300 with length 8 gives -44.
        If value < 0 Then
            Return value + 2 ^ length
        Else
            Return value
        End If

    End Function

    'Convert Unsigned to Signed Integer
    Public Function UInt2Int(ByVal value As Integer, ByVal length As Integer) As Integer
        ' Inverse of Int2UInt: a value at or above 2^(length-1) has its sign bit set and gets
        ' 2^length subtracted. With length 8, 200 gives -56 and 127 stays 127.
        If value >= 2 ^ (length - 1) Then
            Return value - 2 ^ length
        Else
            Return value
        End If

    End Function

    'Convert Signed Binary to Integer
    Public Function Sbin2Int(ByVal binary As String) As Integer
        ' Reads the bits after the first as unsigned, then subtracts 2^(n-1), the weight of a
        ' two's-complement sign bit, when the first bit is '1'. '1011' gives 3 - 8 = -5, '0101'
        ' gives 5, and an empty string returns 0.
        Dim Number As Integer
        If binary.Length = 0 Then
            Return 0
        Else
            Number = Bin2Int(binary.Substring(1))

            If binary.Substring(0, 1) = "1" Then
                Number = Number - 2 ^ (binary.Length - 1)
            End If

            Return Number
        End If

    End Function

    'Convert Two's Complement Binary String to Single Number
    Public Function Sbin2Sng(ByVal BitString As String) As Single

        Dim MantSign As Boolean = False
        Dim TempSum As Integer
        Dim wholeNumber As Integer
        Dim Index As Integer

        ' A leading '1' means the bits are inverted, read unsigned and mapped to -(x + 1), because
        ' inverting the bits of a two's-complement value n gives -n - 1. '11011' inverts to
        ' '00100' = 4, which gives -5. A leading '0' is read directly, and CDbl on the first
        ' character throws for an empty or non-digit start.
        If CDbl(Mid(BitString, 1, 1)) = 1 Then
            MantSign = True
            BitString = Negate(BitString)
        End If

        '   Total number of bits for the conversion
        wholeNumber = BitString.Length

        '   Convert binary number to decimal
        Sbin2Sng = 0
        For Index = 1 To wholeNumber
            If Mid(BitString, Index, 1) = "1" Then
                ' Each '1' at position Index adds 2^(n - Index), so the leftmost character carries
                ' the highest weight.
                TempSum = 2 ^ (wholeNumber - Index)
                Sbin2Sng = Sbin2Sng + TempSum
            End If
        Next Index

        '   Check sign and negate the number if needed
        If MantSign = True Then Sbin2Sng = -(Sbin2Sng + 1)

    End Function

    'Convert Single to binary string
    Public Function Sng2Bin(ByVal number As Single, ByVal bitLength As Integer) As String
        ' Builds a bitLength-wide two's-complement string: one sign character, then bitLength - 1
        ' magnitude bits from highest to lowest. A negative number is offset by 2^(bitLength-1)
        ' before its bits are taken, so -3 with width 8 becomes 125 and yields '11111101', and 5
        ' yields '00000101'. The repeated Mod drops any fraction.
        Dim binString As String = ""
        Dim mask As Integer
        Try
            '   Determine if negative and set sign bit
            bitLength -= 1
            If number < 0 Then
                binString = "1"
                number += 2 ^ (bitLength)
            Else
                binString = "0"
            End If
            mask = 2 ^ (bitLength - 1)
            Do While bitLength > 0
                If (number / mask) >= 1 Then
                    binString &= "1"
                Else
                    binString &= "0"
                End If
                number = number Mod mask
                bitLength = bitLength - 1
                ' When bitLength reaches 0 the mask is 2^-1 = 0.5, which becomes 0 in the Integer
                ' conversion, but the loop has already ended.
                mask = 2 ^ (bitLength - 1)
            Loop
            Return (binString)
        Catch ex As Exception
            Return "00000000"
        End Try
    End Function

    'Convert string to Logic
    Public Function Str2Bln(ByVal logic As String) As Boolean
        ' Only the exact string '1' is True; 'true', ' 1' and Nothing are False.
        If logic = "1" Then
            Return True
        Else
            Return False
        End If
    End Function

    'Convert bit string to two's complement
    Public Function TwosComplement(ByVal InputBinary As String) As String

        ' An empty input returns at once, because Negate and the loop would have nothing to index.
        If InputBinary.Length = 0 Then Return ""

        Dim comp As String

        comp = Negate(InputBinary)
        Dim jj As Integer
        ' Adds one to the inverted bits by carrying from the right: each trailing '1' becomes '0'
        ' until the first '0' becomes '1', and the loop stops. '0110' inverts to '1001' and
        ' becomes '1010'. An all-zero input inverts to all ones, every bit flips back, and the
        ' result is all zeros of the same width.
        For jj = InputBinary.Length - 1 To 0 Step -1
            If CDbl(comp.Substring(jj, 1)) = 1 Then
                comp = comp.Substring(0, jj) & "0" & comp.Substring(jj + 1)
            Else
                comp = comp.Substring(0, jj) & "1" & comp.Substring(jj + 1)
                Exit For
            End If
        Next jj

        Return comp

    End Function

    ' CRC8 Calculate (X8+X2+X1+X0)
    Public Function CRC8(ByVal dataArray() As Byte, ByVal length As Integer) As String
        ' Lookup table of 256 precomputed CRC values, one per possible byte, held as two-digit hex
        ' strings. Each entry is converted to Byte when it is used.
        Dim Table() As String =
    {
        "00", "07", "0E", "09", "1C", "1B", "12", "15", "38", "3F", "36", "31", "24", "23", "2A", "2D",
        "70", "77", "7E", "79", "6C", "6B", "62", "65", "48", "4F", "46", "41", "54", "53", "5A", "5D",
        "E0", "E7", "EE", "E9", "FC", "FB", "F2", "F5", "D8", "DF", "D6", "D1", "C4", "C3", "CA", "CD",
        "90", "97", "9E", "99", "8C", "8B", "82", "85", "A8", "AF", "A6", "A1", "B4", "B3", "BA", "BD",
        "C7", "C0", "C9", "CE", "DB", "DC", "D5", "D2", "FF", "F8", "F1", "F6", "E3", "E4", "ED", "EA",
        "B7", "B0", "B9", "BE", "AB", "AC", "A5", "A2", "8F", "88", "81", "86", "93", "94", "9D", "9A",
        "27", "20", "29", "2E", "3B", "3C", "35", "32", "1F", "18", "11", "16", "03", "04", "0D", "0A",
        "57", "50", "59", "5E", "4B", "4C", "45", "42", "6F", "68", "61", "66", "73", "74", "7D", "7A",
        "89", "8E", "87", "80", "95", "92", "9B", "9C", "B1", "B6", "BF", "B8", "AD", "AA", "A3", "A4",
        "F9", "FE", "F7", "F0", "E5", "E2", "EB", "EC", "C1", "C6", "CF", "C8", "DD", "DA", "D3", "D4",
        "69", "6E", "67", "60", "75", "72", "7B", "7C", "51", "56", "5F", "58", "4D", "4A", "43", "44",
        "19", "1E", "17", "10", "05", "02", "0B", "0C", "21", "26", "2F", "28", "3D", "3A", "33", "34",
        "4E", "49", "40", "47", "52", "55", "5C", "5B", "76", "71", "78", "7F", "6A", "6D", "64", "63",
        "3E", "39", "30", "37", "22", "25", "2C", "2B", "06", "01", "08", "0F", "1A", "1D", "14", "13",
        "AE", "A9", "A0", "A7", "B2", "B5", "BC", "BB", "96", "91", "98", "9F", "8A", "8D", "84", "83",
        "DE", "D9", "D0", "D7", "C2", "C5", "CC", "CB", "E6", "E1", "E8", "EF", "FA", "FD", "F4", "F3"
    }

        ' The running CRC starts at 0, so a length of 0 returns '00'.
        Dim answ As Byte = 0

        For i As Integer = 0 To length - 1
            ' Each step XORs the running value with the next byte to index the table, and the
            ' index stays within 0 to 255 because both operands are bytes. The '&H'-prefixed text
            ' becomes a Byte through implicit String conversion. length must not exceed the array
            ' length.
            answ = "&H" & Table(answ Xor dataArray(i))
        Next

        Return Hex(answ).PadLeft(2, "0")

    End Function

    ''' <summary>
    ''' Walks the same table as CRC8, but the running value starts at &amp;HFF and the result comes
    ''' back as a Byte. An empty run therefore returns 255, and the two functions give different
    ''' results for the same data.
    ''' </summary>
    Public Function CRC8MTP(ByVal dataArray() As Byte, ByVal length As Integer) As Byte
        Dim Table() As String =
    {
        "00", "07", "0E", "09", "1C", "1B", "12", "15", "38", "3F", "36", "31", "24", "23", "2A", "2D",
        "70", "77", "7E", "79", "6C", "6B", "62", "65", "48", "4F", "46", "41", "54", "53", "5A", "5D",
        "E0", "E7", "EE", "E9", "FC", "FB", "F2", "F5", "D8", "DF", "D6", "D1", "C4", "C3", "CA", "CD",
        "90", "97", "9E", "99", "8C", "8B", "82", "85", "A8", "AF", "A6", "A1", "B4", "B3", "BA", "BD",
        "C7", "C0", "C9", "CE", "DB", "DC", "D5", "D2", "FF", "F8", "F1", "F6", "E3", "E4", "ED", "EA",
        "B7", "B0", "B9", "BE", "AB", "AC", "A5", "A2", "8F", "88", "81", "86", "93", "94", "9D", "9A",
        "27", "20", "29", "2E", "3B", "3C", "35", "32", "1F", "18", "11", "16", "03", "04", "0D", "0A",
        "57", "50", "59", "5E", "4B", "4C", "45", "42", "6F", "68", "61", "66", "73", "74", "7D", "7A",
        "89", "8E", "87", "80", "95", "92", "9B", "9C", "B1", "B6", "BF", "B8", "AD", "AA", "A3", "A4",
        "F9", "FE", "F7", "F0", "E5", "E2", "EB", "EC", "C1", "C6", "CF", "C8", "DD", "DA", "D3", "D4",
        "69", "6E", "67", "60", "75", "72", "7B", "7C", "51", "56", "5F", "58", "4D", "4A", "43", "44",
        "19", "1E", "17", "10", "05", "02", "0B", "0C", "21", "26", "2F", "28", "3D", "3A", "33", "34",
        "4E", "49", "40", "47", "52", "55", "5C", "5B", "76", "71", "78", "7F", "6A", "6D", "64", "63",
        "3E", "39", "30", "37", "22", "25", "2C", "2B", "06", "01", "08", "0F", "1A", "1D", "14", "13",
        "AE", "A9", "A0", "A7", "B2", "B5", "BC", "BB", "96", "91", "98", "9F", "8A", "8D", "84", "83",
        "DE", "D9", "D0", "D7", "C2", "C5", "CC", "CB", "E6", "E1", "E8", "EF", "FA", "FD", "F4", "F3"
    }

        Dim answ As Byte = &HFF

        For i As Integer = 0 To length - 1
            answ = "&H" & Table(answ Xor dataArray(i))
        Next

        Return answ

    End Function

    ' CRC32 Calculation (Ethernet)
    Private CRC32Table(255) As Integer

    ''' <summary>
    ''' Fills the 256-entry table for the reflected, shift-right form of CRC32. Each byte value is
    ''' shifted right eight times, and the polynomial is XORed in whenever the bit shifted out was
    ''' 1. Every CRC32 function here calls this first, so the table is rebuilt on each call and
    ''' needs no separate initialisation.
    ''' </summary>
    Private Sub InitializeCRC32Table()
        ' &HEDB88320 does not fit a positive Integer, so VB stores it as the negative Integer with
        ' the same 32 bits.
        Dim Polynomial As Integer = &HEDB88320
        Dim dividend As Integer
        Dim remainder As Integer

        For dividend = 0 To 255
            remainder = dividend
            For bit_position As Integer = 8 To 1 Step -1
                If ((remainder And 1) <> 0) Then
                    ' VB has no unsigned right shift on Integer. Clearing bit 0 makes the division
                    ' by 2 exact, and masking with &H7FFFFFFF clears the sign bit that integer
                    ' division keeps for negative values, which gives a logical one-bit shift.
                    remainder = ((remainder And &HFFFFFFFE) \ 2) And &H7FFFFFFF
                    remainder = remainder Xor Polynomial
                Else
                    remainder = ((remainder And &HFFFFFFFE) \ 2) And &H7FFFFFFF
                End If
            Next
            CRC32Table(dividend) = remainder
        Next

    End Sub

    ''' <summary>
    ''' Table-driven CRC32: it starts from all ones, and for each byte it indexes the table with the
    ''' low CRC byte XOR the data byte, shifts the CRC right by eight and XORs in the entry. It
    ''' inverts at the end. The Integer result is returned through implicit conversion as its
    ''' decimal text, not as hex.
    ''' </summary>
    Public Function CalculateCRC32(ByVal dataArray() As Byte, ByVal length As Integer) As String
        Dim CRC As Integer = &HFFFFFFFF
        Dim index As Integer

        InitializeCRC32Table()

        For i As Integer = 0 To length - 1
            index = (CRC And &HFF) Xor dataArray(i)
            ' Same logical-shift workaround as in the table build, here by eight bits: the low
            ' byte is cleared so the division by 256 is exact, and the top byte is masked off.
            CRC = ((CRC And &HFFFFFF00) \ &H100) And &HFFFFFF
            CRC = CRC Xor CRC32Table(index)
        Next


        ' Not inverts all 32 bits, which is the final XOR with all ones.
        Return (Not CRC)
    End Function

    ''' <summary>
    ''' Runs the same CRC over the characters of the first lineCount strings in order, with nothing
    ''' inserted between lines, so {'ab', 'c'} and {'abc'} give the same CRC. Asc gives each
    ''' character's code, which is stored in a Byte before it is mixed in.
    ''' </summary>
    Public Function CalculateCRC32(ByVal line() As String, ByVal lineCount As Integer) As Integer
        Dim CRC As Integer = &HFFFFFFFF
        Dim index As Integer
        Dim value As Byte

        InitializeCRC32Table()

        For i As Integer = 0 To lineCount - 1
            For j As Integer = 0 To line(i).Length - 1
                value = Asc(line(i).Substring(j, 1))
                index = (CRC And &HFF) Xor value
                CRC = ((CRC And &HFFFFFF00) \ &H100) And &HFFFFFF
                CRC = CRC Xor CRC32Table(index)
            Next
        Next

        Return (Not CRC)
    End Function

    ''' <summary>
    ''' Covers every element of the array, while the overload with a length covers only the first
    ''' length elements. Both return the inverted CRC as a signed Integer.
    ''' </summary>
    Public Function CRC32ByteArray(ByVal ConfigByte() As Byte) As Integer

        Dim CRC As Integer = &HFFFFFFFF
        Dim index As Integer

        InitializeCRC32Table()

        For Each value As Byte In ConfigByte
            index = (CRC And &HFF) Xor value
            CRC = ((CRC And &HFFFFFF00) \ &H100) And &HFFFFFF
            CRC = CRC Xor CRC32Table(index)
        Next

        Return (Not CRC)

    End Function

    'Calculate CRC32 over selected data in a Byte Array
    Public Function CRC32ByteArray(ByVal ConfigByte() As Byte, ByVal length As Integer) As Integer
        Dim CRC As Integer = &HFFFFFFFF
        Dim index As Integer

        InitializeCRC32Table()

        For i As Integer = 0 To length - 1
            index = (CRC And &HFF) Xor ConfigByte(i)
            CRC = ((CRC And &HFFFFFF00) \ &H100) And &HFFFFFF
            CRC = CRC Xor CRC32Table(index)
        Next

        Return (Not CRC)
    End Function

    ' Decode Register Value into Engineering Units
    Public Function RegisterDecoder(ByVal register As RegisterClass, ByVal value As Integer) As String
        ' A missing register decodes to an empty string.
        If register Is Nothing Then Return ""
        ' A signed register holds a Length-bit two's-complement field, so a raw value with the top
        ' bit set becomes negative: with Length 8, raw 250 decodes as -6.
        If register.Signed Then value = UInt2Int(value, register.Length)
        Select Case register.Register
            ' These two registers ignore Delta and Offset and use 10 * (value + 2) ns, so raw 3
            ' gives '50 ns'.
            Case "lp0_pwm_min_ton", "lp1_pwm_min_ton"
                Return (10 * (value + 2)).ToString & " ns"
            Case Else
                ' Every other register is Delta * value + Offset followed by its Unit: Delta 0.5,
                ' Offset 1 and raw 4 give '3 ' and then the unit.
                Return (register.Delta * value + register.Offset).ToString & " " & register.Unit
        End Select
    End Function

    ''' <summary>
    ''' The value argument is overwritten with the register's current value from GetRegisterValue
    ''' before decoding, so the passed value does not reach the result. Decoding is then done by
    ''' register name through DecodeRegisterValue.
    ''' </summary>
    Public Function DecodeRegister(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal targetRegister As RegisterClass, ByVal value As Integer) As String
        value = GetRegisterValue(groupIndex, deviceIndex, targetRegister)
        Return DecodeRegisterValue(groupIndex, deviceIndex, targetRegister.Register, value)
    End Function

    ''' <summary>
    ''' The numeric fields are filled by CInt, so address, offset and length must be numeric text.
    ''' CInt rounds '2.5' to 2 and throws InvalidCastException for text it cannot read.
    ''' </summary>
    Public Function SetRegister(ByVal name As String, ByVal address As String, ByVal offset As String, ByVal length As String) As GlobalVariables.stRegisterList
        Return New GlobalVariables.stRegisterList With {.Name = name, .Address = CInt(address), .Offset = CInt(offset), .Length = CInt(length)}
    End Function

    ''' <summary>
    ''' Each dictPhaseNFsw table pairs an integer key with 50000 / (N * key) rounded to the nearest
    ''' whole number, where N is the number in the table's name. Here key 4 gives 6250 / 4 = 1562.5,
    ''' stored as 1563, and key 25 gives 250. The keys are not contiguous, so Item throws
    ''' KeyNotFoundException for a key that is not listed.
    ''' </summary>
    Public dictPhase8Fsw As New Dictionary(Of Integer, Integer) From {
        {4, 1563},
        {5, 1250},
        {6, 1042},
        {7, 893},
        {8, 781},
        {9, 694},
        {10, 625},
        {11, 568},
        {12, 521},
        {13, 481},
        {14, 446},
        {15, 417},
        {16, 391},
        {18, 347},
        {20, 313},
        {22, 284},
        {25, 250}
                 }

    ''' <summary>
    ''' Same rule with N = 7: key 5 gives 50000 / 35 = 1428.6, stored as 1429.
    ''' </summary>
    Public dictPhase7Fsw As New Dictionary(Of Integer, Integer) From {
                        {5, 1429},
                        {6, 1190},
                        {7, 1020},
                        {8, 893},
                        {9, 794},
                        {10, 714},
                        {11, 649},
                        {12, 595},
                        {13, 549},
                        {14, 510},
                        {15, 476},
                        {16, 446},
                        {17, 420},
                        {18, 397},
                        {21, 340},
                        {23, 311},
                        {25, 286},
                        {28, 255}
                         }

    ''' <summary>
    ''' N = 6: key 33 gives 50000 / 198 = 252.5, stored as 253.
    ''' </summary>
    Public dictPhase6Fsw As New Dictionary(Of Integer, Integer) From {
                        {6, 1389},
                        {7, 1190},
                        {8, 1042},
                        {9, 926},
                        {10, 833},
                        {11, 758},
                        {12, 694},
                        {13, 641},
                        {14, 595},
                        {15, 556},
                        {16, 521},
                        {17, 490},
                        {18, 463},
                        {19, 439},
                        {20, 417},
                        {21, 397},
                        {24, 347},
                        {27, 309},
                        {29, 287},
                        {33, 253}
                          }

    ''' <summary>
    ''' N = 5: key 7 gives 50000 / 35 = 1428.6, stored as 1429, the same as the N = 7 table's key 5
    ''' because the products match.
    ''' </summary>
    Public dictPhase5Fsw As New Dictionary(Of Integer, Integer) From {
                        {7, 1429},
                        {8, 1250},
                        {9, 1111},
                        {10, 1000},
                        {11, 909},
                        {12, 833},
                        {13, 769},
                        {14, 714},
                        {15, 667},
                        {16, 625},
                        {17, 588},
                        {18, 556},
                        {19, 526},
                        {20, 500},
                        {21, 476},
                        {22, 455},
                        {24, 417},
                        {25, 400},
                        {29, 345},
                        {32, 313},
                        {35, 286},
                        {40, 250}
                          }

    ''' <summary>
    ''' N = 4: key 9 gives 50000 / 36 = 1388.9, stored as 1389.
    ''' </summary>
    Public dictPhase4Fsw As New Dictionary(Of Integer, Integer) From {
                        {9, 1389},
                        {10, 1250},
                        {11, 1136},
                        {12, 1042},
                        {13, 962},
                        {14, 893},
                        {15, 833},
                        {16, 781},
                        {17, 735},
                        {18, 694},
                        {19, 658},
                        {20, 625},
                        {21, 595},
                        {22, 568},
                        {23, 543},
                        {24, 521},
                        {25, 500},
                        {26, 481},
                        {27, 463},
                        {28, 446},
                        {30, 417},
                        {32, 391},
                        {36, 347},
                        {40, 313},
                        {44, 284},
                        {50, 250}
                          }

    ''' <summary>
    ''' N = 3: key 11 gives 50000 / 33 = 1515.2, stored as 1515.
    ''' </summary>
    Public dictPhase3Fsw As New Dictionary(Of Integer, Integer) From {
                        {11, 1515},
                        {12, 1389},
                        {13, 1282},
                        {14, 1190},
                        {15, 1111},
                        {16, 1042},
                        {17, 980},
                        {18, 926},
                        {19, 877},
                        {20, 833},
                        {21, 794},
                        {22, 758},
                        {23, 725},
                        {24, 694},
                        {25, 667},
                        {26, 641},
                        {27, 617},
                        {28, 595},
                        {29, 575},
                        {30, 556},
                        {32, 521},
                        {34, 490},
                        {36, 463},
                        {38, 439},
                        {40, 417},
                        {42, 397},
                        {48, 347},
                        {53, 314},
                        {59, 282},
                        {66, 253}
                          }

    ''' <summary>
    ''' N = 2: key 89 gives 50000 / 178 = 280.9, stored as 281.
    ''' </summary>
    Public dictPhase2Fsw As New Dictionary(Of Integer, Integer) From {
                        {17, 1471},
                        {18, 1389},
                        {19, 1316},
                        {20, 1250},
                        {21, 1190},
                        {22, 1136},
                        {23, 1087},
                        {24, 1042},
                        {25, 1000},
                        {26, 962},
                        {27, 926},
                        {28, 893},
                        {29, 862},
                        {30, 833},
                        {31, 806},
                        {32, 781},
                        {33, 758},
                        {34, 735},
                        {35, 714},
                        {36, 694},
                        {37, 676},
                        {38, 658},
                        {39, 641},
                        {40, 625},
                        {42, 595},
                        {45, 556},
                        {48, 521},
                        {50, 500},
                        {54, 463},
                        {57, 439},
                        {60, 417},
                        {63, 397},
                        {72, 347},
                        {80, 313},
                        {89, 281},
                        {100, 250}
                          }

    ''' <summary>
    ''' N = 1: the value is 50000 / key, so key 200 gives 250. Every table's last entry lands
    ''' between 250 and 255.
    ''' </summary>
    Public dictPhase1Fsw As New Dictionary(Of Integer, Integer) From {
                        {33, 1515},
                        {34, 1471},
                        {36, 1389},
                        {38, 1316},
                        {40, 1250},
                        {42, 1190},
                        {44, 1136},
                        {46, 1087},
                        {48, 1042},
                        {50, 1000},
                        {52, 962},
                        {54, 926},
                        {56, 893},
                        {58, 862},
                        {60, 833},
                        {62, 806},
                        {64, 781},
                        {66, 758},
                        {68, 735},
                        {70, 714},
                        {72, 694},
                        {74, 676},
                        {76, 658},
                        {78, 641},
                        {80, 625},
                        {84, 595},
                        {90, 556},
                        {96, 521},
                        {100, 500},
                        {108, 463},
                        {114, 439},
                        {120, 417},
                        {126, 397},
                        {144, 347},
                        {160, 313},
                        {178, 281},
                        {200, 250}
                          }

    ''' <summary>
    ''' Checked with Contains, which scans the list linearly, so the order of the values has no
    ''' effect on lookups.
    ''' </summary>
    Public reservedAddresses As New List(Of Byte) From {&H0, &H1, &H2, &H3, &H4, &H5, &H6, &H7, &H8, &HA, &HC, &HD, &H28, &H37, &H61, &H78, &H79, &H7A, &H7B, &H7C, &H7D, &H7E, &H7F}

    ''' <summary>
    ''' Chooses a decoder by the device's Family string, read from the shared Board by group and
    ''' device index. A family not listed returns String.Empty, and an index out of range throws
    ''' before any decoding.
    ''' </summary>
    Public Function DecodeRegisterValue(ByVal groupIndex As Integer, ByVal deviceIndex As Integer, ByVal registerName As String, ByVal value As Integer) As String
        Dim family As String = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Family

        Select Case family
            Case "Tahoe"
                Return DecodeRegisterValueTahoe(groupIndex, deviceIndex, registerName, value)
                ' Placeholders for alternative decoding functions..
            Case Else
                Return String.Empty
        End Select

    End Function

    Private Function DecodeRegisterValueTahoe(groupindex As Integer, deviceIndex As Integer, registerName As String, value As Integer) As String

        Return String.Empty

    End Function

    ''' <summary>
    ''' arr is ByRef because Array.Resize replaces it with a new, longer array that the caller must
    ''' see. Elements from position onward move one slot right, then item goes into position, so {a,
    ''' b, c} with position 1 becomes {a, item, b, c}. position may run from 0 to the old length,
    ''' which appends. A Nothing array becomes a one-element array and position is ignored.
    ''' </summary>
    Public Sub Insert(Of T)(ByRef arr() As T, ByVal item As T, ByVal position As Integer)

        If Not (arr Is Nothing) Then
            Array.Resize(arr, arr.Length + 1)
            ' Copying from the end backwards keeps each element from being overwritten before it
            ' has moved.
            For i = arr.Length - 1 To position + 1 Step -1
                arr(i) = arr(i - 1)
            Next i
            arr(position) = item
        Else
            ReDim arr(0)
            arr(0) = item
        End If

    End Sub

    ''' <summary>
    ''' Same growth as Insert, always at the end, and each call copies the whole array once.
    ''' </summary>
    Public Sub Add(Of T)(ByRef arr() As T, ByVal item As T)
        If Not (arr Is Nothing) Then
            Array.Resize(arr, arr.Length + 1)
            arr(arr.Length - 1) = item
        Else
            ReDim arr(0)
            arr(0) = item
        End If
    End Sub

    ''' <summary>
    ''' True only when every character is 0-9, a-f or A-F. The loop does not stop at the first bad
    ''' character, and input with no characters stays True. Prefixes such as '&amp;H' or '0x' make
    ''' the result False.
    ''' </summary>
    Public Function isHex(ByVal input As String) As Boolean
        Dim answer As Boolean = True

        For Each c In input
            If Not ((c >= "0" And c <= "9") Or (c >= "a" And c <= "f") Or (c >= "A" And c <= "F")) Then
                answer = False
            End If
        Next

        Return answer

    End Function

    ' Replaces a Bit in a Binary String at a Specified Offset
    Public Function ReplaceBit(ByVal binString As String, ByVal bitOffset As Integer, ByVal bitReplacement As String) As String
        ' Offsets count from the left of the string, starting at 0, so ReplaceBit('1010', 1, '1')
        ' gives '1110'. bitOffset must be below the string length, and a longer bitReplacement
        ' replaces one character while lengthening the string.
        Return binString.Substring(0, bitOffset) & bitReplacement & binString.Substring(bitOffset + 1)
    End Function

    ''' <summary>
    ''' Feeds two bytes from each string into Equation_16_1, starting from all ones: characters 2-3
    ''' as the first byte, then characters 0-1. In '12AB', &amp;HAB therefore goes in before
    ''' &amp;H12. Each string needs at least four hex characters. The final 32-bit state is returned
    ''' as eight uppercase hex digits.
    ''' </summary>
    Public Function Checksum(ByRef inputArray As List(Of String)) As String

        Dim dOUT As UInt32 = UInt32.MaxValue

        For index As Integer = 0 To inputArray.Count - 1

            Equation_16_1(CInt("&H" & inputArray(index).Substring(2, 2)), dOUT, True)
            Equation_16_1(CInt("&H" & inputArray(index).Substring(0, 2)), dOUT, False)

        Next

        ' PadLeft keeps leading zeros, so a state of &H1A2B gives '00001A2B'.
        Return Hex(dOUT).PadLeft(8, "0")

    End Function

    ''' <summary>
    ''' Collects checksum strings for every device in every group, picked by family, and folds them
    ''' through Checksum in group-then-device order, so reordering devices changes the result.
    ''' Families whose case is empty, and any family not listed, add nothing.
    ''' </summary>
    Public Function SystemChecksum() As String

        Dim checksumData As New List(Of String)

        For i As Integer = 0 To TotalGroups - 1
            ' NumberOfDevices goes through CDbl, so it may hold text or a number, and the loop
            ' runs up to that count minus one.
            For j As Integer = 0 To CDbl(Board.Group(i).NumberOfDevices) - 1
                Select Case Board.Group(i).Device(j).Family
                    Case "Tahoe"
                        checksumData.AddRange(GenerateTahoeChecksumArray(i, j, 2))
                    Case "Sierra"
                        checksumData.AddRange(GenerateSierraChecksumArray(i, j, 2))
                    Case "SierraB"
                        checksumData.AddRange(GenerateSierraBChecksumArray(i, j, 2))
                    Case "Sequoia"
                        ' This family reuses the generator of the case above it.
                        checksumData.AddRange(GenerateSierraBChecksumArray(i, j, 2))
                    Case "Opus"
                    Case "ManhattanSVID"
                    Case "Malibu"
                        ' This family adds one entry: six zeros followed by its checksum text.
                        checksumData.Add("000000" & MalibuChecksum(i, j))
                End Select
            Next j
        Next i

        Return Checksum(checksumData).PadLeft(8, "0")

    End Function
    ' Integrates Data with the CRC and Shifts the Data Appropriately
    Private Sub Equation_16_1(ByVal din As UInt32, ByRef dOut As UInt32, ByVal first As Boolean)

        ' Computes the next 32-bit state from the old state dOut and one input byte din as a
        ' linear map over bits. Output bit k is the XOR of the dOut bits and the din bits selected
        ' by mask G(k), and shift collects these bits one per outer pass.
        Dim shift As UInt32 = 0 ' (First index is at LSB)
        ' Thirty-two masks, one per output bit, used only as bit masks in the passes below.
        Dim G As UInt32() =
            {&HF7011641UI, &H19033AC3UI, &HC50763C7UI, &H8A0EC78EUI, &HE31C995DUI, &H313824FBUI, &H627049F6UI, &H33E185ADUI,
            &H90C21D1BUI, &H21843A36UI, &HB409622DUI, &H9F13D21BUI, &HC926B277UI, &H924D64EEUI, &H249AC9DCUI, &H493593B8UI,
            &H656A3131UI, &HCAD46262UI, &H95A8C4C4UI, &H2B518988UI, &H56A31310UI, &HAD462620UI, &HAD8D5A01UI, &HAC1BA243UI,
            &H58374486UI, &HB06E890CUI, &H97DC0459UI, &H2FB808B2UI, &H5F701164UI, &HBEE022C8UI, &H7DC04590UI, &HFB808B20UI}

        Dim GVal As UInt32
        Dim GMask As UInt32
        Dim DVal As UInt32
        Dim POUTVal As UInt32

        For index As Integer = 0 To 31

            GVal = G(index) ' Moves to Xaux (GVal)
            GMask = GVal
            DVal = din ' Moves to Xaux (DVal)
            POUTVal = dOut ' Moves to Xaux (POUTVal)
            Dim EX_OR_ZERO_EXT As UInt32 = 0

            ' First parity pass: for each set bit of the mask, the matching bit of the old state
            ' is XORed in, taking bits from the least significant up as both values shift right.
            For bitPosition As Integer = 0 To 31

                ' Set Corresponding Bit in Bin G[j:0] Mask if G(index:j) Is a 1
                If (GVal And 1) <> 0 Then
                    If (first) Then
                        EX_OR_ZERO_EXT = POUTVal And 1 ' Mask for LSB1 of Dout[k:0]
                        first = False
                    Else
                        EX_OR_ZERO_EXT = EX_OR_ZERO_EXT Xor (POUTVal And 1)  ' Mask for LSB1 of Dout[k:0]
                    End If
                End If

                GVal >>= 1
                POUTVal >>= 1

            Next

            ' The second pass applies the same mask to din. Because din comes from one byte, only
            ' mask bits 0 to 7 can contribute here.
            For bitPosition As Integer = 0 To 31

                If (GMask And 1) <> 0 Then
                    EX_OR_ZERO_EXT = EX_OR_ZERO_EXT Xor (DVal And 1)
                End If

                GMask >>= 1
                DVal >>= 1

            Next

            ' << binds tighter than Or, so the parity bit is placed at position index before it is
            ' merged.
            shift = shift Or EX_OR_ZERO_EXT << index

        Next

        ' dOut is updated only after all 32 bits are computed, because each bit reads the whole
        ' old state.
        dOut = shift

    End Sub

    ''' <summary>
    ''' Depth-first, with each control listed before its children, in Controls order. A Form
    ''' argument binds to this overload, and nested controls recurse through the Control overload.
    ''' That overload is called only when HasChildren is True, so it never hands Nothing to
    ''' AddRange.
    ''' </summary>
    Public Function FindAllChildren(ByRef StartingContainer As Form) As List(Of Control)

        Dim found As New List(Of Control)

        For Each this_control As Control In StartingContainer.Controls
            found.Add(this_control)
            If this_control.HasChildren Then
                found.AddRange(FindAllChildren(this_control))
            End If
        Next this_control


        Return found

    End Function

    Public Function FindAllChildren(ByRef StartingContainer As Control) As List(Of Control)

        ' A control without children returns Nothing instead of an empty list, so callers outside
        ' this recursion must check for Nothing.
        If Not (StartingContainer.HasChildren) Then Return Nothing

        Dim found As New List(Of Control)

        For Each this_control As Control In StartingContainer.Controls
            found.Add(this_control)
            If this_control.HasChildren Then
                found.AddRange(FindAllChildren(this_control))
            End If
        Next this_control

        Return found

    End Function

    ''' <summary>
    ''' Table lookup by strength 0 to 3 and phase count 1 to 8. A value outside those ranges falls
    ''' through every case and returns 0, the same as one phase. Strength 1 with 4 phases gives 9.
    ''' The strength argument is ByRef but is never assigned.
    ''' </summary>
    Public Function CalculateSF_SQRTN(ByRef lpX_pid_nph_scale_strength As Integer, ByVal selectedPhase As Integer) As Integer
        CalculateSF_SQRTN = 0
        Select Case lpX_pid_nph_scale_strength
            Case 0
                Select Case selectedPhase
                    Case 1
                        CalculateSF_SQRTN = 0
                    Case 2
                        CalculateSF_SQRTN = 4
                    Case 3
                        CalculateSF_SQRTN = 6
                    Case 4
                        CalculateSF_SQRTN = 8
                    Case 5
                        CalculateSF_SQRTN = 9
                    Case 6
                        CalculateSF_SQRTN = 10
                    Case 7
                        CalculateSF_SQRTN = 11
                    Case 8
                        CalculateSF_SQRTN = 12
                End Select
            Case 1
                Select Case selectedPhase
                    Case 1
                        CalculateSF_SQRTN = 0
                    Case 2
                        CalculateSF_SQRTN = 5
                    Case 3
                        CalculateSF_SQRTN = 7
                    Case 4
                        CalculateSF_SQRTN = 9
                    Case 5
                        CalculateSF_SQRTN = 10
                    Case 6
                        CalculateSF_SQRTN = 11
                    Case 7
                        CalculateSF_SQRTN = 12
                    Case 8
                        CalculateSF_SQRTN = 13
                End Select
            Case 2
                Select Case selectedPhase
                    Case 1
                        CalculateSF_SQRTN = 0
                    Case 2
                        CalculateSF_SQRTN = 6
                    Case 3
                        CalculateSF_SQRTN = 8
                    Case 4
                        CalculateSF_SQRTN = 10
                    Case 5
                        CalculateSF_SQRTN = 11
                    Case 6
                        CalculateSF_SQRTN = 12
                    Case 7
                        CalculateSF_SQRTN = 13
                    Case 8
                        CalculateSF_SQRTN = 14
                End Select
            Case 3
                Select Case selectedPhase
                    Case 1
                        CalculateSF_SQRTN = 0
                    Case 2
                        CalculateSF_SQRTN = 2
                    Case 3
                        CalculateSF_SQRTN = 4
                    Case 4
                        CalculateSF_SQRTN = 6
                    Case 5
                        CalculateSF_SQRTN = 7
                    Case 6
                        CalculateSF_SQRTN = 8
                    Case 7
                        CalculateSF_SQRTN = 9
                    Case 8
                        CalculateSF_SQRTN = 10
                End Select
        End Select
    End Function

    ''' <summary>
    ''' Same shape and the same fall-through to 0 as CalculateSF_SQRTN, with its own table: strength
    ''' 1 with 4 phases gives 18. At strength 0 every entry is exactly twice the CalculateSF_SQRTN
    ''' entry, and the other strengths do not keep that ratio.
    ''' </summary>
    Public Function CalculateSF_N(ByRef lpX_pid_nph_scale_strength As Integer, ByVal selectedPhase As Integer) As Integer
        CalculateSF_N = 0
        Select Case lpX_pid_nph_scale_strength
            Case 0
                Select Case selectedPhase
                    Case 1
                        CalculateSF_N = 0
                    Case 2
                        CalculateSF_N = 8
                    Case 3
                        CalculateSF_N = 12
                    Case 4
                        CalculateSF_N = 16
                    Case 5
                        CalculateSF_N = 18
                    Case 6
                        CalculateSF_N = 20
                    Case 7
                        CalculateSF_N = 22
                    Case 8
                        CalculateSF_N = 24
                End Select
            Case 1
                Select Case selectedPhase
                    Case 1
                        CalculateSF_N = 0
                    Case 2
                        CalculateSF_N = 10
                    Case 3
                        CalculateSF_N = 15
                    Case 4
                        CalculateSF_N = 18
                    Case 5
                        CalculateSF_N = 21
                    Case 6
                        CalculateSF_N = 23
                    Case 7
                        CalculateSF_N = 25
                    Case 8
                        CalculateSF_N = 26
                End Select
            Case 2
                Select Case selectedPhase
                    Case 1
                        CalculateSF_N = 0
                    Case 2
                        CalculateSF_N = 12
                    Case 3
                        CalculateSF_N = 17
                    Case 4
                        CalculateSF_N = 20
                    Case 5
                        CalculateSF_N = 23
                    Case 6
                        CalculateSF_N = 25
                    Case 7
                        CalculateSF_N = 27
                    Case 8
                        CalculateSF_N = 28
                End Select
            Case 3
                Select Case selectedPhase
                    Case 1
                        CalculateSF_N = 0
                    Case 2
                        CalculateSF_N = 4
                    Case 3
                        CalculateSF_N = 9
                    Case 4
                        CalculateSF_N = 12
                    Case 5
                        CalculateSF_N = 15
                    Case 6
                        CalculateSF_N = 17
                    Case 7
                        CalculateSF_N = 19
                    Case 8
                        CalculateSF_N = 20
                End Select
        End Select
    End Function

    ''' <summary>
    ''' Averages the per-channel APC registers of the selected device over the loop's active phase
    ''' count and scales the result by 0.001953125, which is 1/512. Loop 0 sums channels from CH1
    ''' upward, and loop 1 sums from CH8 downward except in loop mode 3. The device comes from the
    ''' shared SelectedGroupIndex and SelectedDeviceIndex, not from arguments.
    ''' </summary>
    Public Function CalculateAPC(ByVal LoopNumber As Integer) As Single

        Dim APC_total As Integer = 0
        Dim lp_max As Integer

        Dim loop_mode As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LOOP_MODE)

        Select Case LoopNumber

            Case 0

                Dim ls As New List(Of RegisterClass) From {
                Tahoe.CH1_APC,
                Tahoe.CH2_APC,
                Tahoe.CH3_APC,
                Tahoe.CH4_APC,
                Tahoe.CH5_APC,
                Tahoe.CH6_APC,
                Tahoe.CH7_APC,
                Tahoe.CH8_APC
                }

                lp_max = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_NPH_MAX)

                ' An lp_max above 8 indexes past the eight-entry list and throws, and 0 sums
                ' nothing.
                For i = 0 To lp_max - 1
                    APC_total += GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ls(i))
                Next

                Exit Select

            Case 1

                Dim ls As New List(Of RegisterClass) From {
                                        Tahoe.CH1_APC,
                                        Tahoe.CH2_APC,
                                        Tahoe.CH3_APC,
                                        Tahoe.CH4_APC,
                                        Tahoe.CH5_APC,
                                        Tahoe.CH6_APC,
                                        Tahoe.CH7_APC,
                                        Tahoe.CH8_APC
                                   }
                lp_max = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX)

                ' In loop mode 3, loop 1 uses CH8 alone for one phase and CH8 plus CH4 for two.
                ' Any other phase count leaves the total at 0.
                If (loop_mode = 3) Then

                    If lp_max = 1 Then
                        APC_total = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH8_APC)
                    ElseIf lp_max = 2 Then
                        APC_total = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH8_APC) + GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH4_APC))
                    Else
                        APC_total = 0
                    End If

                Else
                    For i = 0 To lp_max - 1
                        ' ls(7 - i) walks the list backwards, so two phases use CH8 and CH7.
                        APC_total += GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ls(7 - i))
                    Next

                End If

                Exit Select

        End Select

        ' A zero total is replaced by the phase count, so the average becomes 1 and the result
        ' 1/512. If lp_max is also 0, as for a LoopNumber other than 0 or 1, the division is 0/0
        ' and gives NaN.
        If APC_total = 0 Then APC_total = lp_max

        Dim scale_factor As Single = APC_total / lp_max
        ' Two phases with APC registers 512 and 1024 average to 768, giving 768 / 512 = 1.5.
        CalculateAPC = 0.001953125 * scale_factor

    End Function

    Public Function CalculateAPCRegisterValue(ByVal APCValue As Single) As Integer
        Dim delta As Single = 0.001953125

        ' Inverse of the scaling in CalculateAPC: 1.5 / 0.001953125 = 768. Math.Round uses
        ' banker's rounding, so an exact half rounds to the even integer.
        Return Math.Round(APCValue / delta)
    End Function

    'This function verifies if the value is within the minimum and maximum values of the user control.
    'The same check for a value of any numeric type, as SetValue(Of Single)(nud, value).
    Public Function SetValue(Of T)(ByRef nud As NumericUpDown, ByVal value As T) As String
        ' Convert.ToSingle accepts numeric types and numeric strings and throws for other values.
        ' The converted Single then binds to the non-generic overload, so this method does not
        ' call itself.
        Return SetValue(nud, Convert.ToSingle(value))
    End Function

    <System.Runtime.CompilerServices.Extension()>
    Public Function SetValue(ByRef nud As NumericUpDown, ByVal value As Single) As String
        ' A value out of range is clamped to the nearest bound and reported with a message. A
        ' value in range is stored and Nothing is returned, so callers test for Nothing, not for
        ' an empty string.
        If value < Convert.ToSingle(nud.Minimum) Then
            nud.Value = nud.Minimum
            Return "Register value is outside the range of valid values. Please click Write."
        ElseIf value > Convert.ToSingle(nud.Maximum) Then
            nud.Value = nud.Maximum
            Return "Register value is outside the range of valid values. Please click Write."
        Else
            nud.Value = value
            Return Nothing
        End If
    End Function

    'This function verifies if the value is within the maximum index of the combo box.
    Public Function SetValue(ByRef cbo As ComboBox, ByVal index As Integer) As String
        ' Only the upper bound is checked. An index past the last item clears the selection and
        ' returns a message; otherwise the index is applied and an empty string, not Nothing as in
        ' the NumericUpDown overload, is returned. An index below -1 reaches SelectedIndex, which
        ' throws ArgumentOutOfRangeException.
        If index > cbo.Items.Count - 1 Then
            cbo.SelectedIndex = -1
            Return "Please select a valid value."
        Else
            cbo.SelectedIndex = index
            Return ""
        End If
    End Function

    Public Function FileTitle(ByVal file_name As String) As String
        ' VB's string = treats Nothing and an empty string as equal, so both return an empty
        ' string.
        If file_name = vbNullString Then Return ""

        ' Get the file name without the directory.
        Dim pos As Integer = file_name.LastIndexOf("\")
        ' Only backslash counts as a separator, so 'dir\name.txt' gives 'name.txt' while
        ' 'dir/name.txt' is returned whole.
        If pos >= 0 Then
            Return file_name.Substring(pos + 1)
        Else
            Return file_name
        End If
    End Function

    ''' <summary>
    ''' Turns the raw bytes of one PMBus command into display text, with the low byte in data(0).
    ''' Most linear cases split data(1) and data(0) into a 5-bit signed exponent and an 11-bit
    ''' mantissa, while the voltage cases scale a 16-bit value by cd. A code or sub-value with no
    ''' matching case falls out of the Select and returns Nothing.
    ''' </summary>
    Public Function PMBusDecode(ByVal code As Byte, ByVal data() As Byte) As String

        ' Static locals keep their value between calls. cd holds the exponent from the last
        ' VOUT_MODE decode and scales every later voltage decode; it starts at 0, which gives a
        ' scale of 1, until VOUT_MODE is seen. The stored value is shared across all devices
        ' decoded here.
        Static cd As Single
        Static ce As Single

        Select Case code

            Case &H0 ' PAGE
                Return CStr(data(0))

            Case &H1 ' OPERATION
                ' The top two bits of OPERATION pick the action. For '10', the next bits separate
                ' plain On from the four margin settings, which read bits 2 to 5: &H94 is
                ' '10010100', giving margin '0101'.
                Dim command As String = Byte2Bin(data(0)).Substring(0, 2)
                Select Case command

                    Case "00"
                        Return "Immediate Off"
                    Case "01"
                        Return "Soft Off"
                    Case "10"
                        If Byte2Bin(data(0)).Substring(2, 2) = "00" Then
                            Return "On"
                        Else
                            Dim margin As String = Byte2Bin(data(0)).Substring(2, 4)
                            Select Case margin
                                Case "0101"
                                    Return "Margin low ignore fault"
                                Case "0110"
                                    Return "Margin low act on fault"
                                Case "1001"
                                    Return "Margin high ignore fault"
                                Case "1010"
                                    Return "Margin high act on fault"
                            End Select
                        End If
                End Select

            Case &H2 ' ON_OFF_CONFIG
                Return "0x" & Hex(data(0)).PadLeft(2, "0")

            Case &H3 ' CLEAR_FAULTS
                Return ""

            Case &H4 ' PMBUS_REVISION
                Return "0x" & Hex(data(0)).PadLeft(2, "0")

            Case &H10 ' WRITE_PROTECT
                Return "0x" & Hex(data(0)).PadLeft(2, "0")

            Case &H11 ' STORE_DEFAULT_ALL
                Return ""

            Case &H12 ' RESTORE_DEFAULT_ALL
                Return ""


            Case &H19 ' CAPABILITY
                Return "0x" & Hex(data(0)).PadLeft(2, "0")

            Case &H1B 'SMBALERT_MASK
                ' The mask value is shown from data(2), and data(0) and data(1) are not used.
                Return "0x" & Hex(data(2)).PadLeft(2, "0")


            '--------2. Linear-16 Format----------

            Case &H20 ' VOUT_MODE

                ' The exponent is the low five bits of VOUT_MODE read as two's complement: &H17 is
                ' '00010111', so '10111' gives -9, and later voltage decodes scale by 2^-9.
                cd = Sbin2Sng(Byte2Bin(data(0)).Substring(3, 5))
                Return cd.ToString

            Case &H21 ' VOUT_COMMAND
                ' Voltage words are read unsigned, with data(1) as the high byte and data(0) as
                ' the low byte, then scaled by 2^cd. With cd = -9, bytes {&H00, &H02} give 512 /
                ' 512 = 1.000 V.
                Dim value As Single = Bin2Int(Byte2Bin(data(1)) & Byte2Bin(data(0))) * (2 ^ cd)

                If (GlobalVariables.Device(SelectedDeviceIndex).Family = "Malibu") Then
                    If (ce = 1.0) Then
                        Return Format(value, "0.000") & " V"
                    Else
                        Return Format(value, "0.00") & " V"
                    End If
                Else
                    Return Format(value, "0.000") & " V"
                End If

            Case &H22
                Dim value As Single = Bin2Int(Byte2Bin(data(1)) & Byte2Bin(data(0))) * (2 ^ cd)
                Return Format(value, "0.000") & " V"

            Case &H24 ' VOUT_MAX
                Dim value As Single = Bin2Int(Byte2Bin(data(1)) & Byte2Bin(data(0))) * (2 ^ cd)
                Return Format(value, "0.000") & " V"

            Case &H25  ' VOUT_MARGIN_HIGH
                Dim value As Single = Bin2Int(Byte2Bin(data(1)) & Byte2Bin(data(0))) * (2 ^ cd)
                Return Format(value, "0.000") & " V"

            Case &H26  ' VOUT_MARGIN_LOW
                Dim value As Single = Bin2Int(Byte2Bin(data(1)) & Byte2Bin(data(0))) * (2 ^ cd)
                Return Format(value, "0.000") & " V"

            Case &H27  ' VOUT_TRANSION_RATE

                ' Linear split: the low three bits of data(1) plus all of data(0) form an 11-bit
                ' two's-complement mantissa, and the top five bits of data(1) form the exponent.
                ' For {&HC0, &HD3}, exponent '11010' is -6 and the mantissa is 960, giving 15.
                Dim mantissa As String = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                Dim exponent As String = Byte2Bin(data(1)).Substring(0, 5)
                Dim value As Single = Sbin2Sng(mantissa) * 2 ^ Sbin2Sng(exponent)
                ' The number of decimals follows the exponent from 0 down to -4, and any other
                ' exponent returns Nothing.
                Select Case exponent
                    Case "00000"
                        Return Format(value, "0") & " mV/us"
                    Case "11111"
                        Return Format(value, "0.0") & " mV/us"
                    Case "11110"
                        Return Format(value, "0.00") & " mV/us"
                    Case "11101"
                        Return Format(value, "0.000") & " mV/us"
                    Case "11100"
                        Return Format(value, "0.0000") & " mV/us"
                End Select

            Case &H28 ' IOUT_CAL_GAIN

                Dim mantissa As String = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                Dim exponent As String = Byte2Bin(data(1)).Substring(0, 5)
                Dim value As Single = Sbin2Sng(mantissa) * 2 ^ Sbin2Sng(exponent)
                Return Format(value, "0.000") & " mV/A"

            Case &H29 ' IOUT_CAL_OFFSET

                Dim mantissa As String = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                Dim exponent As String = Byte2Bin(data(1)).Substring(0, 5)
                Dim value As Single = Sbin2Sng(mantissa) * 2 ^ Sbin2Sng(exponent)
                Return Format(value, "0.000")

            Case &H32 ' VIN_ON

                Return ""


            Case &H33 ' VIN_OFF

                Dim mantissa As String = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                Dim exponent As String = Byte2Bin(data(1)).Substring(0, 5)
                Dim value As Single = Sbin2Sng(mantissa) * 2 ^ Sbin2Sng(exponent)
                Return Format(value, "###0") & " KHz"


            Case &H35 ' VIN_UV_WARN_LIMIT

                Dim mantissa As String = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                Dim exponent As String = Byte2Bin(data(1)).Substring(0, 5)
                Dim value As Single = Sbin2Sng(mantissa) * 2 ^ Sbin2Sng(exponent)
                Return Format(value, "#0.0") & " V"

            Case &H36 ' IIN_OC_WARN_LIMIT

                Dim mantissa As String = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                Dim exponent As String = Byte2Bin(data(1)).Substring(0, 5)
                Dim value As Single = Sbin2Sng(mantissa) * 2 ^ Sbin2Sng(exponent)
                Return Format(value, "#0.0") & " V"

            Case &H38 ' PIN_OP_WARN_LIMIT

                Dim mantissa As String = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                Dim exponent As String = Byte2Bin(data(1)).Substring(0, 5)
                Dim value As Single = (Sbin2Sng(mantissa) * 2 ^ Sbin2Sng(exponent)) / 0.001
                Return Format(value, "#0.000") & " uΩ"

            Case &H39 ' IOUT_OC_WARN_LIMIT

                Dim mantissa As String = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                Dim exponent As String = Byte2Bin(data(1)).Substring(0, 5)
                Dim value As Single = Sbin2Sng(mantissa) * 2 ^ Sbin2Sng(exponent)
                Return Format(value, "#0.000") & " A"

            Case &H40 ' VOUT_OV_FAULT_LIMIT
                Dim value As Single = Bin2Int(Byte2Bin(data(1)) & Byte2Bin(data(0))) * (2 ^ cd)
                Return Format(value, "0.000") & " V"

            Case &H41 ' VOUT_OV_FAULT_RESPONSE
                Select Case data(0)
                    Case 0
                        Return "Ignore"
                    Case 128
                        Return "Shutdown"
                    Case Else
                        Return "Invalid setting"
                End Select

            Case &H42 ' VOUT_OV_WARN_LIMIT
                Dim value As Single = Bin2Int(Byte2Bin(data(1)) & Byte2Bin(data(0))) * (2 ^ cd)
                Return Format(value, "0.000") & " V"

            Case &H43 ' VOUT_UV_WARN_LIMIT
                Dim value As Single = Bin2Int(Byte2Bin(data(1)) & Byte2Bin(data(0))) * (2 ^ cd)
                Return Format(value, "0.000") & " V"

            Case &H44 ' VOUT_UV_FAULT_LIMIT
                Dim value As Single = Bin2Int(Byte2Bin(data(1)) & Byte2Bin(data(0))) * (2 ^ cd)
                Return Format(value, "0.000") & " V"

            Case &H45 ' VOUT_UV_FAULT_RESPONSE
                Select Case data(0)
                    Case 0
                        Return "Ignore"
                    Case 128
                        Return "Shutdown"
                    Case Else
                        Return "Invalid setting"
                End Select

            Case &H46 ' IOUT_OC_FAULT_LIMIT

                Dim mantissa As String = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                Dim exponent As String = Byte2Bin(data(1)).Substring(0, 5)
                ' Unlike the cases that use Sbin2Sng, this one reads the mantissa unsigned, so a
                ' set top mantissa bit adds 1024 instead of making the value negative. The cases
                ' below that also use Bin2Int for the mantissa behave the same way.
                Dim value As Single = Bin2Int(mantissa) * 2 ^ Sbin2Sng(exponent)
                Return Format(value, "##0.0") & " A"

            Case &H47 ' IOUT_OC_FAULT_RESPONSE

                Select Case data(0)
                    Case &H80
                        Return "8 pulses, latched off"
                    Case &HB8
                        Return "8 pulses, retry after 20ms"
                    Case Else
                        Return "Invalid Settings"
                End Select

            Case &H4A ' IOUT_OC_WARN_LIMIT

                Dim mantissa As String = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                Dim exponent As String = Byte2Bin(data(1)).Substring(0, 5)
                Dim value As Single = Bin2Int(mantissa) * 2 ^ Sbin2Sng(exponent)
                Return Format(value, "##0.0") & " A"

            Case &H4F ' OT_FAULT_LIMIT

                Dim mantissa As String = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                Dim exponent As String = Byte2Bin(data(1)).Substring(0, 5)
                Dim value As Single = Sbin2Sng(mantissa) * 2 ^ Sbin2Sng(exponent)
                Return Format(value, "##0") & " °C"

            Case &H50 ' OT_FAULT_RESPONSE

                Select Case data(0)
                    Case 0
                        Return "Ignore"
                    Case 128
                        Return "Shutdown"
                    Case 192
                        Return "Auto-start"
                    Case Else
                        Return "Invalid setting"
                End Select

            Case &H51 ' OT_WARN_LIMIT

                Dim mantissa As String = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                Dim exponent As String = Byte2Bin(data(1)).Substring(0, 5)
                Dim value As Single = Sbin2Sng(mantissa) * 2 ^ Sbin2Sng(exponent)
                Return Format(value, "##0") & " °C"

            Case &H55 ' VIN_OV_FAULT_LIMIT

                Dim mantissa As String = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                Dim exponent As String = Byte2Bin(data(1)).Substring(0, 5)
                Dim value As Single = Bin2Int(mantissa) * 2 ^ Sbin2Sng(exponent)
                Return Format(value, "#0.00") & " V"

            Case &H56 ' VIN_OV_FAULT_RESPONSE
                Select Case data(0)
                    Case 0
                        Return "Ignore"
                    Case 128
                        Return "Shutdown"
                    Case Else
                        Return "Invalid setting"
                End Select

            Case &H58 ' VIN_OV_WARN_LIMIT
                Dim mantissa As String = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                Dim exponent As String = Byte2Bin(data(1)).Substring(0, 5)
                Dim value As Single = Bin2Int(mantissa) * 2 ^ Sbin2Sng(exponent)
                Return Format(value, "#0.0") & " V"

            Case &H5B ' IIN_OC_FAULT_LIMIT
                Dim mantissa As String = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                Dim exponent As String = Byte2Bin(data(1)).Substring(0, 5)
                Dim value As Single = Sbin2Sng(mantissa) * 2 ^ Sbin2Sng(exponent)
                Return Format(value, "##0.00") & " A"

            Case &H5D ' IIN_OC_WARN_LIMIT
                Dim mantissa As String = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                Dim exponent As String = Byte2Bin(data(1)).Substring(0, 5)
                Dim value As Single = Sbin2Sng(mantissa) * 2 ^ Sbin2Sng(exponent)
                Return Format(value, "##0.00") & " A"

            Case &H5E ' POWER_GOOD_ON
                Dim value As Single = Bin2Int(Byte2Bin(data(1)) & Byte2Bin(data(0))) * (2 ^ cd)
                Return Format(value, "0.000") & " V"

            Case &H5F ' POWER_GOOD_OFF
                Dim value As Single = Bin2Int(Byte2Bin(data(1)) & Byte2Bin(data(0))) * (2 ^ cd)
                Return Format(value, "0.000") & " V"

            Case &H60 ' TON_DELAY
                Dim mantissa As String = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                Dim exponent As String = Byte2Bin(data(1)).Substring(0, 5)
                Dim value As Single = Bin2Int(mantissa) * 2 ^ Sbin2Sng(exponent)
                Return Format(value, "##0.0") & " ms"

            Case &H61 ' TON_RISE
                Dim mantissa As String = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                Dim exponent As String = Byte2Bin(data(1)).Substring(0, 5)
                Dim value As Single = Sbin2Sng(mantissa) * 2 ^ Sbin2Sng(exponent)
                Return Format(value, "##0.0") & " ms"

            Case &H62 ' TON_MAX_FAULT_LIMIT
                Dim mantissa As String = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                Dim exponent As String = Byte2Bin(data(1)).Substring(0, 5)
                Dim value As Single = Sbin2Sng(mantissa) * 2 ^ Sbin2Sng(exponent)
                Return Format(value, "##0.000") & " ms"

            Case &H63 ' TON_MAX_FAULT_RESPONSE
                Select Case data(0)
                    Case 0
                        Return "Ignore"
                    Case 128
                        Return "Shutdown"
                    Case Else
                        Return "Invalid setting"
                End Select

            Case &H64 ' TOFF_DELAY
                Dim mantissa As String = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                Dim exponent As String = Byte2Bin(data(1)).Substring(0, 5)
                Dim value As Single = Sbin2Sng(mantissa) * 2 ^ Sbin2Sng(exponent)
                Return Format(value, "##0.0") & " ms"

            Case &H65 ' TOFF_FALL

                Dim mantissa As String = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                Dim exponent As String = Byte2Bin(data(1)).Substring(0, 5)
                Dim value As Single = Sbin2Sng(mantissa) * 2 ^ Sbin2Sng(exponent)
                Return Format(value, "##0.0") & " ms"
            Case &H78 ' STATUS_BYTE
                Return "0x" & Hex(data(0)).PadLeft(2, "0")
            Case &H79 ' STATUS_WORD
                Return "0x" & Hex(data(1)).PadLeft(2, "0") & Hex(data(0)).PadLeft(2, "0")
            Case &H7A ' STATUS_VOUT
                Return "0x" & Hex(data(0)).PadLeft(2, "0")

            Case &H7B 'STATUS_IOUT
                Return "0x" & Hex(data(0)).PadLeft(2, "0")

            Case &H7C ' STATUS_INPUT
                Return "0x" & Hex(data(0)).PadLeft(2, "0")

            Case &H7D ' STATUS_TEMPERATURE
                Return "0x" & Hex(data(0)).PadLeft(2, "0")

            Case &H7E ' STATUS_CML
                Return "0x" & Hex(data(0)).PadLeft(2, "0")


            Case &H80 ' STATUS_MFR_SPECIFIC
                Return "0x" & Hex(data(0)).PadLeft(2, "0")

            Case &H86  ' READ_ENERGY

                Dim sampleCount As Integer
                Dim energyCount As Single = 0
                Dim instantEnergy As Single
                Dim sampleCountAmp As Single
                ' The 24-bit sample counter comes from data(4) to data(6), with data(6) most
                ' significant. The energy count is data(3) times MaxDirectFormatValue plus the
                ' 16-bit word formed from data(2) and data(1).
                sampleCount = data(6) * &H10000 + (data(5) * &H100) + data(4)

                ' A counter lower than the last one is treated as a rollover: the stored previous
                ' count is reduced by MaxSampleCount, so the difference stays positive.
                If (sampleCount < LastSampleCountIn) Then
                    LastSampleCountIn = LastSampleCountIn - MaxSampleCount
                End If

                sampleCountAmp = Bin2Int(Byte2Bin(data(2)) & Byte2Bin(data(1)))
                energyCount = Bin2Int(Byte2Bin(data(3))) * MaxDirectFormatValue + sampleCountAmp
                ' The result is average power since the previous read, the energy delta divided by
                ' the sample delta. A previous count of 100 and energy of 1000, with new values
                ' 110 and 1500, give 500 / 10 = 50.000 W. A repeat read with no new samples
                ' divides by zero. The previous values persist in shared variables between calls.
                instantEnergy = (energyCount - LastEnergyCountIn) / (sampleCount - LastSampleCountIn)
                LastEnergyCountIn = energyCount
                LastSampleCountIn = sampleCount
                Return Format(instantEnergy, "0.000 W")

            Case &H87  ' READ_OUT_ENERGY

                Dim sampleCount As Integer
                Dim energyCount As Single = 0
                Dim instantEnergy As Single
                Dim sampleCountAmp As Single
                ' Same calculation as READ_ENERGY, but with its own stored previous values, so
                ' input and output readings do not disturb each other. The counter is built the
                ' same way, here through bit strings.
                sampleCount = Bin2Int(Byte2Bin(data(6)) & Byte2Bin(data(5)) & Byte2Bin(data(4)))

                If (sampleCount < LastSampleCountOut) Then
                    LastSampleCountOut = LastSampleCountOut - MaxSampleCount
                End If

                sampleCountAmp = Bin2Int(Byte2Bin(data(2)) & Byte2Bin(data(1)))
                energyCount = Bin2Int(Byte2Bin(data(3))) * MaxDirectFormatValue + sampleCountAmp
                instantEnergy = (energyCount - LastEnergyCountOut) / (sampleCount - LastSampleCountOut)
                LastEnergyCountOut = energyCount
                LastSampleCountOut = sampleCount
                Return Format(instantEnergy, "0.000 W")

            Case &H88  'READ_VIN
                Dim mantissa As String = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                Dim exponent As String = Byte2Bin(data(1)).Substring(0, 5)
                Dim value As Single = Sbin2Sng(mantissa) * 2 ^ Sbin2Sng(exponent)
                Return Format(value, "#0.000") & " V"

            Case &H89 'READ_IIN
                Dim mantissa As String = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                Dim exponent As String = Byte2Bin(data(1)).Substring(0, 5)
                Dim value As Single = Sbin2Sng(mantissa) * 2 ^ Sbin2Sng(exponent)
                Return Format(value, "##0.000") & " A"

            Case &H8B 'READ_VOUT
                ' READ_VOUT reads the 16-bit word as signed through Sbin2Sng, while VOUT_COMMAND
                ' and the limits read it unsigned. Both scale by the stored cd.
                Dim value As Single = Sbin2Sng(Byte2Bin(data(1)) & Byte2Bin(data(0))) * (2 ^ cd)
                Return Format(value, "0.000") & " V"

            Case &H8C 'READ_IOUT
                Dim mantissa As String = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                Dim exponent As String = Byte2Bin(data(1)).Substring(0, 5)
                Dim value As Single = Sbin2Sng(mantissa) * 2 ^ Sbin2Sng(exponent)
                Return Format(value, "##0.000") & " A"

            Case &H8D 'READ_TEMPERATURE_1
                Dim mantissa As String = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                Dim exponent As String = Byte2Bin(data(1)).Substring(0, 5)
                Dim value As Single = Sbin2Sng(mantissa) * 2 ^ Sbin2Sng(exponent)
                Return Format(value, "##0") & " °C"

            Case &H8E 'READ_TEMPERATURE_2
                Dim mantissa As String = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                Dim exponent As String = Byte2Bin(data(1)).Substring(0, 5)
                Dim value As Single = Sbin2Sng(mantissa) * 2 ^ Sbin2Sng(exponent)
                Return Format(value, "##0") & " °C"

            Case &H94 'READ_DUTY_CYCLE
                ' The raw byte divided by 400 is shown as a percentage, so 200 gives '50.0%'.
                Return Format(data(0) / 400.0F, "#0.0%")

            Case &H96 'READ_POUT

                Dim mantissa As String = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                Dim exponent As String = Byte2Bin(data(1)).Substring(0, 5)
                Dim value As Single = Sbin2Sng(mantissa) * 2 ^ Sbin2Sng(exponent)
                Return Format(value, "##0.000") & " W"

            Case &H97 'READ_PIN
                Dim mantissa As String = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                Dim exponent As String = Byte2Bin(data(1)).Substring(0, 5)
                Dim value As Single = Sbin2Sng(mantissa) * 2 ^ Sbin2Sng(exponent)
                Return Format(value, "##0.000") & " W"

            Case &H98 'PMBUS_REVISION
                Return "0x" & Hex(data(0)).PadLeft(2, "0")


            Case &H99 'MFR_ID
                ' The two characters come from data(1) and data(2). Mivolin and Salem devices put
                ' data(1) first, all others data(2) first. The family comes from
                ' SelectedDeviceIndex, not from an argument.
                If (GlobalVariables.Device(SelectedDeviceIndex).Family = "Mivolin" Or GlobalVariables.Device(SelectedDeviceIndex).Family = "Salem") Then
                    Return Convert.ToChar(data(1)) & Convert.ToChar(data(2))
                Else
                    Return Convert.ToChar(data(2)) & Convert.ToChar(data(1))
                End If

            Case &H9A 'MFR_MODEL
                ' data(0) is skipped and data(3) is shown as the most significant byte, so {x,
                ' &H01, &H02, &H03} gives '0x030201'.
                Return "0x" & Hex(data(3)).PadLeft(2, "0") & Hex(data(2)).PadLeft(2, "0") & Hex(data(1)).PadLeft(2, "0")

            Case &H9B 'MFR_REVISION
                Return "0x" & Hex(data(3)).PadLeft(2, "0") & Hex(data(2)).PadLeft(2, "0") & Hex(data(1)).PadLeft(2, "0")

            Case &H9D 'MFR_LOCATION
                Return "0x" & Hex(data(1)).PadLeft(2, "0")

            Case &HAD 'MFR_SPECIFIC_02
                Return "0x" & Hex(data(1)).PadLeft(2, "0")

            Case &HAE ' MFR_SPECIFIC_03
                Return "0x" & Hex(data(1)).PadLeft(2, "0")

            Case &HB0 ' READ_SYSTEM_STATUS
                ' Two-byte value built from data(2) and data(1), with data(2) leftmost.
                Return "0x" & Hex(data(2)).PadLeft(2, "0") & Hex(data(1)).PadLeft(2, "0")

            Case &HB1 ' READ_LOOP_STATUS
                Return "0x" & Hex(data(2)).PadLeft(2, "0") & Hex(data(1)).PadLeft(2, "0")

            Case &HD6 ' WRITE_PROTECT_2
                Return "0x" & Hex(data(0)).PadLeft(2, "0")

            Case &HD8 ' INTERNAL_ERROR_CODE
                ' For the two listed families, the code is shown as a hex word with data(1)
                ' leftmost. For every other family, data(0) is shown as a count of milliseconds.
                If GlobalVariables.Device(SelectedDeviceIndex).Family = "Comanche" OrElse GlobalVariables.Device(SelectedDeviceIndex).Family = "M2" Then
                    Return "0x" & Hex(data(1)).PadLeft(2, "0") & Hex(data(0)).PadLeft(2, "0")
                Else
                    Return data(0).ToString & " ms"
                End If


        End Select

        ' Reached by any code without a case, and by a case whose inner Select finds no match.
        Return Nothing

    End Function

End Module
