' Collects settings from the form's controls, encodes them into register values for the selected
' device in the selected group, and sends them over USB in two batches, reading each batch back
' after a successful write. Each value is first staged with UsbCommandModule.UpdateRegisterValue,
' and then its register is added to a shared list that WriteRegisterList and ReadRegisterList act
' on as a whole. The first batch covers the maximum VID offset codes of both loops, the packed
' alert and slew-rate fields, and the PSYS source and threshold settings. The list is then cleared
' and reused for the VR14 enable bits and for whatever the enabled tab-page controls add to it.
' The results of both batches are reduced to one status, which is shown as an error on the write
' button.
Option Explicit On

Imports System.Windows.Forms
Imports System.Drawing

Partial Public Class SierraBVR14
    Inherits System.Windows.Forms.Form

#Region "Private Variables"
#End Region

#Region "Controls"
#End Region

#Region "Private Functions"
#Region "Write register"
    ''' <summary>
    ''' Takes no arguments and takes its target from SelectedGroupIndex and SelectedDeviceIndex at
    ''' every call, so all staging, writing and reading in one run goes to the same group and
    ''' device. Within each batch, every register is staged before it is added to the list, and the
    ''' list is handed to WriteRegisterList only after all staging for that batch is done.
    ''' </summary>
    Private Sub UpdateRegisters()
        '*********************************************************************
        ' This sub updates the register list based on GUI values then write 
        ' them to the USB interface board. Upon successful write, this also 
        ' updates the registers list with values read back from internal 
        ' registers from the USB interface board, to make sure the values 
        ' are verified.
        '*********************************************************************

        'Declare list of SierraB registers to be added to the "queue" array for writing
        Dim tempStatus As Integer
        ' Keeps the first batch's status, because tempStatus is reused for the second batch and
        ' both results are combined at the end.
        Dim tempStatusFirst As Integer
        ' One list serves both batches. It gathers the first batch's registers, is cleared once
        ' that batch has been read back, and then gathers the second batch.
        Dim srbSierraBRegistersVidOffsetList As New List(Of RegisterClass)
        ' H and L halves of a 9-bit VID offset code: bit 8 of the code goes into bit 0 of the H
        ' register, and the low 8 bits fill the L register.
        Dim byCurrRegValH As Integer
        Dim byCurrRegValL As Integer
        ' Raw step count of the offset before it is split. Because it is an Integer, the Double
        ' quotient assigned to it is rounded to a whole number.
        Dim byCurrTranVal As Integer
        ' The CR, W1 and W2 pairs hold the high and low bytes of three 16-bit PSYS levels.
        Dim byRegCrH As Integer
        Dim byRegCrL As Integer
        Dim byRegW1H As Integer
        Dim byRegW1L As Integer
        Dim byRegW2H As Integer
        Dim byRegW2L As Integer
        '*********************************************************************
        ' 1. GATHER REGISTERS ASSOCIATED TO GUI PARTS
        '*********************************************************************
        'READ the REGISTERs to GET/UPDATE their values
        '   Based on several global variables
        '*********************************************************************
        byCurrRegValH = UsbCommandModule.GetRegisterValue(Me.SelectedGroupIndex _
                                    , Me.SelectedDeviceIndex _
                                    , SierraBRegisterModule.SierraB.LP0_VIDOMAX_H_CAPA)
        'Now Calculate the VID code
        Select Case Me.cboLoopAVIDTable.SelectedIndex
            ' Table index 0 uses code = (offset - 0.49) / 0.01. For example, offset 1.00 gives 51,
            ' so H bit 0 is cleared and L becomes 51.
            Case 0
                ' A zero offset clears only bit 0 of the H register, keeping the bits read
                ' from it above. A non-zero offset changes only bit 0 of H.
                If Me.nudLoopAMaxVidOffset.Value = 0 Then
                    ' As an Integer, &HFFFFFFFE has every bit set except bit 0, so the And clears
                    ' bit 0 and nothing else.
                    byCurrRegValH = byCurrRegValH And &HFFFFFFFE
                    byCurrRegValL = 0
                Else
                    ' The Double-to-Integer assignment rounds the result, which absorbs
                    ' floating-point error such as a quotient landing just under a whole step.
                    byCurrTranVal = (Convert.ToDouble(Me.nudLoopAMaxVidOffset.Value) - 0.49) / 0.01
                    ' Codes of 256 or more need the ninth bit. For example, offset 3.05 gives
                    ' (3.05 - 0.49) / 0.01 = 256, which sets H bit 0 and leaves L at 0.
                    If byCurrTranVal >= 256 Then
                        byCurrRegValH = byCurrRegValH Or &H1   'Turn on the MSB (should be bit 8)
                    Else
                        byCurrRegValH = byCurrRegValH And &HFFFFFFFE   'Make sure the MSB is off
                    End If
                    ' Mod 256 keeps the low 8 bits of the code for the L register, so 300 would
                    ' give L = 44 with H bit 0 set.
                    byCurrRegValL = byCurrTranVal Mod 256
                End If
            ' Table index 1 uses half the step: code = (offset - 0.245) / 0.005. Offset 1.00 gives
            ' 151, and 1.525 gives 256, the first code that needs H bit 0.
            Case 1
                If Me.nudLoopAMaxVidOffset.Value = 0 Then
                    byCurrRegValH = byCurrRegValH And &HFFFFFFFE
                    byCurrRegValL = 0
                Else
                    byCurrTranVal = (Convert.ToDouble(Me.nudLoopAMaxVidOffset.Value) - 0.245) / 0.005
                    If byCurrTranVal >= 256 Then
                        byCurrRegValH = byCurrRegValH Or &H1   'Turn on the MSB (should be bit 8)
                    Else
                        byCurrRegValH = byCurrRegValH And &HFFFFFFFE   'Make sure the MSB is off
                    End If
                    byCurrRegValL = byCurrTranVal Mod 256
                End If
            ' Any other index falls here, including -1 when nothing is selected. It uses code =
            ' (offset - 0.19) / 0.01, so 1.00 gives 81 and 2.75 gives 256.
            Case Else
                If Me.nudLoopAMaxVidOffset.Value = 0 Then
                    byCurrRegValH = byCurrRegValH And &HFFFFFFFE
                    byCurrRegValL = 0
                Else
                    byCurrTranVal = (Convert.ToDouble(Me.nudLoopAMaxVidOffset.Value) - 0.19) / 0.01
                    If byCurrTranVal >= 256 Then
                        byCurrRegValH = byCurrRegValH Or &H1   'Turn on the MSB (should be bit 8)
                    Else
                        byCurrRegValH = byCurrRegValH And &HFFFFFFFE   'Make sure the MSB is off
                    End If
                    byCurrRegValL = byCurrTranVal Mod 256
                End If
        End Select
        ' H is staged before L, and both are queued in that order, so the two halves of loop A's
        ' code go out together in the first write.
        UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                           , Me.SelectedDeviceIndex _
                                           , SierraBRegisterModule.SierraB.LP0_VIDOMAX_H_CAPA _
                                           , byCurrRegValH)
        ' Queues loop A's H register; its staged value still has bits 1 to 7 as they were read
        ' from the device.
        srbSierraBRegistersVidOffsetList.Add(SierraBRegisterModule.SierraB.LP0_VIDOMAX_H_CAPA)
        UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                           , Me.SelectedDeviceIndex _
                                           , SierraBRegisterModule.SierraB.LP0_VIDOMAX_L _
                                           , byCurrRegValL)
        ' Queues loop A's L register right after its H partner.
        srbSierraBRegistersVidOffsetList.Add(SierraBRegisterModule.SierraB.LP0_VIDOMAX_L)

        ' Loop B repeats the loop A encoding on its own registers and re-reads its own H register,
        ' so that register's upper bits are kept. The result variables are reused, which is why
        ' loop A's values must be staged before this point.
        byCurrRegValH = UsbCommandModule.GetRegisterValue(Me.SelectedGroupIndex _
                                                , Me.SelectedDeviceIndex _
                                                , SierraBRegisterModule.SierraB.LP1_VIDOMAX_H_CAPA)
        'Now Calculate the VID code
        Select Case Me.cboLoopBVIDTable.SelectedIndex
            ' These are the same three tables as loop A, driven by the loop B table selector and
            ' loop B offset control.
            Case 0
                If Me.nudLoopBMaxVidOffset.Value = 0 Then
                    byCurrRegValH = byCurrRegValH And &HFFFFFFFE
                    byCurrRegValL = 0
                Else
                    byCurrTranVal = (Convert.ToDouble(Me.nudLoopBMaxVidOffset.Value) - 0.49) / 0.01
                    If byCurrTranVal >= 256 Then
                        byCurrRegValH = byCurrRegValH Or &H1   'Turn on the MSB (should be bit 8)
                    Else
                        byCurrRegValH = byCurrRegValH And &HFFFFFFFE   'Make sure the MSB is off
                    End If
                    byCurrRegValL = byCurrTranVal Mod 256
                End If
            Case 1
                If Me.nudLoopBMaxVidOffset.Value = 0 Then
                    byCurrRegValH = byCurrRegValH And &HFFFFFFFE
                    byCurrRegValL = 0
                Else
                    byCurrTranVal = (Convert.ToDouble(Me.nudLoopBMaxVidOffset.Value) - 0.245) / 0.005
                    If byCurrTranVal >= 256 Then
                        byCurrRegValH = byCurrRegValH Or &H1   'Turn on the MSB (should be bit 8)
                    Else
                        byCurrRegValH = byCurrRegValH And &HFFFFFFFE   'Make sure the MSB is off
                    End If
                    byCurrRegValL = byCurrTranVal Mod 256
                End If
            Case Else
                If Me.nudLoopBMaxVidOffset.Value = 0 Then
                    byCurrRegValH = byCurrRegValH And &HFFFFFFFE
                    byCurrRegValL = 0
                Else
                    byCurrTranVal = (Convert.ToDouble(Me.nudLoopBMaxVidOffset.Value) - 0.19) / 0.01
                    If byCurrTranVal >= 256 Then
                        byCurrRegValH = byCurrRegValH Or &H1   'Turn on the MSB (should be bit 8)
                    Else
                        byCurrRegValH = byCurrRegValH And &HFFFFFFFE   'Make sure the MSB is off
                    End If
                    byCurrRegValL = byCurrTranVal Mod 256
                End If
        End Select

        ' Stages loop B's H and L halves and queues them after loop A's four VID registers.
        UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                           , Me.SelectedDeviceIndex _
                                           , SierraBRegisterModule.SierraB.LP1_VIDOMAX_H_CAPA _
                                           , byCurrRegValH)
        ' Queues loop B's H register, followed by its L register.
        srbSierraBRegistersVidOffsetList.Add(SierraBRegisterModule.SierraB.LP1_VIDOMAX_H_CAPA)
        UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                           , Me.SelectedDeviceIndex _
                                           , SierraBRegisterModule.SierraB.LP1_VIDOMAX_L _
                                           , byCurrRegValL)
        srbSierraBRegistersVidOffsetList.Add(SierraBRegisterModule.SierraB.LP1_VIDOMAX_L)

        '*********************************************************************
        ' LOOP A
        '*********************************************************************
        Dim bytRegValue As Integer
        'SierraB.LP0_WP_SLEW_0
        bytRegValue = (Me.cboLoopAAlertWp0.SelectedIndex * 128 _
                    + Me.cboLoopASlewRateWp0.SelectedIndex * 16 _
                    + Me.cboLoopAAlertWp1.SelectedIndex * 8 _
                    + Me.cboLoopASlewRateWp1.SelectedIndex)
        ' Each WP slew register packs two working points. Bit 7 holds the first alert flag, bits 4
        ' to 6 the first slew-rate index, bit 3 the second alert flag, and bits 0 to 2 the second
        ' slew-rate index. For example, indices 1, 3, 0, 5 give 128 + 48 + 0 + 5 = 181 (&HB5). The
        ' fields stay separate only while alert indices are 0 or 1 and slew-rate indices are 0 to
        ' 7.
        UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                           , Me.SelectedDeviceIndex _
                                           , SierraBRegisterModule.SierraB.LP0_WP_SLEW_0 _
                                           , bytRegValue)
        ' Queues loop A's first WP slew register.
        srbSierraBRegistersVidOffsetList.Add(SierraBRegisterModule.SierraB.LP0_WP_SLEW_0)
        'SierraB.LP0_WP_SLEW_1
        bytRegValue = (Me.cboLoopAAlertWp2.SelectedIndex * 128 _
                    + Me.cboLoopASlewRateWp2.SelectedIndex * 16 _
                    + Me.cboLoopAAlertWp3.SelectedIndex * 8 _
                    + Me.cboLoopASlewRateWp3.SelectedIndex)
        ' Working points 2 and 3 use the same layout, with WP2 in the upper nibble and WP3 in the
        ' lower.
        UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                           , Me.SelectedDeviceIndex _
                                           , SierraBRegisterModule.SierraB.LP0_WP_SLEW_1 _
                                           , bytRegValue)
        srbSierraBRegistersVidOffsetList.Add(SierraBRegisterModule.SierraB.LP0_WP_SLEW_1)
        'SierraB.LP0_WP_SLEW_2
        bytRegValue = (Me.cboLoopAAlertWp4.SelectedIndex * 128 _
                    + Me.cboLoopASlewRateWp4.SelectedIndex * 16 _
                    + Me.cboLoopAAlertWp5.SelectedIndex * 8 _
                    + Me.cboLoopASlewRateWp5.SelectedIndex)
        ' Working points 4 and 5 use the same layout in the third register.
        UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                           , Me.SelectedDeviceIndex _
                                           , SierraBRegisterModule.SierraB.LP0_WP_SLEW_2 _
                                           , bytRegValue)
        srbSierraBRegistersVidOffsetList.Add(SierraBRegisterModule.SierraB.LP0_WP_SLEW_2)
        'SierraB.LP0_WP_SLEW_3
        bytRegValue = (Me.cboLoopAAlertWp6.SelectedIndex * 128 _
                    + Me.cboLoopASlewRateWp6.SelectedIndex * 16 _
                    + Me.cboLoopAAlertWp7.SelectedIndex * 8 _
                    + Me.cboLoopASlewRateWp7.SelectedIndex)
        ' Working points 6 and 7 complete loop A's eight working points across four registers.
        UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                           , Me.SelectedDeviceIndex _
                                           , SierraBRegisterModule.SierraB.LP0_WP_SLEW_3 _
                                           , bytRegValue)
        srbSierraBRegistersVidOffsetList.Add(SierraBRegisterModule.SierraB.LP0_WP_SLEW_3)
        'SierraB.LP0_WP_SLEW_TT
        bytRegValue = (Me.cboLoopAWpFast.SelectedIndex * 128 _
                    + Me.cboLoopAWpSlow.SelectedIndex * 16 _
                    + Me.cboLoopAWpDecay.SelectedIndex * 8 _
                    + Me.cboLoopAWpTable.SelectedIndex)
        ' The TT register reuses the same bit positions: fast at bit 7, slow in bits 4 to 6, decay
        ' at bit 3, and table in bits 0 to 2. For example, indices 0, 2, 1, 4 give 0 + 32 + 8 + 4
        ' = 44.
        UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                           , Me.SelectedDeviceIndex _
                                           , SierraBRegisterModule.SierraB.LP0_WP_SLEW_TT _
                                           , bytRegValue)
        ' Queues loop A's TT register, ending loop A's five slew-related registers.
        srbSierraBRegistersVidOffsetList.Add(SierraBRegisterModule.SierraB.LP0_WP_SLEW_TT)

        '*********************************************************************
        ' LOOP B
        '*********************************************************************
        'SierraB.LP1_WP_SLEW_0
        bytRegValue = (Me.cboLoopBAlertWp0.SelectedIndex * 128 _
                    + Me.cboLoopBSlewRateWp0.SelectedIndex * 16 _
                    + Me.cboLoopBAlertWp1.SelectedIndex * 8 _
                    + Me.cboLoopBSlewRateWp1.SelectedIndex)
        ' Loop B's four WP slew registers follow loop A's layout exactly, taking their values from
        ' the loop B controls.
        UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                           , Me.SelectedDeviceIndex _
                                           , SierraBRegisterModule.SierraB.LP1_WP_SLEW_0 _
                                           , bytRegValue)
        ' Queues loop B's first WP slew register.
        srbSierraBRegistersVidOffsetList.Add(SierraBRegisterModule.SierraB.LP1_WP_SLEW_0)
        'SierraB.LP1_WP_SLEW_1
        bytRegValue = (Me.cboLoopBAlertWp2.SelectedIndex * 128 _
                    + Me.cboLoopBSlewRateWp2.SelectedIndex * 16 _
                    + Me.cboLoopBAlertWp3.SelectedIndex * 8 _
                    + Me.cboLoopBSlewRateWp3.SelectedIndex)
        UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                           , Me.SelectedDeviceIndex _
                                           , SierraBRegisterModule.SierraB.LP1_WP_SLEW_1 _
                                           , bytRegValue)
        srbSierraBRegistersVidOffsetList.Add(SierraBRegisterModule.SierraB.LP1_WP_SLEW_1)
        'SierraB.LP1_WP_SLEW_2
        bytRegValue = (Me.cboLoopBAlertWp4.SelectedIndex * 128 _
                    + Me.cboLoopBSlewRateWp4.SelectedIndex * 16 _
                    + Me.cboLoopBAlertWp5.SelectedIndex * 8 _
                    + Me.cboLoopBSlewRateWp5.SelectedIndex)
        UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                           , Me.SelectedDeviceIndex _
                                           , SierraBRegisterModule.SierraB.LP1_WP_SLEW_2 _
                                           , bytRegValue)
        srbSierraBRegistersVidOffsetList.Add(SierraBRegisterModule.SierraB.LP1_WP_SLEW_2)
        'SierraB.LP1_WP_SLEW_3
        bytRegValue = (Me.cboLoopBAlertWp6.SelectedIndex * 128 _
                    + Me.cboLoopBSlewRateWp6.SelectedIndex * 16 _
                    + Me.cboLoopBAlertWp7.SelectedIndex * 8 _
                    + Me.cboLoopBSlewRateWp7.SelectedIndex)
        UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                           , Me.SelectedDeviceIndex _
                                           , SierraBRegisterModule.SierraB.LP1_WP_SLEW_3 _
                                           , bytRegValue)
        srbSierraBRegistersVidOffsetList.Add(SierraBRegisterModule.SierraB.LP1_WP_SLEW_3)
        'SierraB.LP1_WP_SLEW_TT
        bytRegValue = (Me.cboLoopBWpFast.SelectedIndex * 128 _
                    + Me.cboLoopBWpSlow.SelectedIndex * 16 _
                    + Me.cboLoopBWpDecay.SelectedIndex * 8 _
                    + Me.cboLoopBWpTable.SelectedIndex)
        ' Loop B's TT register uses the same fast, slow, decay and table packing as loop A's.
        UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                           , Me.SelectedDeviceIndex _
                                           , SierraBRegisterModule.SierraB.LP1_WP_SLEW_TT _
                                           , bytRegValue)
        ' Queues loop B's TT register, ending the slew section of the first batch.
        srbSierraBRegistersVidOffsetList.Add(SierraBRegisterModule.SierraB.LP1_WP_SLEW_TT)

        '*********************************************************************
        ' PSYS and Related
        '*********************************************************************
        ' SierraB.PSYS_2P0_SRC_SEL
        ' Selects either current source to the PSYS ADC; or voltage 
        ' source from VID (both loops). Will also enable/disable 
        ' VR14 and PSYS function. 00 - VR14 disabled, PSYS ADC is off 
        ' and power VIDs are disabled.
        '     01 - VR14 enabled, PSYS ADC input is current on the 
        '           PSYS pin, power VIDs from both loop use this 
        '           current input to determine the PSYS power.
        '     10 - VR14 enabled, PSYS ADC input is current on the 
        '           PSYS pin, power VIDs only from Loop B use 
        '           this current input to determine the PSYS 
        '           power.
        '     11 - VR14 enabled, PSYS ADC input is derived from VID 
        '           of both loops, power VIDs from both loops compete
        '           each other to determine the PSYS power.
        Select Case Me.cboPsysSource.SelectedIndex
            ' The first source option writes SRC_SEL 1 and sets LP3 VR14 enable, ISYS input and
            ' PSYS enable all to 1.
            Case 0
                UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                                   , Me.SelectedDeviceIndex _
                                                   , SierraBRegisterModule.SierraB.PSYS_2P0_SRC_SEL _
                                                   , 1)
                UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                                   , Me.SelectedDeviceIndex _
                                                   , SierraBRegisterModule.SierraB.LP3_VR14_ENABLE _
                                                   , 1)
                UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                                   , Me.SelectedDeviceIndex _
                                                   , SierraBRegisterModule.SierraB.LP3_PSYS_INPUT_IS_ISYS _
                                                   , 1)
                UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                                   , Me.SelectedDeviceIndex _
                                                   , SierraBRegisterModule.SierraB.PSYS_ENABLE _
                                                   , 1)
            ' The second option differs from the first only in writing SRC_SEL 3.
            Case 1
                UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                                   , Me.SelectedDeviceIndex _
                                                   , SierraBRegisterModule.SierraB.PSYS_2P0_SRC_SEL _
                                                   , 3)
                UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                                   , Me.SelectedDeviceIndex _
                                                   , SierraBRegisterModule.SierraB.LP3_VR14_ENABLE _
                                                   , 1)
                UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                                   , Me.SelectedDeviceIndex _
                                                   , SierraBRegisterModule.SierraB.LP3_PSYS_INPUT_IS_ISYS _
                                                   , 1)
                UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                                   , Me.SelectedDeviceIndex _
                                                   , SierraBRegisterModule.SierraB.PSYS_ENABLE _
                                                   , 1)
            ' The third option keeps SRC_SEL 3 and ISYS input at 1 but clears both LP3 VR14 enable
            ' and PSYS enable.
            Case 2
                UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                                   , Me.SelectedDeviceIndex _
                                                   , SierraBRegisterModule.SierraB.PSYS_2P0_SRC_SEL _
                                                   , 3)
                UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                                   , Me.SelectedDeviceIndex _
                                                   , SierraBRegisterModule.SierraB.LP3_VR14_ENABLE _
                                                   , 0)
                UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                                   , Me.SelectedDeviceIndex _
                                                   , SierraBRegisterModule.SierraB.LP3_PSYS_INPUT_IS_ISYS _
                                                   , 1)
                UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                                   , Me.SelectedDeviceIndex _
                                                   , SierraBRegisterModule.SierraB.PSYS_ENABLE _
                                                   , 0)
        End Select
        ' These four registers are queued whatever the selection. With an index outside 0 to 2,
        ' none of them is staged above, yet all four are still written and read back.
        srbSierraBRegistersVidOffsetList.Add(SierraBRegisterModule.SierraB.PSYS_2P0_SRC_SEL)
        srbSierraBRegistersVidOffsetList.Add(SierraBRegisterModule.SierraB.LP3_PSYS_INPUT_IS_ISYS)
        srbSierraBRegistersVidOffsetList.Add(SierraBRegisterModule.SierraB.LP3_VR14_ENABLE)
        srbSierraBRegistersVidOffsetList.Add(SierraBRegisterModule.SierraB.PSYS_ENABLE)
        byRegCrH = UsbCommandModule.GetRegisterValue(Me.SelectedGroupIndex _
                                                   , Me.SelectedDeviceIndex _
                                                   , SierraBRegisterModule.SierraB.LP3_PSYS_CR_LVL_H)
        byRegCrL = UsbCommandModule.GetRegisterValue(Me.SelectedGroupIndex _
                                                   , Me.SelectedDeviceIndex _
                                                   , SierraBRegisterModule.SierraB.LP3_PSYS_CR_LVL_L)
        byRegW1H = UsbCommandModule.GetRegisterValue(Me.SelectedGroupIndex _
                                                   , Me.SelectedDeviceIndex _
                                                   , SierraBRegisterModule.SierraB.LP3_PSYS_W1_LVL_H)
        byRegW1L = UsbCommandModule.GetRegisterValue(Me.SelectedGroupIndex _
                                                   , Me.SelectedDeviceIndex _
                                                   , SierraBRegisterModule.SierraB.LP3_PSYS_W1_LVL_L)
        byRegW2H = UsbCommandModule.GetRegisterValue(Me.SelectedGroupIndex _
                                                   , Me.SelectedDeviceIndex _
                                                   , SierraBRegisterModule.SierraB.LP3_PSYS_W2_LVL_H)
        byRegW2L = UsbCommandModule.GetRegisterValue(Me.SelectedGroupIndex _
                                                   , Me.SelectedDeviceIndex _
                                                   , SierraBRegisterModule.SierraB.LP3_PSYS_W2_LVL_L)

        ' Each 16-bit level is split with integer division and Mod. For example, a critical level
        ' of 1000 gives H = 3 and L = 232, since 3 * 256 + 232 = 1000. The split holds for whole
        ' numbers from 0 to 65535.
        byRegCrH = Me.nudPsysCritical.Value \ 256
        byRegCrL = Me.nudPsysCritical.Value Mod 256
        UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                           , Me.SelectedDeviceIndex _
                                           , SierraBRegisterModule.SierraB.LP3_PSYS_CR_LVL_H _
                                           , byRegCrH)
        UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                           , Me.SelectedDeviceIndex _
                                           , SierraBRegisterModule.SierraB.LP3_PSYS_CR_LVL_L _
                                           , byRegCrL)
        ' Queues the critical level, H before L.
        srbSierraBRegistersVidOffsetList.Add(SierraBRegisterModule.SierraB.LP3_PSYS_CR_LVL_H)
        srbSierraBRegistersVidOffsetList.Add(SierraBRegisterModule.SierraB.LP3_PSYS_CR_LVL_L)
        ' Warning level 1 uses the same split; for example, 300 gives H = 1 and L = 44.
        byRegW1H = nudPsysWarning1.Value \ 256
        byRegW1L = nudPsysWarning1.Value Mod 256
        UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                           , Me.SelectedDeviceIndex _
                                           , SierraBRegisterModule.SierraB.LP3_PSYS_W1_LVL_H _
                                           , byRegW1H)
        UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                           , Me.SelectedDeviceIndex _
                                           , SierraBRegisterModule.SierraB.LP3_PSYS_W1_LVL_L _
                                           , byRegW1L)
        ' Queues warning level 1, H before L.
        srbSierraBRegistersVidOffsetList.Add(SierraBRegisterModule.SierraB.LP3_PSYS_W1_LVL_H)
        srbSierraBRegistersVidOffsetList.Add(SierraBRegisterModule.SierraB.LP3_PSYS_W1_LVL_L)
        ' Warning level 2 uses the same split into high and low bytes.
        byRegW2H = nudPsysWarning2.Value \ 256
        byRegW2L = nudPsysWarning2.Value Mod 256
        UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                           , Me.SelectedDeviceIndex _
                                           , SierraBRegisterModule.SierraB.LP3_PSYS_W2_LVL_H _
                                           , byRegW2H)
        UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                           , Me.SelectedDeviceIndex _
                                           , SierraBRegisterModule.SierraB.LP3_PSYS_W2_LVL_L _
                                           , byRegW2L)
        ' Queues warning level 2, the last registers of the first batch.
        srbSierraBRegistersVidOffsetList.Add(SierraBRegisterModule.SierraB.LP3_PSYS_W2_LVL_H)
        srbSierraBRegistersVidOffsetList.Add(SierraBRegisterModule.SierraB.LP3_PSYS_W2_LVL_L)
        '*********************************************************************
        ' 4. WRITING all necessary values to the REGISTERs
        '*********************************************************************
        tempStatus = UsbCommandModule.WriteRegisterList(Me.SelectedGroupIndex _
                                                      , Me.SelectedDeviceIndex _
                                                      , srbSierraBRegistersVidOffsetList)
        ' READ to update
        If tempStatus = 0 Then
            ' Read-back happens only when the write returned 0. A failed write leaves its non-zero
            ' status in tempStatus, and that status is carried forward.
            tempStatus = UsbCommandModule.ReadRegisterList(Me.SelectedGroupIndex _
                                                         , Me.SelectedDeviceIndex _
                                                         , srbSierraBRegistersVidOffsetList)
        End If
        ' Saves the first batch's status before tempStatus is reused. It is either the failed
        ' write status or, after a good write, the read status.
        tempStatusFirst = tempStatus
        ' Clearing the list means the second write sends only the second batch and does not resend
        ' any first-batch register.
        srbSierraBRegistersVidOffsetList.Clear()
        'write the "Enable VR 14" parameters.
        UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                           , Me.SelectedDeviceIndex _
                                           , SierraBRegisterModule.SierraB.LP0_VR14_ENABLE _
                                           , Bln2Int(Me.chkLoopAEnableVR14.Checked))
        ' Loop A's VR14 enable is staged from its checkbox through Bln2Int and queued first in the
        ' second batch.
        srbSierraBRegistersVidOffsetList.Add(SierraBRegisterModule.SierraB.LP0_VR14_ENABLE)
        ' Loop B's VR14 enable is staged and queued the same way from its own checkbox.
        UsbCommandModule.UpdateRegisterValue(Me.SelectedGroupIndex _
                                           , Me.SelectedDeviceIndex _
                                           , SierraBRegisterModule.SierraB.LP1_VR14_ENABLE _
                                           , Bln2Int(Me.chkLoopBEnableVR14.Checked))
        srbSierraBRegistersVidOffsetList.Add(SierraBRegisterModule.SierraB.LP1_VR14_ENABLE)

        ' Visits only the direct children of each tab page. Each enabled child is passed, together
        ' with the same list, to the two-argument UpdateRegisters overload, and disabled children
        ' are skipped. The second batch is therefore the two VR14 enables plus whatever that
        ' overload leaves in the list.
        For Each srbTabPage As TabPage In Me.tbcTopLevel.TabPages
            For Each srbControl As Control In srbTabPage.Controls
                If srbControl.Enabled Then
                    UpdateRegisters(srbControl, srbSierraBRegistersVidOffsetList)
                End If
            Next
        Next

        ' The second write follows the same rule as the first: it is read back only if it returned
        ' 0.
        tempStatus = UsbCommandModule.WriteRegisterList(Me.SelectedGroupIndex _
                                                      , Me.SelectedDeviceIndex _
                                                      , srbSierraBRegistersVidOffsetList)
        ' READ to update
        If tempStatus = 0 Then
            tempStatus = UsbCommandModule.ReadRegisterList(Me.SelectedGroupIndex _
                                                         , Me.SelectedDeviceIndex _
                                                         , srbSierraBRegistersVidOffsetList)
        End If
        '*********************************************************************
        ' 5. UPDATING the GUI with real-time values from the Register File
        '*********************************************************************
        If tempStatus = 0 Then tempStatus = tempStatusFirst
        ' The preceding line gives the second batch's status priority. A failing second batch is
        ' reported as it is, and the first batch's status shows only when the second succeeded.
        ' For example, first -1 and second 0 yields -1.
        If tempStatus = 0 Then
            ' Zero from both batches sets an empty message, which clears the error icon on the
            ' write button.
            Me.errWriteButton.SetError(Me.btnWrite, "")
        ElseIf tempStatus = -1 Then
            ' A status of -1 is reported as a USB connection problem.
            Me.errWriteButton.SetError(Me.btnWrite, "Check USB cable connections.")
        Else
            ' Any other non-zero status, from either batch, is reported as an I2C bus interruption
            ' and points the user to the Refresh button.
            Me.errWriteButton.SetError(Me.btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub
#End Region

#End Region

End Class
