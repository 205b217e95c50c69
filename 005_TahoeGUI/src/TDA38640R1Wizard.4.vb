' Loads the wizard's extended-settings controls from the design's register buffer and builds a
' two-column summary of the configuration. It also drives the single button that moves from
' settings to summary and then writes the result. RestoreExtendedSettings turns raw buffer fields
' and decoded command values into combo indexes, numeric values and radio choices, and it sets the
' shared vidStep that later scales vboot. On Next, the button handler saves basic or extended
' settings, resizes the form and calls UpdateSummary, which decodes each SummaryItem row into
' lvwDecodeItem and fills lvwSummary1 and lvwSummary2. The button's caption chooses what the next
' click does: Write to Device or Write to GUI.
#Region " Imports "

Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting

#End Region

Partial Public Class TDA38640R1Wizard
     Inherits System.Windows.Forms.Form

     ''' <summary>
     ''' Copies the stored configuration back into the extended-settings controls, running
     ''' CleanUpExtendedSettings first. Each decoder below leaves a control untouched when the
     ''' stored value matches none of its cases, so that control keeps whatever the cleanup step
     ''' gave it. The routine sets DeviceInDesign.DeviceMode and vidStep before the vboot block and
     ''' the summary read them.
     ''' </summary>
     Private Sub RestoreExtendedSettings()

          Dim slewRateFast(15) As Single
          slewRateFast = New Single() {10, 15, 20, 25, 30, 35, 40, 45, 50, 55, 60, 65, 70, 80, 85, 90}

          'restore extended settings GUI

          Call CleanUpExtendedSettings()

          '----------------------------------------------------------
          ' Settings Group
          '----------------------------------------------------------
          If GetBufferValue(MalibuR1.SVID_MODE) = 1 Then
               ' Note: this info is not stored inside firmware
               DeviceInDesign.DeviceMode = "SVID"
          Else
               DeviceInDesign.DeviceMode = "PMBus"
          End If

          ' Called before the margin and Vout controls are loaded so their increment and decimal
          ' places are already 0.005 and 3. It runs again further down, after the operation combo
          ' is set.
          Call UpdateControlResolution()
          nudExtI2CAddress.Value = GetBufferValue(MalibuR1.I2C_DEVICE_ADDR)
          chkExtUseExtAddressOffset.Checked = Not Int2Bln(GetBufferValue(MalibuR1.I2C_DISABLE_ADDR_OFFSET))
          txtExtAddrOffset.Text = Hex(DeviceInDesign.I2CAddressOffset).PadLeft(2, "0")
          ' The actual address is the device address plus the offset parsed back from its hex
          ' text. For example, address 0x40 with offset text "02" gives 0x42 and shows "42".
          lblExtActualI2CAddr.Text = Hex(nudExtI2CAddress.Value + CInt("&H" & txtExtAddrOffset.Text)).PadLeft(2, "0")
          nudExtTonRise.Value = CDec(DecodeLinear11Value(97))    'SaveUserFaultResponse

          '----------------------------------------------------------
          ' Phase Spreading Group
          '----------------------------------------------------------
          Dim Temp1 As Integer
          ' The decoded switching frequency is matched exactly against the combo items, and the
          ' loop stops at the first match. If nothing matches, the selection stays as it was.
          Temp1 = DecodeLinear11Value(51)

          For i = 0 To cboFsw.Items.Count - 1
               If Temp1 = cboExtFsw.Items(i) Then cboExtFsw.SelectedIndex = i : Exit For                   'SaveMFRFswPhaseAndVinX
          Next i

          '----------------------------------------------------------
          ' Enable Startup Group
          '----------------------------------------------------------
          Dim tempstring As String
          tempstring = ""
          ' Command 2 is expanded to an 8-character binary string, and single characters are
          ' tested by position. A "0" at index 3 means start when power is present. Otherwise
          ' indexes 4 and 5 pick operation-only (1), EN-only (2) or both (3), with both tested
          ' first so it wins. If neither is "1", the combo is left unchanged.
          tempstring = Int2Bin(DecodeLinear11Value(2), 8)
          If tempstring.Substring(3, 1) = "0" Then
               cboExtStartupCondition.SelectedIndex = 0
          ElseIf tempstring.Substring(4, 1) = "1" And tempstring.Substring(5, 1) = "1" Then
               cboExtStartupCondition.SelectedIndex = 3
          ElseIf tempstring.Substring(4, 1) = "1" Then
               cboExtStartupCondition.SelectedIndex = 1
          ElseIf tempstring.Substring(5, 1) = "1" Then
               cboExtStartupCondition.SelectedIndex = 2
          End If

          '----------------------------------------------------------
          ' Enable Pin Behavior Group
          '----------------------------------------------------------
          If tempstring.Substring(7, 1) = "0" Then
               cboExtENPinBehavior.SelectedIndex = 0
          Else
               cboExtENPinBehavior.SelectedIndex = 1
          End If

          ' The decoded command 1 value maps to combo entries 0 to 6 by exact match against 0, 64,
          ' 128, 148, 152, 164 and 168. Any other value leaves the selection as it was.
          Dim toff_max As Single = DecodeLinear11Value(1)
          If toff_max = 0 Then
               cboExtOperation.SelectedIndex = 0
          ElseIf toff_max = 64 Then
               cboExtOperation.SelectedIndex = 1
          ElseIf toff_max = 128 Then
               cboExtOperation.SelectedIndex = 2
          ElseIf toff_max = 148 Then
               cboExtOperation.SelectedIndex = 3
          ElseIf toff_max = 152 Then
               cboExtOperation.SelectedIndex = 4
          ElseIf toff_max = 164 Then
               cboExtOperation.SelectedIndex = 5
          ElseIf toff_max = 168 Then
               cboExtOperation.SelectedIndex = 6
          End If
          Call UpdateControlResolution()


          '-------------------------------------------------------------------------
          ' SVID parametes
          '-------------------------------------------------------------------------
          Dim SVID_proc_sel As Integer = GetBufferValue(MalibuR1.SVID_PROTOCOL_ID)
          ' The protocol ID sets both the VR13/VR14 radio and vidStep: 4 gives VR13 at 0.01, 7
          ' gives VR13 at 0.005, 9 gives VR14 at 0.005, and 10 gives VR14 at 0.01. Other IDs leave
          ' vidStep at its previous value, and that value is used below and by UpdateSummary.
          Select Case SVID_proc_sel
               Case 4
                    radExtVR13.Checked = True
                    vidStep = 0.01
               Case 7
                    radExtVR13.Checked = True
                    vidStep = 0.005
               Case 9
                    radExtVR14.Checked = True
                    vidStep = 0.005
               Case 10
                    radExtVR14.Checked = True
                    vidStep = 0.01
          End Select

          Dim vboot_val As Integer
          Dim vboot As Single

          ' restore vboot
          If DeviceInDesign.DeviceMode = "SVID" Then
               vboot_val = GetBufferValue(MalibuR1.SVID_VBOOT)
               ' In SVID mode, raw 254 means 0 V. Raw 0 also shows 0 because vboot keeps its
               ' default. Any other raw value maps to (raw + 49) × vidStep: raw 51 at 0.01 gives
               ' 1.00 V, and at 0.005 gives 0.50 V.
               If vboot_val = 254 Then       ' SVID vboot=0
                    vboot = 0
               Else
                    If vboot_val <> 0 Then
                         vboot = (vboot_val + 49) * vidStep        'v_slew_bitvalue * vboot_slew_ctrl
                    End If
               End If
               nudExtVboot.Value = vboot
          ElseIf DeviceInDesign.DeviceMode = "PMBus" Then
               ' PMBus vboot 
               nudExtVboot.Value = DecodeLinear16Value(33)
          End If


          '-------------------------------------------------------------------------
          ' Extende Settings
          '-------------------------------------------------------------------------

          '---------------------------
          ' Vout Scale Loop tab
          '---------------------------
          Call SetValue(nudExtVoutMax, DecodeLinear16Value(36))
          nudExtMarginHigh.Value = CDec(DecodeLinear16Value(37))
          nudExtMarginLow.Value = CDec(DecodeLinear16Value(38))
          nudExtTransitionRate.Value = CDec(DecodeLinear11Value(39))


          '---------------------------
          ' Device Protection Tab
          '---------------------------
          ' ov fault and response
          Dim OvFaultResponseBin As String = Int2Bin(DecodeLinear11Value(64), 8)

          ' Fault-response bytes are read as binary text. The first two characters are compared
          ' with strIgnore and strRetry, and the first five with strShutdown. The ignore test runs
          ' first, so it wins over a shutdown pattern that begins with the same two characters.
          If OvFaultResponseBin.Substring(0, 2) = strIgnore Then
               cboExtOVFaultResponse.SelectedIndex = 0
          ElseIf OvFaultResponseBin.Substring(0, 5) = strShutdown Then
               cboExtOVFaultResponse.SelectedIndex = 1
          ElseIf OvFaultResponseBin.Substring(0, 2) = strRetry Then
               cboExtOVFaultResponse.SelectedIndex = 2
               ' In retry mode, characters 2–4 give the retry-count index and characters 5–7 give
               ' the delay index. For example, "011" selects entry 3.
               cboExtOVFaultResponseRetry.SelectedIndex = Bin2Int(OvFaultResponseBin.Substring(2, 3), False)
               cboExtOVFaultResponseDelay.SelectedIndex = Bin2Int(OvFaultResponseBin.Substring(5, 3), False)
          End If

          ' Uv fault and response
          Dim UvFaultResponseBin As String = Int2Bin(DecodeLinear11Value(68), 8)

          If UvFaultResponseBin.Substring(0, 2) = strIgnore Then
               cboExtUVFaultResponse.SelectedIndex = 0
          ElseIf UvFaultResponseBin.Substring(0, 5) = strShutdown Then
               cboExtUVFaultResponse.SelectedIndex = 1
          ElseIf UvFaultResponseBin.Substring(0, 2) = strRetry Then
               cboExtUVFaultResponse.SelectedIndex = 2
               ' Decodes the undervoltage response exactly as the overvoltage response above, with
               ' the same order of tests and the same retry and delay fields.
               cboExtUVFaultResponseRetry.SelectedIndex = Bin2Int(UvFaultResponseBin.Substring(2, 3), False)
               cboExtUVFaultResponseDelay.SelectedIndex = Bin2Int(UvFaultResponseBin.Substring(5, 3), False)
          End If

          ' Ot warn and fault limit
          nudExtOTWarnLimit.Value = CDec(DecodeLinear11Value(81))
          nudExtOTFaultLimit.Value = CDec(DecodeLinear11Value(79))

          Dim OTFaultResponse As Single
          OTFaultResponse = DecodeLinear11Value(80)

          ' The decoded command 80 value maps to combo entries 0, 1 and 2 for 0x00, 0x80 and 0xC0.
          ' Any other value leaves the combo unchanged.
          If OTFaultResponse = &H0 Then
               cboExtOTFaultResponse.SelectedIndex = 0
          ElseIf OTFaultResponse = &H80 Then
               cboExtOTFaultResponse.SelectedIndex = 1
          ElseIf OTFaultResponse = &HC0 Then
               cboExtOTFaultResponse.SelectedIndex = 2
          End If

          ' Iout Protection
          ' Aocp
          Dim AOCPLevel As Integer
          AOCPLevel = GetBufferValue(MalibuR1.AOCP_THRESH_SEL)
          ' Raw levels 0–5 select the matching combo entry directly. Anything above 5 collapses
          ' onto entry 6.
          If AOCPLevel > 5 Then
               cboExtAOCP.SelectedIndex = 6
          Else
               cboExtAOCP.SelectedIndex = AOCPLevel
          End If

          ' Doop
          nudExtDOCP.Value = DecodeLinear11Value(70) 'cap = 1000 uF
          cboExtDOCP.Visible = False

          ' Ioc Fault respose
          Dim iOCFault As String
          iOCFault = Int2Bin(DecodeLinear11Value(71), 8)

          ' The overcurrent combo has no ignore entry, so shutdown is index 0 and retry is index
          ' 1. Retry and delay come from the same character ranges as the voltage responses.
          If iOCFault.Substring(0, 5) = strShutdown Then
               cboExtOCFaultResponse.SelectedIndex = 0

          ElseIf iOCFault.Substring(0, 2) = strRetry Then
               cboExtOCFaultResponse.SelectedIndex = 1
               cboExtOCFaultResponseRetry.SelectedIndex = Bin2Int(iOCFault.Substring(2, 3), False)
               cboExtOCFaultResponseDelay.SelectedIndex = Bin2Int(iOCFault.Substring(5, 3), False)
          End If


          '-------------------------------------------------------------------------
          ' SVID Paramemters
          '-------------------------------------------------------------------------
          nudExtSvidAddress.Value = GetBufferValue(MalibuR1.SVID_LOCAL_ADDRESS)
          ' The SVID fields use their raw buffer values as combo indexes or numbers, apart from
          ' two scaled ones. Power-in max is raw × 2, and temperature max is raw + 64, so raw 21
          ' shows 85.
          cboExtAllCallAddr.SelectedIndex = GetBufferValue(MalibuR1.SVID_ALLCALL_ACT)
          nudExtIccMax.Value = GetBufferValue(MalibuR1.SVID_ICC_MAX)
          nudExtPinMax.Value = GetBufferValue(MalibuR1.SVID_PWR_IN_MAX) * 2
          nudExtTempMax.Value = GetBufferValue(MalibuR1.SVID_TEMP_MAX) + 64
          nudExtAlertDelay.Value = GetBufferValue(MalibuR1.SVID_ALERT_DELAY)     'SaveMFRVRAlertDelay()
          cboExtSlewRateFast.SelectedIndex = GetBufferValue(MalibuR1.SVID_SLEW_RATE_FAST) 'SaveMFRVRSlewRateFast()
          cboExtSlewRateSlow.SelectedIndex = GetBufferValue(MalibuR1.SVID_SLEW_RATE_SLOW) 'SaveMFRVRSlewRateSlow()

          ' The step radio follows vidStep as set by the protocol ID above: 0.005 selects 5 mV,
          ' and every other value selects 10 mV.
          If vidStep = 0.005F Then
               radExt5mV.Checked = True
          Else
               radExt10mV.Checked = True
          End If

     End Sub

     ''' <summary>
     ''' Fixes the Vout max and margin controls at a 0.005 step with three decimals and caps their
     ''' range fields at 2.555. Any current value off that grid is snapped to the nearest multiple.
     ''' </summary>
     Private Sub UpdateControlResolution()

          ' by default on GUI is 1 LSB
          maxMarginhigh = 2.555
          nudExtMarginHigh.Increment = 0.005
          nudExtMarginHigh.DecimalPlaces = 3

          maxMarginLow = 2.555
          nudExtMarginLow.Increment = 0.005
          nudExtMarginLow.DecimalPlaces = 3

          maxVoutMax = 2.555
          nudExtVoutMax.Increment = 0.005
          nudExtVoutMax.DecimalPlaces = 3

          If nudExtVoutMax.Value Mod nudExtVoutMax.Increment <> 0 Then
               ' Decimal Math.Round rounds half to even. So 1.2013 gives 240.26 steps and becomes
               ' 1.200, and 1.2025 gives exactly 240.5 steps and also becomes 1.200.
               nudExtVoutMax.Value = System.Math.Round(nudExtVoutMax.Value / nudExtVoutMax.Increment) * nudExtVoutMax.Increment
          End If

          If nudExtMarginHigh.Value Mod nudExtMarginHigh.Increment <> 0 Then
               nudExtMarginHigh.Value = System.Math.Round(nudExtMarginHigh.Value / nudExtMarginHigh.Increment) * nudExtMarginHigh.Increment
          End If

          If nudExtMarginLow.Value Mod nudExtMarginLow.Increment <> 0 Then
               nudExtMarginLow.Value = System.Math.Round(nudExtMarginLow.Value / nudExtMarginLow.Increment) * nudExtMarginLow.Increment
          End If

     End Sub

     ''' <summary>
     ''' Fills lvwDecodeItem with one name/value pair per SummaryItem row, then shows rows 0–24 in
     ''' lvwSummary1 and the remaining rows in lvwSummary2. Each SummaryItem row holds a flag (col
     ''' 0), a display name (col 1), a decode key (col 2), a byte count (col 3) and a hex command
     ''' code (col 4).
     ''' </summary>
     Private Sub UpdateSummary()

          'clear all text of lvwDecode
          Array.Clear(lvwDecodeItem, 0, lvwDecodeItem.Length)

          'load command description, command code, pmbus command
          Dim nCount As Integer = 0
          Dim nBufferIndex As Integer
          Dim strBuffer(1) As Byte            ' hold the data in buffer, max 2 bytes
          Dim NewItem As ListViewItem

          ' Rows alternate white and light gray by index parity, except flagged rows, which are
          ' painted YellowGreen.
          Dim rowColor() As Color = New Color() {Color.White, Color.LightGray}

          ' copy command description and command code to Decode List View
          Dim upperBound As Integer = SummaryItem.GetUpperBound(0)
          Dim tempstring As String
          ' One Try wraps the whole loop, so an exception on one row stops decoding at that row.
          ' The rows after it stay cleared, a warning is shown, and the list views are still
          ' filled below.
          Try
               For nCount = 0 To upperBound

                    lvwDecodeItem(nCount, 0) = SummaryItem(nCount, 1)            ' copy command vfriendly name to lvwDecode(0)

                    ' A flag of "0" leaves the value column blank whatever the decode key is.
                    If SummaryItem(nCount, 0) = "0" Then
                         lvwDecodeItem(nCount, 1) = ""

                    Else

                         Select Case SummaryItem(nCount, 2)

                              Case "PMBus"
                                   ' Both address rows add DeviceInDesign.I2CAddressOffset to the
                                   ' stored address and show it as two-digit hex with a 0x prefix.
                                   lvwDecodeItem(nCount, 1) = "0x" & Hex(GetBufferValue(MalibuR1.PMB_DEVICE_ADDR) + DeviceInDesign.I2CAddressOffset).ToString.PadLeft(2, "0")

                              Case "I2C"
                                   ' calculate actual value of I2C address
                                   lvwDecodeItem(nCount, 1) = "0x" & Hex(GetBufferValue(MalibuR1.I2C_DEVICE_ADDR) + DeviceInDesign.I2CAddressOffset).ToString.PadLeft(2, "0")

                              Case "FCCM"
                                   If GetBufferValue(MalibuR1.FCCM_MODE) = 0 Then
                                        lvwDecodeItem(nCount, 1) = "Automatic PowerSave at Light Load"
                                   Else
                                        lvwDecodeItem(nCount, 1) = "Forced Continuous Conduction Mode"
                                   End If

                              Case "Vin"
                                   lvwDecodeItem(nCount, 1) = DeviceInDesign.LoopNumber(0).nudVin.ToString & " V"

                              Case "Fsw"
                                   lvwDecodeItem(nCount, 1) = DeviceInDesign.LoopNumber(0).SwitchFrequency & " KHz"


                              Case "Startup"
                                   tempstring = ""
                                   ' Uses the same command 2 character tests as
                                   ' RestoreExtendedSettings, in the same order, so the summary
                                   ' text matches the startup combo.
                                   tempstring = Int2Bin(DecodeLinear11Value(2), 8)
                                   If tempstring.Substring(3, 1) = "0" Then
                                        lvwDecodeItem(nCount, 1) = "Start when Power present"
                                   ElseIf tempstring.Substring(4, 1) = "1" And tempstring.Substring(5, 1) = "1" Then
                                        lvwDecodeItem(nCount, 1) = "Respond to Operation on/off AND EN pin"
                                   ElseIf tempstring.Substring(4, 1) = "1" Then
                                        lvwDecodeItem(nCount, 1) = "Respond to Operation on/off only"
                                   ElseIf tempstring.Substring(5, 1) = "1" Then
                                        lvwDecodeItem(nCount, 1) = "Respond to EN pin only"
                                   End If


                              Case "EN"
                                   lvwDecodeItem(nCount, 1) = "High"

                              Case "Shutdown"
                                   If Int2Bin(DecodeLinear11Value(2), 8).Substring(7, 1) = "0" Then
                                        lvwDecodeItem(nCount, 1) = "Follow Shutdown Time"
                                   Else
                                        lvwDecodeItem(nCount, 1) = "Shutdown Immediately"
                                   End If

                              Case "vboot"
                                   Dim vboot_byte As Byte
                                   Dim vboot As Single
                                   vboot_byte = GetBufferValue(MalibuR1.SVID_VBOOT)

                                   ' Raw 254 and raw 0 both show 0.000 V. Other values use (raw +
                                   ' 49) × vidStep, so raw 101 at 0.01 shows 1.500 V.
                                   If vboot_byte = 254 Or vboot_byte = 0 Then
                                        lvwDecodeItem(nCount, 1) = "0.000" & " V"
                                   Else
                                        vboot = ((vboot_byte) + 49) * vidStep
                                        lvwDecodeItem(nCount, 1) = Format(vboot, "0.000") & " V"
                                   End If

                              Case "vid"
                                   If vidStep = 0.01F Then
                                        lvwDecodeItem(nCount, 1) = "10" & " mV Step"
                                   Else
                                        lvwDecodeItem(nCount, 1) = "5" & " mV Step"
                                   End If

                              Case "mode"
                                   lvwDecodeItem(nCount, 1) = DeviceInDesign.DeviceMode.ToString


                              Case "svid address"
                                   lvwDecodeItem(nCount, 1) = "0x" & Hex(GetBufferValue(MalibuR1.SVID_LOCAL_ADDRESS)).PadLeft(2, "0")         'MFR_SVID_ADDR

                              Case "allcall"
                                   If GetBufferValue(MalibuR1.SVID_ALLCALL_ACT) = 3 Then
                                        lvwDecodeItem(nCount, 1) = "0x0E & 0x0F"
                                   ElseIf GetBufferValue(MalibuR1.SVID_ALLCALL_ACT) = 2 Then
                                        lvwDecodeItem(nCount, 1) = "0x0E"
                                   ElseIf GetBufferValue(MalibuR1.SVID_ALLCALL_ACT) = 1 Then
                                        lvwDecodeItem(nCount, 1) = "0x0F"
                                   Else ' = 0
                                        lvwDecodeItem(nCount, 1) = "No AllCall Address"
                                   End If

                              Case "icc"
                                   lvwDecodeItem(nCount, 1) = GetBufferValue(MalibuR1.SVID_ICC_MAX).ToString & " A"

                              Case "pwr"
                                   lvwDecodeItem(nCount, 1) = (GetBufferValue(MalibuR1.SVID_PWR_IN_MAX) * 2) & " W"

                              Case "temp"
                                   lvwDecodeItem(nCount, 1) = (GetBufferValue(MalibuR1.SVID_TEMP_MAX) + 64).ToString & " °C"

                              Case "delay"
                                   ' The alert delay is shown as raw × 0.6667 with one decimal, so
                                   ' raw 3 shows 2.0 us.
                                   lvwDecodeItem(nCount, 1) = Format(GetBufferValue(MalibuR1.SVID_ALERT_DELAY) * 0.6667, "0.0") & " us"

                              Case "srf"
                                   lvwDecodeItem(nCount, 1) = slewRateFast(GetBufferValue(MalibuR1.SVID_SLEW_RATE_FAST)).ToString & " mV/s"

                              Case "srs"
                                   ' The slow rate is the fast-rate table entry chosen by the fast
                                   ' index, multiplied by the ratio chosen by the slow index.
                                   lvwDecodeItem(nCount, 1) = (slewRateFast(GetBufferValue(MalibuR1.SVID_SLEW_RATE_FAST)) * slewRateSlowRatio(GetBufferValue(MalibuR1.SVID_SLEW_RATE_SLOW))).ToString & " mV/s"

                              Case Else

                                   If SummaryItem(nCount, 3) = "1" Then           ' if is 1 byte   
                                        ' Each command takes two buffer entries starting at 512 +
                                        ' code × 2, and those entries are read as hex text. Code
                                        ' "21" (33) starts at 578. For two-byte commands, entry
                                        ' index+1 goes to strBuffer(0) and entry index goes to
                                        ' strBuffer(1) before PMBusDecode is called.
                                        nBufferIndex = 512 + CByte("&H" & SummaryItem(nCount, 4)) * 2
                                        strBuffer(0) = CByte("&H" & DeviceInDesign.Buffer(nBufferIndex))
                                   Else          ' if command has 2 bytes
                                        nBufferIndex = 512 + CByte("&H" & SummaryItem(nCount, 4)) * 2
                                        strBuffer(0) = CByte("&H" & DeviceInDesign.Buffer(nBufferIndex + 1))
                                        strBuffer(1) = CByte("&H" & DeviceInDesign.Buffer(nBufferIndex))
                                   End If
                                   lvwDecodeItem(nCount, 1) = PMBusDecode(CByte("&H" & SummaryItem(nCount, 4)), strBuffer)

                         End Select
                    End If
               Next

          Catch ex As Exception
               MessageBox.Show("Some summary items could not be decoded: " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)

          End Try

          '------------------------------------------------------------------------------
          ' update first 25 summary items
          '------------------------------------------------------------------------------
          lvwSummary1.Items.Clear()
          nCount = 0
          ' A post-tested loop always adds rows 0 through 24, so lvwDecodeItem and SummaryItem
          ' need at least 25 rows.
          Do
               NewItem = lvwSummary1.Items.Add(lvwDecodeItem(nCount, 0))             '0: Command Code
               NewItem.SubItems.Add(lvwDecodeItem(nCount, 1))                        '0: Value


               If SummaryItem(nCount, 0) = "0" Then             ' "0" indicate command is not change 
                    NewItem.SubItems(0).BackColor = Color.YellowGreen
                    NewItem.SubItems(1).BackColor = Color.YellowGreen
               Else
                    NewItem.SubItems(0).BackColor = rowColor(nCount Mod 2)
                    NewItem.SubItems(1).BackColor = rowColor(nCount Mod 2)
               End If
               nCount = nCount + 1
          Loop While nCount <= 24

          '------------------------------------------------------------------------------
          ' update last some summary items
          '------------------------------------------------------------------------------
          lvwSummary2.Items.Clear()
          ' Rows from 25 up to summaryItemLength − 1 go to the second list, with the same
          ' colouring rules and with parity taken from the overall row index.
          For nCount = 25 To summaryItemLength - 1
               NewItem = lvwSummary2.Items.Add(lvwDecodeItem(nCount, 0))             '0: Command Code
               NewItem.SubItems.Add(lvwDecodeItem(nCount, 1))                        '0: Value

               If SummaryItem(nCount, 0) = "0" Then             ' "0" indicate command is not changed 
                    NewItem.SubItems(0).BackColor = Color.YellowGreen
                    NewItem.SubItems(1).BackColor = Color.YellowGreen
               Else
                    NewItem.SubItems(0).BackColor = rowColor(nCount Mod 2)
                    NewItem.SubItems(1).BackColor = rowColor(nCount Mod 2)
               End If

          Next nCount

     End Sub


     ''' <summary>
     ''' Works as a small state machine on the button's caption. Next saves the active settings
     ''' page, switches to the summary tab and relabels the button. The later captions then either
     ''' store the design on the board or write it to the device.
     ''' </summary>
     Private Sub btnWriteToDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteToDevice.Click

          Select Case btnWriteToDevice.Text

               Case "Next"                                   ' Switch to Summary GUI

                    ' The options button shows the name of the page the user is not on. So
                    ' "Extended Settings" means the basic page is active, and currentSettings
                    ' records 0 or 1 for that page.
                    If btnSettingOptions.Text = "Extended Settings" Then             ' if user currently in Basic Settings GUI
                         SaveBasicSettings()
                         currentSettings = 0
                    Else                                                             ' if user is currently in Extended Settings GUI
                         SaveExtendedSettings()
                         currentSettings = 1

                    End If

                    btnSettingOptions.Text = "Back"
                    btnSettingOptions.Visible = True
                    btnSaveDeviceFile.Visible = True
                    tabDesignWizard.SelectedIndex = 2

                    ' change size of Form and Splitter
                    Me.Size = summaryFormSize
                    Me.sptDesignWizard.Size = summarySplitterSize
                    Me.sptDesignWizard.SplitterDistance = summarySplitDistance
                    Me.tabDesignWizard.Size = summaryTabSize

                    ' The live write is offered only when online mode is on and the device's I2C
                    ' check passed or is forced. Otherwise the next click only stores the design
                    ' in the board model.
                    If (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK Or ForceI2cPMBusOk) And OnLineMode Then
                         btnWriteToDevice.Text = "Write to Device"
                    Else
                         btnWriteToDevice.Text = "Write to GUI"
                    End If

                    ' Runs after the save and the caption change, so the summary decodes the
                    ' settings that were just saved.
                    Call UpdateSummary()

               Case "Write to GUI"
                    ' Puts DeviceInDesign into the selected device slot of the board model without
                    ' touching hardware.
                    Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex) = DeviceInDesign        ' write current active device in DeviceInDesign to target device

               Case "Write to Device"                        ' Write the settings to the device

                    Call WriteToDevice()

               Case Else
                    Exit Sub
          End Select
     End Sub

     ''' <summary>
     ''' Closes the wizard and does not save or write anything.
     ''' </summary>
     Private Sub btnCancelAndExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelAndExit.Click
          Me.Close()
     End Sub

End Class
