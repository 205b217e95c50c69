' Handles user edits on a device-configuration form, where combo boxes, numeric boxes and check
' boxes feed validation, derived read-outs and stored register values. Most handlers check
' FormLoaded first, so that filling the controls during load does not trigger validation or
' register writes. They end by calling UpdateWriteButtonText so the write button reflects the
' pending change. Register values are read and written per SelectedGroupIndex and
' SelectedDeviceIndex through GetRegisterValue and UpdateRegisterValue, and bit fields are edited
' as 8-character strings from Int2Bin that are turned back into numbers with Bin2Int. RefreshPsys
' works the other way: it reads the Psys registers back into the controls and converts raw counts
' into volts, amps and times.
Option Explicit On
Imports System.Text
Partial Public Class SequoiaVR14
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared validation for many combo boxes. A box that is enabled and has no selection gets
    ''' "Select a valid item". A disabled box with no selection is accepted, so its error is
    ''' cleared. After that the write button text and the VID table checks are refreshed.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopAIoutScaling.SelectedIndexChanged, cboLoopAAllCallAddress.SelectedIndexChanged, cboLoopAb1.SelectedIndexChanged, cboLoopAb0.SelectedIndexChanged, _
        cboLoopAProtocolID.SelectedIndexChanged, cboLoopAVoutMax.SelectedIndexChanged, cboLoopAVboot.SelectedIndexChanged, cboLoopASRSlow.SelectedIndexChanged, _
        cboLoopAI2CPowerState.SelectedIndexChanged, cboLoopAI2CSlewRateSlow.SelectedIndexChanged, cboLoopAI2CVoutMax.SelectedIndexChanged, cboLoopANegvrenAct.SelectedIndexChanged, _
        cboLoopBI2CSlewRateSlow.SelectedIndexChanged, cboLoopBI2CVoutMax.SelectedIndexChanged, cboLoopBI2CPowerState.SelectedIndexChanged, cboLoopBLockVid.SelectedIndexChanged, _
        cboLoopBSetVid0v.SelectedIndexChanged, cboLoopBAlertWp7.SelectedIndexChanged, cboLoopBSlewRateWp7.SelectedIndexChanged, cboLoopBAlertWp6.SelectedIndexChanged, _
        cboLoopBSlewRateWp6.SelectedIndexChanged, cboLoopBAlertWp5.SelectedIndexChanged, cboLoopBSlewRateWp5.SelectedIndexChanged, cboLoopBAlertWp4.SelectedIndexChanged, _
        cboLoopBSlewRateWp4.SelectedIndexChanged, cboLoopBAlertWp3.SelectedIndexChanged, cboLoopBSlewRateWp3.SelectedIndexChanged, cboLoopBAlertWp2.SelectedIndexChanged, _
        cboLoopBSlewRateWp2.SelectedIndexChanged, cboLoopBAlertWp1.SelectedIndexChanged, cboLoopBSlewRateWp1.SelectedIndexChanged, cboLoopBAlertWp0.SelectedIndexChanged, _
        cboLoopAPoutSource.SelectedIndexChanged, cboLoopAIoutSource.SelectedIndexChanged, cboLoopAVoutSource.SelectedIndexChanged, cboLoopAPhshedAct.SelectedIndexChanged, _
        cboLoopBPhshedAct.SelectedIndexChanged, cboLoopBNegvrenAct.SelectedIndexChanged, cboPsysResetCondition.SelectedIndexChanged, cboPsysAllCallSelection.SelectedIndexChanged, _
        cboPsysProtocolID.SelectedIndexChanged, cboLoopASetVidFastBehavior.SelectedIndexChanged, cboLoopASetVid0vBehavior.SelectedIndexChanged, cboInputPowerSensorSVIDAddressOpt1.SelectedIndexChanged, _
        cboLoopAPs4VrReady.SelectedIndexChanged, cboLoopAAlertAtVboot.SelectedIndexChanged, cboLoopAVidDacHigh.SelectedIndexChanged, cboLoopAb2.SelectedIndexChanged, _
        cboLoopAb3.SelectedIndexChanged, cboLoopBProtocolID.SelectedIndexChanged, cboLoopBSRSlow.SelectedIndexChanged, cboLoopBIoutScaling.SelectedIndexChanged, _
        cboLoopBSetVidFastBehavior.SelectedIndexChanged, cboLoopBSetVid0vBehavior.SelectedIndexChanged, cboLoopBVboot.SelectedIndexChanged, cboLoopBVoutMax.SelectedIndexChanged, _
        cboLoopBb0.SelectedIndexChanged, cboLoopBb1.SelectedIndexChanged, cboLoopBVoutSource.SelectedIndexChanged, cboLoopBIoutSource.SelectedIndexChanged, _
        cboLoopBPoutSource.SelectedIndexChanged, cboLoopBSlewRateWp0.SelectedIndexChanged, cboInputPowerSensorSVIDAddressOpt3.SelectedIndexChanged, cboInputPowerSensorSVIDAddressOpt2.SelectedIndexChanged, _
        cboLoopAAlertWp0.SelectedIndexChanged, cboLoopASlewRateWp0.SelectedIndexChanged, cboLoopASlewRateWp7.SelectedIndexChanged, cboLoopAAlertWp7.SelectedIndexChanged, _
        cboLoopAAlertWp6.SelectedIndexChanged, cboLoopASlewRateWp6.SelectedIndexChanged, cboLoopASlewRateWp5.SelectedIndexChanged, cboLoopAAlertWp5.SelectedIndexChanged, _
        cboLoopASlewRateWp4.SelectedIndexChanged, cboLoopAAlertWp4.SelectedIndexChanged, cboLoopAAlertWp1.SelectedIndexChanged, cboLoopASlewRateWp1.SelectedIndexChanged, _
        cboLoopAAlertWp2.SelectedIndexChanged, cboLoopASlewRateWp2.SelectedIndexChanged, cboLoopASlewRateWp3.SelectedIndexChanged, cboLoopAAlertWp3.SelectedIndexChanged, _
        cboLoopASRWp7.SelectedIndexChanged, cboLoopASRWp6.SelectedIndexChanged, cboLoopASRWp5.SelectedIndexChanged, cboLoopASRWp4.SelectedIndexChanged, _
        cboLoopASRWp2.SelectedIndexChanged, cboLoopASRWp1.SelectedIndexChanged, cboLoopASRWp3.SelectedIndexChanged, cboLoopASRWp0.SelectedIndexChanged, _
        cboLoopAVRSetAlertWp7.SelectedIndexChanged, cboLoopAVRSetAlertWp6.SelectedIndexChanged, cboLoopAVRSetAlertWp5.SelectedIndexChanged, cboLoopAVRSetAlertWp4.SelectedIndexChanged, _
        cboLoopAVRSetAlertWp2.SelectedIndexChanged, cboLoopAVRSetAlertWp1.SelectedIndexChanged, cboLoopAVRSetAlertWp3.SelectedIndexChanged, cboLoopAVRSetAlertWp0.SelectedIndexChanged, _
        cboLoopBSRWp7.SelectedIndexChanged, cboLoopBSRWp6.SelectedIndexChanged, cboLoopBSRWp5.SelectedIndexChanged, cboLoopBSRWp4.SelectedIndexChanged, _
        cboLoopBSRWp2.SelectedIndexChanged, cboLoopBSRWp1.SelectedIndexChanged, cboLoopBSRWp3.SelectedIndexChanged, cboLoopBSRWp0.SelectedIndexChanged, _
        cboLoopBVRSetAlertWp7.SelectedIndexChanged, cboLoopBVRSetAlertWp6.SelectedIndexChanged, cboLoopBVRSetAlertWp5.SelectedIndexChanged, cboLoopBVRSetAlertWp4.SelectedIndexChanged, _
        cboLoopBVRSetAlertWp2.SelectedIndexChanged, cboLoopBVRSetAlertWp1.SelectedIndexChanged, cboLoopBVRSetAlertWp3.SelectedIndexChanged, cboLoopBVRSetAlertWp0.SelectedIndexChanged
        Dim ctl As ComboBox
        Dim strError As String = ""
        ' While the form is still loading, selection changes come from populating the boxes, so
        ' nothing is validated or marked as pending.
        If (FormLoaded = True) Then
            ctl = DirectCast(sender, ComboBox)
            If (ctl.SelectedIndex = -1 And ctl.Enabled = True) Then
                strError = "Select a valid item"
            Else
                strError = ""
            End If
            ' The error is attached to the box's parent container, not the box itself. An empty
            ' string removes an earlier error from that parent.
            SetError(ctl.Parent, strError)
            UpdateWriteButtonText()
            CheckVIDTableErrors()

        End If
    End Sub

    ''' <summary>
    ''' Unlike the shared handler, this ignores the Enabled state. A valid selection rebuilds the
    ''' address grid through Action_6_4 before visibility is decided.
    ''' </summary>
    Private Sub cboSVIDAddressSetting_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSVIDAddressSetting.SelectedIndexChanged
        Dim ctl As ComboBox
        Dim strError As String = ""
        If (FormLoaded = True) Then
            ctl = DirectCast(sender, ComboBox)
            If (ctl.SelectedIndex = -1) Then
                strError = "Select a valid item"
            Else
                Action_6_4()
                strError = ""
            End If
            ' Only index 0 hides the grid. Any other index, including -1, shows it.
            If (ctl.SelectedIndex = 0) Then
                dgvSvidAddress.Visible = False
            Else
                dgvSvidAddress.Visible = True
            End If
            SetError(ctl.Parent, strError)
            UpdateWriteButtonText()
        End If
    End Sub

    ''' <summary>
    ''' This is not guarded by FormLoaded, so it also runs while the form loads. The loop A helpers
    ''' run first, and then the cross-loop check compares both loops' selections.
    ''' </summary>
    Private Sub cboLoopASvidSupport_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopASvidSupport.SelectedIndexChanged
        Table_60_21()
        Action_60_14()
        Action_60_18()
        CheckSVIDSupport()

        UpdateWriteButtonText()
    End Sub

    ''' <summary>
    ''' Loop B counterpart of the handler above. CheckSVIDSupport runs after loop B's helpers so
    ''' that it sees the new selection.
    ''' </summary>
    Private Sub cboLoopBSvidSupport_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBSvidSupport.SelectedIndexChanged
        Table_60_1_21()
        Action_60_1_14()
        Action_60_1_18()
        CheckSVIDSupport()
        UpdateWriteButtonText()
    End Sub

    Private Sub EnableDisableLoopAWorkPointControls()
        Select Case cboLoopASvidSupport.SelectedIndex
            Case 0  'VR12
            Case 1, 2   'VRHC, VR13
            Case 3  'VR13.HC / VR14
        End Select
    End Sub
    ''' <summary>
    ''' Controls are found by name prefix plus an index from 0 to 7 in the form's own Controls
    ''' collection, which holds only its direct children. Each built name must exist there, or the
    ''' lookup returns Nothing and the cast or Visible access fails.
    ''' </summary>
    Private Sub EnableDisableLoopBWorkPointControls()
        Dim lblPrefix As String = "lblLoopBWp"
        Dim txtPrefix As String = "txtLoopBWp"
        Dim lblUnitsSuffix As String = "lblLoopBUnitsWp"
        Dim lblAlertPrefix As String = "lblLoopBWp0Alert"
        Dim lblSRPrefix As String = "lblLoopBSRWp"
        Dim pnlAlertPrefix As String = "PanelcboLoopBAlertWp"
        Dim cboAlertPrefix As String = "cboLoopBAlertWp"

        ' Every control is made visible first, so the Select below only has to hide. Without this
        ' pass, controls hidden by an earlier selection would stay hidden after switching.
        For i = 0 To 7
            DirectCast(Controls(lblPrefix & i), Label).Visible = True
            DirectCast(Controls(txtPrefix & i), TextBox).Visible = True
            DirectCast(Controls(lblUnitsSuffix & i), Label).Visible = True
            DirectCast(Controls(lblAlertPrefix & i), Label).Visible = True
            DirectCast(Controls(lblSRPrefix & i), Label).Visible = True
            Controls(pnlAlertPrefix & i).Visible = True
            Controls(cboAlertPrefix & i).Visible = True
        Next
        grpLoopBWp.Visible = True
        lblLoopBWpFast.Visible = True
        cboLoopBWpFast.Visible = True
        PanelcboLoopBWpFast.Visible = True
        lblLoopBWPSlow.Visible = True
        cboLoopBWpSlow.Visible = True
        lblLoopBWPDecay.Visible = True
        cboLoopBWpDecay.Visible = True
        lblLoopBWPTable.Visible = True
        cboLoopBWpTable.Visible = True

        ' Index 0 keeps the alert and slew-rate controls and hides the per-point label, text box
        ' and unit rows. Any other index, including -1, hides the alert and slew-rate controls and
        ' the grpLoopBWp group. The fast, slow, decay and table controls stay visible in every
        ' case.
        Select Case cboLoopBSvidSupport.SelectedIndex
            Case 0  'VR12,VR13,VRHC 
                'enable alert, SR Table
                'disable telemetry
                For i = 0 To 7
                    DirectCast(Controls(lblPrefix & i), Label).Visible = False
                    DirectCast(Controls(txtPrefix & i), TextBox).Visible = False
                    DirectCast(Controls(lblUnitsSuffix & i), Label).Visible = False
                Next
            Case Else
                For i = 0 To 7
                    DirectCast(Controls(lblAlertPrefix & i), Label).Visible = False
                    DirectCast(Controls(lblSRPrefix & i), Label).Visible = False
                    Controls(pnlAlertPrefix & i).Visible = False
                    Controls(cboAlertPrefix & i).Visible = False
                Next


                grpLoopBWp.Visible = False

        End Select
    End Sub
    ''' <summary>
    ''' Checks the two loops only when both have a selection; otherwise any existing error is left
    ''' as it is. Index 3 must be chosen on both loops or on neither. For example, A=3 with B=1
    ''' gives the first message, A=0 with B=3 gives the second message quoting A's item, and A=1
    ''' with B=2 clears the error. The error always goes on loop B's parent.
    ''' </summary>
    Private Sub CheckSVIDSupport()
        If ((Not cboLoopASvidSupport.SelectedIndex = -1) And (Not cboLoopBSvidSupport.SelectedIndex = -1)) Then
            If (cboLoopASvidSupport.SelectedIndex = 3 And Not cboLoopBSvidSupport.SelectedIndex = 3) Then
                SetError(cboLoopBSvidSupport.Parent, "Loop B must be set to IMVP9 because Loop A is set to IMVP9.")
            ElseIf (Not cboLoopASvidSupport.SelectedIndex = 3 And cboLoopBSvidSupport.SelectedIndex = 3) Then
                SetError(cboLoopBSvidSupport.Parent, "Loop B must be set to VR13, VR13HC, or VR14 because Loop A is set to " & cboLoopASvidSupport.SelectedItem.ToString & ".")
            Else
                SetError(cboLoopBSvidSupport.Parent, Nothing)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the address grid with 16 rows, one per NoteVector entry. The three vectors are indexed
    ''' by cboSVIDAddressSetting.SelectedIndex from 0 to 12, and entry 0 is never read because index
    ''' 0 leads to empty cells. Settings 1 to 6 wrap with LimitVector, and settings 7 to 12 wrap at
    ''' 15.
    ''' </summary>
    Private Sub Action_6_4()

        Dim SizeVector() As Integer = {0, 1, 1, 2, 1, 1, 2, 1, 2, 4, 1, 2, 4}

        Dim LimitVector() As Integer = {0, 2, 4, 4, 2, 4, 4, 0, 0, 0, 0, 0, 0}

        Dim MultVector() As Integer = {0, 1, 1, 1, 2, 2, 2, 1, 1, 1, 2, 2, 2}
        Dim sLoopAAddr As Integer
        Dim sLoopBAddr As Integer
        Dim i As Integer
        Dim dgRowIndex As Integer
        Dim dgRow As DataGridViewRow

        Dim index As Integer

        Dim NoteVector() As String = {"49.9KΩ", "38.3KΩ", "29.4KΩ", "22.6KΩ",
                                       "17.4KΩ", "13.3KΩ", "10.2KΩ", "7.87KΩ",
                                       "6.04KΩ", "4.64KΩ", "3.57KΩ", "2.67KΩ",
                                       "2KΩ", "1.47KΩ", "1.07KΩ", "680Ω"}
        ' A base index of 14 shows "Disabled" for that loop's column. The formulas below read the
        ' combo boxes again rather than these copies, but the values are the same.
        sLoopAAddr = cboLoopAAddressBase.SelectedIndex
        sLoopBAddr = cboLoopBAddressBase.SelectedIndex

        ' Clearing first keeps repeated calls from stacking rows. Each row's position therefore
        ' equals i, which the alignment line at the end of the loop depends on.
        dgvSvidAddress.Rows.Clear()
        For i = 0 To 15

            dgRowIndex = dgvSvidAddress.Rows.Add()
            dgRow = dgvSvidAddress.Rows(dgRowIndex)
            dgRow.Cells(0).Value = NoteVector(i)

            If sLoopAAddr = 14 Then
                dgRow.Cells(1).Value = "Disabled"
            ElseIf cboSVIDAddressSetting.SelectedIndex >= 1 And cboSVIDAddressSetting.SelectedIndex <= 6 Then
                ' Setting 2 uses size 1, limit 4 and multiplier 1. With base 1 and row i=5 this
                ' gives ((1+5) Mod 4)*1 = 2. Setting 4 (size 1, limit 2, multiplier 2) with base 0
                ' and i=3 gives (3 Mod 2)*2 = 2. If no base is selected (-1), row 0 gives a
                ' negative result, because Mod keeps the dividend's sign.
                index = (((cboLoopAAddressBase.SelectedIndex + ((i) * SizeVector(cboSVIDAddressSetting.SelectedIndex)))) Mod (LimitVector(cboSVIDAddressSetting.SelectedIndex))) * MultVector(cboSVIDAddressSetting.SelectedIndex)
                dgRow.Cells(1).Value = index.ToString
            ElseIf cboSVIDAddressSetting.SelectedIndex >= 7 And cboSVIDAddressSetting.SelectedIndex <= 12 Then
                ' Here the multiplier is applied before the wrap. Setting 9 (size 4, multiplier 1)
                ' with base 2 and i=3 gives (2+12)*1 Mod 15 = 14. Setting 12 (size 4, multiplier
                ' 2) with base 1 and i=2 gives (1+8)*2 = 18 Mod 15 = 3.
                index = (((cboLoopAAddressBase.SelectedIndex + ((i) * SizeVector(cboSVIDAddressSetting.SelectedIndex)))) * MultVector(cboSVIDAddressSetting.SelectedIndex)) Mod 15
                dgRow.Cells(1).Value = index.ToString
            Else
                dgRow.Cells(1).Value = ""
            End If
            If sLoopBAddr = 14 Then
                dgRow.Cells(2).Value = "Disabled"
            ElseIf cboSVIDAddressSetting.SelectedIndex >= 1 And cboSVIDAddressSetting.SelectedIndex <= 6 Then
                ' Same formula as loop A, using loop B's base selection.
                index = (((cboLoopBAddressBase.SelectedIndex + ((i) * SizeVector(cboSVIDAddressSetting.SelectedIndex)))) Mod (LimitVector(cboSVIDAddressSetting.SelectedIndex))) * MultVector(cboSVIDAddressSetting.SelectedIndex)
                dgRow.Cells(2).Value = index.ToString
            ElseIf cboSVIDAddressSetting.SelectedIndex >= 7 And cboSVIDAddressSetting.SelectedIndex <= 12 Then
                index = (((cboLoopBAddressBase.SelectedIndex + ((i) * SizeVector(cboSVIDAddressSetting.SelectedIndex)))) * MultVector(cboSVIDAddressSetting.SelectedIndex)) Mod 15
                dgRow.Cells(2).Value = index.ToString
            Else
                dgRow.Cells(2).Value = ""
            End If
            dgvSvidAddress.Rows(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
    End Sub
    ''' <summary>
    ''' When the user leaves a box with its text cleared, the visible text is restored from the
    ''' current Value. nud.Controls(1) is the child control that holds the edit text. The format
    ''' string has DecimalPlaces zeros after the point; for example, 2 decimal places gives "0.00",
    ''' so 1.5 shows as "1.50".
    ''' </summary>
    Private Sub nud_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAVoutFullScale.Leave, nudLoopATolerance.Leave, nudLoopATempMax.Leave, nudLoopAIccMax.Leave, nudLoopASRFast.Leave, nudLoopAI2CVidOffset.Leave, nudLoopBVoutFullScale.Leave, nudLoopBTolerance.Leave, nudLoopBTempMax.Leave, nudLoopBICCMax.Leave, nudLoopBSRFast.Leave, nudLoopBI2CVIDOffset.Leave, nudPsysMaxPin.Leave, nudPsysCapacity.Leave, nudPsysDeassertion.Leave, nudPsysAssertion.Leave, nudPsysWarning2.Leave, nudPsysWarning1.Leave, nudPsysCritical.Leave, nudPsysIccInMax.Leave
        Dim nud As NumericUpDown
        nud = DirectCast(sender, NumericUpDown)
        If (nud.Controls(1).Text = "") Then
            nud.Controls(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"))
        End If
    End Sub
    ''' <summary>
    ''' Action_60_1_15 runs on every change, even during load, while the write button is updated
    ''' only after load. nudLoopAVoutFullScale and nudLoopAIccMax are not in this list; the first
    ''' has its own handler, so this action does not run for it.
    ''' </summary>
    Private Sub nud_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudLoopATolerance.ValueChanged, nudLoopATempMax.ValueChanged, nudLoopASRFast.ValueChanged, nudLoopAI2CVidOffset.ValueChanged, nudLoopBVoutFullScale.ValueChanged, nudLoopBTolerance.ValueChanged, nudLoopBTempMax.ValueChanged, nudLoopBICCMax.ValueChanged, nudLoopBSRFast.ValueChanged, nudLoopBI2CVIDOffset.ValueChanged, nudPsysMaxPin.ValueChanged, nudPsysCapacity.ValueChanged
        Action_60_1_15()
        If FormLoaded = True Then
            UpdateWriteButtonText()
        End If
    End Sub
    ''' <summary>
    ''' Picks a scale of 1, 2 or 4 so that the stored ICC_IN_MAX value fits in a byte. The same
    ''' scale is then encoded into ICCIN_MAX_SCALE and into the three high-power registers.
    ''' </summary>
    Private Sub nudPsysIccInMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPsysIccInMax.ValueChanged
        Dim intSize As Integer
        Dim intValue As Integer
        Dim ram As List(Of RegisterClass)
        ram = New List(Of RegisterClass)


        ' Convert.ToInt32 rounds a fractional Decimal to the nearest integer, with halves going to
        ' the even neighbour.
        Dim iccInMax As Integer = Convert.ToInt32(nudPsysIccInMax.Value)

        intSize = 1
        ' For example, 200 keeps scale 1 and 300 uses scale 2. 600 uses scale 4 and is stored as
        ' 150. Values above 1020 match no branch, so they keep scale 1 and are stored unscaled.
        If (iccInMax <= 255) Then
            intSize = 1
        ElseIf (iccInMax <= (510)) Then
            intSize = 2
        ElseIf (iccInMax <= (1020)) Then
            intSize = 4
        End If
        ' The division yields a Double that is rounded back to Integer with halves to even. So
        ' 301/2 = 150.5 stores 150, and 303/2 = 151.5 stores 152.
        intValue = iccInMax / intSize
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ICC_IN_MAX, intValue)
        ram.Add(Sequoia.ICC_IN_MAX)

        Dim intTemp As Integer = 0
        Dim strTemp As String
        ' Power Management Registers
        ' ICCIN_MAX_SCALE
        strTemp = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ICCIN_MAX_SCALE), 8)
        Dim sbTemp As New StringBuilder(strTemp)

        ' Characters 6 and 7 of the string encode the scale: scale 1 writes "00", scale 2 writes
        ' "01" and scale 4 writes "10".
        If intSize = 1 Then
            For i As Integer = 0 To strTemp.Length - 1
                If i = 6 Or i = 7 Then
                    sbTemp(i) = "0"
                End If
            Next
        ElseIf intSize = 2 Then
            For i As Integer = 0 To strTemp.Length - 1
                If i = 6 Then
                    sbTemp(i) = "0"
                ElseIf i = 7 Then
                    sbTemp(i) = "1"
                End If
            Next
        ElseIf intSize = 4 Then
            For i As Integer = 0 To strTemp.Length - 1
                If i = 6 Then
                    sbTemp(i) = "1"
                ElseIf i = 7 Then
                    sbTemp(i) = "0"
                End If
            Next
        End If

        strTemp = sbTemp.ToString
        intTemp = Bin2Int(strTemp, False)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ICCIN_MAX_SCALE, intTemp)
        ram.Add(Sequoia.ICCIN_MAX_SCALE)

        Dim LP0_HighPwr_Int As Integer = 0
        Dim LP1_HighPwr_Int As Integer = 0
        Dim LP3_HighPwr_Int As Integer = 0
        Dim LP0_HighPwr_string As String
        Dim LP1_HighPwr_string As String
        Dim LP3_HighPwr_string As String

        ' All three high-power registers are read before any is written, and each gets the same
        ' scale code.
        LP0_HighPwr_string = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_HIGH_PWR), 8)
        Dim LP0_HighPwr_SB As New StringBuilder(LP0_HighPwr_string)
        LP1_HighPwr_string = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_HIGH_PWR), 8)
        Dim LP1_HighPwr_SB As New StringBuilder(LP1_HighPwr_string)
        LP3_HighPwr_string = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_HIGH_PWR), 8)
        Dim LP3_HighPwr_SB As New StringBuilder(LP3_HighPwr_string)

        ' Characters 0 to 2 encode the scale here: scale 1 writes "000", scale 2 writes "001" and
        ' scale 4 writes "010". Characters 3 to 7 of each register are kept.
        If intSize = 1 Then
            For i As Integer = 0 To LP0_HighPwr_string.Length - 1
                If i = 0 Or i = 1 Or i = 2 Then
                    LP0_HighPwr_SB(i) = "0"
                    LP1_HighPwr_SB(i) = "0"
                    LP3_HighPwr_SB(i) = "0"
                End If
            Next
        ElseIf intSize = 2 Then
            For i As Integer = 0 To LP0_HighPwr_string.Length - 1
                If i = 0 Or i = 1 Then
                    LP0_HighPwr_SB(i) = "0"
                    LP1_HighPwr_SB(i) = "0"
                    LP3_HighPwr_SB(i) = "0"
                ElseIf i = 2 Then
                    LP0_HighPwr_SB(i) = "1"
                    LP1_HighPwr_SB(i) = "1"
                    LP3_HighPwr_SB(i) = "1"
                End If
            Next
        ElseIf intSize = 4 Then
            For i As Integer = 0 To LP0_HighPwr_string.Length - 1
                If i = 0 Or i = 2 Then
                    LP0_HighPwr_SB(i) = "0"
                    LP1_HighPwr_SB(i) = "0"
                    LP3_HighPwr_SB(i) = "0"
                ElseIf i = 1 Then
                    LP0_HighPwr_SB(i) = "1"
                    LP1_HighPwr_SB(i) = "1"
                    LP3_HighPwr_SB(i) = "1"
                End If
            Next
        End If

        LP0_HighPwr_string = LP0_HighPwr_SB.ToString
        LP0_HighPwr_Int = Bin2Int(LP0_HighPwr_string, False)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_HIGH_PWR, LP0_HighPwr_Int)
        ram.Add(Sequoia.LP0_HIGH_PWR)

        LP1_HighPwr_string = LP1_HighPwr_SB.ToString
        LP1_HighPwr_Int = Bin2Int(LP1_HighPwr_string, False)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_HIGH_PWR, LP1_HighPwr_Int)
        ram.Add(Sequoia.LP1_HIGH_PWR)

        LP3_HighPwr_string = LP3_HighPwr_SB.ToString
        LP3_HighPwr_Int = Bin2Int(LP3_HighPwr_string, False)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_HIGH_PWR, LP3_HighPwr_Int)
        ram.Add(Sequoia.LP3_HIGH_PWR)

        ' The register updates above run even during load; only the write button text waits for
        ' FormLoaded.
        If FormLoaded = True Then
            UpdateWriteButtonText()
        End If
    End Sub
    ''' <summary>
    ''' Critical, Warning1 and Warning2 all share the post-load Action_65_4 step, followed by the
    ''' write button refresh.
    ''' </summary>
    Private Sub nudPsysCritical_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPsysCritical.ValueChanged
        If FormLoaded = True Then
            Action_65_4()
            UpdateWriteButtonText()
        End If
    End Sub
    Private Sub nudPsysWarning1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPsysWarning1.ValueChanged
        If FormLoaded = True Then
            Action_65_4()
            UpdateWriteButtonText()
        End If
    End Sub

    Private Sub nnudPsysWarning2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPsysWarning2.ValueChanged
        If FormLoaded = True Then
            Action_65_4()
            UpdateWriteButtonText()
        End If
    End Sub
    ''' <summary>
    ''' The box value is treated as a byte: characters 0 to 3 of its binary string are the mantissa
    ''' and characters 4 to 7 the exponent. The displayed value is 2*mantissa*2^exponent. For
    ''' example, the string "00100011" has mantissa 2 and exponent 3, which gives 2*(2*8) = 32.
    ''' </summary>
    Private Sub nudPsysAsssertion_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPsysAssertion.ValueChanged
        If FormLoaded = True Then
            Dim strTemp As String = Int2Bin(Convert.ToInt32(nudPsysAssertion.Value), 8)
            Dim intExp As Integer = Bin2Int(strTemp.Substring(4, 4), False)
            Dim intMant As Integer = Bin2Int(strTemp.Substring(0, 4), False)
            txtPsysAssertion.Text = 2 * (intMant * 2 ^ intExp)
            UpdateWriteButtonText()
        End If
    End Sub
    ''' <summary>
    ''' Same mantissa and exponent decoding as the assertion handler, applied to the deassertion box
    ''' and its text box.
    ''' </summary>
    Private Sub nudPsysdeAsssertion_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPsysDeassertion.ValueChanged
        If FormLoaded = True Then
            Dim strTemp As String = Int2Bin(Convert.ToInt32(nudPsysDeassertion.Value), 8)
            Dim intExp As Integer = Bin2Int(strTemp.Substring(4, 4), False)
            Dim intMant As Integer = Bin2Int(strTemp.Substring(0, 4), False)
            txtPsysDeassertion.Text = 2 * (intMant * 2 ^ intExp)
            UpdateWriteButtonText()
        End If
    End Sub
    ''' <summary>
    ''' This box has its own handler instead of the shared one, so a change here only refreshes the
    ''' write button and does not run Action_60_1_15.
    ''' </summary>
    Private Sub nudLoopAVinFullScale_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAVoutFullScale.ValueChanged
        If FormLoaded = True Then
            Dim nudBox As NumericUpDown = DirectCast(sender, NumericUpDown)
            UpdateWriteButtonText()
        End If
    End Sub

    Private Sub nudPsysVinFullScale_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If FormLoaded = True Then
            UpdateWriteButtonText()
        End If
    End Sub
    ''' <summary>
    ''' Switching the source rebuilds the three thresholds and their unit labels in volts or amps
    ''' through RefreshPsys, then clears any error on the source box's parent.
    ''' </summary>
    Private Sub cboPsysSource_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPsysSource.SelectedIndexChanged
        If FormLoaded = True Then
            RefreshPsys()
            SetError(cboPsysSource.Parent, "")
            UpdateWriteButtonText()
        End If
    End Sub
    Private Sub cboPsysTelemetrySource_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPsysPin.SelectedIndexChanged, cboPsysIin.SelectedIndexChanged, cboPsysVin.SelectedIndexChanged
        If FormLoaded = True Then
            UpdateWriteButtonText()
        End If
    End Sub
    ''' <summary>
    ''' The copy is skipped when nothing is selected, because SelectedItem would then be Nothing.
    ''' Loop B's text box mirrors loop A's chosen item.
    ''' </summary>
    Private Sub cboLoopAIccMaxAlert_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopAIccMaxAlert.SelectedIndexChanged
        If FormLoaded = True Then
            If Not cboLoopAIccMaxAlert.SelectedIndex = -1 Then
                txtLoopBIccMaxAlert.Text = cboLoopAIccMaxAlert.SelectedItem.ToString
                UpdateWriteButtonText()
            End If
        End If
    End Sub
    Private Sub chkLoopATestVbootEnable_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkLoopATestVbootEnable.CheckedChanged, chkLoopBTestVbootEnable.CheckedChanged
        UpdateWriteButtonText()
    End Sub
    ''' <summary>
    ''' Each threshold is a 16-bit value read from a high and low register pair as H*256+L. The CR,
    ''' W1 and W2 pairs go to the Critical, Warning1 and Warning2 boxes, despite the Vin, Iin and
    ''' Pin variable names. Setting these box values raises their ValueChanged handlers, and each
    ''' value must lie within the box's Minimum and Maximum or the assignment throws.
    ''' </summary>
    Private Sub RefreshPsys()
        Dim intSize As Integer
        Dim fltMaxPin As Single
        Dim intVin_H As Integer
        Dim intVin_L As Integer
        Dim intIin_H As Integer
        Dim intIin_L As Integer
        Dim intPin_H As Integer
        Dim intPin_L As Integer
        Dim vin_h As Integer
        Dim vin_l As Integer
        Dim iccInMax As Integer
        Dim psysExp As Integer
        Dim psysMant As Integer
        Dim intTemp As Single

        intVin_H = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_CR_LVL_H)
        intVin_L = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_CR_LVL_L)
        intIin_H = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_W1_LVL_H)
        intIin_L = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_W1_LVL_L)
        intPin_H = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_W2_LVL_H)
        intPin_L = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_W2_LVL_L)
        vin_h = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.VIN_FULLSCALE_H)
        vin_l = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.VIN_FULLSCALE_L)
        iccInMax = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ICC_IN_MAX)
        ' The full-scale value is also a high and low register pair. Volts are then
        ' raw*fullscale/65536; for example, raw 32768 with full scale 1200 shows 600.000.
        fltMaxPin = vin_h * 256 + vin_l

        ' The registers are read on every call, but the controls change only after load.
        If FormLoaded = True Then
            If cboPsysSource.SelectedIndex = 0 Then
                lblCriticalUnit.Text = "V"
                lblWarning1Unit.Text = "V"
                lblWarning2Unit.Text = "V"
                nudPsysCritical.Value = (intVin_H * 256 + intVin_L)
                txtPsysCritical.Text = Format(((Convert.ToSingle(nudPsysCritical.Value)) * (fltMaxPin) / 65536), "0.000")
                nudPsysWarning1.Value = (intIin_H * 256 + intIin_L)
                txtPsysWarning1.Text = Format(((Convert.ToSingle(nudPsysWarning1.Value)) * (fltMaxPin) / 65536), "0.000")
                nudPsysWarning2.Value = (intPin_H * 256 + intPin_L)
                txtPsysWarning2.Text = Format(((Convert.ToSingle(nudPsysWarning2.Value)) * (fltMaxPin) / 65536), "0.000")
            Else
                lblCriticalUnit.Text = "A"
                lblWarning1Unit.Text = "A"
                lblWarning2Unit.Text = "A"
                nudPsysCritical.Value = (intVin_H * 256 + intVin_L)
                txtPsysCritical.Text = Format(((nudPsysCritical.Value * iccInMax) / 65536), "0.000")
                nudPsysWarning1.Value = (intIin_H * 256 + intIin_L)
                txtPsysWarning1.Text = Format(((nudPsysWarning1.Value * iccInMax) / 65536), "0.000")
                nudPsysWarning2.Value = (intPin_H * 256 + intPin_L)
                txtPsysWarning2.Text = Format((nudPsysWarning2.Value * iccInMax) / 65536, "0.000")
            End If

            ' The full scale is multiplied by 0.01 and padded to three integer digits, so 1200
            ' shows "012.00".
            txtBoxMaxSenseVoltage.Text = Format((fltMaxPin * 0.01), "000.00")

            ' Raw register bytes are shown as hex, padded to two digits, so 10 appears as "0A".
            txtPsysExtCapacity.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_VIDOMAX_H_CAPA)).PadLeft(2, "0")
            txtPsysHighPwr.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_HIGH_PWR)).PadLeft(2, "0")
            txtPsysExpAccuracy.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_EXP_ACCURACY)).PadLeft(2, "0")
            txtPsysPwrStateSup.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PWRSTATE_SUP)).PadLeft(2, "0")
            intTemp = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_WARN1_CNT)

            txtPsysCounter1Hex.Text = Hex(intTemp).PadLeft(2, "0")

            ' convert to real unit
            Dim intTemp1 As Single
            Dim binTemp As String
            binTemp = Int2Bin(intTemp, 8)
            psysExp = Bin2Int(binTemp.Substring(4, 4), False)
            psysMant = Bin2Int(binTemp.Substring(0, 4), False)

            ' The counters use the same mantissa and exponent split, plus a half step of
            ' 2^(exponent-1). The string "00110010" gives mantissa 3 and exponent 2, so 2*(3*4+2)
            ' = 28. With exponent 0 and mantissa 1 the half step is 0.5, which gives 3.
            txtPsysCounter1.Text = 2 * (psysMant * 2 ^ psysExp + 2 ^ (psysExp - 1))

            intTemp1 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_WARN2_CNT)

            txtPsysCounter2Hex.Text = Hex(intTemp1).PadLeft(2, "0")

            ' convert to real unit
            Dim bin2Temp As String
            bin2Temp = Int2Bin(intTemp1, 8)
            psysExp = Bin2Int(bin2Temp.Substring(4, 4), False)
            psysMant = Bin2Int(bin2Temp.Substring(0, 4), False)

            ' Second counter, decoded the same way from its own register.
            txtPsysCounter2.Text = 2 * (psysMant * 2 ^ psysExp + 2 ^ (psysExp - 1))

            Dim strTemp As String
            intTemp = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYSC_DBC_SET)
            ' The value SetValue returns is passed to SetWarning. The displayed time is then
            ' computed from the box's Value rather than from the raw register byte.
            SetWarning(nudPsysAssertion, SetValue(nudPsysAssertion, intTemp))
            strTemp = Int2Bin(Convert.ToInt32(nudPsysAssertion.Value), 8)
            psysExp = Bin2Int(strTemp.Substring(4, 4), False)
            psysMant = Bin2Int(strTemp.Substring(0, 4), False)
            txtPsysAssertion.Text = 2 * (psysMant * 2 ^ psysExp)

            intTemp = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYSC_DBC_CLR)
            ' Deassertion follows the assertion steps, using the clear debounce register and its
            ' own box and text box.
            SetWarning(nudPsysDeassertion, SetValue(nudPsysDeassertion, intTemp))
            strTemp = Int2Bin(Convert.ToInt32(nudPsysDeassertion.Value), 8)
            psysExp = Bin2Int(strTemp.Substring(4, 4), False)
            psysMant = Bin2Int(strTemp.Substring(0, 4), False)
            txtPsysDeassertion.Text = 2 * (psysMant * 2 ^ psysExp)
        End If
    End Sub
End Class
