Option Explicit On

Imports TahoeGUI.SequoiaRegisterModule
Imports TahoeGUI.UtilityModule

Partial Public Class SequoiaVR14
    Inherits System.Windows.Forms.Form

#Region " Declarations "

#End Region

#Region " Private "

#Region " Refresh Form Functions "
    ''' <summary>
    ''' Reads the four LP0_WP_SLEW registers and LP0_WP_SLEW_TT, then sets the selected index of
    ''' every Loop A box from the read values. Each slew register holds two work points: the upper
    ''' four bits feed the even work point and the lower four bits feed the next odd one. A value
    ''' with no list entry clears the selection and flags the box, but only while the box is
    ''' enabled. Selecting an index raises the box's SelectedIndexChanged handling like any other
    ''' selection change.
    ''' </summary>
    Private Sub RefreshForm_LoopAI2CWorkPoint()

        'LP0_WP_SLEW_0
        '[7:  1V alert disable][6:4  1V Slew Rate][3:  0.5V alert disable][2:0  0.5V Slew Rate]
        ' b[7]: 0 = 1V alert enabled,  1 = 1V alert disabled (forced to 1 when b[3] = 0)
        ' b[3]: 0 = 0.5V alert enabled, 1 = 0.5V alert disabled
        ' Slew Rates 4.7uS/bit*2^N step size nS/1uS slew time
        ' N = 0, 4.7nS/step (32nS for 7bits)
        ' N = 1, 9.4nS/step (66nS for 7bits)
        ' N = 2, 18.8nS/step (132nS for 7bits)
        ' N = 3, 37.6nS/step (264nS for 7bits)
        ' N = 4, 75nS/step (536nS for 7bits)
        ' N = 5, 150nS/step (1.1uS for 7bits)
        ' N = 6, 300nS/step (2.1uS for 7bits)
        ' N = 7, 0nS/step (you can't do this) - (not used)

        'LP0_WP_SLEW_1
        '[7:  1V alert disable][6:4  1V Slew Rate][3:  0.5V alert disable][2:0  0.5V Slew Rate]
        ' b[7]: 0 = 1V alert enabled,  1 = 1V alert disabled (forced to 1 when b[3] = 0)
        ' b[3]: 0 = 0.5V alert enabled, 1 = 0.5V alert disabled
        ' Slew Rates 4.7uS/bit*2^N step size nS/1uS slew time
        ' N = 0, 4.7nS/step (32nS for 7bits)
        ' N = 1, 9.4nS/step (66nS for 7bits)
        ' N = 2, 18.8nS/step (132nS for 7bits)
        ' N = 3, 37.6nS/step (264nS for 7bits)
        ' N = 4, 75nS/step (536nS for 7bits)
        ' N = 5, 150nS/step (1.1uS for 7bits)
        ' N = 6, 300nS/step (2.1uS for 7bits)
        ' N = 7, 0nS/step (you can't do this) - (not used)

        'LP0_WP_SLEW_2
        '[7:  1V alert disable][6:4  1V Slew Rate][3:  0.5V alert disable][2:0  0.5V Slew Rate]
        ' b[7]: 0 = 1V alert enabled,  1 = 1V alert disabled (forced to 1 when b[3] = 0)
        ' b[3]: 0 = 0.5V alert enabled, 1 = 0.5V alert disabled
        ' Slew Rates 4.7uS/bit*2^N step size nS/1uS slew time
        ' N = 0, 4.7nS/step (32nS for 7bits)
        ' N = 1, 9.4nS/step (66nS for 7bits)
        ' N = 2, 18.8nS/step (132nS for 7bits)
        ' N = 3, 37.6nS/step (264nS for 7bits)
        ' N = 4, 75nS/step (536nS for 7bits)
        ' N = 5, 150nS/step (1.1uS for 7bits)
        ' N = 6, 300nS/step (2.1uS for 7bits)
        ' N = 7, 0nS/step (you can't do this) - (not used)

        'LP0_WP_SLEW_3
        '[7:  1V alert disable][6:4  1V Slew Rate][3:  0.5V alert disable][2:0  0.5V Slew Rate]
        ' b[7]: 0 = 1V alert enabled,  1 = 1V alert disabled (forced to 1 when b[3] = 0)
        ' b[3]: 0 = 0.5V alert enabled, 1 = 0.5V alert disabled
        ' Slew Rates 4.7uS/bit*2^N step size nS/1uS slew time
        ' N = 0, 4.7nS/step (32nS for 7bits)
        ' N = 1, 9.4nS/step (66nS for 7bits)
        ' N = 2, 18.8nS/step (132nS for 7bits)
        ' N = 3, 37.6nS/step (264nS for 7bits)
        ' N = 4, 75nS/step (536nS for 7bits)
        ' N = 5, 150nS/step (1.1uS for 7bits)
        ' N = 6, 300nS/step (2.1uS for 7bits)
        ' N = 7, 0nS/step (you can't do this) - (not used)

        'LP0_WP_SLEW_TT
        '[bit7:6: Tent. Tracking Table select][bit5:4 Fast Tracking][bit3:2 Slow Tracking][bit1:0  Decay Time]
        'b[bit7:6: Select which of the 4 tables to use for tent. tracking]
        'b[bit5:4: Fast Loop Tracking TC, (serial clock cycles): 0=128,1=256,2=512,3=1024]
        'b[bit3:2: Slow Loop Tracking TC, (serial clock cycles): 0=256,1=512,2=1024,3=2048]
        'b[bit1:0: Decay Timer TC, (serial clock cycles): 0=256,1=512,2=1024,3=2048]]


        Dim SelectedVr As SequoiaRegister
        Dim RegLoopAAlertWp0 As Integer
        Dim RegLoopAWpTable As Integer
        Dim RegLoopAWpFast As Integer
        Dim RegLoopAWpSlow As Integer
        Dim RegLoopAWpDecay As Integer
        Dim RegLoopAAlertWp1 As Integer
        Dim RegLoopAAlertWp2 As Integer
        Dim RegLoopAAlertWp3 As Integer
        Dim RegLoopAAlertWp4 As Integer
        Dim RegLoopAAlertWp5 As Integer
        Dim RegLoopAAlertWp6 As Integer
        Dim RegLoopAAlertWp7 As Integer
        Dim RegLoopASlewWp0 As Integer
        Dim RegLoopASlewWp1 As Integer
        Dim RegLoopASlewWp2 As Integer
        Dim RegLoopASlewWp3 As Integer
        Dim RegLoopASlewWp4 As Integer
        Dim RegLoopASlewWp5 As Integer
        Dim RegLoopASlewWp6 As Integer
        Dim RegLoopASlewWp7 As Integer
        Dim RegLoopASlewTT As Integer
        Dim BinLoopAWp0 As String
        Dim BinLoopAWp1 As String
        Dim BinLoopAWp2 As String
        Dim BinLoopAWp3 As String
        Dim BinLoopAWp4 As String
        Dim BinLoopAWp5 As String
        Dim BinLoopAWp6 As String
        Dim BinLoopAWp7 As String
        Dim BinWpSlewTT As String

        ' Scratch value reused for every field below, so each block must assign it before testing
        ' it.
        Dim Temp As Integer = 0

        ' Shared by every block. Each Else branch assigns it before calling SetError, so no
        ' message carries over from an earlier box.
        Dim ErrorText As String = String.Empty

        'Get Register Information
        RegLoopAWpTable = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VID_TABLE)

        'Wp 0
        RegLoopASlewWp0 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_WP_SLEW_0)
        'AlertWp0
        Temp = RegLoopASlewWp0
        ' ^ binds tighter than \, so this is Temp \ 128. For 0 to 255 the result is the top bit, 0
        ' or 1. Example: 165 \ 128 = 1. A value above 255 gives 2 or more and falls through to the
        ' Else branch.
        RegLoopAAlertWp0 = (Temp \ 2 ^ 7)
        ' Items.Count is the only range check. A two-entry list accepts 0 and 1; anything larger
        ' is treated as having no matching entry.
        If (cboLoopAAlertWp0.Items.Count > RegLoopAAlertWp0) Then
            cboLoopAAlertWp0.SelectedIndex = RegLoopAAlertWp0
        Else
            ' A disabled box cannot be changed from the form, so it gets an empty message instead
            ' of a flag. Its current selection is left as it was.
            If (cboLoopAAlertWp0.Enabled = True) Then
                cboLoopAAlertWp0.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                ErrorText = ""
            End If
            ' Loop A attaches the message to the box's Parent container, not to the box itself.
            SetError(cboLoopAAlertWp0.Parent, ErrorText)
        End If
        'SlewWp0 based on BinLoopAWp0
        BinLoopAWp0 = Int2Bin(RegLoopASlewWp0, -1)
        ' Substring(1, 3) skips the first character and takes the next three. Substring(5, 3)
        ' further down needs at least eight characters, or it throws ArgumentOutOfRangeException.
        ' For an eight-digit string "10100101" (165), this gives "010", that is 2, and the later
        ' Substring(5, 3) gives "101", that is 5.
        Temp = Bin2Int(BinLoopAWp0.Substring(1, 3), False)
        ' Remaps the three-bit code to a list position. Codes 0 to 4 keep their number, codes 5
        ' and 6 both select entry 5, and code 7 selects entry 6. A seven-entry list therefore
        ' covers every code.
        If (Temp = 6) Then
            Temp = 5
        ElseIf (Temp = 7) Then
            Temp = 6
        End If
        If (cboLoopASlewRateWp0.Items.Count > Temp) Then
            cboLoopASlewRateWp0.SelectedIndex = Temp
        Else
            If (cboLoopASlewRateWp0.Enabled = True) Then
                cboLoopASlewRateWp0.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                ' Unlike the alert boxes, a disabled slew box with no matching entry falls back to
                ' entry 0, and only when the list is not empty.
                If (cboLoopASlewRateWp0.Items.Count > 0) Then
                    cboLoopASlewRateWp0.SelectedIndex = 0
                End If
                ErrorText = ""
            End If
            SetError(cboLoopASlewRateWp0.Parent, ErrorText)
        End If

        'Wp 1
        'AlertWp1
        Temp = (RegLoopASlewWp0 Mod (2 ^ 4))
        ' Mod 16 keeps the lower four bits, and \ 8 then takes bit 3 of the same register.
        ' Example: 165 Mod 16 = 5, and 5 \ 8 = 0.
        RegLoopAAlertWp1 = (Temp \ 2 ^ 3)
        If (cboLoopAAlertWp1.Items.Count > RegLoopAAlertWp1) Then
            cboLoopAAlertWp1.SelectedIndex = RegLoopAAlertWp1
        Else
            If (cboLoopAAlertWp1.Enabled = True) Then
                cboLoopAAlertWp1.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                ErrorText = ""
            End If
            SetError(cboLoopAAlertWp1.Parent, ErrorText)
        End If
        'SlewWp1 based on BinLoopAWp0
        Temp = Bin2Int(BinLoopAWp0.Substring(5, 3), False)
        ' The code tested here comes from the string built for the even work point. The odd work
        ' point always reuses that string, so the even block must run first for each register.
        If (Temp = 6) Then
            Temp = 5
        ElseIf (Temp = 7) Then
            Temp = 6
        End If
        If (cboLoopASlewRateWp1.Items.Count > Temp) Then
            cboLoopASlewRateWp1.SelectedIndex = Temp
        Else
            If (cboLoopASlewRateWp1.Enabled = True) Then
                cboLoopASlewRateWp1.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                If (cboLoopASlewRateWp1.Items.Count > 0) Then
                    cboLoopASlewRateWp1.SelectedIndex = 0
                End If
                ErrorText = ""
            End If
            SetError(cboLoopASlewRateWp1.Parent, ErrorText)
        End If

        'Wp 2
        RegLoopASlewWp1 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_WP_SLEW_1)
        'AlertWp2
        Temp = RegLoopASlewWp1
        ' Same top-bit extraction as work point 0, now from LP0_WP_SLEW_1.
        RegLoopAAlertWp2 = (Temp \ 2 ^ 7)
        If (cboLoopAAlertWp2.Items.Count > RegLoopAAlertWp2) Then
            cboLoopAAlertWp2.SelectedIndex = RegLoopAAlertWp2
        Else
            If (cboLoopAAlertWp2.Enabled = True) Then
                cboLoopAAlertWp2.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                ErrorText = ""
            End If
            SetError(cboLoopAAlertWp2.Parent, ErrorText)
        End If
        'SlewWp2 based on BinLoopAWp2
        BinLoopAWp2 = Int2Bin(RegLoopASlewWp1, -1)
        ' Fresh string for LP0_WP_SLEW_1. Work point 3 below reads its own three characters from
        ' it.
        Temp = Bin2Int(BinLoopAWp2.Substring(1, 3), False)
        If (Temp = 6) Then
            Temp = 5
        ElseIf (Temp = 7) Then
            Temp = 6
        End If
        If (cboLoopASlewRateWp2.Items.Count > Temp) Then
            cboLoopASlewRateWp2.SelectedIndex = Temp
        Else
            If (cboLoopASlewRateWp2.Enabled = True) Then
                cboLoopASlewRateWp2.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                If (cboLoopASlewRateWp2.Items.Count > 0) Then
                    cboLoopASlewRateWp2.SelectedIndex = 0
                End If
                ErrorText = ""
            End If
            SetError(cboLoopASlewRateWp2.Parent, ErrorText)
        End If

        'Wp 3
        'AlertWp3
        Temp = (RegLoopASlewWp1 Mod (2 ^ 4))
        ' Bit 3 of LP0_WP_SLEW_1. Example: 0x3C (60) Mod 16 = 12, and 12 \ 8 = 1.
        RegLoopAAlertWp3 = (Temp \ 2 ^ 3)
        If (cboLoopAAlertWp3.Items.Count > RegLoopAAlertWp3) Then
            cboLoopAAlertWp3.SelectedIndex = RegLoopAAlertWp3
        Else
            If (cboLoopAAlertWp3.Enabled = True) Then
                cboLoopAAlertWp3.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                ErrorText = ""
            End If
            SetError(cboLoopAAlertWp3.Parent, ErrorText)
        End If
        'SlewWp3 based on BinLoopAWp2
        Temp = Bin2Int(BinLoopAWp2.Substring(5, 3), False)
        If (Temp = 6) Then
            Temp = 5
        ElseIf (Temp = 7) Then
            Temp = 6
        End If
        If (cboLoopASlewRateWp3.Items.Count > Temp) Then
            cboLoopASlewRateWp3.SelectedIndex = Temp
        Else
            If (cboLoopASlewRateWp3.Enabled = True) Then
                cboLoopASlewRateWp3.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                If (cboLoopASlewRateWp3.Items.Count > 0) Then
                    cboLoopASlewRateWp3.SelectedIndex = 0
                End If
                ErrorText = ""
            End If
            SetError(cboLoopASlewRateWp3.Parent, ErrorText)
        End If

        'Wp 4
        RegLoopASlewWp2 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_WP_SLEW_2)
        'AlertWp4
        Temp = RegLoopASlewWp2
        ' Top bit of LP0_WP_SLEW_2, for work point 4.
        RegLoopAAlertWp4 = (Temp \ 2 ^ 7)
        If (cboLoopAAlertWp4.Items.Count > RegLoopAAlertWp4) Then
            cboLoopAAlertWp4.SelectedIndex = RegLoopAAlertWp4
        Else
            If (cboLoopAAlertWp4.Enabled = True) Then
                cboLoopAAlertWp4.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                ErrorText = ""
            End If
            SetError(cboLoopAAlertWp4.Parent, ErrorText)
        End If
        'SlewWp4 based on BinLoopAWp4
        BinLoopAWp4 = Int2Bin(RegLoopASlewWp2, -1)
        ' String for LP0_WP_SLEW_2, shared with work point 5.
        Temp = Bin2Int(BinLoopAWp4.Substring(1, 3), False)
        If (Temp = 6) Then
            Temp = 5
        ElseIf (Temp = 7) Then
            Temp = 6
        End If
        If (cboLoopASlewRateWp4.Items.Count > Temp) Then
            cboLoopASlewRateWp4.SelectedIndex = Temp
        Else
            If (cboLoopASlewRateWp4.Enabled = True) Then
                cboLoopASlewRateWp4.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                If (cboLoopASlewRateWp4.Items.Count > 0) Then
                    cboLoopASlewRateWp4.SelectedIndex = 0
                End If
                ErrorText = ""
            End If
            SetError(cboLoopASlewRateWp4.Parent, ErrorText)
        End If

        'Wp 5
        'AlertWp5
        Temp = (RegLoopASlewWp2 Mod (2 ^ 4))
        RegLoopAAlertWp5 = (Temp \ 2 ^ 3)
        If (cboLoopAAlertWp5.Items.Count > RegLoopAAlertWp5) Then
            cboLoopAAlertWp5.SelectedIndex = RegLoopAAlertWp5
        Else
            If (cboLoopAAlertWp5.Enabled = True) Then
                cboLoopAAlertWp5.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                ErrorText = ""
            End If
            SetError(cboLoopAAlertWp5.Parent, ErrorText)
        End If
        'SlewWp5 based on BinLoopAWp4
        Temp = Bin2Int(BinLoopAWp4.Substring(5, 3), False)
        If (Temp = 6) Then
            Temp = 5
        ElseIf (Temp = 7) Then
            Temp = 6
        End If
        If (cboLoopASlewRateWp5.Items.Count > Temp) Then
            cboLoopASlewRateWp5.SelectedIndex = Temp
        Else
            If (cboLoopASlewRateWp5.Enabled = True) Then
                cboLoopASlewRateWp5.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                If (cboLoopASlewRateWp5.Items.Count > 0) Then
                    cboLoopASlewRateWp5.SelectedIndex = 0
                End If
                ErrorText = ""
            End If
            SetError(cboLoopASlewRateWp5.Parent, ErrorText)
        End If

        'Wp 6
        RegLoopASlewWp3 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_WP_SLEW_3)
        'AlertWp6
        Temp = RegLoopASlewWp3
        ' Top bit of LP0_WP_SLEW_3, for work point 6.
        RegLoopAAlertWp6 = (Temp \ 2 ^ 7)
        If (cboLoopAAlertWp6.Items.Count > RegLoopAAlertWp6) Then
            cboLoopAAlertWp6.SelectedIndex = RegLoopAAlertWp6
        Else
            If (cboLoopAAlertWp6.Enabled = True) Then
                cboLoopAAlertWp6.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                ErrorText = ""
            End If
            SetError(cboLoopAAlertWp6.Parent, ErrorText)
        End If
        'SlewWp6 based on BinLoopAWp6
        BinLoopAWp6 = Int2Bin(RegLoopASlewWp3, -1)
        ' String for LP0_WP_SLEW_3, shared with work point 7.
        Temp = Bin2Int(BinLoopAWp6.Substring(1, 3), False)
        If (Temp = 6) Then
            Temp = 5
        ElseIf (Temp = 7) Then
            Temp = 6
        End If
        If (cboLoopASlewRateWp6.Items.Count > Temp) Then
            cboLoopASlewRateWp6.SelectedIndex = Temp
        Else
            If (cboLoopASlewRateWp6.Enabled = True) Then
                cboLoopASlewRateWp6.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                If (cboLoopASlewRateWp6.Items.Count > 0) Then
                    cboLoopASlewRateWp6.SelectedIndex = 0
                End If
                ErrorText = ""
            End If
            SetError(cboLoopASlewRateWp6.Parent, ErrorText)
        End If

        'Wp 7
        'AlertWp7
        Temp = (RegLoopASlewWp3 Mod (2 ^ 4))
        RegLoopAAlertWp7 = (Temp \ 2 ^ 3)
        If (cboLoopAAlertWp7.Items.Count > RegLoopAAlertWp7) Then
            cboLoopAAlertWp7.SelectedIndex = RegLoopAAlertWp7
        Else
            If (cboLoopAAlertWp7.Enabled = True) Then
                cboLoopAAlertWp7.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                ErrorText = ""
            End If
            SetError(cboLoopAAlertWp7.Parent, ErrorText)
        End If
        'SlewWp7 based on BinLoopAWp6
        Temp = Bin2Int(BinLoopAWp6.Substring(5, 3), False)
        If (Temp = 6) Then
            Temp = 5
        ElseIf (Temp = 7) Then
            Temp = 6
        End If
        If (cboLoopASlewRateWp7.Items.Count > Temp) Then
            cboLoopASlewRateWp7.SelectedIndex = Temp
        Else
            If (cboLoopASlewRateWp7.Enabled = True) Then
                cboLoopASlewRateWp7.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                If (cboLoopASlewRateWp7.Items.Count > 0) Then
                    cboLoopASlewRateWp7.SelectedIndex = 0
                End If
                ErrorText = ""
            End If
            SetError(cboLoopASlewRateWp7.Parent, ErrorText)
        End If

        'LP0_WP_SLEW_TT
        RegLoopASlewTT = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_WP_SLEW_TT)
        BinWpSlewTT = Int2Bin(RegLoopASlewTT, -1)
        '[bit1:0  Decay Timer TC]
        Temp = (RegLoopASlewTT \ 2 ^ 6)
        ' The four tracking fields are cut from the register value by \ and Mod, not from the
        ' binary string. This box takes value \ 64, that is bits 7:6. Example: 182 \ 64 = 2. For 0
        ' to 255 the result is 0 to 3, so a four-entry list always matches.
        If (cboLoopAWpFast.Items.Count > Temp) Then
            cboLoopAWpFast.SelectedIndex = Temp
        Else
            If (cboLoopAWpFast.Enabled = True) Then
                cboLoopAWpFast.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                ErrorText = ""
            End If
            SetError(cboLoopAWpFast.Parent, ErrorText)
        End If
        '[bit3:2: Slow Loop Tracking TC]
        Temp = (RegLoopASlewTT Mod (2 ^ 6)) \ (2 ^ 4)
        ' Mod 64 drops bits 7:6, and \ 16 then leaves bits 5:4. Example: 182 Mod 64 = 54, and 54 \
        ' 16 = 3.
        If (cboLoopAWpSlow.Items.Count > Temp) Then
            cboLoopAWpSlow.SelectedIndex = Temp
        Else
            If (cboLoopAWpSlow.Enabled = True) Then
                cboLoopAWpSlow.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                ErrorText = ""
            End If
            SetError(cboLoopAWpSlow.Parent, ErrorText)
        End If
        '[bit5:4: Fast Loop Tracking TC]
        Temp = (RegLoopASlewTT Mod (2 ^ 4)) \ (2 ^ 2)
        ' Mod 16 keeps bits 3:0, and \ 4 then leaves bits 3:2. Example: 182 Mod 16 = 6, and 6 \ 4
        ' = 1.
        If (cboLoopAWpDecay.Items.Count > Temp) Then
            cboLoopAWpDecay.SelectedIndex = Temp
        Else
            If (cboLoopAWpDecay.Enabled = True) Then
                cboLoopAWpDecay.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                ErrorText = ""
            End If
            SetError(cboLoopAWpDecay.Parent, ErrorText)
        End If
        '[bit7:6: Tent. Tracking Table select] - b[bit7:6: Select which of the 4 tables to use for tent. tracking]
        Temp = RegLoopASlewTT Mod (2 ^ 2)
        ' Mod 4 keeps bits 1:0. Example: 182 Mod 4 = 2. The result is always 0 to 3 for a
        ' non-negative value, so only a list shorter than four entries falls to the Else branch.
        If (cboLoopAWpTable.Items.Count > Temp) Then
            cboLoopAWpTable.SelectedIndex = Temp
        Else
            If (cboLoopAWpTable.Enabled = True) Then
                cboLoopAWpTable.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                ErrorText = ""
            End If
            SetError(cboLoopAWpTable.Parent, ErrorText)
        End If

    End Sub
    ''' <summary>
    ''' Loop B counterpart of the Loop A refresh. It reads LP1_WP_SLEW_0 to LP1_WP_SLEW_3 and
    ''' LP1_WP_SLEW_TT with the same bit positions, the same slew remap and the same disabled-box
    ''' rules. Error messages are attached to each box directly, not to its Parent.
    ''' </summary>
    Private Sub RefreshForm_LoopBI2CWorkPoint()

        'LP1_WP_SLEW_0
        '[7:  1V alert disable][6:4  1V Slew Rate][3:  0.5V alert disable][2:0  0.5V Slew Rate]
        ' b[7]: 0 = 1V alert enabled,  1 = 1V alert disabled (forced to 1 when b[3] = 0)
        ' b[3]: 0 = 0.5V alert enabled, 1 = 0.5V alert disabled
        ' Slew Rates 4.7uS/bit*2^N step size nS/1uS slew time
        ' N = 0, 4.7nS/step (32nS for 7bits)
        ' N = 1, 9.4nS/step (66nS for 7bits)
        ' N = 2, 18.8nS/step (132nS for 7bits)
        ' N = 3, 37.6nS/step (264nS for 7bits)
        ' N = 4, 75nS/step (536nS for 7bits)
        ' N = 5, 150nS/step (1.1uS for 7bits)
        ' N = 6, 300nS/step (2.1uS for 7bits)
        ' N = 7, 0nS/step (you can't do this) - (not used)

        'LP1_WP_SLEW_1
        '[7:  1V alert disable][6:4  1V Slew Rate][3:  0.5V alert disable][2:0  0.5V Slew Rate]
        ' b[7]: 0 = 1V alert enabled,  1 = 1V alert disabled (forced to 1 when b[3] = 0)
        ' b[3]: 0 = 0.5V alert enabled, 1 = 0.5V alert disabled
        ' Slew Rates 4.7uS/bit*2^N step size nS/1uS slew time
        ' N = 0, 4.7nS/step (32nS for 7bits)
        ' N = 1, 9.4nS/step (66nS for 7bits)
        ' N = 2, 18.8nS/step (132nS for 7bits)
        ' N = 3, 37.6nS/step (264nS for 7bits)
        ' N = 4, 75nS/step (536nS for 7bits)
        ' N = 5, 150nS/step (1.1uS for 7bits)
        ' N = 6, 300nS/step (2.1uS for 7bits)
        ' N = 7, 0nS/step (you can't do this) - (not used)

        'LP1_WP_SLEW_2
        '[7:  1V alert disable][6:4  1V Slew Rate][3:  0.5V alert disable][2:0  0.5V Slew Rate]
        ' b[7]: 0 = 1V alert enabled,  1 = 1V alert disabled (forced to 1 when b[3] = 0)
        ' b[3]: 0 = 0.5V alert enabled, 1 = 0.5V alert disabled
        ' Slew Rates 4.7uS/bit*2^N step size nS/1uS slew time
        ' N = 0, 4.7nS/step (32nS for 7bits)
        ' N = 1, 9.4nS/step (66nS for 7bits)
        ' N = 2, 18.8nS/step (132nS for 7bits)
        ' N = 3, 37.6nS/step (264nS for 7bits)
        ' N = 4, 75nS/step (536nS for 7bits)
        ' N = 5, 150nS/step (1.1uS for 7bits)
        ' N = 6, 300nS/step (2.1uS for 7bits)
        ' N = 7, 0nS/step (you can't do this) - (not used)

        'LP1_WP_SLEW_3
        '[7:  1V alert disable][6:4  1V Slew Rate][3:  0.5V alert disable][2:0  0.5V Slew Rate]
        ' b[7]: 0 = 1V alert enabled,  1 = 1V alert disabled (forced to 1 when b[3] = 0)
        ' b[3]: 0 = 0.5V alert enabled, 1 = 0.5V alert disabled
        ' Slew Rates 4.7uS/bit*2^N step size nS/1uS slew time
        ' N = 0, 4.7nS/step (32nS for 7bits)
        ' N = 1, 9.4nS/step (66nS for 7bits)
        ' N = 2, 18.8nS/step (132nS for 7bits)
        ' N = 3, 37.6nS/step (264nS for 7bits)
        ' N = 4, 75nS/step (536nS for 7bits)
        ' N = 5, 150nS/step (1.1uS for 7bits)
        ' N = 6, 300nS/step (2.1uS for 7bits)
        ' N = 7, 0nS/step (you can't do this) - (not used)

        'LP1_WP_SLEW_TT
        '[bit7:6: Tent. Tracking Table select][bit5:4 Fast Tracking][bit3:2 Slow Tracking][bit1:0  Decay Time]
        'b[bit7:6: Select which of the 4 tables to use for tent. tracking]
        'b[bit5:4: Fast Loop Tracking TC, (serial clock cycles): 0=128,1=256,2=512,3=1024]
        'b[bit3:2: Slow Loop Tracking TC, (serial clock cycles): 0=256,1=512,2=1024,3=2048]
        'b[bit1:0: Decay Timer TC, (serial clock cycles): 0=256,1=512,2=1024,3=2048]]

        Dim SelectedVr As SequoiaRegister
        Dim RegLoopBAlertWp0 As Integer
        Dim RegLoopBWpTable As Integer
        Dim RegLoopBWpFast As Integer, RegLoopBWpSlow As Integer, RegLoopBWpDecay As Integer
        Dim RegLoopBAlertWp1 As Integer
        Dim RegLoopBAlertWp2 As Integer
        Dim RegLoopBAlertWp3 As Integer
        Dim RegLoopBAlertWp4 As Integer
        Dim RegLoopBAlertWp5 As Integer
        Dim RegLoopBAlertWp6 As Integer
        Dim RegLoopBAlertWp7 As Integer
        Dim RegLoopBSlewWp0 As Integer, RegLoopBSlewWp1 As Integer, RegLoopBSlewWp2 As Integer, RegLoopBSlewWp3 As Integer
        Dim RegLoopBSlewWp4 As Integer, RegLoopBSlewWp5 As Integer, RegLoopBSlewWp6 As Integer, RegLoopBSlewWp7 As Integer, RegLoopBSlewTT As Integer
        Dim BinLoopBWp0 As String, BinLoopBWp1 As String, BinLoopBWp2 As String, BinLoopBWp3 As String, BinWpSlewTT As String
        Dim BinLoopBWp4 As String
        Dim BinLoopBWp5 As String
        Dim BinLoopBWp6 As String
        Dim BinLoopBWp7 As String
        Dim Temp As Integer = 0

        Dim ErrorText As String = String.Empty

        'Get Register Information

        'LP1_WP_SLEW_0
        RegLoopBSlewWp0 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_WP_SLEW_0)
        'AlertWp0
        Temp = RegLoopBSlewWp0
        ' Temp \ 128 gives the top bit, 0 or 1, for an eight-bit value.
        RegLoopBAlertWp0 = (Temp \ 2 ^ 7)
        If (cboLoopBAlertWp0.Items.Count > RegLoopBAlertWp0) Then
            cboLoopBAlertWp0.SelectedIndex = RegLoopBAlertWp0
        Else
            If (cboLoopBAlertWp0.Enabled = True) Then
                cboLoopBAlertWp0.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                ErrorText = ""
            End If
            ' The message goes on the box itself, so each Loop B box carries its own error
            ' indicator.
            SetError(cboLoopBAlertWp0, ErrorText)
        End If
        'SlewWp0 based on BinLoopBWp0
        BinLoopBWp0 = Int2Bin(RegLoopBSlewWp0, -1)
        ' Needs at least eight characters, because work point 1 below reads Substring(5, 3) from
        ' this same string.
        Temp = Bin2Int(BinLoopBWp0.Substring(1, 3), False)
        ' Codes 5 and 6 both select entry 5, and code 7 selects entry 6.
        If (Temp = 6) Then
            Temp = 5
        ElseIf (Temp = 7) Then
            Temp = 6
        End If
        If (cboLoopBSlewRateWp0.Items.Count > Temp) Then
            cboLoopBSlewRateWp0.SelectedIndex = Temp
        Else
            If (cboLoopBSlewRateWp0.Enabled = True) Then
                cboLoopBSlewRateWp0.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                If (cboLoopBSlewRateWp0.Items.Count > 0) Then
                    cboLoopBSlewRateWp0.SelectedIndex = 0
                End If
                ErrorText = ""
            End If
            SetError(cboLoopBSlewRateWp0, ErrorText)
        End If

        'Wp 1
        'AlertWp1
        Temp = (RegLoopBSlewWp0 Mod (2 ^ 4))
        ' Bit 3 of LP1_WP_SLEW_0. Example: 0x2B (43) Mod 16 = 11, and 11 \ 8 = 1.
        RegLoopBAlertWp1 = (Temp \ 2 ^ 3)
        If (cboLoopBAlertWp1.Items.Count > RegLoopBAlertWp1) Then
            cboLoopBAlertWp1.SelectedIndex = RegLoopBAlertWp1
        Else
            If (cboLoopBAlertWp1.Enabled = True) Then
                cboLoopBAlertWp1.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                ErrorText = ""
            End If
            SetError(cboLoopBAlertWp1, ErrorText)
        End If


        'SlewWp1 based on BinLoopBWp0
        Temp = Bin2Int(BinLoopBWp0.Substring(5, 3), False)
        ' The code tested here comes from BinLoopBWp0, built in the work point 0 block, so that
        ' block must stay ahead of this one.
        If (Temp = 6) Then
            Temp = 5
        ElseIf (Temp = 7) Then
            Temp = 6
        End If
        If (cboLoopBSlewRateWp1.Items.Count > Temp) Then
            cboLoopBSlewRateWp1.SelectedIndex = Temp
        Else
            If (cboLoopBSlewRateWp1.Enabled = True) Then
                cboLoopBSlewRateWp1.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                If (cboLoopBSlewRateWp1.Items.Count > 0) Then
                    cboLoopBSlewRateWp1.SelectedIndex = 0
                End If
                ErrorText = ""
            End If
            SetError(cboLoopBSlewRateWp1, ErrorText)
        End If

        'Wp 2
        RegLoopBSlewWp1 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_WP_SLEW_1)
        'AlertWp2
        Temp = RegLoopBSlewWp1
        ' Top bit of LP1_WP_SLEW_1, for work point 2.
        RegLoopBAlertWp2 = (Temp \ 2 ^ 7)
        If (cboLoopBAlertWp2.Items.Count > RegLoopBAlertWp2) Then
            cboLoopBAlertWp2.SelectedIndex = RegLoopBAlertWp2
        Else
            If (cboLoopBAlertWp2.Enabled = True) Then
                cboLoopBAlertWp2.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                ErrorText = ""
            End If
            SetError(cboLoopBAlertWp2, ErrorText)
        End If

        'SlewWp2 based on BinLoopBWp2
        BinLoopBWp2 = Int2Bin(RegLoopBSlewWp1, -1)
        ' String for LP1_WP_SLEW_1, shared with work point 3.
        Temp = Bin2Int(BinLoopBWp2.Substring(1, 3), False)
        If (Temp = 6) Then
            Temp = 5
        ElseIf (Temp = 7) Then
            Temp = 6
        End If
        If (cboLoopBSlewRateWp2.Items.Count > Temp) Then
            cboLoopBSlewRateWp2.SelectedIndex = Temp
        Else
            If (cboLoopBSlewRateWp2.Enabled = True) Then
                cboLoopBSlewRateWp2.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                If (cboLoopBSlewRateWp2.Items.Count > 0) Then
                    cboLoopBSlewRateWp2.SelectedIndex = 0
                End If
                ErrorText = ""
            End If
            SetError(cboLoopBSlewRateWp2, ErrorText)
        End If

        'Wp 3
        'AlertWp3
        Temp = (RegLoopBSlewWp1 Mod (2 ^ 4))
        ' Bit 3 of LP1_WP_SLEW_1.
        RegLoopBAlertWp3 = (Temp \ 2 ^ 3)
        If (cboLoopBAlertWp3.Items.Count > RegLoopBAlertWp3) Then
            cboLoopBAlertWp3.SelectedIndex = RegLoopBAlertWp3
        Else
            If (cboLoopBAlertWp3.Enabled = True) Then
                cboLoopBAlertWp3.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                ErrorText = ""
            End If
            SetError(cboLoopBAlertWp3, ErrorText)
        End If

        'SlewWp3 based on BinLoopBWp2
        Temp = Bin2Int(BinLoopBWp2.Substring(5, 3), False)
        If (Temp = 6) Then
            Temp = 5
        ElseIf (Temp = 7) Then
            Temp = 6
        End If
        If (cboLoopBSlewRateWp3.Items.Count > Temp) Then
            cboLoopBSlewRateWp3.SelectedIndex = Temp
        Else
            If (cboLoopBSlewRateWp3.Enabled = True) Then
                cboLoopBSlewRateWp3.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                If (cboLoopBSlewRateWp3.Items.Count > 0) Then
                    cboLoopBSlewRateWp3.SelectedIndex = 0
                End If
                ErrorText = ""
            End If
            SetError(cboLoopBSlewRateWp3, ErrorText)
        End If

        'Wp 4
        RegLoopBSlewWp2 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_WP_SLEW_2)
        'AlertWp4
        Temp = RegLoopBSlewWp2
        ' Top bit of LP1_WP_SLEW_2, for work point 4.
        RegLoopBAlertWp4 = (Temp \ 2 ^ 7)
        If (cboLoopBAlertWp4.Items.Count > RegLoopBAlertWp4) Then
            cboLoopBAlertWp4.SelectedIndex = RegLoopBAlertWp4
        Else
            If (cboLoopBAlertWp4.Enabled = True) Then
                cboLoopBAlertWp4.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                ErrorText = ""
            End If
            SetError(cboLoopBAlertWp4, ErrorText)
        End If
        'SlewWp4 based on BinLoopBWp4
        BinLoopBWp4 = Int2Bin(RegLoopBSlewWp2, -1)
        ' String for LP1_WP_SLEW_2, shared with work point 5.
        Temp = Bin2Int(BinLoopBWp4.Substring(1, 3), False)
        If (Temp = 6) Then
            Temp = 5
        ElseIf (Temp = 7) Then
            Temp = 6
        End If
        If (cboLoopBSlewRateWp4.Items.Count > Temp) Then
            cboLoopBSlewRateWp4.SelectedIndex = Temp
        Else
            If (cboLoopBSlewRateWp4.Enabled = True) Then
                cboLoopBSlewRateWp4.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                If (cboLoopBSlewRateWp4.Items.Count > 0) Then
                    cboLoopBSlewRateWp4.SelectedIndex = 0
                End If
                ErrorText = ""
            End If
            SetError(cboLoopBSlewRateWp4, ErrorText)
        End If

        'Wp 5
        'AlertWp5
        Temp = (RegLoopBSlewWp2 Mod (2 ^ 4))
        RegLoopBAlertWp5 = (Temp \ 2 ^ 3)
        If (cboLoopBAlertWp5.Items.Count > RegLoopBAlertWp5) Then
            cboLoopBAlertWp5.SelectedIndex = RegLoopBAlertWp5
        Else
            If (cboLoopBAlertWp5.Enabled = True) Then
                cboLoopBAlertWp5.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                ErrorText = ""
            End If
            SetError(cboLoopBAlertWp5, ErrorText)
        End If
        'SlewWp5 based on BinLoopBWp4
        Temp = Bin2Int(BinLoopBWp4.Substring(5, 3), False)
        If (Temp = 6) Then
            Temp = 5
        ElseIf (Temp = 7) Then
            Temp = 6
        End If
        If (cboLoopBSlewRateWp5.Items.Count > Temp) Then
            cboLoopBSlewRateWp5.SelectedIndex = Temp
        Else
            If (cboLoopBSlewRateWp5.Enabled = True) Then
                cboLoopBSlewRateWp5.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                If (cboLoopBSlewRateWp5.Items.Count > 0) Then
                    cboLoopBSlewRateWp5.SelectedIndex = 0
                End If
                ErrorText = ""
            End If
            SetError(cboLoopBSlewRateWp5, ErrorText)
        End If

        'Wp 6
        RegLoopBSlewWp3 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_WP_SLEW_3)
        'AlertWp6
        Temp = RegLoopBSlewWp3
        ' Top bit of LP1_WP_SLEW_3, for work point 6.
        RegLoopBAlertWp6 = (Temp \ 2 ^ 7)
        If (cboLoopBAlertWp6.Items.Count > RegLoopBAlertWp6) Then
            cboLoopBAlertWp6.SelectedIndex = RegLoopBAlertWp6
        Else
            If (cboLoopBAlertWp6.Enabled = True) Then
                cboLoopBAlertWp6.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                ErrorText = ""
            End If
            SetError(cboLoopBAlertWp6, ErrorText)
        End If

        'SlewWp6 based on BinLoopBWp6
        BinLoopBWp6 = Int2Bin(RegLoopBSlewWp3, -1)
        ' String for LP1_WP_SLEW_3, shared with work point 7.
        Temp = Bin2Int(BinLoopBWp6.Substring(1, 3), False)
        If (Temp = 6) Then
            Temp = 5
        ElseIf (Temp = 7) Then
            Temp = 6
        End If
        If (cboLoopBSlewRateWp6.Items.Count > Temp) Then
            cboLoopBSlewRateWp6.SelectedIndex = Temp
        Else
            If (cboLoopBSlewRateWp6.Enabled = True) Then
                cboLoopBSlewRateWp6.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                If (cboLoopBSlewRateWp6.Items.Count > 0) Then
                    cboLoopBSlewRateWp6.SelectedIndex = 0
                End If
                ErrorText = ""
            End If
            SetError(cboLoopBSlewRateWp6, ErrorText)
        End If

        'Wp 7
        'AlertWp7
        Temp = (RegLoopBSlewWp3 Mod (2 ^ 4))
        RegLoopBAlertWp7 = (Temp \ 2 ^ 3)
        If (cboLoopBAlertWp7.Items.Count > RegLoopBAlertWp7) Then
            cboLoopBAlertWp7.SelectedIndex = RegLoopBAlertWp7
        Else
            If (cboLoopBAlertWp7.Enabled = True) Then
                cboLoopBAlertWp7.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                ErrorText = ""
            End If
            SetError(cboLoopBAlertWp7, ErrorText)
        End If
        'SlewWp7 based on BinLoopBWp6
        Temp = Bin2Int(BinLoopBWp6.Substring(5, 3), False)
        If (Temp = 6) Then
            Temp = 5
        ElseIf (Temp = 7) Then
            Temp = 6
        End If
        If (cboLoopBSlewRateWp7.Items.Count > Temp) Then
            cboLoopBSlewRateWp7.SelectedIndex = Temp
        Else
            If (cboLoopBSlewRateWp7.Enabled = True) Then
                cboLoopBSlewRateWp7.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                If (cboLoopBSlewRateWp7.Items.Count > 0) Then
                    cboLoopBSlewRateWp7.SelectedIndex = 0
                End If
                ErrorText = ""
            End If
            SetError(cboLoopBSlewRateWp7, ErrorText)
        End If

        'LP1_WP_SLEW_TT
        RegLoopBSlewTT = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_WP_SLEW_TT)
        '[bit1:0  Decay Timer TC]
        Temp = (RegLoopBSlewTT \ 2 ^ 6)
        ' value \ 64 gives bits 7:6. Example: 0x5A (90) \ 64 = 1.
        If (cboLoopBWpFast.Items.Count > Temp) Then
            cboLoopBWpFast.SelectedIndex = Temp
        Else
            If (cboLoopBWpFast.Enabled = True) Then
                cboLoopBWpFast.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                ErrorText = ""
            End If
            SetError(cboLoopBWpFast, ErrorText)
        End If

        '[bit3:2: Slow Loop Tracking TC]
        Temp = (RegLoopBSlewTT Mod (2 ^ 6)) \ (2 ^ 4)
        ' Bits 5:4. Example: 90 Mod 64 = 26, and 26 \ 16 = 1.
        If (cboLoopBWpSlow.Items.Count > Temp) Then
            cboLoopBWpSlow.SelectedIndex = Temp
        Else
            If (cboLoopBWpSlow.Enabled = True) Then
                cboLoopBWpSlow.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                ErrorText = ""
            End If
            SetError(cboLoopBWpSlow, ErrorText)
        End If

        '[bit5:4: Fast Loop Tracking TC]
        Temp = (RegLoopBSlewTT Mod (2 ^ 4)) \ (2 ^ 2)
        ' Bits 3:2. Example: 90 Mod 16 = 10, and 10 \ 4 = 2.
        If (cboLoopBWpDecay.Items.Count > Temp) Then
            cboLoopBWpDecay.SelectedIndex = Temp
        Else
            If (cboLoopBWpDecay.Enabled = True) Then
                cboLoopBWpDecay.SelectedIndex = -1
                ErrorText = "Select a valid item"

            Else
                ErrorText = ""
            End If
            SetError(cboLoopBWpDecay, ErrorText)
        End If

        '[bit7:6: Tent. Tracking Table select] - b[bit7:6: Select which of the 4 tables to use for tent. tracking]
        Temp = (RegLoopBSlewTT Mod (2 ^ 2))
        ' Bits 1:0. Example: 90 Mod 4 = 2.
        If (cboLoopBWpTable.Items.Count > Temp) Then
            cboLoopBWpTable.SelectedIndex = Temp
        Else
            If (cboLoopBWpTable.Enabled = True) Then
                cboLoopBWpTable.SelectedIndex = -1
                ErrorText = "Select a valid item"
            Else
                ErrorText = ""
            End If
            SetError(cboLoopBWpTable, ErrorText)
        End If

    End Sub

#End Region

#End Region

End Class
