' Handles loop A and loop B current-sense gain settings on a device form: it toggles the loop B
' Isen gain controls, warns when enabling Isen gain would override per-phase gains, fills indexed
' control arrays, and runs the loop A calibration. The calibration handler reads device registers
' through UsbCommandModule, saves the settings it changes into class-level "_previous" fields, and
' zeroes them. It then measures each checked phase with and without an external load, computes an
' offset and gain per phase, and writes the saved values back. The calibration indexes per-phase
' controls through the arrays that BuildControlArray fills, so those arrays must be filled before
' it runs.
Imports System.Runtime.InteropServices

Partial Public Class SequoiaCurrentSense
    Inherits Form

#Region "'***** Update Loop A/B Gain Controls *****"
    ''' <summary>
    ''' Switches the loop B editors between Isen gain mode and manual mode. When the box is checked,
    ''' the Isen gain entry is enabled, and the condition and gain adjust fields become read-only
    ''' with a zero step so their spin arrows cannot change them. When it is unchecked, those fields
    ''' become editable again with fixed spin steps.
    ''' </summary>
    Private Sub Action_26_1_16()
        If chkLoopBIsenGain.Checked Then
            nudLoopBIsenGain.Enabled = True
            nudLoopBCondition.ReadOnly = True
            ' A zero increment keeps the up/down arrows from changing the value, in addition to
            ' ReadOnly blocking typed edits.
            nudLoopBCondition.Increment = 0
            nudLoopBGainAdjust.ReadOnly = True
            nudLoopBGainAdjust.Increment = 0
        Else
            nudLoopBIsenGain.Enabled = False
            nudLoopBCondition.ReadOnly = False
            ' Manual spin steps are 0.00097656 (about 1/1024) for the condition and 0.015625
            ' (1/64) for the gain adjust.
            nudLoopBCondition.Increment = 0.00097656D
            nudLoopBGainAdjust.ReadOnly = False
            nudLoopBGainAdjust.Increment = 0.015625D
        End If

    End Sub

    ''' <summary>
    ''' Updates the control states first, then runs the loop B consistency check, so the warning
    ''' reflects the box's new Checked state.
    ''' </summary>
    Private Sub chkLoopBIsenGain_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkLoopBIsenGain.CheckedChanged
        Action_26_1_16()
        Action_26_1_17()
    End Sub

    ''' <summary>
    ''' Loop A counterpart of the consistency check. It compares the loop A Isen gain against each
    ''' per-phase gain box, up to the phase count read from LP0_NPH_MAX. A warning appears only when
    ''' Isen gain is checked and at least one phase gain differs.
    ''' </summary>
    Private Sub Action_26_17()

        Dim Count As Int32 = 1
        Dim unique As Boolean = False

        Dim LOOP_A_Gain_value As Int32
        ' Phase count for loop A, read from the device's register value for the selected group and
        ' device. A count of zero or less skips the loop, so no warning is shown.
        LOOP_A_Gain_value = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_NPH_MAX)
        Dim DPLOOP_A_Gain_value As Int32

        DPLOOP_A_Gain_value = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_MAX)
        Dim nudGain As Double
        ' Stops at the first mismatch. For example, with a count of 3, phase gains 1.0, 1.0 and
        ' 1.2, and an Isen gain of 1.0, the third pass sets unique and exits.
        While Count <= LOOP_A_Gain_value
            nudGain = 0
            Select Case Count
                Case 1
                    nudGain = Convert.ToDouble(nudLoopAGain1.Value)
                Case 2
                    nudGain = Convert.ToDouble(nudLoopAGain2.Value)
                Case 3
                    nudGain = Convert.ToDouble(nudLoopAGain3.Value)
                Case 4
                    nudGain = Convert.ToDouble(nudLoopAGain4.Value)
                Case 5
                    nudGain = Convert.ToDouble(nudLoopAGain5.Value)
                Case 6
                    nudGain = Convert.ToDouble(nudLoopAGain6.Value)
                Case 7
                    nudGain = Convert.ToDouble(nudLoopAGain7.Value)
                Case 8
                    nudGain = Convert.ToDouble(nudLoopAGain8.Value)
                ' Counts above 8 leave nudGain at zero, so any nonzero Isen gain counts as a
                ' difference for those passes.
                Case Else

            End Select

            ' The comparison is an exact Double equality on values converted from Decimal, so any
            ' difference in the stored values counts.
            If Convert.ToDouble(nudLoopAIsenGain.Value) <> nudGain Then
                unique = True
                Exit While
            End If
            Count = Count + 1
        End While

        ' Both conditions are evaluated because And does not short-circuit; the message appears
        ' only when both are true.
        If chkLoopAIsenGain.Checked = True And unique = True Then
            MsgBox("If calibrated, enabling Isen Gain will invalidate all gain calibration values.")
        End If

    End Sub

    ''' <summary>
    ''' Loop B version of the check. The phase count comes from LP1_NPH_MAX, and only four per-phase
    ''' gain boxes are mapped.
    ''' </summary>
    Private Sub Action_26_1_17()

        Dim Count As Int32 = 1
        Dim unique As Boolean = False

        Dim LOOP_A_Gain_value As Int32
        Dim nudGain As Double
        ' The variable name says loop A, but the value comes from the loop B phase count register,
        ' LP1_NPH_MAX.
        LOOP_A_Gain_value = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_MAX)

        While Count <= LOOP_A_Gain_value
            nudGain = 0
            Select Case Count
                Case 1
                    nudGain = Convert.ToDouble(nudLoopBGain1.Value)
                Case 2
                    nudGain = Convert.ToDouble(nudLoopBGain2.Value)
                Case 3
                    nudGain = Convert.ToDouble(nudLoopBGain3.Value)
                Case 4
                    nudGain = Convert.ToDouble(nudLoopBGain4.Value)
                ' For counts 5 and above, nudGain stays zero, so a nonzero Isen gain marks those
                ' passes as different.
                Case Else

            End Select

            If Convert.ToDouble(nudLoopBIsenGain.Value) <> nudGain Then
                unique = True
                Exit While
            End If
            Count = Count + 1
        End While

        If chkLoopBIsenGain.Checked = True And unique = True Then
            MsgBox("If calibrated, enabling Isen Gain will invalidate all gain calibration values.")
        End If

    End Sub

#End Region

#Region "'***** Revise ComboBoxes *****"

    ''' <summary>
    ''' Walks a control tree recursively, descending into tab pages, group boxes and panels. For
    ''' each text box, check box, numeric up/down and combo box it finds, it appends generated
    ''' source text to the class-level strings. Other control types, including containers not listed
    ''' here, are skipped along with their children.
    ''' </summary>
    Private Sub ListControls(ByRef controlItem As Control)

        ' Do something to this item:
        Dim CItype As Type = controlItem.GetType

        ' Matching uses exact type identity with Is GetType, so a control derived from one of
        ' these types matches none of the branches.
        If CItype Is GetType(TabControl) Then
            Dim CStc As TabControl = DirectCast(controlItem, TabControl)
            ' Iterate through the sub-items:
            For Each clt As TabPage In CStc.TabPages
                For Each CX As System.Windows.Forms.Control In clt.Controls
                    ListControls(CX)
                Next
            Next
        ElseIf CItype Is GetType(GroupBox) Then
            Dim GB As GroupBox = DirectCast(controlItem, GroupBox)
            ' Iterate through the sub-items:
            For Each CX As System.Windows.Forms.Control In GB.Controls
                ListControls(CX)
            Next
        ElseIf CItype Is GetType(Panel) Then
            Dim P As Panel = DirectCast(controlItem, Panel)
            ' Iterate through the sub-items:
            For Each CX As System.Windows.Forms.Control In P.Controls
                ListControls(CX)
            Next
        ElseIf CItype Is GetType(TextBox) Then
            ' Builds one line of source text. For a control named txtX the appended text is
            ' "ControlDictionary.Add(txtX.Name, Sequoia.)" followed by a line break, and the
            ' register name after "Sequoia." is left empty.
            ControlList = ControlList & "ControlDictionary.Add(" & controlItem.Name & _
            ".Name, Sequoia." & ")" & vbCrLf
        ElseIf CItype Is GetType(CheckBox) Then
            ControlList = ControlList & "ControlDictionary.Add(" & controlItem.Name & _
            ".Name, Sequoia." & ")" & vbCrLf
            ' Check boxes also add an event name such as "chkX.CheckedChanged, " to the check box
            ' list, in the form of a Handles clause entry.
            chkCheckedChanged = chkCheckedChanged & controlItem.Name & ".CheckedChanged, " & vbCrLf
        ElseIf CItype Is GetType(NumericUpDown) Then

            ControlList = ControlList & "ControlDictionary.Add(" & controlItem.Name & _
            ".Name, Sequoia." & ")" & vbCrLf
            nudValueChanged = nudValueChanged & controlItem.Name & ".ValueChanged, " & vbCrLf

        ElseIf CItype Is GetType(ComboBox) Then
            ControlList = ControlList & "ControlDictionary.Add(" & controlItem.Name & _
             ".Name, Sequoia." & ")" & vbCrLf
            cboSelectedIndexChanged = cboSelectedIndexChanged & controlItem.Name & ".SelectedIndexChanged, " & vbCrLf

        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the generated text from scratch. It clears ControlList, starts each handler list
    ''' with a comment header line, and then appends a blank line and a comment line with each
    ''' top-level tab page's name before walking that page.
    ''' </summary>
    Private Sub button1_Click(sender As System.Object, e As System.EventArgs)
        ControlList = ""
        cboSelectedIndexChanged = "'***** ComboBox *****" & vbCrLf
        nudValueChanged = "'***** NumericUpDown *****" & vbCrLf
        chkCheckedChanged = "'***** CheckBox *****" & vbCrLf
        For Each tbpTopLevel As TabPage In tbcTopLevel.TabPages
            ControlList = ControlList & vbCrLf
            ControlList = ControlList & "' " & tbpTopLevel.Name & vbCrLf
            ' A blank line is added before each top-level control, so each control's subtree
            ' appears as its own block in ControlList.
            For Each controlItem As Control In tbpTopLevel.Controls
                ControlList = ControlList & vbCrLf
                ListControls(controlItem)
            Next
        Next
    End Sub

#End Region

#Region "'*****Control Arrays*****"

    ''' <summary>
    ''' Fills the indexed control arrays so that other code can reach per-phase controls by number.
    ''' The arrays must already exist with enough slots (eight for loop A per-phase entries, four
    ''' elsewhere), or these assignments fail.
    ''' </summary>
    Private Sub BuildControlArray()
        ' Phase controls numbered 1 to 8 go into indexes 0 to 7, so phase n is at index n - 1.
        chkLoopAPh(0) = chkLoopAPh1
        chkLoopAPh(1) = chkLoopAPh2
        chkLoopAPh(2) = chkLoopAPh3
        chkLoopAPh(3) = chkLoopAPh4
        chkLoopAPh(4) = chkLoopAPh5
        chkLoopAPh(5) = chkLoopAPh6
        chkLoopAPh(6) = chkLoopAPh7
        chkLoopAPh(7) = chkLoopAPh8
        ' Update and TotalPS controls are already numbered from 0, so their suffix equals the
        ' array index.
        chkLoopAUpdate(0) = chkLoopAUpdate0
        chkLoopAUpdate(1) = chkLoopAUpdate1
        chkLoopAUpdate(2) = chkLoopAUpdate2
        chkLoopAUpdate(3) = chkLoopAUpdate3
        txtLoopACalIoffset(0) = txtLoopACalIoffset1
        txtLoopACalIoffset(1) = txtLoopACalIoffset2
        txtLoopACalIoffset(2) = txtLoopACalIoffset3
        txtLoopACalIoffset(3) = txtLoopACalIoffset4
        txtLoopACalIoffset(4) = txtLoopACalIoffset5
        txtLoopACalIoffset(5) = txtLoopACalIoffset6
        txtLoopACalIoffset(6) = txtLoopACalIoffset7
        txtLoopACalIoffset(7) = txtLoopACalIoffset8
        txtLoopACalGain(0) = txtLoopACalGain1
        txtLoopACalGain(1) = txtLoopACalGain2
        txtLoopACalGain(2) = txtLoopACalGain3
        txtLoopACalGain(3) = txtLoopACalGain4
        txtLoopACalGain(4) = txtLoopACalGain5
        txtLoopACalGain(5) = txtLoopACalGain6
        txtLoopACalGain(6) = txtLoopACalGain7
        txtLoopACalGain(7) = txtLoopACalGain8
        lblLoopACalIoffsetUnit(0) = lblLoopACalIoffsetUnit1
        lblLoopACalIoffsetUnit(1) = lblLoopACalIoffsetUnit2
        lblLoopACalIoffsetUnit(2) = lblLoopACalIoffsetUnit3
        lblLoopACalIoffsetUnit(3) = lblLoopACalIoffsetUnit4
        lblLoopACalIoffsetUnit(4) = lblLoopACalIoffsetUnit5
        lblLoopACalIoffsetUnit(5) = lblLoopACalIoffsetUnit6
        lblLoopACalIoffsetUnit(6) = lblLoopACalIoffsetUnit7
        lblLoopACalIoffsetUnit(7) = lblLoopACalIoffsetUnit8
        lblLoopAIOffsetUnit(0) = lblLoopAIoffsetUnit1
        lblLoopAIOffsetUnit(1) = lblLoopAIoffsetUnit2
        lblLoopAIOffsetUnit(2) = lblLoopAIoffsetUnit3
        lblLoopAIOffsetUnit(3) = lblLoopAIoffsetUnit4
        lblLoopAIOffsetUnit(4) = lblLoopAIoffsetUnit5
        lblLoopAIOffsetUnit(5) = lblLoopAIoffsetUnit6
        lblLoopAIOffsetUnit(6) = lblLoopAIoffsetUnit7
        lblLoopAIOffsetUnit(7) = lblLoopAIoffsetUnit8
        txtLoopATotalPS(0) = txtLoopATotalPS0
        txtLoopATotalPS(1) = txtLoopATotalPS1
        txtLoopATotalPS(2) = txtLoopATotalPS2
        txtLoopATotalPS(3) = txtLoopATotalPS3
        nudLoopAIoffset(0) = nudLoopAIOffset1
        nudLoopAIoffset(1) = nudLoopAIOffset2
        nudLoopAIoffset(2) = nudLoopAIOffset3
        nudLoopAIoffset(3) = nudLoopAIOffset4
        nudLoopAIoffset(4) = nudLoopAIOffset5
        nudLoopAIoffset(5) = nudLoopAIOffset6
        nudLoopAIoffset(6) = nudLoopAIOffset7
        nudLoopAIoffset(7) = nudLoopAIOffset8
        nudLoopAGain(0) = nudLoopAGain1
        nudLoopAGain(1) = nudLoopAGain2
        nudLoopAGain(2) = nudLoopAGain3
        nudLoopAGain(3) = nudLoopAGain4
        nudLoopAGain(4) = nudLoopAGain5
        nudLoopAGain(5) = nudLoopAGain6
        nudLoopAGain(6) = nudLoopAGain7
        nudLoopAGain(7) = nudLoopAGain8
        nudLoopATotalPS(0) = nudLoopATotalPS0
        nudLoopATotalPS(1) = nudLoopATotalPS1
        nudLoopATotalPS(2) = nudLoopATotalPS2
        nudLoopATotalPS(3) = nudLoopATotalPS3
        ' Loop B has only four phases, so its per-phase arrays use indexes 0 to 3.
        chkLoopBPh(0) = chkLoopBPh1
        chkLoopBPh(1) = chkLoopBPh2
        chkLoopBPh(2) = chkLoopBPh3
        chkLoopBPh(3) = chkLoopBPh4
        chkLoopBUpdate(0) = chkLoopBUpdate0
        chkLoopBUpdate(1) = chkLoopBUpdate1
        chkLoopBUpdate(2) = chkLoopBUpdate2
        chkLoopBUpdate(3) = chkLoopBUpdate3
        txtLoopBCalIoffset(0) = txtLoopBCalIoffset1
        txtLoopBCalIoffset(1) = txtLoopBCalIoffset2
        txtLoopBCalIoffset(2) = txtLoopBCalIoffset3
        txtLoopBCalIoffset(3) = txtLoopBCalIoffset4
        txtLoopBCalGain(0) = txtLoopBCalGain1
        txtLoopBCalGain(1) = txtLoopBCalGain2
        txtLoopBCalGain(2) = txtLoopBCalGain3
        txtLoopBCalGain(3) = txtLoopBCalGain4
        lblLoopBCalIoffsetUnit(0) = lblLoopBCalIoffsetUnit1
        lblLoopBCalIoffsetUnit(1) = lblLoopBCalIoffsetUnit2
        lblLoopBCalIoffsetUnit(2) = lblLoopBCalIoffsetUnit3
        lblLoopBCalIoffsetUnit(3) = lblLoopBCalIoffsetUnit4
        lblLoopBIoffsetUnit(0) = lblLoopBIoffsetUnit1
        lblLoopBIoffsetUnit(1) = lblLoopBIoffsetUnit2
        lblLoopBIoffsetUnit(2) = lblLoopBIoffsetUnit3
        lblLoopBIoffsetUnit(3) = lblLoopBIoffsetUnit4
        txtLoopBTotalPS(0) = txtLoopBTotalPS0
        txtLoopBTotalPS(1) = txtLoopBTotalPS1
        txtLoopBTotalPS(2) = txtLoopBTotalPS2
        txtLoopBTotalPS(3) = txtLoopBTotalPS3
        nudLoopBIoffset(0) = nudLoopBIoffset1
        nudLoopBIoffset(1) = nudLoopBIoffset2
        nudLoopBIoffset(2) = nudLoopBIoffset3
        nudLoopBIoffset(3) = nudLoopBIoffset4
        nudLoopBGain(0) = nudLoopBGain1
        nudLoopBGain(1) = nudLoopBGain2
        nudLoopBGain(2) = nudLoopBGain3
        nudLoopBGain(3) = nudLoopBGain4
        nudLoopBTotalPS(0) = nudLoopBTotalPS0
        nudLoopBTotalPS(1) = nudLoopBTotalPS1
        nudLoopBTotalPS(2) = nudLoopBTotalPS2
        nudLoopBTotalPS(3) = nudLoopBTotalPS3
    End Sub

#End Region

#Region "'***** Action Items *****"

    ''' <summary>
    ''' Calibrates loop A current sensing, one checked phase at a time. It saves and zeroes the
    ''' autophase, offset, temperature-compensation and gain registers, then reads LP0_IOUT_SLOW for
    ''' each phase, first without a load and then with a user-entered load. From the two readings it
    ''' derives an offset and a gain per phase and shows them, and it always ends by writing the
    ''' saved register values back.
    ''' </summary>
    Private Sub btnLoopACalibrate_Click(sender As System.Object, e As System.EventArgs) Handles btnLoopACalibrate.Click
        Dim i As Integer
        Dim ListOfRegisters As New List(Of RegisterClass)
        Dim lp0_nph_max As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_NPH_MAX)
        Dim lp0_pd_cal_mask As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_PD_CAL_MASK)
        Dim lp0_pd_en_autophase As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_PD_EN_AUTOPHASE)
        Dim lp0_ioffset_ps0 As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_IOFFSET_PS0)
        Dim lp0_ioffset_ps1 As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_IOFFSET_PS1)
        Dim lp0_ioffset_ps2 As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_IOFFSET_PS2)
        Dim lp0_ioffset_ps3 As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_IOFFSET_PS3)
        Dim lp0_dcr_tcomp As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_DCR_TCOMP)
        Dim dr_nl_gain As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.DR_NL_GAIN)
        ' Eight slots each, indexed by phase 0 to lp0_nph_max - 1, holding scaled current
        ' readings.
        Dim loopA_withoutLoad(7) As Single
        Dim loopA_withLoad(7) As Single
        Dim loadValue As Single
        Dim Ios As Single
        Dim gain As Single
        ' Per-phase APC registers. Entry i supplies the current gain value that the computed gain
        ' for phase i is scaled from.
        Dim Receipt_Cal_Gain_Current_sense() As RegisterClass = {SequoiaRegisterModule.Sequoia.CH1_APC, SequoiaRegisterModule.Sequoia.CH2_APC, SequoiaRegisterModule.Sequoia.CH3_APC, SequoiaRegisterModule.Sequoia.CH4_APC, SequoiaRegisterModule.Sequoia.CH5_APC, SequoiaRegisterModule.Sequoia.CH6_APC, SequoiaRegisterModule.Sequoia.CH7_APC, SequoiaRegisterModule.Sequoia.CH8_APC}
        ' The mask value read above is replaced with zero. The register's own value is saved as
        ' the previous mask and written back when the run ends.
        lp0_pd_cal_mask = 0

        ' The orange back color marks a run in progress. A click while it is orange does nothing,
        ' and the run sets it back to white at the end.
        If btnLoopACalibrate.BackColor <> Color.Orange Then
            btnLoopACalibrate.BackColor = Color.Orange
            'Clear Load Values in table
            For i = 0 To lp0_nph_max - 1
                txtLoopACalGain(i).Text = ""
                txtLoopACalIoffset(i).Text = ""
            Next
            'Save Current Register Values
            lp0_pd_cal_mask_previous = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_PD_CAL_MASK)
            lp0_pd_en_autophase_previous = lp0_pd_en_autophase
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_PD_EN_AUTOPHASE, 0)
            ListOfRegisters.Add(SequoiaRegisterModule.Sequoia.LP0_PD_EN_AUTOPHASE)

            ' Called with the list as built so far, which at this point holds only the autophase
            ' entry.
            Action_69_2(ListOfRegisters)
            lp0_ioffset_ps0_previous = lp0_ioffset_ps0
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_IOFFSET_PS0, 0)
            ListOfRegisters.Add(SequoiaRegisterModule.Sequoia.LP0_IOFFSET_PS0)
            lp0_ioffset_ps1_previous = lp0_ioffset_ps1
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_IOFFSET_PS1, 0)
            ListOfRegisters.Add(SequoiaRegisterModule.Sequoia.LP0_IOFFSET_PS1)
            lp0_ioffset_ps2_previous = lp0_ioffset_ps2
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_IOFFSET_PS2, 0)
            ListOfRegisters.Add(SequoiaRegisterModule.Sequoia.LP0_IOFFSET_PS2)
            lp0_ioffset_ps3_previous = lp0_ioffset_ps3
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_IOFFSET_PS3, 0)
            ListOfRegisters.Add(SequoiaRegisterModule.Sequoia.LP0_IOFFSET_PS3)
            lp0_dcr_tcomp_previous = lp0_dcr_tcomp
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_DCR_TCOMP, 0)
            ListOfRegisters.Add(SequoiaRegisterModule.Sequoia.LP0_DCR_TCOMP)
            dr_nl_gain_previous = dr_nl_gain
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.DR_NL_GAIN, 0)
            ListOfRegisters.Add(SequoiaRegisterModule.Sequoia.DR_NL_GAIN)

            ' Sends all the zeroed registers in one list write before any measurement starts.
            UsbCommandModule.WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, ListOfRegisters)

            MsgBox("Please disable the output load")
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_PD_CAL_MASK, lp0_pd_cal_mask)
            For i = 0 To lp0_nph_max - 1
                If chkLoopAPh(i).Checked Then
                    ' Selects one phase at a time: index 0 gives mask 1 and index 3 gives mask 8.
                    ' The mask is written before calibration mode starts.
                    lp0_pd_cal_mask = CInt(2 ^ i)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_PD_CAL_MASK, lp0_pd_cal_mask)
                    UsbCommandModule.WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_PD_CAL_MASK)
                    ' Starts calibration mode, then reads the current. Mode and mask are both
                    ' cleared before the next phase, so each reading covers a single phase.
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_PD_CAL_MODE_START, 1)
                    UsbCommandModule.WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_PD_CAL_MODE_START)
                    UsbCommandModule.ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_IOUT_SLOW)
                    ' The raw reading is converted by UtilityModule.UInt2Int and scaled by 0.0625,
                    ' so a converted value of 80 becomes 5.0.
                    loopA_withoutLoad(i) = UtilityModule.UInt2Int(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_IOUT_SLOW), 15) * 0.0625
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_PD_CAL_MODE_START, 0)
                    UsbCommandModule.WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_PD_CAL_MODE_START)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_PD_CAL_MASK, 0)
                    UsbCommandModule.WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_PD_CAL_MASK)
                End If
            Next
            Dim isValid As Boolean = False
            ' The loop exits on a numeric value of 50 or less. Cancel returns an empty string,
            ' which ends the run and restores the saved settings. Zero and negative values pass
            ' this check; a zero load gives zero offset and zero gain below.
            While isValid = False
                Dim loadvalstr As String = InputBox("Enter external load value (A) - number only", "", "")
                ' Besides restoring the settings, a cancel skips the loaded measurement, the
                ' calculation and the TotalPS reset, so the result boxes stay blank.
                If loadvalstr = "" Then GoTo RestoreSettings
                If IsNumeric(loadvalstr) Then
                    loadValue = CSng(loadvalstr)
                    If loadValue > 50 Then
                        MsgBox("The maximum load is 50A.", MsgBoxStyle.Critical)
                        isValid = False
                    Else
                        isValid = True
                    End If
                Else
                    isValid = False
                End If
            End While

            ' The run waits on this dialog, so the user can apply the load before any readings are
            ' taken.
            MsgBox("External " & loadValue.ToString & "A load applied. Click OK to start.")

            ' At this point lp0_pd_cal_mask holds the bit of the last checked phase from the first
            ' pass, or zero if no phase was checked.
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_PD_CAL_MASK, lp0_pd_cal_mask)
            For i = 0 To lp0_nph_max - 1
                If chkLoopAPh(i).Checked Then
                    lp0_pd_cal_mask = CInt(2 ^ i)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_PD_CAL_MASK, lp0_pd_cal_mask)
                    UsbCommandModule.WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_PD_CAL_MASK)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_PD_CAL_MODE_START, 1)
                    UsbCommandModule.WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_PD_CAL_MODE_START)
                    UsbCommandModule.ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_IOUT_SLOW)
                    loopA_withLoad(i) = UtilityModule.UInt2Int(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_IOUT_SLOW), 15) * 0.0625
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_PD_CAL_MODE_START, 0)
                    UsbCommandModule.WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_PD_CAL_MODE_START)
                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_PD_CAL_MASK, 0)
                    UsbCommandModule.WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_PD_CAL_MASK)
                End If
            Next
            'Calculate Value
            For i = 0 To lp0_nph_max - 1
                If chkLoopAPh(i).Checked Then
                    ' Offset from the two readings. With 0.5 unloaded, 20.5 loaded and a 20 A
                    ' load: 0.5 * 20 / (20.5 - 0.5) = 0.5.
                    Ios = loopA_withoutLoad(i) * loadValue / (loopA_withLoad(i) - loopA_withoutLoad(i))
                    ' Continuing the example with an APC value of 512: 512 * (20 + 0.5) *
                    ' 0.001953125 / 20.5 = 1.0.
                    gain = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Receipt_Cal_Gain_Current_sense(i)) * (loadValue + Ios) * 0.001953125 / loopA_withLoad(i)
                    ' The offset is shown negated, so the example displays -0.500.
                    txtLoopACalIoffset(i).Text = Format(-Ios, "0.000")
                    txtLoopACalGain(i).Text = Format(gain, "0.00000")
                End If
            Next
            ' All four TotalPS boxes are reset, whatever the phase count.
            For i = 0 To 3
                txtLoopATotalPS(i).Text = "0.0"
            Next
RestoreSettings:
            ' A fresh list ensures that the restore writes only the registers added below, not the
            ' ones sent during setup.
            ListOfRegisters = New List(Of RegisterClass)
            MsgBox("Please disable the ouput load")
            ' Puts back the mask value the register held before the run, not the zero used during
            ' measurement.
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_PD_CAL_MASK, lp0_pd_cal_mask_previous)
            ListOfRegisters.Add(SequoiaRegisterModule.Sequoia.LP0_PD_CAL_MASK)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_PD_EN_AUTOPHASE, lp0_pd_en_autophase_previous)
            ListOfRegisters.Add(SequoiaRegisterModule.Sequoia.LP0_PD_EN_AUTOPHASE)
            ' Called with the list holding only the mask and autophase entries, before the offset
            ' registers are added.
            Action_69_3(ListOfRegisters)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_IOFFSET_PS0, lp0_ioffset_ps0_previous)
            ListOfRegisters.Add(SequoiaRegisterModule.Sequoia.LP0_IOFFSET_PS0)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_IOFFSET_PS1, lp0_ioffset_ps1_previous)
            ListOfRegisters.Add(SequoiaRegisterModule.Sequoia.LP0_IOFFSET_PS1)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_IOFFSET_PS2, lp0_ioffset_ps2_previous)
            ListOfRegisters.Add(SequoiaRegisterModule.Sequoia.LP0_IOFFSET_PS2)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_IOFFSET_PS3, lp0_ioffset_ps3_previous)
            ListOfRegisters.Add(SequoiaRegisterModule.Sequoia.LP0_IOFFSET_PS3)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_DCR_TCOMP, lp0_dcr_tcomp_previous)
            ListOfRegisters.Add(SequoiaRegisterModule.Sequoia.LP0_DCR_TCOMP)
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.DR_NL_GAIN, dr_nl_gain_previous)
            ListOfRegisters.Add(SequoiaRegisterModule.Sequoia.DR_NL_GAIN)

            ' One list write returns every saved register to its value from before the run, on
            ' both the completed and the cancelled path.
            UsbCommandModule.WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, ListOfRegisters)

            ' Clears the in-progress marker, so the next click starts a new calibration.
            btnLoopACalibrate.BackColor = Color.White
        End If
    End Sub

#End Region

End Class
