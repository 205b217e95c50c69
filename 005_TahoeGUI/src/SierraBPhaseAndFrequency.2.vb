' Keeps the phase-count, switching-frequency and power-state inputs of two control loops (A and B)
' consistent with each other and flags bad values through SetError. Changing a loop's phase
' maximum refills that loop's frequency combo from SierraBFswList, at position 8 minus the phase
' count. It reads the loop's oversampling-rate register through UsbCommandModule and tries to
' preselect the matching frequency. Power states form a chain for each loop: PS0 up to the phase
' maximum, PS1 up to PS0, PS2 up to PS1, and PS3 bounded according to the operation mode. Several
' handlers act only once formLoaded is set, and most edits put an asterisk on btnWrite to mark
' unsaved changes.
Option Strict On
Imports System.Windows.Forms

Partial Public Class SierraBPhaseAndFrequency
  Inherits System.Windows.Forms.Form

#Region " Global Variables "
#End Region

#Region " PMBus Window "
#End Region

#Region "Action_7_11_Note45"
  ''' <summary>
  ''' Applies the operation mode to the power-state panels and PS3 limits; nothing changes while no
  ''' mode is selected. POL/Telecom hides every power-state panel, PWM-VID shows only the PS3 panels
  ''' under a different label, and any other mode shows all of them.
  ''' </summary>
  Private Sub Action_7_11_Note45()
    If cboOperationMode.SelectedIndex <> -1 Then
      SetError(cboOperationMode, "")
      If cboOperationMode.SelectedItem.ToString = "POL/Telecom" Then
        pnlLoopAPsState.Visible = False
        pnlLoopAPS3.Visible = False
        pnlLoopBPsState.Visible = False
        pnlLoopBPS3.Visible = False

        lblLoopAPS3State.Text = "PS3 State"
        lblLoopBPS3State.Text = "PS3 State"
      ElseIf cboOperationMode.SelectedItem.ToString = "PWM-VID" Then
        pnlLoopAPsState.Visible = False
        pnlLoopAPS3.Visible = True
        pnlLoopBPsState.Visible = False
        pnlLoopBPS3.Visible = True

        lblLoopAPS3State.Text = "PSI/Low Performance mode"
        lblLoopBPS3State.Text = "PSI/Low Performance mode"
      Else
        pnlLoopAPsState.Visible = True
        pnlLoopAPS3.Visible = True
        pnlLoopBPsState.Visible = True
        pnlLoopBPS3.Visible = True

        lblLoopAPS3State.Text = "PS3 State"
        lblLoopBPS3State.Text = "PS3 State"
      End If

      ' Setting a NumericUpDown Maximum below its current Value pulls the Value down to it, which
      ' raises ValueChanged and so reruns the power-state checks. In PWM-VID, PS3 is bounded by
      ' the phase maximum (loop B's combo index equals its phase count); otherwise it is bounded
      ' by PS2.
      If cboOperationMode.SelectedItem.ToString = "PWM-VID" Then
        nudLoopAPS3State.Minimum = 1
        nudLoopAPS3State.Maximum = nudLoopANphMax.Value

        nudLoopBPS3State.Minimum = 0
        nudLoopBPS3State.Maximum = cboLoopBNphMax.SelectedIndex
      Else
        nudLoopAPS3State.Minimum = 1
        nudLoopAPS3State.Maximum = nudLoopAPS2State.Value

        nudLoopBPS3State.Minimum = 0
        nudLoopBPS3State.Maximum = nudLoopBPS2State.Value
      End If
    End If
  End Sub
#End Region

#Region " Loop A "

#Region " Loop A Phase Max "
  ''' <summary>
  ''' Refills loop A's frequency list for the new phase count, keeps the current oscillator setting
  ''' selected where the new list allows it, then checks the phase count against the loop split.
  ''' </summary>
  Private Sub nudLoopANphMax_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopANphMax.ValueChanged
    Dim nud As NumericUpDown = CType(sender, NumericUpDown)
    Dim shortError As String = ""
    Dim fswIndex As Integer

    Try
      ' Does nothing until the form has finished loading and a loop mode is selected, because the
      ' split limits below need the mode text.
      If formLoaded And cboLoopMode.SelectedIndex <> -1 Then
        Dim Nphmax_A As Integer = Convert.ToInt32(nudLoopANphMax.Value)
        ' Read from the device each time, so a preselection reflects the register contents, not
        ' the unsaved form.
        Dim LP0_OSRATE As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, _
                                                                      SelectedDeviceIndex, _
                                                                      SierraB.LP0_OSRATE)

        ' Get the Loop A switching frequency
        If (nudLoopANphMax.Value > 0) And (nudLoopANphMax.Value < 9) Then
          cboLoopAFsw.Items.Clear()

          For Each fswItem In SierraBFswList(8 - Nphmax_A).Values
            cboLoopAFsw.Items.Add(fswItem)
          Next

          Try
            ' Find the loop A fsw that matches the osrate
            Dim Nphmax_B As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, _
                                                                        SelectedDeviceIndex, _
                                                                        SierraB.LP0_NPH_MAX)

            ' The frequency is looked up in the list for the device's current LP0_NPH_MAX, keyed
            ' by the oversampling rate, so it describes what is actually programmed.
            Dim fsw As Integer = SierraBFswList(8 - Nphmax_B)(LP0_OSRATE)
            ' Converts that frequency back to an oscillator key for the new phase count, with CInt
            ' rounding. For example, 4 phases at a looked-up value of 625 gives 50000 / 2500 = 20,
            ' which is then searched among the new list's keys.
            Dim OSC As Integer = CInt(50000 / (nudLoopANphMax.Value * fsw))

            ' The position in Keys equals the combo position only because Keys and Values of the
            ' same collection enumerate in the same order.
            fswIndex = Array.IndexOf(SierraBFswList(8 - Nphmax_A).Keys.ToArray, OSC)

            If fswIndex = -1 Then
              cboLoopAFsw.Text = ""
              shortError = "Select a switching frequency"
            Else
              shortError = ""
            End If
          Catch ex As Exception
            fswIndex = -1
            shortError = "Select a switching frequency"
          End Try
          cboLoopAFsw.SelectedIndex = fswIndex
        Else ' nudLoopANphMax.Value < 1

          ' Outside 1 to 8 the frequency list is left as it was.
          shortError = "Valid phase numbers are 1 - 8"
        End If

        ' A disabled frequency combo never shows an error, even when no frequency matched.
        If cboLoopAFsw.Enabled Then
          SetError(cboLoopAFsw, shortError)
        Else
          SetError(cboLoopAFsw, "")
        End If

        btnWrite.Text = "Write to device*"

        shortError = ""

        ' The loop mode text "A + B" caps loop A at the first number; for example, "6 + 2" allows
        ' at most 6 phases. Unlisted modes raise no phase error.
        Select Case cboLoopMode.SelectedItem.ToString
          Case "8 + 0"
            If nudLoopANphMax.Value <= 8 Then
              ' No error to check
            Else
              shortError = "valid number of phases <= 8"
            End If
          Case "7 + 1"
            If nudLoopANphMax.Value <= 7 Then
              ' No error to check
            Else
              shortError = "valid number of phases <= 7"
            End If
          Case "6 + 2"
            If nudLoopANphMax.Value <= 6 Then
              ' No error to check
            Else
              shortError = "valid number of phases <= 6"
            End If
          Case "5 + 3"
            If nudLoopANphMax.Value <= 5 Then
              ' No error to check
            Else
              shortError = "valid number of phases <= 5"
            End If
          Case "4 + 4", "4 + 1"
            If nudLoopANphMax.Value <= 4 Then
              ' No error to check
            Else
              shortError = "valid number of phases <= 4"
            End If
          Case "3 + 2", "3 + 1"
            If nudLoopANphMax.Value <= 3 Then
              ' No error to check
            Else
              shortError = "valid number of phases <= 3"
            End If

          Case Else
            shortError = ""
        End Select
        SetError(nudLoopANphMax, shortError)


        ' Only these four part numbers have PS3 in PWM-VID tied to the phase count again here;
        ' other parts keep the range set by Action_7_11_Note45.
        If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12283B" Or _
          GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12286B" Or _
          GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12283C" Or _
          GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12286C" Then

          If cboOperationMode.SelectedIndex <> -1 AndAlso cboOperationMode.SelectedItem.ToString = "PWM-VID" Then
            nudLoopAPS3State.Minimum = 1
            nudLoopAPS3State.Maximum = nudLoopANphMax.Value
          End If
        End If

        ' PS0's limit is the phase maximum, so the whole chain must be rechecked after every phase
        ' change.
        CheckLoopAPsSettings()
      End If
    Catch ex As Exception

    End Try
  End Sub
#End Region

#Region " Loop A Power States "
  ''' <summary>
  ''' Each check flags zero as well as a value above the state before it. For example, with phase
  ''' max 6, PS0 6, PS1 4 and PS2 5, only PS2 is flagged, with "Value must be &lt;= 4".
  ''' </summary>
  Private Sub CheckLoopAPsSettings()
    If (nudLoopAPS0State.Value = 0) Or (nudLoopAPS0State.Value > nudLoopANphMax.Value) Then
      SetError(nudLoopAPS0State, "Value must be <= " + nudLoopANphMax.Value.ToString)
    Else
      SetError(nudLoopAPS0State, "")
    End If

    If (nudLoopAPS1State.Value = 0) Or (nudLoopAPS1State.Value > nudLoopAPS0State.Value) Then
      SetError(nudLoopAPS1State, "Value must be <= " + nudLoopAPS0State.Value.ToString)
    Else
      SetError(nudLoopAPS1State, "")
    End If

    If (nudLoopAPS2State.Value = 0) Or (nudLoopAPS2State.Value > nudLoopAPS1State.Value) Then
      SetError(nudLoopAPS2State, "Value must be <= " + nudLoopAPS1State.Value.ToString)
    Else
      SetError(nudLoopAPS2State, "")
    End If

    ' PS3 is checked only while an operation mode is selected; in PWM-VID it is compared with the
    ' phase maximum instead of PS2.
    If cboOperationMode.SelectedIndex <> -1 Then
      If cboOperationMode.SelectedItem.ToString = "PWM-VID" Then
        If (nudLoopAPS3State.Value = 0) Or (nudLoopAPS3State.Value > nudLoopANphMax.Value) Then
          SetError(nudLoopAPS3State, "Value must be <= " + nudLoopANphMax.Value.ToString)
        Else
          SetError(nudLoopAPS3State, "")
        End If
      Else
        If (nudLoopAPS3State.Value = 0) Or (nudLoopAPS3State.Value > nudLoopAPS2State.Value) Then
          SetError(nudLoopAPS3State, "Value must be  <= " + nudLoopAPS2State.Value.ToString)
        Else
          SetError(nudLoopAPS3State, "")
        End If
      End If
    End If
  End Sub
#End Region

#End Region

#Region " Loop B "

#Region " Loop B Phase Max "
  ''' <summary>
  ''' Loop B's phase count is the combo index: index 0 means loop B is off, and -1 means nothing is
  ''' chosen.
  ''' </summary>
  Private Sub cboLoopBNphMax_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopBNphMax.SelectedIndexChanged
    Dim shortError As String = ""
    Dim fswIndex As Integer
    ' This register read happens on every change, before the formLoaded check.
    Dim Nphmax_A As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, _
                                                                SelectedDeviceIndex, _
                                                                SierraB.LP1_NPH_MAX)

    If formLoaded Then
      If cboLoopBNphMax.SelectedIndex > 0 Then
        cboLoopBFsw.Items.Clear()

        Dim Nphmax_B As Integer = cboLoopBNphMax.SelectedIndex
        Dim LP1_OSRATE As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, _
                                                                      SelectedDeviceIndex, _
                                                                      SierraB.LP1_OSRATE)
        fswIndex = -1

        ' The frequency list is only refilled for 1 to 4 phases; higher indexes leave the list
        ' empty and raise no frequency error.
        If (Nphmax_B >= 1) And (Nphmax_B <= 4) Then
          pnlLoopBPsState.Enabled = True

          For Each fswItem In SierraBFswList(8 - Nphmax_B).Values
            cboLoopBFsw.Items.Add(fswItem)
          Next

          Try
            ' Same conversion as loop A: frequency from the device's current LP1 phase count and
            ' oversampling rate, turned into an oscillator key for the new count.
            Dim fsw As Integer = SierraBFswList(8 - Nphmax_A)(LP1_OSRATE)
            Dim OSC As Integer = CInt(50000 / (Nphmax_B * fsw))

            fswIndex = Array.IndexOf(SierraBFswList(8 - Nphmax_B).Keys.ToArray, OSC)

            If fswIndex = -1 Then
              cboLoopBFsw.Text = ""
              shortError = "Select a switching frequency"
            Else
              shortError = ""
            End If
          Catch ex As Exception
            fswIndex = -1
            shortError = "Select a switching frequency"
          End Try

          cboLoopBFsw.SelectedIndex = fswIndex
        End If

        ' Frequency errors show only while loop B is on and its group box is enabled.
        If (cboLoopBNphMax.SelectedIndex > 0) And (grpLoopB.Enabled) Then
          SetError(cboLoopBFsw, shortError)
        Else
          SetError(cboLoopBFsw, "")
        End If
      Else ' If cboLoopBNphMax.SelectedIndex < 1 Then
        ' With loop B off or unset, stale power-state and frequency errors are cleared.
        SetError(nudLoopBPS0State, "")
        SetError(nudLoopBPS1State, "")
        SetError(nudLoopBPS2State, "")
        SetError(nudLoopBPS3State, "")

        SetError(cboLoopBFsw, "")
      End If

      If cboLoopBNphMax.SelectedIndex = -1 Then
        shortError = "Select a phase setting"
        SetError(cboLoopBNphMax, shortError)
      ElseIf cboLoopBNphMax.SelectedIndex = 0 Then ' Loop B disabled
        ' Turning loop B off disables its panels without changing their values.
        pnlLoopBPS3.Enabled = False
        pnlLoopBPsState.Enabled = False
        pnlLoopBFsw.Enabled = False

        SetError(cboLoopBNphMax, "")
      Else ' If cboLoopBNphMax.SelectedIndex > 0 Then ' Loop B enabled
        pnlLoopBPS3.Enabled = True
        pnlLoopBFsw.Enabled = True
        cboLoopBFsw.Enabled = True
        nudLoopBMaxDutyCycle.Enabled = True

        CheckLoopBPsSettings()

        If cboLoopBNphMax.SelectedIndex = 0 Then
          SetError(cboLoopBFsw, "")
        End If
      End If

      If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12283B" Or _
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12286B" Or _
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12283C" Or _
          GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12286C" Then
        If cboOperationMode.SelectedIndex <> -1 Then
          If cboOperationMode.SelectedItem.ToString = "PWM-VID" Then
            ' Unlike loop A, loop B's PS3 in PWM-VID may go down to 0.
            nudLoopBPS3State.Minimum = 0
            nudLoopBPS3State.Maximum = cboLoopBNphMax.SelectedIndex
          End If
        End If
      End If

      btnWrite.Text = "Write to device*"
    End If
  End Sub
#End Region

#Region " Loop B Frequency "
  ''' <summary>
  ''' Shared by both frequency combos; it runs without the formLoaded check. An empty selection
  ''' clears any typed text so that only list values remain.
  ''' </summary>
  Private Sub cboLoopFsw_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopAFsw.SelectedIndexChanged, _
                                                                                        cboLoopBFsw.SelectedIndexChanged
    Dim shortError As String = ""
    Dim cbo As ComboBox = CType(sender, ComboBox)
    Dim cboName As String = cbo.Name

    If cbo.SelectedIndex = -1 Then
      shortError = "Select a switching frequency"

      cbo.Text = ""
    Else
      shortError = ""
    End If

    SetError(cbo, shortError)

    btnWrite.Text = "Write to device*"
  End Sub
#End Region

#Region " General Routines "
  ''' <summary>
  ''' Any of these changes only marks the form as modified; they are not validated here.
  ''' </summary>
  Private Sub nudLoopAMaxDutyCycle_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopAMaxDutyCycle.ValueChanged, _
                                                                                          nudLoopBMaxDutyCycle.ValueChanged, _
                                                                                          chkLoopBUseDoubler.CheckedChanged, _
                                                                                          chkAutoPhaseDetect.CheckedChanged, _
                                                                                          chkLoopAUseDoubler.CheckedChanged
    If formLoaded Then
      btnWrite.Text = "Write to device*"
    End If
  End Sub

  ''' <summary>
  ''' Controls(1) is the NumericUpDown's edit box. If the user leaves it blank, the current Value is
  ''' written back with DecimalPlaces digits; for example, 2 places gives the format "0.00" and 85
  ''' shows as "85.00".
  ''' </summary>
  Private Sub nud_Leave(sender As Object, e As EventArgs) Handles nudLoopAMaxDutyCycle.Leave, _
                                                                  nudLoopBMaxDutyCycle.Leave, _
                                                                  nudLoopANphMax.Leave
    Dim nud As NumericUpDown = CType(sender, NumericUpDown)

    If nud.Controls(1).Text = "" Then
      nud.Controls(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"c))
    End If
  End Sub
#End Region

#Region " Loop B Power States "
  ''' <summary>
  ''' Loop B version of the chain, with the combo index as the phase limit. PS3 has no zero check
  ''' here, which matches its minimum of 0 in PWM-VID.
  ''' </summary>
  Private Sub CheckLoopBPsSettings()
    Dim endIndex As Integer

    endIndex = cboLoopBNphMax.SelectedIndex

    ' With loop B off or unset, all loop B power-state errors are cleared and nothing is checked.
    If cboLoopBNphMax.SelectedIndex > 0 Then
      If (nudLoopBPS0State.Value = 0) Or (nudLoopBPS0State.Value > cboLoopBNphMax.SelectedIndex) Then
        SetError(nudLoopBPS0State, "Value must be <= " + cboLoopBNphMax.SelectedIndex.ToString)
      Else
        SetError(nudLoopBPS0State, "")
      End If

      If (nudLoopBPS1State.Value = 0) Or (nudLoopBPS1State.Value > nudLoopBPS0State.Value) Then
        SetError(nudLoopBPS1State, "Value must be <= " + nudLoopBPS0State.Value.ToString)
      Else
        SetError(nudLoopBPS1State, "")
      End If

      If (nudLoopBPS2State.Value = 0) Or (nudLoopBPS2State.Value > nudLoopBPS1State.Value) Then
        SetError(nudLoopBPS2State, "Value must be <= " + nudLoopBPS1State.Value.ToString)
      Else
        SetError(nudLoopBPS2State, "")
      End If

      If cboOperationMode.SelectedIndex <> -1 Then
        If cboOperationMode.SelectedItem.ToString = "PWM-VID" Then
          If (nudLoopBPS3State.Value > cboLoopBNphMax.SelectedIndex) Then
            SetError(nudLoopBPS3State, "Value must be <= " + cboLoopBNphMax.SelectedIndex.ToString)
          Else
            SetError(nudLoopBPS3State, "")
          End If
        Else
          If (nudLoopBPS3State.Value > nudLoopBPS2State.Value) Then
            SetError(nudLoopBPS3State, "Value must be <= " + nudLoopBPS2State.Value.ToString)
          Else
            SetError(nudLoopBPS3State, "")
          End If
        End If
      End If
    Else
      SetError(nudLoopBPS0State, "")
      SetError(nudLoopBPS1State, "")
      SetError(nudLoopBPS2State, "")
      SetError(nudLoopBPS3State, "")
    End If
  End Sub
#End Region

#Region " General Routines "
  ''' <summary>
  ''' Any loop A power-state change rechecks the whole chain, since each value is the limit of the
  ''' next one.
  ''' </summary>
  Private Sub nudLoopAPowerState_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopAPS3State.ValueChanged, _
                                                                                        nudLoopAPS2State.ValueChanged, _
                                                                                        nudLoopAPS1State.ValueChanged, _
                                                                                        nudLoopAPS0State.ValueChanged

    If formLoaded Then
      CheckLoopAPsSettings()

      btnWrite.Text = "Write to device*"
    End If
  End Sub

  Private Sub nudLoopBPowerState_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopBPS3State.ValueChanged, _
                                                                                          nudLoopBPS2State.ValueChanged, _
                                                                                          nudLoopBPS1State.ValueChanged, _
                                                                                          nudLoopBPS0State.ValueChanged

    ' Skipped while loop B is off (index 0); an unset index of -1 still gets checked.
    If formLoaded And cboLoopBNphMax.SelectedIndex <> 0 Then
      CheckLoopBPsSettings()

      btnWrite.Text = "Write to device*"
    End If
  End Sub
#End Region

#End Region

End Class
