' Reloads every input on this power-state-transition form from the register values held for the
' currently selected group and device. RefreshForm is called with a control and recurses through
' tab controls, group boxes and panels. It then handles each leaf control by its exact type and
' its name. Most controls map through ControlDictionary to one register, decoded as code times
' Delta plus Offset; named cases instead decode packed bit fields, exponent and mantissa timing
' codes, running phase-drop totals and autophase/PFM bit pairs. Every read goes through
' GetRegisterValue with SelectedGroupIndex and SelectedDeviceIndex, so those must point at the
' intended device before the call. Some controls are written by another control's case (the four
' PFM checkboxes together, timing text boxes from their spin boxes, loop B's ignore box from loop
' A's), and the per-phase controls are shown or hidden from each loop's maximum phase count
' register.
Option Explicit On
Imports System.ComponentModel

Partial Public Class SierraBPowerStateTransition

  Inherits System.Windows.Forms.Form

#Region "Methods Used By Temp"
  ''' <summary>
  ''' Reloads the given control, or everything inside it when it is a container, from the selected
  ''' device's registers. The ByRef parameter is only read here, and the recursive calls pass For
  ''' Each loop variables.
  ''' </summary>
  Private Sub RefreshForm(ByRef controlItem As Control)
    Dim IsLoop As Boolean = (controlItem.Name = Me.cboLoopBPS3PFM.Name) Or _
     (controlItem.Name = Me.grpLoopBPOL.Name) Or _
     (controlItem.Name = Me.pnlLoopBPOL.Name)

    ' Exceptions from register reads or name lookups are caught at the end and shown in a message
    ' box. Each recursive call has its own Try, so a failure in one child ends only that child's
    ' refresh and the loop over its siblings carries on.
    Try
#Region "Container"
      ' Cases compare the exact runtime Type for equality. A control of a class derived from one
      ' of these, or of any other type such as a label, matches no case and is left unchanged.
      Select Case controlItem.GetType()
        Case GetType(TabControl)
          Dim refreshItem As TabControl = controlItem

          ' Only the controls on each tab page are passed down, not the TabPage itself, which
          ' would match no case anyway.
          For Each tabPage As TabPage In refreshItem.TabPages
            For Each page As Control In tabPage.Controls
              RefreshForm(page)
            Next
          Next

        Case GetType(GroupBox)
          Dim refreshItem As GroupBox = controlItem
          ' Group boxes and panels recurse the same way, so controls nested to any depth are
          ' reached.
          For Each page As Control In refreshItem.Controls
            RefreshForm(page)
          Next

        Case GetType(Panel)
          Dim refreshItem As Panel = controlItem
          For Each page As Control In refreshItem.Controls
            RefreshForm(page)
          Next

#End Region

#Region "Check Box"
        ' The first two checkbox groups decode four bits of one register by hand; every other
        ' checkbox maps to its own register.
        Case GetType(CheckBox)
          Select Case controlItem.Name
            ' Visiting any one of the four loop A PFM checkboxes sets all four from one register
            ' read, so a full walk of the form repeats this work once per box.
            Case Me.chkLoopAPS0PFM.Name, _
                Me.chkLoopAPS1PFM.Name, _
                Me.chkLoopAPS2PFM.Name, _
                Me.chkLoopAPS3PFM.Name

              Dim registerValue As Integer
              Dim register As RegisterClass

              registerValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PD_EN_PFM)

              ' Bits 3 down to 0 drive PS3 down to PS0: integer division by 8, 4 or 2 moves the
              ' bit to the bottom, and Mod 2 isolates it. A value of 10 (binary 1010) checks PS3
              ' and PS1 and clears PS2 and PS0. Bits above bit 3 are ignored.
              If (registerValue \ 8) Mod 2 = 1 Then Me.chkLoopAPS3PFM.Checked = True Else Me.chkLoopAPS3PFM.Checked = False
              If (registerValue \ 4) Mod 2 = 1 Then Me.chkLoopAPS2PFM.Checked = True Else Me.chkLoopAPS2PFM.Checked = False
              If (registerValue \ 2) Mod 2 = 1 Then Me.chkLoopAPS1PFM.Checked = True Else Me.chkLoopAPS1PFM.Checked = False
              If registerValue Mod 2 = 1 Then Me.chkLoopAPS0PFM.Checked = True Else Me.chkLoopAPS0PFM.Checked = False

            Case Me.chkLoopBPS0PFM.Name, _
               Me.chkLoopBPS1PFM.Name, _
               Me.chkLoopBPS2PFM.Name, _
               Me.chkLoopBPS3PFM.Name

              Dim registerValue As Integer
              Dim register As RegisterClass

              ' Loop B uses the same bit decoding, read from loop B's PFM enable register.
              registerValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_EN_PFM)

              If (registerValue \ 8) Mod 2 = 1 Then Me.chkLoopBPS3PFM.Checked = True Else Me.chkLoopBPS3PFM.Checked = False
              If (registerValue \ 4) Mod 2 = 1 Then Me.chkLoopBPS2PFM.Checked = True Else Me.chkLoopBPS2PFM.Checked = False
              If (registerValue \ 2) Mod 2 = 1 Then Me.chkLoopBPS1PFM.Checked = True Else Me.chkLoopBPS1PFM.Checked = False
              If registerValue Mod 2 = 1 Then Me.chkLoopBPS0PFM.Checked = True Else Me.chkLoopBPS0PFM.Checked = False

            ' Loop A's ignore box is read from its own register and then copied to loop B's box,
            ' so both show the same state after a refresh.
            Case Me.chkLoopAIgnoreSetPS.Name
              Dim register As RegisterClass
              Dim chkBox As CheckBox
              register = ControlDictionary(controlItem.Name)
              chkBox = CType(controlItem, CheckBox)
              chkBox.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register))
              Me.chkLoopBIgnoreSetPS.Checked = chkBox.Checked
            ' Left empty so that visiting loop B's box does not overwrite it; its state comes only
            ' from the loop A case above.
            Case Me.chkLoopBIgnoreSetPS.Name

            ' Default checkbox path: the control name looks up its register, and Int2Bln turns the
            ' register value into the checked state.
            Case Else
              Dim register As RegisterClass
              Dim chkBox As CheckBox
              register = ControlDictionary(controlItem.Name)
              chkBox = CType(controlItem, CheckBox)
              chkBox.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register))
          End Select
#End Region

#Region "Number Up Down"
        ' Spin boxes go through two passes. The first Select sets range, step and value. The
        ' second sets visibility only for the per-phase drop thresholds.
        Case GetType(NumericUpDown)

          Select Case controlItem.Name
            Case Me.nudLoopATonPulseWidth.Name
              Dim nudItem As NumericUpDown = Me.nudLoopATonPulseWidth
              Dim register As RegisterClass
              Dim t_on_pfm As Integer
              Dim t_on_exponent As Integer
              Dim t_on_mantissa As Integer
              register = ControlDictionary(controlItem.Name)
              t_on_pfm = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register)

              ' This spin box holds the raw code from 0 to 27, not a time. The decoded width goes
              ' to the text box beside it, and that text box's own TextBox case does nothing, so
              ' this text stays.
              nudItem.Maximum = 27
              nudItem.Minimum = 0
              nudItem.Increment = 1

              ' The code packs an exponent (code \ 4) and a two-bit mantissa (code Mod 4), and the
              ' width is (6 + mantissa) * 2^exponent * 40. For code 9, the exponent is 2 and the
              ' mantissa is 1, giving 7 * 4 * 40 = 1120. The top code, 27, gives 9 * 64 * 40 =
              ' 23040.
              t_on_exponent = t_on_pfm \ 4
              t_on_mantissa = t_on_pfm Mod 4
              Me.txtLoopATonPulseWidth.Text = ((6 + t_on_mantissa) * (2 ^ t_on_exponent) * 40).ToString
              SetValue(nudItem, t_on_pfm)

            Case Me.nudLoopBTonPulseWidth.Name
              Dim nudItem As NumericUpDown = Me.nudLoopBTonPulseWidth
              Dim register As RegisterClass
              Dim t_on_pfm As Integer
              Dim t_on_exponent As Integer
              Dim t_on_mantissa As Integer
              register = ControlDictionary(controlItem.Name)
              t_on_pfm = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register)

              nudItem.Maximum = 27
              nudItem.Minimum = 0
              nudItem.Increment = 1

              t_on_exponent = t_on_pfm \ 4
              t_on_mantissa = t_on_pfm Mod 4
              ' Loop B uses the same decoding. Code 0 gives 6 * 1 * 40 = 240, the smallest width.
              Me.txtLoopBTonPulseWidth.Text = ((6 + t_on_mantissa) * (2 ^ t_on_exponent) * 40).ToString
              SetValue(nudItem, t_on_pfm)

            Case Me.nudLoopAVdropThresholdExitPFM.Name
              Dim nudItem As NumericUpDown = Me.nudLoopAVdropThresholdExitPFM
              Dim register As RegisterClass
              Dim t_on_pfm As Integer
              register = ControlDictionary(controlItem.Name)
              t_on_pfm = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register)

              ' Range, step and value are scaled by 1000, so the box shows thousandths of the
              ' register's unit. The value is code * Delta * 1000 with no Offset added. With a
              ' Delta of 0.005 and code 12, the box shows 60.
              nudItem.Maximum = register.Max * 1000
              nudItem.Minimum = register.Min * 1000
              nudItem.Increment = register.Delta * 1000

              SetValue(nudItem, t_on_pfm * register.Delta * 1000)

            Case Me.nudLoopAPhaseAddVerrorThreshold.Name
              Dim nudItem As NumericUpDown = Me.nudLoopAPhaseAddVerrorThreshold
              Dim register As RegisterClass
              Dim vdrop_pfm As Integer
              register = ControlDictionary(controlItem.Name)
              vdrop_pfm = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register)

              ' This uses the same thousandths scaling as the exit threshold above, again with no
              ' Offset in the value.
              nudItem.Maximum = register.Max * 1000
              nudItem.Minimum = register.Min * 1000
              nudItem.Increment = register.Delta * 1000

              SetValue(nudItem, vdrop_pfm * register.Delta * 1000)

            Case Me.nudLoopARebalancingTime.Name
              Dim nudItem As NumericUpDown = Me.nudLoopARebalancingTime
              Dim register As RegisterClass
              Dim t_reb_pfm As Integer
              Dim t_reb_divider As Integer
              Dim t_reb_mantissa As Integer
              register = ControlDictionary(controlItem.Name)
              t_reb_pfm = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register)

              ' The spin box keeps the raw code, and the text box beside it gets the decoded time.
              SetValue(nudItem, t_reb_pfm)

              ' Codes 0 to 15 stand for themselves. From 16 up, the code splits into a divider
              ' (code \ 16) and a four-bit mantissa, giving (16 + mantissa) * 2^(divider - 1).
              ' Code 16 gives 16, which follows on from 15. Code 37 has divider 2 and mantissa 5,
              ' giving 21 * 2 = 42.
              If t_reb_pfm < 16 Then
                Me.txtLoopARebalancingTime.Text = t_reb_pfm.ToString
              Else
                t_reb_divider = t_reb_pfm \ 16
                t_reb_mantissa = t_reb_pfm Mod 16
                Me.txtLoopARebalancingTime.Text = ((16 + t_reb_mantissa) * (2 ^ (t_reb_divider - 1))).ToString
              End If

            Case Me.nudLoopADropDelay.Name
              Dim nudItem As NumericUpDown = Me.nudLoopADropDelay
              Dim register As RegisterClass
              Dim t_drop_pfm As Integer
              Dim t_drop_divider As Integer
              Dim t_drop_mantissa As Integer
              register = ControlDictionary(controlItem.Name)
              t_drop_pfm = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register)

              SetValue(nudItem, t_drop_pfm)

              ' Drop delay uses the same piecewise decoding as the rebalancing time. Code 40 has
              ' divider 2 and mantissa 8, giving 24 * 2 = 48.
              If t_drop_pfm < 16 Then
                Me.txtLoopADropDelay.Text = t_drop_pfm.ToString
              Else
                t_drop_divider = t_drop_pfm \ 16
                t_drop_mantissa = t_drop_pfm Mod 16
                Me.txtLoopADropDelay.Text = ((16 + t_drop_mantissa) * (2 ^ (t_drop_divider - 1))).ToString
              End If

            Case Me.nudLoopALoadlineInPFM.Name
              Dim nudItem As NumericUpDown = Me.nudLoopALoadlineInPFM
              ' The PFM loadline has no single register of its own. It combines the loop's digital
              ' KAVP register with the DKAVP_PFM multiplier code, both taken from fixed SierraB
              ' definitions rather than from ControlDictionary.
              Dim registerKAVP_DIG As RegisterClass = SierraB.LP0_KAVP
              Dim KAVP_DIG As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerKAVP_DIG)
              Dim registerDKAVP_PFM As RegisterClass = SierraB.LP0_DKAVP_PFM
              Dim DKAVP_PFM As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerDKAVP_PFM)
              ' The step is one eighth of the decoded KAVP, and the multiplier code plus one
              ' scales it. With a decoded KAVP of 1.6, the step is 0.2, and a DKAVP_PFM code of 3
              ' gives 0.8.
              Dim KAVP_PFM_MIN As Single = (KAVP_DIG * registerKAVP_DIG.Delta + registerKAVP_DIG.Offset) / 8
              Dim KAVP_PFM As Single = KAVP_PFM_MIN * (DKAVP_PFM + 1)

              nudItem = CType(controlItem, NumericUpDown)
              ' Minimum, maximum and increment all follow from the step, so the box offers the
              ' eight multiples from 1 to 8 steps, which matches DKAVP_PFM codes 0 to 7.
              nudItem.Minimum = KAVP_PFM_MIN
              nudItem.Maximum = 8 * KAVP_PFM_MIN
              nudItem.Increment = KAVP_PFM_MIN

              SetValue(nudItem, KAVP_PFM)

            Case Me.nudLoopBVdropThresholdExitPFM.Name
              Dim nudItem As NumericUpDown = Me.nudLoopBVdropThresholdExitPFM
              Dim register As RegisterClass
              Dim t_on_pfm As Integer
              register = ControlDictionary(controlItem.Name)
              t_on_pfm = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register)

              nudItem.Maximum = register.Max * 1000
              nudItem.Minimum = register.Min * 1000
              nudItem.Increment = register.Delta * 1000

              SetValue(nudItem, t_on_pfm * register.Delta * 1000)

            Case Me.nudLoopBPhaseAddVerrorThreshold.Name
              Dim nudItem As NumericUpDown = Me.nudLoopBPhaseAddVerrorThreshold
              Dim register As RegisterClass
              Dim vdrop_pfm As Integer
              register = ControlDictionary(controlItem.Name)
              vdrop_pfm = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register)

              nudItem.Maximum = register.Max * 1000
              nudItem.Minimum = register.Min * 1000
              nudItem.Increment = register.Delta * 1000

              SetValue(nudItem, vdrop_pfm * register.Delta * 1000)

            Case Me.nudLoopBRebalancingTime.Name
              Dim nudItem As NumericUpDown = Me.nudLoopBRebalancingTime
              Dim register As RegisterClass
              Dim t_reb_pfm As Integer
              Dim t_reb_divider As Integer
              Dim t_reb_mantissa As Integer
              register = ControlDictionary(controlItem.Name)
              t_reb_pfm = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register)

              SetValue(nudItem, t_reb_pfm)

              If t_reb_pfm < 16 Then
                Me.txtLoopBRebalancingTime.Text = t_reb_pfm.ToString
              Else
                t_reb_divider = t_reb_pfm \ 16
                t_reb_mantissa = t_reb_pfm Mod 16
                ' Loop B decodes the same way. Each block of 16 codes doubles the step: codes 16
                ' to 31 give 16 to 31, and codes 32 to 47 give 32 to 62 in steps of 2.
                Me.txtLoopBRebalancingTime.Text = ((16 + t_reb_mantissa) * (2 ^ (t_reb_divider - 1))).ToString
              End If


            Case Me.nudLoopBDropDelay.Name
              Dim nudItem As NumericUpDown = Me.nudLoopBDropDelay
              Dim register As RegisterClass
              Dim t_drop_pfm As Integer
              Dim t_drop_divider As Integer
              Dim t_drop_mantissa As Integer
              register = ControlDictionary(controlItem.Name)
              t_drop_pfm = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register)

              SetValue(nudItem, t_drop_pfm)

              If t_drop_pfm < 16 Then
                Me.txtLoopBDropDelay.Text = t_drop_pfm.ToString
              Else
                t_drop_divider = t_drop_pfm \ 16
                t_drop_mantissa = t_drop_pfm Mod 16
                Me.txtLoopBDropDelay.Text = ((16 + t_drop_mantissa) * (2 ^ (t_drop_divider - 1))).ToString
              End If

            Case Me.nudLoopBLoadlineInPFM.Name
              Dim nudItem As NumericUpDown = Me.nudLoopBLoadlineInPFM
              ' Loop B reads its own KAVP and DKAVP_PFM registers and applies the same formula.
              Dim registerKAVP_DIG As RegisterClass = SierraB.LP1_KAVP
              Dim KAVP_DIG As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerKAVP_DIG)
              Dim registerDKAVP_PFM As RegisterClass = SierraB.LP1_DKAVP_PFM
              Dim DKAVP_PFM As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerDKAVP_PFM)
              Dim KAVP_PFM_MIN As Single = (KAVP_DIG * registerKAVP_DIG.Delta + registerKAVP_DIG.Offset) / 8
              Dim KAVP_PFM As Single = KAVP_PFM_MIN * (DKAVP_PFM + 1)

              nudItem = CType(controlItem, NumericUpDown)
              nudItem.Minimum = KAVP_PFM_MIN
              nudItem.Maximum = 8 * KAVP_PFM_MIN
              nudItem.Increment = KAVP_PFM_MIN

              SetValue(nudItem, KAVP_PFM)

            ' Each drop threshold is shown as a running total. The box for dropping to N phases
            ' shows the decoded increments of thresholds 1 through N added together.
            Case Me.nudLoopAPhaseDropTo1Phase.Name, Me.nudLoopAPhaseDropTo2Phase.Name, Me.nudLoopAPhaseDropTo3Phase.Name,
                Me.nudLoopAPhaseDropTo4Phase.Name, Me.nudLoopAPhaseDropTo5Phase.Name, Me.nudLoopAPhaseDropTo6Phase.Name,
                Me.nudLoopAPhaseDropTo7Phase.Name
              Dim nudItem As NumericUpDown = CType(controlItem, NumericUpDown)
              Dim lResAValueList As List(Of NumericUpDown) = New List(Of NumericUpDown) From {nudLoopAPhaseDropTo1Phase,
                                                                                              nudLoopAPhaseDropTo2Phase,
                                                                                              nudLoopAPhaseDropTo3Phase,
                                                                                              nudLoopAPhaseDropTo4Phase,
                                                                                              nudLoopAPhaseDropTo5Phase,
                                                                                              nudLoopAPhaseDropTo6Phase,
                                                                                              nudLoopAPhaseDropTo7Phase}


              ' The control's position in this list, not its name, decides how many increments are
              ' summed, so the list must run in order from 1 phase to 7 phases.
              Dim middleIndex As Integer = lResAValueList.IndexOf(CType(controlItem, NumericUpDown))
              Dim registerValueSum As Integer = 0
              Dim registerValue As Integer = 0
              Dim minumimResValue As Integer = 0
              ' On the final pass, minumimResValue holds the sum before this control's own
              ' increment, and that sum becomes the lower bound. With increments 10, 5 and 8, the
              ' drop-to-3 box shows 23 with a range of 15 to 77.
              For i = 0 To middleIndex
                Dim numericUpDownSegment As NumericUpDown = lResAValueList(i)
                Dim register As RegisterClass = Me.ControlDictionary(numericUpDownSegment.Name)
                Dim currValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register)
                ' Each increment is decoded as code * Delta + Offset and then converted to
                ' Integer, which rounds to the nearest whole number with ties going to the even
                ' one.
                registerValue = CType(currValue * register.Delta + register.Offset, Integer)
                minumimResValue = registerValueSum
                registerValueSum += registerValue
              Next
              nudItem.Minimum = minumimResValue
              ' The range lets only this threshold's own increment move, from 0 to 62 above the
              ' previous threshold.
              nudItem.Maximum = minumimResValue + 62
              SetValue(nudItem, registerValueSum)

              ' AdjustLoopAPhaseAdd runs after each loop A drop threshold is loaded, so it sees
              ' the value just set.
              Me.AdjustLoopAPhaseAdd()

            ' Loop B has only three drop thresholds, with the same running total and the same 0 to
            ' 62 range.
            Case Me.nudLoopBPhaseDropTo1Phase.Name, Me.nudLoopBPhaseDropTo2Phase.Name, Me.nudLoopBPhaseDropTo3Phase.Name
              Dim nudItem As NumericUpDown = CType(controlItem, NumericUpDown)
              Dim lRESB_VALUE_LIST As List(Of NumericUpDown) = New List(Of NumericUpDown) From {nudLoopBPhaseDropTo1Phase,
                                                                                              nudLoopBPhaseDropTo2Phase,
                                                                                              nudLoopBPhaseDropTo3Phase}


              Dim nStart As Integer = lRESB_VALUE_LIST.IndexOf(CType(controlItem, NumericUpDown))
              Dim registerValueSum As Integer = 0
              Dim registerValue As Integer = 0
              Dim minumimResValue As Integer = 0
              For i = 0 To nStart
                Dim numericUpDownSegment As NumericUpDown = lRESB_VALUE_LIST(i)
                Dim register As RegisterClass = Me.ControlDictionary(numericUpDownSegment.Name)
                Dim currValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register)
                registerValue = CType(currValue * register.Delta + register.Offset, Integer)
                minumimResValue = registerValueSum
                registerValueSum += registerValue
              Next
              nudItem.Minimum = minumimResValue
              nudItem.Maximum = minumimResValue + 62
              SetValue(nudItem, registerValueSum)

              Me.AdjustLoopBPhaseAdd()

            ' Default spin box: range and step come straight from the register's Min, Max and
            ' Delta, and the value is the decoded code * Delta + Offset.
            Case Else
              Dim register As RegisterClass
              Dim nudItem As NumericUpDown
              register = ControlDictionary(controlItem.Name)
              nudItem = CType(controlItem, NumericUpDown)
              nudItem.Minimum = register.Min
              nudItem.Maximum = register.Max
              nudItem.Increment = register.Delta
              ' Signed registers pass the raw code and the register's Length through UInt2Int
              ' before scaling; unsigned codes are scaled directly.
              If (register.Signed) Then
                SetValue(nudItem, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register), register.Length) * register.Delta + register.Offset)
              Else
                SetValue(nudItem, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register) * register.Delta + register.Offset)
              End If
          End Select


          ' This pass runs for every spin box, but only the drop-threshold names have cases. The
          ' threshold for dropping to N phases is shown and enabled only when the loop's maximum
          ' phase count is above N. With a maximum of 4, drop-to-1 through drop-to-3 stay visible
          ' and drop-to-4 through drop-to-7 are hidden.
          Select Case controlItem.Name
            Case Me.nudLoopAPhaseDropTo1Phase.Name
              Dim nphMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_NPH_MAX)
              If nphMax <= 1 Then
                lblLoopAPhaseDropTo1Phase.Visible = False
                nudLoopAPhaseDropTo1Phase.Visible = False
                lblLoopAPhaseDropTo1PhaseUnit.Visible = False
                nudLoopAPhaseDropTo1Phase.Enabled = False
                ' A hidden threshold is also disabled and given an empty error text, so it takes
                ' no input while the loop cannot reach that phase count.
                SetError(nudLoopAPhaseDropTo1Phase, "")

              Else
                lblLoopAPhaseDropTo1Phase.Visible = True
                nudLoopAPhaseDropTo1Phase.Visible = True
                lblLoopAPhaseDropTo1PhaseUnit.Visible = True
                nudLoopAPhaseDropTo1Phase.Enabled = True
              End If
            Case Me.nudLoopAPhaseDropTo2Phase.Name
              Dim nphMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_NPH_MAX)
              If nphMax <= 2 Then
                lblLoopAPhaseDropTo2Phase.Visible = False
                nudLoopAPhaseDropTo2Phase.Visible = False
                lblLoopAPhaseDropTo2PhaseUnit.Visible = False
                nudLoopAPhaseDropTo2Phase.Enabled = False
                SetError(nudLoopAPhaseDropTo2Phase, "")
              Else
                lblLoopAPhaseDropTo2Phase.Visible = True
                nudLoopAPhaseDropTo2Phase.Visible = True
                lblLoopAPhaseDropTo2PhaseUnit.Visible = True
                nudLoopAPhaseDropTo2Phase.Enabled = True
              End If
            Case Me.nudLoopAPhaseDropTo3Phase.Name
              Dim nphMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_NPH_MAX)
              If nphMax <= 3 Then
                lblLoopAPhaseDropTo3Phase.Visible = False
                nudLoopAPhaseDropTo3Phase.Visible = False
                lblLoopAPhaseDropTo3PhaseUnit.Visible = False
                nudLoopAPhaseDropTo3Phase.Enabled = False
                SetError(nudLoopAPhaseDropTo3Phase, "")
              Else
                lblLoopAPhaseDropTo3Phase.Visible = True
                nudLoopAPhaseDropTo3Phase.Visible = True
                lblLoopAPhaseDropTo3PhaseUnit.Visible = True
                nudLoopAPhaseDropTo3Phase.Enabled = True
              End If
            Case Me.nudLoopAPhaseDropTo4Phase.Name
              Dim nphMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_NPH_MAX)
              If nphMax <= 4 Then
                lblLoopAPhaseDropTo4Phase.Visible = False
                nudLoopAPhaseDropTo4Phase.Visible = False
                lblLoopAPhaseDropTo4PhaseUnit.Visible = False
                nudLoopAPhaseDropTo4Phase.Enabled = False
                SetError(nudLoopAPhaseDropTo4Phase, "")
              Else
                lblLoopAPhaseDropTo4Phase.Visible = True
                nudLoopAPhaseDropTo4Phase.Visible = True
                lblLoopAPhaseDropTo4PhaseUnit.Visible = True
                nudLoopAPhaseDropTo4Phase.Enabled = True
              End If
            Case Me.nudLoopAPhaseDropTo5Phase.Name
              Dim nphMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_NPH_MAX)
              If nphMax <= 5 Then
                lblLoopAPhaseDropTo5Phase.Visible = False
                nudLoopAPhaseDropTo5Phase.Visible = False
                lblLoopAPhaseDropTo5PhaseUnit.Visible = False
                nudLoopAPhaseDropTo5Phase.Enabled = False
                SetError(nudLoopAPhaseDropTo5Phase, "")
              Else
                lblLoopAPhaseDropTo5Phase.Visible = True
                nudLoopAPhaseDropTo5Phase.Visible = True
                lblLoopAPhaseDropTo5PhaseUnit.Visible = True
                nudLoopAPhaseDropTo5Phase.Enabled = True
              End If
            Case Me.nudLoopAPhaseDropTo6Phase.Name
              Dim nphMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_NPH_MAX)
              If nphMax <= 6 Then
                lblLoopAPhaseDropTo6Phase.Visible = False
                nudLoopAPhaseDropTo6Phase.Visible = False
                lblLoopAPhaseDropTo6PhaseUnit.Visible = False
                nudLoopAPhaseDropTo6Phase.Enabled = False
                SetError(nudLoopAPhaseDropTo6Phase, "")
              Else
                lblLoopAPhaseDropTo6Phase.Visible = True
                nudLoopAPhaseDropTo6Phase.Visible = True
                lblLoopAPhaseDropTo6PhaseUnit.Visible = True
                nudLoopAPhaseDropTo6Phase.Enabled = True
              End If
            Case Me.nudLoopAPhaseDropTo7Phase.Name
              Dim nphMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_NPH_MAX)
              If nphMax <= 7 Then
                lblLoopAPhaseDropTo7Phase.Visible = False
                nudLoopAPhaseDropTo7Phase.Visible = False
                lblLoopAPhaseDropTo7PhaseUnit.Visible = False
                nudLoopAPhaseDropTo7Phase.Enabled = False
                SetError(nudLoopAPhaseDropTo7Phase, "")
              Else
                lblLoopAPhaseDropTo7Phase.Visible = True
                nudLoopAPhaseDropTo7Phase.Visible = True
                lblLoopAPhaseDropTo7PhaseUnit.Visible = True
                nudLoopAPhaseDropTo7Phase.Enabled = True
              End If
            Case Me.nudLoopBPhaseDropTo1Phase.Name
              ' Loop B's three thresholds follow the same rule against loop B's maximum phase
              ' count.
              Dim nphMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX)
              If nphMax <= 1 Then
                lblLoopBPhaseDropTo1Phase.Visible = False
                nudLoopBPhaseDropTo1Phase.Visible = False
                lblLoopBPhaseDropTo1PhaseUnit.Visible = False
                nudLoopBPhaseDropTo1Phase.Enabled = False
                SetError(nudLoopBPhaseDropTo1Phase, "")
              Else
                lblLoopBPhaseDropTo1Phase.Visible = True
                nudLoopBPhaseDropTo1Phase.Visible = True
                lblLoopBPhaseDropTo1PhaseUnit.Visible = True
                nudLoopBPhaseDropTo1Phase.Enabled = True
              End If
            Case Me.nudLoopBPhaseDropTo2Phase.Name
              Dim nphMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX)
              If nphMax <= 2 Then
                lblLoopBPhaseDropTo2Phase.Visible = False
                nudLoopBPhaseDropTo2Phase.Visible = False
                lblLoopBPhaseDropTo2PhaseUnit.Visible = False
                nudLoopBPhaseDropTo2Phase.Enabled = False
                SetError(nudLoopBPhaseDropTo2Phase, "")
              Else
                lblLoopBPhaseDropTo2Phase.Visible = True
                nudLoopBPhaseDropTo2Phase.Visible = True
                lblLoopBPhaseDropTo2PhaseUnit.Visible = True
                nudLoopBPhaseDropTo2Phase.Enabled = True
              End If
            Case Me.nudLoopBPhaseDropTo3Phase.Name
              Dim nphMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX)
              If nphMax <= 3 Then
                lblLoopBPhaseDropTo3Phase.Visible = False
                nudLoopBPhaseDropTo3Phase.Visible = False
                lblLoopBPhaseDropTo3PhaseUnit.Visible = False
                nudLoopBPhaseDropTo3Phase.Enabled = False
                SetError(nudLoopBPhaseDropTo3Phase, "")
              Else
                lblLoopBPhaseDropTo3Phase.Visible = True
                nudLoopBPhaseDropTo3Phase.Visible = True
                lblLoopBPhaseDropTo3PhaseUnit.Visible = True
                nudLoopBPhaseDropTo3Phase.Enabled = True
              End If
          End Select
#End Region

#Region "Combo Box"
        ' Both loops' VR14 enable values are read for every combo box visited, whether or not that
        ' box's case uses them.
        Case GetType(ComboBox)
          Dim isA_SVI2 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VR14_ENABLE)
          Dim isB_SVI2 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VR14_ENABLE)

          Select Case controlItem.Name
            Case Me.cboLoopAPS0AutoPhasing.Name
              Dim BIT_SEL_AUTO As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PD_EN_AUTOPHASE), 4).Substring(3, 1)
              Dim BIT_SEL_PFM As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PD_EN_PFM), 4).Substring(3, 1)
              ' PS0 for loop A is filled whether or not its dropdown or its tab page is shown, as
              ' loop B's is.
              ' Each power state's option comes from one bit of the autophase register and the
              ' same bit of the PFM register. Auto 0 with PFM 0 selects item 0, auto 1 with PFM
              ' 0 selects item 1, and auto 1 with PFM 1 selects item 2. Auto 0 with PFM 1 has no
              ' item and is flagged. The item order in the dropdown must follow this mapping.
              If BIT_SEL_AUTO = 0 And BIT_SEL_PFM = 0 Then
                cboLoopAPS0AutoPhasing.SelectedIndex = 0
              ElseIf BIT_SEL_AUTO = 1 And BIT_SEL_PFM = 0 Then
                cboLoopAPS0AutoPhasing.SelectedIndex = 1
              ElseIf BIT_SEL_AUTO = 1 And BIT_SEL_PFM = 1 Then
                cboLoopAPS0AutoPhasing.SelectedIndex = 2
              Else
                cboLoopAPS0AutoPhasing.SelectedIndex = -1
                SetError(cboLoopAPS0AutoPhasing, "Select a valid item")
              End If

            ' Loop A's PS1 to PS3 dropdowns are refreshed only when loop A's VR14 enable reads 0.
            ' Otherwise the dropdown keeps whatever it held before.
            Case Me.cboLoopAPS1AutoPhasing.Name
              If isA_SVI2 = 0 Then
                ' Character 2 of the four-character string is used for PS1, just as character 3 is
                ' used for PS0 and character 0 for PS3. This lines up with the checkbox cases,
                ' where PS0 is bit 0 and PS3 is bit 3.
                Dim BIT_SEL_AUTO As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PD_EN_AUTOPHASE), 4).Substring(2, 1)
                Dim BIT_SEL_PFM As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PD_EN_PFM), 4).Substring(2, 1)
                ' The one-character strings are compared with 0 and 1 through implicit conversion,
                ' and the mapping to items is the same as for PS0.
                If BIT_SEL_AUTO = 0 And BIT_SEL_PFM = 0 Then
                  cboLoopAPS1AutoPhasing.SelectedIndex = 0
                ElseIf BIT_SEL_AUTO = 1 And BIT_SEL_PFM = 0 Then
                  cboLoopAPS1AutoPhasing.SelectedIndex = 1
                ElseIf BIT_SEL_AUTO = 1 And BIT_SEL_PFM = 1 Then
                  cboLoopAPS1AutoPhasing.SelectedIndex = 2
                Else
                  cboLoopAPS1AutoPhasing.SelectedIndex = -1
                  SetError(cboLoopAPS1AutoPhasing, "Select a valid item")
                End If
              End If

            Case Me.cboLoopAPS2AutoPhasing.Name
              If isA_SVI2 = 0 Then
                Dim BIT_SEL_AUTO As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PD_EN_AUTOPHASE), 4).Substring(1, 1)
                Dim BIT_SEL_PFM As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PD_EN_PFM), 4).Substring(1, 1)
                If BIT_SEL_AUTO = 0 And BIT_SEL_PFM = 0 Then
                  cboLoopAPS2AutoPhasing.SelectedIndex = 0
                ElseIf BIT_SEL_AUTO = 1 And BIT_SEL_PFM = 0 Then
                  cboLoopAPS2AutoPhasing.SelectedIndex = 1
                ElseIf BIT_SEL_AUTO = 1 And BIT_SEL_PFM = 1 Then
                  cboLoopAPS2AutoPhasing.SelectedIndex = 2
                Else
                  cboLoopAPS2AutoPhasing.SelectedIndex = -1
                  SetError(cboLoopAPS2AutoPhasing, "Select a valid item")
                End If
              End If

            Case Me.cboLoopAPS3PFM.Name
              If isA_SVI2 = 0 Then
                Dim BIT_SEL_AUTO As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PD_EN_AUTOPHASE), 4).Substring(0, 1)
                Dim BIT_SEL_PFM As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PD_EN_PFM), 4).Substring(0, 1)
                If BIT_SEL_AUTO = 0 And BIT_SEL_PFM = 0 Then
                  cboLoopAPS3PFM.SelectedIndex = 0
                ElseIf BIT_SEL_AUTO = 1 And BIT_SEL_PFM = 0 Then
                  cboLoopAPS3PFM.SelectedIndex = 1
                ElseIf BIT_SEL_AUTO = 1 And BIT_SEL_PFM = 1 Then
                  cboLoopAPS3PFM.SelectedIndex = 2
                Else
                  cboLoopAPS3PFM.SelectedIndex = -1
                  SetError(cboLoopAPS3PFM, "Select a valid item")
                End If
              End If

            ' Loop B's PS0 and PS3 dropdowns are refreshed regardless of loop B's VR14 enable,
            ' while PS1 and PS2 are guarded by it.
            Case Me.cboLoopBPS0AutoPhasing.Name
              Dim BIT_SEL_AUTO As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_EN_AUTOPHASE), 4).Substring(3, 1)
              Dim BIT_SEL_PFM As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_EN_PFM), 4).Substring(3, 1)
              If BIT_SEL_AUTO = 0 And BIT_SEL_PFM = 0 Then
                cboLoopBPS0AutoPhasing.SelectedIndex = 0
              ElseIf BIT_SEL_AUTO = 1 And BIT_SEL_PFM = 0 Then
                cboLoopBPS0AutoPhasing.SelectedIndex = 1
              ElseIf BIT_SEL_AUTO = 1 And BIT_SEL_PFM = 1 Then
                cboLoopBPS0AutoPhasing.SelectedIndex = 2
              Else
                cboLoopBPS0AutoPhasing.SelectedIndex = -1
                SetError(cboLoopBPS0AutoPhasing, "Select a valid item")
              End If

            Case Me.cboLoopBPS1AutoPhasing.Name
              If isB_SVI2 = 0 Then
                Dim BIT_SEL_AUTO As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_EN_AUTOPHASE), 4).Substring(2, 1)
                Dim BIT_SEL_PFM As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_EN_PFM), 4).Substring(2, 1)
                If BIT_SEL_AUTO = 0 And BIT_SEL_PFM = 0 Then
                  cboLoopBPS1AutoPhasing.SelectedIndex = 0
                ElseIf BIT_SEL_AUTO = 1 And BIT_SEL_PFM = 0 Then
                  cboLoopBPS1AutoPhasing.SelectedIndex = 1
                ElseIf BIT_SEL_AUTO = 1 And BIT_SEL_PFM = 1 Then
                  cboLoopBPS1AutoPhasing.SelectedIndex = 2
                Else
                  cboLoopBPS1AutoPhasing.SelectedIndex = -1
                  SetError(cboLoopBPS1AutoPhasing, "Select a valid item")
                End If
              End If

            Case Me.cboLoopBPS2AutoPhasing.Name
              If isB_SVI2 = 0 Then
                Dim BIT_SEL_AUTO As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_EN_AUTOPHASE), 4).Substring(1, 1)
                Dim BIT_SEL_PFM As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_EN_PFM), 4).Substring(1, 1)
                If BIT_SEL_AUTO = 0 And BIT_SEL_PFM = 0 Then
                  cboLoopBPS2AutoPhasing.SelectedIndex = 0
                ElseIf BIT_SEL_AUTO = 1 And BIT_SEL_PFM = 0 Then
                  cboLoopBPS2AutoPhasing.SelectedIndex = 1
                ElseIf BIT_SEL_AUTO = 1 And BIT_SEL_PFM = 1 Then
                  cboLoopBPS2AutoPhasing.SelectedIndex = 2
                Else
                  cboLoopBPS2AutoPhasing.SelectedIndex = -1
                  SetError(cboLoopBPS2AutoPhasing, "Select a valid item")
                End If
              End If

            ' Unlike loop A's PS3 dropdown, this one is not guarded by the VR14 enable value.
            Case Me.cboLoopBPS3PFM.Name
              Dim BIT_SEL_AUTO As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_EN_AUTOPHASE), 4).Substring(0, 1)
              Dim BIT_SEL_PFM As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_EN_PFM), 4).Substring(0, 1)
              If BIT_SEL_AUTO = 0 And BIT_SEL_PFM = 0 Then
                cboLoopBPS3PFM.SelectedIndex = 0
              ElseIf BIT_SEL_AUTO = 1 And BIT_SEL_PFM = 0 Then
                cboLoopBPS3PFM.SelectedIndex = 1
              ElseIf BIT_SEL_AUTO = 1 And BIT_SEL_PFM = 1 Then
                cboLoopBPS3PFM.SelectedIndex = 2
              Else
                cboLoopBPS3PFM.SelectedIndex = -1
                SetError(cboLoopBPS3PFM, "Select a valid item")
              End If

            ' These four dropdowns have two items, for register values 0 and 2. A value of 1, 3 or
            ' anything else leaves nothing selected and flags the box.
            Case Me.cboLoopAAtrPs1.Name, Me.cboLoopAAtrPs2.Name, Me.cboLoopBAtrPs1.Name, Me.cboLoopBAtrPs2.Name
              Dim valueItem As Integer
              Dim register As RegisterClass = Me.ControlDictionary(controlItem.Name)
              Dim cboItem As ComboBox = CType(controlItem, ComboBox)

              valueItem = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register)

              Select Case valueItem
                Case 0
                  cboItem.SelectedIndex = 0
                Case 2
                  cboItem.SelectedIndex = 1
                Case Else
                  cboItem.SelectedIndex = -1
                  SetError(cboItem, "Select a valid item")
              End Select

            ' Default dropdown: the raw register value is used directly as the item index, so the
            ' item order must match the register's codes.
            Case Else
              Dim register As RegisterClass
              Dim cboItem As ComboBox
              register = ControlDictionary(controlItem.Name)  'Get Control
              cboItem = CType(controlItem, ComboBox)
              ' An index outside the item list makes the SelectedIndex setter throw. That is
              ' caught here, so only this box is cleared and flagged and the rest of the refresh
              ' is not affected.
              Try
                cboItem.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register)
              Catch ex As Exception
                cboItem.SelectedIndex = -1
                SetError(cboItem, "Select a valid item")
              End Try
          End Select

#End Region

#Region "Text Box"

        Case GetType(TextBox)
          Select Case controlItem.Name

            ' Left empty because these text boxes get their decoded times from the matching
            ' spin-box cases.
            Case Me.txtLoopARebalancingTime.Name, Me.txtLoopADropDelay.Name
            Case Me.txtLoopBRebalancingTime.Name, Me.txtLoopBDropDelay.Name
            ' Phase-add text boxes only get their visibility set in these cases, not their text.
            ' Adding to N phases is shown when the loop's maximum phase count is at least N, so a
            ' maximum of 4 shows add-to-2 through add-to-4 and hides add-to-5 through add-to-8.
            Case Me.txtLoopAPhaseAddTo2Phase.Name
              Dim nphMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_NPH_MAX)
              If nphMax <= 1 Then
                lblLoopAPhaseAddTo2Phase.Visible = False
                txtLoopAPhaseAddTo2Phase.Visible = False
                lblLoopAPhaseAddTo2PhaseUnit.Visible = False
              Else
                lblLoopAPhaseAddTo2Phase.Visible = True
                txtLoopAPhaseAddTo2Phase.Visible = True
                lblLoopAPhaseAddTo2PhaseUnit.Visible = True

              End If
            Case Me.txtLoopAPhaseAddTo3Phase.Name
              Dim nphMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_NPH_MAX)
              If nphMax <= 2 Then
                lblLoopAPhaseAddTo3Phase.Visible = False
                txtLoopAPhaseAddTo3Phase.Visible = False
                lblLoopAPhaseAddTo3PhaseUnit.Visible = False
              Else
                lblLoopAPhaseAddTo3Phase.Visible = True
                txtLoopAPhaseAddTo3Phase.Visible = True
                lblLoopAPhaseAddTo3PhaseUnit.Visible = True
              End If
            Case Me.txtLoopAPhaseAddTo4Phase.Name
              Dim nphMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_NPH_MAX)
              If nphMax <= 3 Then
                lblLoopAPhaseAddTo4Phase.Visible = False
                txtLoopAPhaseAddTo4Phase.Visible = False
                lblLoopAPhaseAddTo4PhaseUnit.Visible = False
              Else
                lblLoopAPhaseAddTo4Phase.Visible = True
                txtLoopAPhaseAddTo4Phase.Visible = True
                lblLoopAPhaseAddTo4PhaseUnit.Visible = True
              End If
            Case Me.txtLoopAPhaseAddTo5Phase.Name
              Dim nphMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_NPH_MAX)
              If nphMax <= 4 Then
                lblLoopAPhaseAddTo5Phase.Visible = False
                txtLoopAPhaseAddTo5Phase.Visible = False
                lblLoopAPhaseAddTo5PhaseUnit.Visible = False
              Else
                lblLoopAPhaseAddTo5Phase.Visible = True
                txtLoopAPhaseAddTo5Phase.Visible = True
                lblLoopAPhaseAddTo5PhaseUnit.Visible = True
              End If
            Case Me.txtLoopAPhaseAddTo6Phase.Name
              Dim nphMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_NPH_MAX)
              If nphMax <= 5 Then
                lblLoopAPhaseAddTo6Phase.Visible = False
                txtLoopAPhaseAddTo6Phase.Visible = False
                lblLoopAPhaseAddTo6PhaseUnit.Visible = False
              Else
                lblLoopAPhaseAddTo6Phase.Visible = True
                txtLoopAPhaseAddTo6Phase.Visible = True
                lblLoopAPhaseAddTo6PhaseUnit.Visible = True
              End If
            Case Me.txtLoopAPhaseAddTo7Phase.Name
              Dim nphMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_NPH_MAX)
              If nphMax <= 6 Then
                lblLoopAPhaseAddTo7Phase.Visible = False
                txtLoopAPhaseAddTo7Phase.Visible = False
                lblLoopAPhaseAddTo7PhaseUnit.Visible = False
              Else
                lblLoopAPhaseAddTo7Phase.Visible = True
                txtLoopAPhaseAddTo7Phase.Visible = True
                lblLoopAPhaseAddTo7PhaseUnit.Visible = True
              End If
            Case Me.txtLoopAPhaseAddTo8Phase.Name
              Dim nphMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_NPH_MAX)
              If nphMax <= 7 Then
                lblLoopAPhaseAddTo8Phase.Visible = False
                txtLoopAPhaseAddTo8Phase.Visible = False
                lblLoopAPhaseAddTo8PhaseUnit.Visible = False
              Else
                lblLoopAPhaseAddTo8Phase.Visible = True
                txtLoopAPhaseAddTo8Phase.Visible = True
                lblLoopAPhaseAddTo8PhaseUnit.Visible = True
              End If

            ' Loop B has add-to-2 through add-to-4, checked against loop B's maximum phase count.
            Case Me.txtLoopBPhaseAddTo2Phase.Name
              Dim nphMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX)
              If nphMax <= 1 Then
                lblLoopBPhaseAddTo2Phase.Visible = False
                txtLoopBPhaseAddTo2Phase.Visible = False
                lblLoopBPhaseAddTo2PhaseUnit.Visible = False
              Else
                lblLoopBPhaseAddTo2Phase.Visible = True
                txtLoopBPhaseAddTo2Phase.Visible = True
                lblLoopBPhaseAddTo2PhaseUnit.Visible = True

              End If
            Case Me.txtLoopBPhaseAddTo3Phase.Name
              Dim nphMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX)
              If nphMax <= 2 Then
                lblLoopBPhaseAddTo3Phase.Visible = False
                txtLoopBPhaseAddTo3Phase.Visible = False
                lblLoopBPhaseAddTo3PhaseUnit.Visible = False
              Else
                lblLoopBPhaseAddTo3Phase.Visible = True
                txtLoopBPhaseAddTo3Phase.Visible = True
                lblLoopBPhaseAddTo3PhaseUnit.Visible = True
              End If
            Case Me.txtLoopBPhaseAddTo4Phase.Name
              Dim nphMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX)
              If nphMax <= 3 Then
                lblLoopBPhaseAddTo4Phase.Visible = False
                txtLoopBPhaseAddTo4Phase.Visible = False
                lblLoopBPhaseAddTo4PhaseUnit.Visible = False
              Else
                lblLoopBPhaseAddTo4Phase.Visible = True
                txtLoopBPhaseAddTo4Phase.Visible = True
                lblLoopBPhaseAddTo4PhaseUnit.Visible = True
              End If

            ' Also left empty; the pulse-width text is written by the spin-box cases.
            Case Me.txtLoopATonPulseWidth.Name, Me.txtLoopBTonPulseWidth.Name

            ' Default text box: the register is looked up by the control name, and its value is
            ' decoded the same way as in the default spin-box path.
            Case Else
              Dim register As RegisterClass
              Dim txtItem As TextBox
              Dim value As Single
              register = ControlDictionary(controlItem.Name)  'Get Control
              txtItem = CType(controlItem, TextBox)

              ' As with the spin boxes, only signed registers pass the raw code through UInt2Int.
              ' It then shows two decimals, so a decoded 1.2345 shows as 1.23.
              If (register.Signed) Then
                value = UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register), register.Length) * register.Delta + register.Offset
              Else
                value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register) * register.Delta + register.Offset
              End If
              txtItem.Text = Format(value, "0.00")
          End Select
#End Region
      End Select  'Switch based on control type

    Catch ex As Exception
      ' Shows the full exception text, then lets the method finish, so the button label below is
      ' still set.
      MsgBox(ex.ToString)
    End Try
    ' This runs at the end of every call, including each recursive one, so the write button's
    ' label is reset even when a refresh failed.
    Me.btnWrite.Text = "Write to device"
  End Sub
#End Region

End Class
