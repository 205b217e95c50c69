' Fills the VR14 settings form from the register values held for the currently selected device.
' RefreshForm reads each register through UsbCommandModule.GetRegisterValue, using the group and
' device indices copied from GlobalVariables, and pushes the results into combo boxes, numeric
' inputs, text boxes and check boxes. Packed registers are split into fields with integer division
' and Mod. VID codes are turned into voltages using each loop's voltage-encoding table. The Loop B
' tab is shown or hidden first, so that the closing pass can call the per-control RefreshForm
' overload on the tab pages actually present and then finish with RefreshPsys.
Partial Public Class SierraBVR14
    Inherits System.Windows.Forms.Form

#Region "Form"

#Region "Form Maintenance"

    ''' <summary>
    ''' Rebuilds the whole form from stored register values for one device; it writes nothing back
    ''' to the device, only to the controls and the window title.
    ''' </summary>
    Private Sub RefreshForm()
        ' Every register read below is keyed by these two indices, so they must be copied from the
        ' globals before the first read or the form would show another device's values.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If GlobalVariables.Use8BitAddress Then
            ' In 8-bit mode the stored address is doubled before printing, e.g. stored 0x0A
            ' becomes 0x14 and the title ends in "0x14"; PadLeft keeps at least two hex digits.
            Text = "Intel VR14 - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
        Else
            ' The stored address is printed as is, e.g. 0x0A shows as "0A" and 0x5 as "05" thanks
            ' to PadLeft.
            Text = "Intel VR14 - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
        End If

        '*** Update tabs that are buttons ***'
        Dim intLoopBAdressBase As Integer
        ' A non-zero LP1_NPH_MAX is treated as "second loop present" and controls whether the Loop
        ' B tab and its address-base controls are available.
        intLoopBAdressBase = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX)

        If intLoopBAdressBase = 0 Then
            ' A count of 5 means the Loop B tab is currently shown, so it is removed only once;
            ' repeated refreshes with the register still zero skip this block.
            If tbcTopLevel.TabPages.Count = 5 Then
                tbcTopLevel.TabPages.Remove(tabLoopB)
                lblLoopBAddressBase.Enabled = False
                cboLoopBAddressBase.Enabled = False
                ' The address-base combo is disabled here, so any validation error left on it is
                ' cleared; otherwise a stale error icon would remain on a control the user cannot
                ' change.
                SetError(cboLoopBAddressBase, "")
            End If
        Else
            ' A count of 4 means the tab was removed earlier; the check stops the same tab page
            ' from being inserted twice.
            If tbcTopLevel.TabPages.Count = 4 Then
                ' Index 1 places Loop B directly after the first tab, restoring the position it
                ' had before removal.
                tbcTopLevel.TabPages.Insert(1, tabLoopB)
                lblLoopBAddressBase.Enabled = True
                cboLoopBAddressBase.Enabled = True
            End If
        End If


        '*** Update controls ***'
        '*** Loop A - ICC Max ***'
        Dim intLoopAIccMaxScale As Integer

        ' Scale values 1 and 2 select the matching resolution entry; 0 and any other value fall
        ' back to entry 0.
        intLoopAIccMaxScale = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_ICC_MAX_SCALE)
        Select Case intLoopAIccMaxScale
            Case 1
                cboLoopAIccMaxResolution.SelectedIndex = 1
            Case 2
                cboLoopAIccMaxResolution.SelectedIndex = 2
            Case Else
                cboLoopAIccMaxResolution.SelectedIndex = 0
        End Select

        '*** Loop B - ICC Max ***'
        cboLoopBIccMaxResolution.SelectedIndex = cboLoopAIccMaxResolution.SelectedIndex

        '*** Vout Fullscale ***'
        Dim intLoopAHigh As Integer
        Dim intLoopALow As Integer

        ' Full scale is a 16-bit value split over two registers, combined as high*256+low and
        ' scaled by 0.001, e.g. high 1 and low 244 give 500, shown as 0.5.
        intLoopAHigh = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VOUT_FULLSCALE_H)
        intLoopALow = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VOUT_FULLSCALE_L)
        nudLoopAVoutFullScale.Value = CType(intLoopAHigh * 256 + intLoopALow, Single) * 0.001

        Dim intLoopBHigh As Integer
        Dim intLoopBLow As Integer

        ' Loop B full scale is built from its own register pair in the same way as Loop A.
        intLoopBHigh = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VOUT_FULLSCALE_H)
        intLoopBLow = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VOUT_FULLSCALE_L)
        nudLoopBVoutFullScale.Value = CType(intLoopBHigh * 256 + intLoopBLow, Single) * 0.001

        '*** Max Vid ***'
        Dim intLoopAMaxVidH As Integer
        Dim intLoopAMaxVidL As Integer
        Dim sngLoopAMaxVid As Single
        Dim intLoopAVoltageEncoding As Integer
        ' Only bit 0 of the high register and the low byte are kept, so the max VID is a 9-bit
        ' code from 0 to 511.
        intLoopAMaxVidH = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VIDOMAX_H_CAPA) Mod 2
        intLoopAMaxVidL = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VIDOMAX_L) Mod 256
        sngLoopAMaxVid = CType(intLoopAMaxVidH * 256 + intLoopAMaxVidL, Single)
        ' The VID table register picks the code-to-voltage mapping used below for the max VID and
        ' for all eight Loop A workpoints.
        intLoopAVoltageEncoding = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VID_TABLE)

        ' Table 0 maps code n to 0.49+0.01n (code 1 = 0.50), table 1 to 0.245+0.005n (code 1 =
        ' 0.25), and any other table to 0.19+0.01n (code 1 = 0.20). Code 0 is shown as 0 instead
        ' of the table offset.
        Select Case intLoopAVoltageEncoding
            Case 0
                ' The spin-box increment is set to the table's step, so one click moves the value
                ' by exactly one VID code.
                nudLoopAMaxVidOffset.Increment = 0.01D
                If sngLoopAMaxVid = 0 Then
                    nudLoopAMaxVidOffset.Value = 0
                Else
                    nudLoopAMaxVidOffset.Value = 0.49 + sngLoopAMaxVid * 0.01
                End If

            Case 1
                ' The half-size step of table 1 needs a 0.005 increment; a 0.01 increment would
                ' skip every other code.
                nudLoopAMaxVidOffset.Increment = 0.005D
                If sngLoopAMaxVid = 0 Then
                    nudLoopAMaxVidOffset.Value = 0
                Else
                    nudLoopAMaxVidOffset.Value = 0.245 + sngLoopAMaxVid * 0.005
                End If

            Case Else
                nudLoopAMaxVidOffset.Increment = 0.01D
                If sngLoopAMaxVid = 0 Then
                    nudLoopAMaxVidOffset.Value = 0
                Else
                    nudLoopAMaxVidOffset.Value = 0.19 + sngLoopAMaxVid * 0.01
                End If

        End Select

        Dim intLoopBMaxVidH As Integer
        Dim intLoopBMaxVidL As Integer
        Dim sngLoopBMaxVid As Single
        Dim intLoopBVoltageEncoding As Integer
        intLoopBMaxVidH = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VIDOMAX_H_CAPA) Mod 2
        intLoopBMaxVidL = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VIDOMAX_L) Mod 256
        sngLoopBMaxVid = CType(intLoopBMaxVidH * 256 + intLoopBMaxVidL, Single)
        ' Loop B has its own VID table register, so the two loops may use different encodings.
        intLoopBVoltageEncoding = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VID_TABLE)


        ' The same three encodings as for Loop A are applied to the Loop B max VID code.
        Select Case intLoopBVoltageEncoding
            Case 0
                nudLoopBMaxVidOffset.Increment = 0.01D
                If sngLoopBMaxVid = 0 Then
                    nudLoopBMaxVidOffset.Value = 0
                Else
                    nudLoopBMaxVidOffset.Value = 0.49 + sngLoopBMaxVid * 0.01
                End If

            Case 1
                nudLoopBMaxVidOffset.Increment = 0.005D
                If sngLoopBMaxVid = 0 Then
                    nudLoopBMaxVidOffset.Value = 0
                Else
                    nudLoopBMaxVidOffset.Value = 0.245 + sngLoopBMaxVid * 0.005
                End If

            Case Else
                nudLoopBMaxVidOffset.Increment = 0.01D
                If sngLoopBMaxVid = 0 Then
                    nudLoopBMaxVidOffset.Value = 0
                Else
                    nudLoopBMaxVidOffset.Value = 0.19 + sngLoopBMaxVid * 0.01
                End If

        End Select

        '*** Workpoint ***'
        Dim intLoopAWp As Integer
        Dim intLoopAWpSlewRate As Integer

        ' Each slew register serves two workpoints: bit 7 is the alert flag and bits 6-4 the slew
        ' rate of the even workpoint, bit 3 and bits 2-0 those of the odd one.
        intLoopAWp = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_WP0)
        intLoopAWpSlewRate = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_WP_SLEW_0)

        ' Workpoint codes use the same Loop A encoding as the max VID, formatted to three
        ' decimals, e.g. code 60 in table 0 gives 0.49+0.60, shown as "1.090".
        Select Case intLoopAVoltageEncoding
            Case 0
                If intLoopAWp = 0 Then
                    txtLoopAWp0.Text = "0"
                Else
                    txtLoopAWp0.Text = Format(0.49 + intLoopAWp * 0.01, "0.000")
                End If
            Case 1
                If intLoopAWp = 0 Then
                    txtLoopAWp0.Text = "0"
                Else
                    txtLoopAWp0.Text = Format(0.245 + intLoopAWp * 0.005, "0.000")
                End If
            Case Else
                If intLoopAWp = 0 Then
                    txtLoopAWp0.Text = "0"
                Else
                    txtLoopAWp0.Text = 0.19 + Format(intLoopAWp * 0.01, "0.000")
                End If

        End Select

        ' Upper nibble of the shared byte: e.g. 0xB5 (181) gives alert 181\128 = 1 and slew
        ' (181\16) Mod 8 = 11 Mod 8 = 3.
        cboLoopAAlertWp0.SelectedIndex = intLoopAWpSlewRate \ 128
        cboLoopASlewRateWp0.SelectedIndex = (intLoopAWpSlewRate \ 16) Mod 8

        ' WP1 shares the slew byte read for WP0, so only its VID register is read here.
        intLoopAWp = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_WP1)
        Select Case intLoopAVoltageEncoding
            Case 0
                If intLoopAWp = 0 Then
                    txtLoopAWp1.Text = "0"
                Else
                    txtLoopAWp1.Text = Format(0.49 + intLoopAWp * 0.01, "0.000")
                End If
            Case 1
                If intLoopAWp = 0 Then
                    txtLoopAWp1.Text = "0"
                Else
                    txtLoopAWp1.Text = Format(0.245 + intLoopAWp * 0.005, "0.000")
                End If
            Case Else
                If intLoopAWp = 0 Then
                    txtLoopAWp1.Text = "0"
                Else
                    txtLoopAWp1.Text = 0.19 + Format(intLoopAWp * 0.01, "0.000")
                End If

        End Select

        ' Lower nibble of the same byte: for 0xB5, alert (181 Mod 16)\8 = 5\8 = 0 and slew 181 Mod
        ' 8 = 5.
        cboLoopAAlertWp1.SelectedIndex = (intLoopAWpSlewRate Mod 16) \ 8
        cboLoopASlewRateWp1.SelectedIndex = (intLoopAWpSlewRate Mod 8)

        intLoopAWp = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_WP2)
        ' WP2 and WP3 share the second slew register, split the same way as the first pair.
        intLoopAWpSlewRate = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_WP_SLEW_1)

        Select Case intLoopAVoltageEncoding
            Case 0
                If intLoopAWp = 0 Then
                    txtLoopAWp2.Text = "0"
                Else
                    txtLoopAWp2.Text = Format(0.49 + intLoopAWp * 0.01, "0.000")
                End If
            Case 1
                If intLoopAWp = 0 Then
                    txtLoopAWp2.Text = "0"
                Else
                    txtLoopAWp2.Text = Format(0.245 + intLoopAWp * 0.005, "0.000")
                End If
            Case Else
                If intLoopAWp = 0 Then
                    txtLoopAWp2.Text = "0"
                Else
                    txtLoopAWp2.Text = 0.19 + Format(intLoopAWp * 0.01, "0.000")
                End If

        End Select

        cboLoopAAlertWp2.SelectedIndex = intLoopAWpSlewRate \ 128
        cboLoopASlewRateWp2.SelectedIndex = (intLoopAWpSlewRate \ 16) Mod 8

        intLoopAWp = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_WP3)
        Select Case intLoopAVoltageEncoding
            Case 0
                If intLoopAWp = 0 Then
                    txtLoopAWp3.Text = "0"
                Else
                    txtLoopAWp3.Text = Format(0.49 + intLoopAWp * 0.01, "0.000")
                End If
            Case 1
                If intLoopAWp = 0 Then
                    txtLoopAWp3.Text = "0"
                Else
                    txtLoopAWp3.Text = Format(0.245 + intLoopAWp * 0.005, "0.000")
                End If
            Case Else
                If intLoopAWp = 0 Then
                    txtLoopAWp3.Text = "0"
                Else
                    txtLoopAWp3.Text = 0.19 + Format(intLoopAWp * 0.01, "0.000")
                End If

        End Select

        cboLoopAAlertWp3.SelectedIndex = (intLoopAWpSlewRate Mod 16) \ 8
        cboLoopASlewRateWp3.SelectedIndex = intLoopAWpSlewRate Mod 8

        intLoopAWp = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_WP4)
        ' WP4 and WP5 share the third slew register.
        intLoopAWpSlewRate = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_WP_SLEW_2)

        Select Case intLoopAVoltageEncoding
            Case 0
                If intLoopAWp = 0 Then
                    txtLoopAWp4.Text = "0"
                Else
                    txtLoopAWp4.Text = Format(0.49 + intLoopAWp * 0.01, "0.000")
                End If
            Case 1
                If intLoopAWp = 0 Then
                    txtLoopAWp4.Text = "0"
                Else
                    txtLoopAWp4.Text = Format(0.245 + intLoopAWp * 0.005, "0.000")
                End If
            Case Else
                If intLoopAWp = 0 Then
                    txtLoopAWp4.Text = "0"
                Else
                    txtLoopAWp4.Text = 0.19 + Format(intLoopAWp * 0.01, "0.000")
                End If

        End Select

        cboLoopAAlertWp4.SelectedIndex = intLoopAWpSlewRate \ 128
        cboLoopASlewRateWp4.SelectedIndex = (intLoopAWpSlewRate \ 16) Mod 8

        intLoopAWp = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_WP5)
        Select Case intLoopAVoltageEncoding
            Case 0
                If intLoopAWp = 0 Then
                    txtLoopAWp5.Text = "0"
                Else
                    txtLoopAWp5.Text = Format(0.49 + intLoopAWp * 0.01, "0.000")
                End If
            Case 1
                If intLoopAWp = 0 Then
                    txtLoopAWp5.Text = "0"
                Else
                    txtLoopAWp5.Text = Format(0.245 + intLoopAWp * 0.005, "0.000")
                End If
            Case Else
                If intLoopAWp = 0 Then
                    txtLoopAWp5.Text = "0"
                Else
                    txtLoopAWp5.Text = 0.19 + Format(intLoopAWp * 0.01, "0.000")
                End If

        End Select

        cboLoopAAlertWp5.SelectedIndex = (intLoopAWpSlewRate Mod 16) \ 8
        cboLoopASlewRateWp5.SelectedIndex = intLoopAWpSlewRate Mod 8

        intLoopAWp = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_WP6)
        ' WP6 and WP7 share the fourth slew register.
        intLoopAWpSlewRate = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_WP_SLEW_3)

        Select Case intLoopAVoltageEncoding
            Case 0
                If intLoopAWp = 0 Then
                    txtLoopAWp6.Text = "0"
                Else
                    txtLoopAWp6.Text = Format(0.49 + intLoopAWp * 0.01, "0.000")
                End If
            Case 1
                If intLoopAWp = 0 Then
                    txtLoopAWp6.Text = "0"
                Else
                    txtLoopAWp6.Text = Format(0.245 + intLoopAWp * 0.005, "0.000")
                End If
            Case Else
                If intLoopAWp = 0 Then
                    txtLoopAWp6.Text = "0"
                Else
                    txtLoopAWp6.Text = 0.19 + Format(intLoopAWp * 0.01, "0.000")
                End If

        End Select

        cboLoopAAlertWp6.SelectedIndex = intLoopAWpSlewRate \ 128
        cboLoopASlewRateWp6.SelectedIndex = (intLoopAWpSlewRate \ 16) Mod 8

        intLoopAWp = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_WP7)
        Select Case intLoopAVoltageEncoding
            Case 0
                If intLoopAWp = 0 Then
                    txtLoopAWp7.Text = "0"
                Else
                    txtLoopAWp7.Text = Format(0.49 + intLoopAWp * 0.01, "0.000")
                End If
            Case 1
                If intLoopAWp = 0 Then
                    txtLoopAWp7.Text = "0"
                Else
                    txtLoopAWp7.Text = Format(0.245 + intLoopAWp * 0.005, "0.000")
                End If
            Case Else
                If intLoopAWp = 0 Then
                    txtLoopAWp7.Text = "0"
                Else
                    txtLoopAWp7.Text = 0.19 + Format(intLoopAWp * 0.01, "0.000")
                End If

        End Select

        cboLoopAAlertWp7.SelectedIndex = (intLoopAWpSlewRate Mod 16) \ 8
        cboLoopASlewRateWp7.SelectedIndex = intLoopAWpSlewRate Mod 8

        Dim intLoopAWpSlewRateTT As Integer

        ' The slew register is split into four 2-bit fields: bits 7-6 fast, 5-4 slow, 3-2 decay
        ' and 1-0 table. For example 0x9B (155) gives 155\64 = 2, 27\16 = 1, 11\4 = 2 and 155 Mod
        ' 4 = 3.
        intLoopAWpSlewRateTT = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_WP_SLEW_TT)
        cboLoopAWpFast.SelectedIndex = intLoopAWpSlewRateTT \ 64
        cboLoopAWpSlow.SelectedIndex = (intLoopAWpSlewRateTT Mod 64) \ 16
        cboLoopAWpDecay.SelectedIndex = (intLoopAWpSlewRateTT Mod 16) \ 4
        cboLoopAWpTable.SelectedIndex = intLoopAWpSlewRateTT Mod 4


        ' Loop B workpoints reuse the Loop A locals, but read LP1 registers and decode with
        ' intLoopBVoltageEncoding, so each loop's own table applies.
        intLoopAWp = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_WP0)
        ' The Loop B slew registers use the same bit layout as Loop A: the upper nibble for even
        ' workpoints and the lower nibble for odd ones.
        intLoopAWpSlewRate = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_WP_SLEW_0)
        Select Case intLoopBVoltageEncoding
            Case 0
                If intLoopAWp = 0 Then
                    txtLoopBWp0.Text = "0"
                Else
                    txtLoopBWp0.Text = Format(0.49 + intLoopAWp * 0.01, "0.000")
                End If
            Case 1
                If intLoopAWp = 0 Then
                    txtLoopBWp0.Text = "0"
                Else
                    txtLoopBWp0.Text = Format(0.245 + intLoopAWp * 0.005, "0.000")
                End If
            Case Else
                If intLoopAWp = 0 Then
                    txtLoopBWp0.Text = "0"
                Else
                    txtLoopBWp0.Text = 0.19 + Format(intLoopAWp * 0.01, "0.000")
                End If

        End Select

        cboLoopBAlertWp0.SelectedIndex = intLoopAWpSlewRate \ 128
        cboLoopBSlewRateWp0.SelectedIndex = (intLoopAWpSlewRate \ 16) Mod 8

        ' WP1 of Loop B uses the slew byte already read for WP0.
        intLoopAWp = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_WP1)
        Select Case intLoopBVoltageEncoding
            Case 0
                If intLoopAWp = 0 Then
                    txtLoopBWp1.Text = "0"
                Else
                    txtLoopBWp1.Text = Format(0.49 + intLoopAWp * 0.01, "0.000")
                End If
            Case 1
                If intLoopAWp = 0 Then
                    txtLoopBWp1.Text = "0"
                Else
                    txtLoopBWp1.Text = Format(0.245 + intLoopAWp * 0.005, "0.000")
                End If
            Case Else
                If intLoopAWp = 0 Then
                    txtLoopBWp1.Text = "0"
                Else
                    txtLoopBWp1.Text = 0.19 + Format(intLoopAWp * 0.01, "0.000")
                End If

        End Select
        cboLoopBAlertWp1.SelectedIndex = (intLoopAWpSlewRate Mod 16) \ 8
        cboLoopBSlewRateWp1.SelectedIndex = (intLoopAWpSlewRate Mod 8)

        intLoopAWp = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_WP2)
        ' Second Loop B slew register, covering WP2 and WP3.
        intLoopAWpSlewRate = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_WP_SLEW_1)
        Select Case intLoopBVoltageEncoding
            Case 0
                If intLoopAWp = 0 Then
                    txtLoopBWp2.Text = "0"
                Else
                    txtLoopBWp2.Text = Format(0.49 + intLoopAWp * 0.01, "0.000")
                End If
            Case 1
                If intLoopAWp = 0 Then
                    txtLoopBWp2.Text = "0"
                Else
                    txtLoopBWp2.Text = Format(0.245 + intLoopAWp * 0.005, "0.000")
                End If
            Case Else
                If intLoopAWp = 0 Then
                    txtLoopBWp2.Text = "0"
                Else
                    txtLoopBWp2.Text = 0.19 + Format(intLoopAWp * 0.01, "0.000")
                End If

        End Select
        cboLoopBAlertWp2.SelectedIndex = intLoopAWpSlewRate \ 128
        cboLoopBSlewRateWp2.SelectedIndex = (intLoopAWpSlewRate \ 16) Mod 8

        intLoopAWp = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_WP3)
        Select Case intLoopBVoltageEncoding
            Case 0
                If intLoopAWp = 0 Then
                    txtLoopBWp3.Text = "0"
                Else
                    txtLoopBWp3.Text = Format(0.49 + intLoopAWp * 0.01, "0.000")
                End If
            Case 1
                If intLoopAWp = 0 Then
                    txtLoopBWp3.Text = "0"
                Else
                    txtLoopBWp3.Text = Format(0.245 + intLoopAWp * 0.005, "0.000")
                End If
            Case Else
                If intLoopAWp = 0 Then
                    txtLoopBWp3.Text = "0"
                Else
                    txtLoopBWp3.Text = 0.19 + Format(intLoopAWp * 0.01, "0.000")
                End If

        End Select
        cboLoopBAlertWp3.SelectedIndex = (intLoopAWpSlewRate Mod 16) \ 8
        cboLoopBSlewRateWp3.SelectedIndex = intLoopAWpSlewRate Mod 8

        intLoopAWp = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_WP4)
        ' Third Loop B slew register, covering WP4 and WP5.
        intLoopAWpSlewRate = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_WP_SLEW_2)
        Select Case intLoopBVoltageEncoding
            Case 0
                If intLoopAWp = 0 Then
                    txtLoopBWp4.Text = "0"
                Else
                    txtLoopBWp4.Text = Format(0.49 + intLoopAWp * 0.01, "0.000")
                End If
            Case 1
                If intLoopAWp = 0 Then
                    txtLoopBWp4.Text = "0"
                Else
                    txtLoopBWp4.Text = Format(0.245 + intLoopAWp * 0.005, "0.000")
                End If
            Case Else
                If intLoopAWp = 0 Then
                    txtLoopBWp4.Text = "0"
                Else
                    txtLoopBWp4.Text = 0.19 + Format(intLoopAWp * 0.01, "0.000")
                End If

        End Select
        cboLoopBAlertWp4.SelectedIndex = intLoopAWpSlewRate \ 128
        cboLoopBSlewRateWp4.SelectedIndex = (intLoopAWpSlewRate \ 16) Mod 8

        intLoopAWp = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_WP5)
        Select Case intLoopBVoltageEncoding
            Case 0
                If intLoopAWp = 0 Then
                    txtLoopBWp5.Text = "0"
                Else
                    txtLoopBWp5.Text = Format(0.49 + intLoopAWp * 0.01, "0.000")
                End If
            Case 1
                If intLoopAWp = 0 Then
                    txtLoopBWp5.Text = "0"
                Else
                    txtLoopBWp5.Text = Format(0.245 + intLoopAWp * 0.005, "0.000")
                End If
            Case Else
                If intLoopAWp = 0 Then
                    txtLoopBWp5.Text = "0"
                Else
                    txtLoopBWp5.Text = 0.19 + Format(intLoopAWp * 0.01, "0.000")
                End If

        End Select
        cboLoopBAlertWp5.SelectedIndex = (intLoopAWpSlewRate Mod 16) \ 8
        cboLoopBSlewRateWp5.SelectedIndex = intLoopAWpSlewRate Mod 8

        intLoopAWp = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_WP6)
        ' Fourth Loop B slew register, covering WP6 and WP7.
        intLoopAWpSlewRate = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_WP_SLEW_3)
        Select Case intLoopBVoltageEncoding
            Case 0
                If intLoopAWp = 0 Then
                    txtLoopBWp6.Text = "0"
                Else
                    txtLoopBWp6.Text = Format(0.49 + intLoopAWp * 0.01, "0.000")
                End If
            Case 1
                If intLoopAWp = 0 Then
                    txtLoopBWp6.Text = "0"
                Else
                    txtLoopBWp6.Text = Format(0.245 + intLoopAWp * 0.005, "0.000")
                End If
            Case Else
                If intLoopAWp = 0 Then
                    txtLoopBWp6.Text = "0"
                Else
                    txtLoopBWp6.Text = 0.19 + Format(intLoopAWp * 0.01, "0.000")
                End If

        End Select
        cboLoopBAlertWp6.SelectedIndex = intLoopAWpSlewRate \ 128
        cboLoopBSlewRateWp6.SelectedIndex = (intLoopAWpSlewRate \ 16) Mod 8

        intLoopAWp = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_WP7)
        Select Case intLoopBVoltageEncoding
            Case 0
                If intLoopAWp = 0 Then
                    txtLoopBWp7.Text = "0"
                Else
                    txtLoopBWp7.Text = Format(0.49 + intLoopAWp * 0.01, "0.000")
                End If
            Case 1
                If intLoopAWp = 0 Then
                    txtLoopBWp7.Text = "0"
                Else
                    txtLoopBWp7.Text = Format(0.245 + intLoopAWp * 0.005, "0.000")
                End If
            Case Else
                If intLoopAWp = 0 Then
                    txtLoopBWp7.Text = "0"
                Else
                    txtLoopBWp7.Text = 0.19 + Format(intLoopAWp * 0.01, "0.000")
                End If

        End Select
        cboLoopBAlertWp7.SelectedIndex = (intLoopAWpSlewRate Mod 16) \ 8
        cboLoopBSlewRateWp7.SelectedIndex = intLoopAWpSlewRate Mod 8

        Dim intLoopBWpSlewRateTT As Integer

        ' Decoded with the same four 2-bit fields as the Loop A slew register.
        intLoopBWpSlewRateTT = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_WP_SLEW_TT)
        cboLoopBWpFast.SelectedIndex = intLoopBWpSlewRateTT \ 64
        cboLoopBWpSlow.SelectedIndex = (intLoopBWpSlewRateTT Mod 64) \ 16
        cboLoopBWpDecay.SelectedIndex = (intLoopBWpSlewRateTT Mod 16) \ 4
        cboLoopBWpTable.SelectedIndex = intLoopBWpSlewRateTT Mod 4

        '*** Iin Max ***'
        Dim intIccinMaxScale As Integer
        Dim intICCInMax As Integer
        ' The scale register sets the multiplier applied to the 8-bit ICC_IN_MAX code: x1, x2 or
        ' x4, with the maximum raised to 255 times that multiplier.
        intIccinMaxScale = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.ICCIN_MAX_SCALE)
        intICCInMax = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.ICC_IN_MAX)
        Select Case intIccinMaxScale
            Case 1
                cboPsysIccInResolution.SelectedIndex = 1
                ' Increment and Maximum are set before Value because a NumericUpDown rejects a
                ' Value above its current Maximum; e.g. raw 200 at x2 needs 400, which the 255
                ' limit would refuse.
                nudPsysIccInMax.Increment = 2
                nudPsysIccInMax.Maximum = 510
                nudPsysIccInMax.Value = intICCInMax * 2
            Case 2
                cboPsysIccInResolution.SelectedIndex = 2
                nudPsysIccInMax.Increment = 4
                nudPsysIccInMax.Maximum = 1020
                ' Example: scale 2 with raw 100 shows 400, within the 1020 limit.
                nudPsysIccInMax.Value = intICCInMax * 4
            Case Else
                ' Any scale other than 1 or 2, including 0, is treated as unscaled.
                cboPsysIccInResolution.SelectedIndex = 0
                nudPsysIccInMax.Increment = 1
                nudPsysIccInMax.Maximum = 255
                nudPsysIccInMax.Value = intICCInMax
        End Select

        '*** PIN Max ***'
        Dim intPinMax As Integer
        Dim intPinMaxResolution As Integer
        intPinMax = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PIN_MAX)
        intPinMaxResolution = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PIN_MAX_SCALE)
        ' The scale register value is used directly as the combo index, and the Select below reads
        ' it back from the combo.
        cboPsysPinMaxResolution.SelectedIndex = intPinMaxResolution
        ' Index 0 multiplies the raw code by 2, index 1 by 4, and indices 2 and 3 both by 8; each
        ' maximum is 255 times the multiplier. For example, raw 200 at index 1 shows 800. Any
        ' other index leaves the spin box unchanged.
        Select Case cboPsysPinMaxResolution.SelectedIndex
            Case 0
                nudPsysMaxPin.Increment = 2
                nudPsysMaxPin.Maximum = 510
                nudPsysMaxPin.Value = intPinMax * 2
            Case 1
                nudPsysMaxPin.Increment = 4
                nudPsysMaxPin.Maximum = 1020
                nudPsysMaxPin.Value = intPinMax * 4
            Case 2, 3
                nudPsysMaxPin.Increment = 8
                nudPsysMaxPin.Maximum = 2040
                nudPsysMaxPin.Value = intPinMax * 8
        End Select

        '*** PSYS Source Select ***'
        Dim intPsysInputSel As Integer
        Dim intVr14Enable As Integer
        Dim intPsysInputIsIsys As Integer
        Dim intPysEnable As Integer

        ' Four registers together decide the PSYS source; only the exact combinations below map to
        ' a list entry.
        intPsysInputSel = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PSYS_2P0_SRC_SEL)
        intVr14Enable = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP3_VR14_ENABLE)
        intPsysInputIsIsys = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP3_PSYS_INPUT_IS_ISYS)
        intPysEnable = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PSYS_ENABLE)
        ' Select 1 with all three flags set is entry 0; select 3 with all flags set is entry 1;
        ' select 3 with only the input-is-ISYS flag set is entry 2.
        If intPsysInputSel = 1 And intVr14Enable = 1 And intPsysInputIsIsys = 1 And intPysEnable = 1 Then
            cboPsysSource.SelectedIndex = 0 'VR14 iSys
        ElseIf intPsysInputSel = 3 And intVr14Enable = 1 And intPsysInputIsIsys = 1 And intPysEnable = 1 Then
            cboPsysSource.SelectedIndex = 1 'VR14 PSYS
        ElseIf intPsysInputSel = 3 And intVr14Enable = 0 And intPsysInputIsIsys = 1 And intPysEnable = 0 Then
            cboPsysSource.SelectedIndex = 2
        Else
            ' Any other combination clears the selection and flags the combo, so the user must
            ' pick a valid source before the settings match one of the three known setups.
            cboPsysSource.SelectedIndex = -1
            SetError(cboPsysSource, "Select a valid item")
        End If

        '*** Misc ***'
        chkLoopAEnableVR14.Checked = Int2Bln(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VR14_ENABLE))
        ' Each loop's VR14 enable register value is converted through Int2Bln to set its check
        ' box.
        chkLoopBEnableVR14.Checked = Int2Bln(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VR14_ENABLE))

        '*** Update controls ***'
        For Each tbpLoop As TabPage In tbcTopLevel.TabPages
            For Each ctlLoop As Control In tbpLoop.Controls
                ' Disabled controls are skipped unless listed in lstAlwaysUpdate, so controls such
                ' as the Loop B address base are not refreshed while disabled.
                If ctlLoop.Enabled = True Or lstAlwaysUpdate.Contains(ctlLoop) Then
                    ' The per-control RefreshForm overload is called for each qualifying direct
                    ' child of the tab page; nested controls are reached only through that
                    ' overload.
                    RefreshForm(ctlLoop)
                End If
            Next ctlLoop
        Next tbpLoop

        ' PSYS refresh runs last, after the source combo and the enable check boxes have been set
        ' from the registers.
        RefreshPsys()
    End Sub

#End Region

#End Region

End Class
