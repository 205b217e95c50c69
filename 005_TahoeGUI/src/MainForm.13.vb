' Mirrors the Loop B settings of the selected Sierra B device onto Loop A. It reads LOOP_MODE
' first, then copies the whole 256-entry page buffer from page index 1 to page index 0. After that
' it runs a series of register copies, each a GetRegisterValue on the source followed by
' UpdateRegisterValue on the target. Which channel offsets, APC values and drop thresholds are
' copied depends on the loop mode; the temperature-sensor, nonlinearity, fault-mask and
' alternate-offset copies run in every mode. Every call addresses
' GlobalVariables.SelectedGroupIndex and SelectedDeviceIndex, so those must point at the intended
' device before this method runs.
Option Explicit On


Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "UpgradeHelpers"


    ''' <summary>
    ''' Copy Sierra B Loop B register value to Loop A
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CopySierraBLoopBtoA()

        ' Scratch value reused by every read-then-write pair; each read overwrites it, so no value
        ' carries over from one copy to the next.
        Dim regValue As Integer
        ' Loop mode is read once, before any writes, and selects both the channel Select Case and
        ' the drop-threshold If chain below. Mode 1 and any value above 5 skip both, and mode 4
        ' runs the channel copies but no threshold copy.
        Dim mode As Integer
        Dim i As Integer

        'Bug 18720: In Sierra B Loop B mode, Page A should be copied from Page B
        mode = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.LOOP_MODE)
        ' Copies entries 0 through 255 of the selected device's page buffer from first index 1
        ' (page B) to first index 0 (page A), one element at a time, before any register copy
        ' below runs.
        For i = 0 To 255
            GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PageBuffer(0, i) = GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PageBuffer(1, i)
        Next

        ' The B temperature-sensor trim and measurement-enable values are copied onto their A
        ' counterparts whatever the mode is.
        regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.BTSEN_TEMP_TRIM)
        UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.ATSEN_TEMP_TRIM, regValue)

        regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.BTSEN_MEAS_EN)
        UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.ATSEN_MEAS_EN, regValue)

        ' Bug 19375: Loop b PDC ioffset and APC is wrong
        Select Case mode
            ' Mode 0 copies two channels in reversed order, channel 8 to 1 and 7 to 2, for both
            ' the current offset and the APC registers, so the source channel is 9 minus the
            ' target.
            Case 0
                regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH8_IOFFSET)
                UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH1_IOFFSET, regValue)
                regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH7_IOFFSET)
                UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH2_IOFFSET, regValue)

                regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH8_APC)
                UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH1_APC, regValue)

                regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH7_APC)
                UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH2_APC, regValue)

            ' Mode 2 extends the same 9-minus-target mapping to four channels: 8 to 1, 7 to 2, 6
            ' to 3 and 5 to 4. For example, target CH3 takes CH6 because 9 - 3 = 6.
            Case 2
                regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH8_IOFFSET)
                UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH1_IOFFSET, regValue)
                regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH7_IOFFSET)
                UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH2_IOFFSET, regValue)
                regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH6_IOFFSET)
                UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH3_IOFFSET, regValue)
                regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH5_IOFFSET)
                UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH4_IOFFSET, regValue)

                ' The APC copies use the same channel pairs as the offset copies just above, so
                ' the offset and APC lists in each case name identical pairs.
                regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH8_APC)
                UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH1_APC, regValue)
                regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH7_APC)
                UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH2_APC, regValue)
                regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH6_APC)
                UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH3_APC, regValue)
                regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH5_APC)
                UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH4_APC, regValue)

            ' Mode 3 uses a different mirror, where the source is 6 minus the target: channel 5
            ' goes to 1 and 4 goes to 2, for both offset and APC.
            Case 3
                regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH5_IOFFSET)
                UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH1_IOFFSET, regValue)
                regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH4_IOFFSET)
                UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH2_IOFFSET, regValue)

                regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH5_APC)
                UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH1_APC, regValue)
                regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH4_APC)
                UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH2_APC, regValue)

            ' Mode 4 copies only channel 8 to channel 1, for the offset and the APC register.
            Case 4
                regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH8_IOFFSET)
                UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH1_IOFFSET, regValue)
                regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH8_APC)
                UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH1_APC, regValue)

            ' Mode 5 copies three channels with the 9-minus-target mapping: 8 to 1, 7 to 2 and 6
            ' to 3. Unlike mode 2, channel 4 is left as it is.
            Case 5
                regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH8_IOFFSET)
                UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH1_IOFFSET, regValue)
                regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH7_IOFFSET)
                UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH2_IOFFSET, regValue)
                regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH6_IOFFSET)
                UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH3_IOFFSET, regValue)

                regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH8_APC)
                UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH1_APC, regValue)
                regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH7_APC)
                UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH2_APC, regValue)
                regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH6_APC)
                UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH3_APC, regValue)
        End Select

        'Bug 20517: sierra b loopmode in swap mode the loop b doesn't the populated with the value in loop a
        regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.DR_NL_GAIN_LP1)
        ' Copies the nonlinear gain, then the knee, from the LP1-suffixed registers to the
        ' unsuffixed ones. The copy runs from the LP1 name to the plain name, and the ALT pair
        ' below runs the same way.
        UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.DR_NL_GAIN, regValue)
        regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.DR_NL_KNEE_LP1)
        UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.DR_NL_KNEE, regValue)

        ' The temperature source type follows the same B-to-A direction as the trim and enable
        ' copies earlier.
        regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.BTSEN_TEMP_SOURCE_TYPE)
        UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.ATSEN_TEMP_SOURCE_TYPE, regValue)

        ' The ALT gain and knee follow the same LP1-to-plain direction as the non-ALT pair above,
        ' again for every mode.
        regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.DR_NL_GAIN_ALT_LP1)
        UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.DR_NL_GAIN_ALT, regValue)
        regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.DR_NL_KNEE_ALT_LP1)
        UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.DR_NL_KNEE_ALT, regValue)


        'Bug 20413: sierra b loopmode disable low power input current warning by default
        'Read the register
        Dim regValueNew As Integer = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAULT1_MASK_LP)
        ' Forces bit 0 of the fault mask to match bit 1 and keeps all higher bits. If bit 1 is
        ' clear, both low bits are cleared; otherwise both are set. For example, &H5 becomes &H4
        ' and &H6 becomes &H7.
        If (regValueNew And &H2) = 0 Then
            ' Clear branch: &HFFFFFFFC is the Integer -4, so the And keeps bits 2 through 31 and
            ' drops bits 0 and 1. Bit 1 is already clear here, so only bit 0 can change.
            UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAULT1_MASK_LP, regValueNew And &HFFFFFFFC)
        Else
            ' Set branch: the Or with 3 raises bits 0 and 1. Bit 1 is already set here, so only
            ' bit 0 can change.
            UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAULT1_MASK_LP, regValueNew Or &H3)
        End If

        'Bug 20413: sierra b loopmode disable low power input current warning by default
        regValueNew = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAULT2_MASK_LP)
        ' Applies the same bit-0-follows-bit-1 rule to the second low-power fault mask. For
        ' example, &H1 becomes &H0 and &H2 becomes &H3.
        If (regValueNew And &H2) = 0 Then
            UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAULT2_MASK_LP, regValueNew And &HFFFFFFFC)
        Else
            UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAULT2_MASK_LP, regValueNew Or &H3)
        End If

        'Bug 20587: In Sierra B fixed modes, the low power threshold can not be the default values for all pds.
        If mode = 0 Or mode = 3 Then
            'Read the register
            regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.PD_DROP_THRESH7)
            ' Modes 0 and 3 copy one drop threshold, 7 to 1. The threshold copies map the source
            ' as 8 minus the target, unlike the channel copies' 9 minus the target.
            UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.PD_DROP_THRESH1, regValue)

        ElseIf mode = 2 Then

            ' Mode 2 copies three thresholds: 7 to 1, 6 to 2 and 5 to 3. For example, target 3
            ' takes threshold 5 because 8 - 3 = 5.
            regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.PD_DROP_THRESH7)
            UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.PD_DROP_THRESH1, regValue)

            regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.PD_DROP_THRESH6)
            UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.PD_DROP_THRESH2, regValue)

            regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.PD_DROP_THRESH5)
            UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.PD_DROP_THRESH3, regValue)

        ElseIf mode = 5 Then
            ' Mode 5 copies two thresholds, 7 to 1 and 6 to 2, and leaves threshold 3 unchanged,
            ' unlike mode 2.
            regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.PD_DROP_THRESH7)
            UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.PD_DROP_THRESH1, regValue)

            regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.PD_DROP_THRESH6)
            UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.PD_DROP_THRESH2, regValue)

        End If


        'Bug 20180: For PC, LOOP A detail page should also updated when LOOP B is changed.
        regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.IOFFSET_ALT_LP1)
        ' As the final step for every mode, the alternate current offset is copied from its
        ' LP1-suffixed register to the unsuffixed one, the same direction as the nonlinearity
        ' copies.
        UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SierraBRegisterModule.SierraB.IOFFSET_ALT, regValue)

    End Sub


#End Region

End Class
