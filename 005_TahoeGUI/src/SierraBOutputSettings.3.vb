' Loads device register values into the form's controls and sends the registers edited on the form
' back to the device. RefreshForm walks the control tree recursively and picks its branch by each
' control's exact type. It looks up each control's register through ControlDictionary by control
' name and reads it with GetRegisterValue for the shared SelectedGroupIndex and
' SelectedDeviceIndex. The total-threshold text boxes read the current Value of the per-phase
' NumericUpDown controls, so they show whatever those controls hold when the text box is visited.
' UpdateRegisters collects registers from the top-level tabs, writes them, reads them back, and
' reports the outcome on the write button's error provider.
Partial Public Class SierraBOutputSettings
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Recurses into containers and fills leaf controls. Types are compared with Is GetType, so a
  ''' control of a derived class matches no branch and is left alone. Each call has its own Try, so
  ''' an exception in one child is reported in a message box and the parent carries on with the next
  ''' sibling.
  ''' </summary>
  Private Sub RefreshForm(ByRef controlItem As Control)
    Try
      Dim ctlType As System.Type
      ctlType = controlItem.GetType()

      ' Visits the controls on every tab page, whether or not that page is showing.
      If ctlType Is GetType(TabControl) Then
        Dim t As TabControl = controlItem
        For Each tab As TabPage In t.TabPages
          For Each childControl As Control In tab.Controls
            RefreshForm(childControl)
          Next
        Next
      ElseIf ctlType Is GetType(GroupBox) Then
        Dim grp As GroupBox = controlItem
        If Not (grp.Name = "grpLoopASlewRate" And Not Me.grpLoopASlewRate.Visible) Or Not (grp.Name = "grpLoopbSlewRate" And Not Me.grpLoopBSlewRate.Visible) Then
          For Each childControl As Control In grp.Controls
            RefreshForm(childControl)
          Next
        End If
      ElseIf ctlType Is GetType(Panel) Then
        Dim t As Panel = controlItem
        For Each childControl As Control In t.Controls
          RefreshForm(childControl)
        Next
      ElseIf ctlType Is GetType(CheckBox) Then
        Dim chkItem As CheckBox = controlItem
        Select Case controlItem.Name
          ' Only these named check boxes are loaded from registers. Any other CheckBox keeps its
          ' current state.
          Case chkLoopAFixedOovpThr.Name, chkLoopATrackingOovpThr.Name, chkLoopAFixedOuvpThr.Name, chkLoopATrackingOuvpThr.Name _
          , chkLoopBFixedOovpThr.Name, chkLoopBTrackingOovpThr.Name, chkLoopBFixedOuvpThr.Name, chkLoopBTrackingOuvpThr.Name _
          , chkLoopANclThr.Name, chkLoopBNclThr.Name
            Dim objRegister = ControlDictionary(controlItem.Name)
            ' Int2Bln turns the register's integer value into the Checked state.
            chkItem.Checked = UtilityModule.Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, objRegister))
        End Select

      ElseIf ctlType Is GetType(NumericUpDown) Then
        ' The lookup comes before the Select, so every NumericUpDown reached here needs an entry
        ' in ControlDictionary. A name with no entry fails here and is reported by the outer
        ' Catch.
        Dim objRegister = ControlDictionary(controlItem.Name)
        Dim ctlNumericUpDown As NumericUpDown = controlItem
        ' Sets the default step. Several cases below set it again or set range limits.
        ctlNumericUpDown.Increment = objRegister.Delta
        Select Case controlItem.Name
          Case nudLoopALoadlineSlope.Name, nudLoopBLoadlineSlope.Name
            ' The upper limit of the loadline slope depends on SVI2_ENABLE_CFG. A value of 1 caps
            ' it at 4.0039, and any other value caps it at 19.99. The minimum is 0 either way.
            Dim svi2EnCFG = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SVI2_ENABLE_CFG)
            ctlNumericUpDown.Minimum = 0
            If svi2EnCFG = 1 Then 'SVI3
              ctlNumericUpDown.Maximum = 4.0039
            Else 'SVI2
              ctlNumericUpDown.Maximum = 19.99
            End If
            ctlNumericUpDown.Increment = objRegister.Delta

            ' Display value is raw × Delta + Offset. Signed registers first pass through UInt2Int
            ' with the register Length. Example, unsigned: raw 20, Delta 0.5, Offset 0 gives 10.
            If objRegister.Signed Then
              SetValue(ctlNumericUpDown, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, objRegister), objRegister.Length) * objRegister.Delta + objRegister.Offset)
            Else
              SetValue(ctlNumericUpDown, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, objRegister) * objRegister.Delta + objRegister.Offset)
            End If
          ' Offset and VID code controls only get a maximum of 255 here. Their value is not loaded
          ' in this branch.
          Case nudLoopAOffset.Name, nudLoopAVidCode.Name, nudLoopBOffset.Name, nudLoopBVidCode.Name 'VID Code
            ctlNumericUpDown.Maximum = 255
          ' The per-phase OCP and warning thresholds get no limits or value here. The
          ' total-threshold text boxes later multiply whatever Value these controls hold.
          Case nudLoopAInstOcpThr.Name, nudLoopAAvgOcpThr.Name, nudLoopAOcWarningThr.Name, nudLoopBInstOcpThr.Name, nudLoopBAvgOcpThr.Name, nudLoopBOcWarningThr.Name

          ' The NCL threshold is shown negated and without Offset. Example: raw 10 with Delta 2 is
          ' displayed as -20. Min and Max come from the register entry.
          Case nudLoopANclThreshold.Name
            ctlNumericUpDown.Minimum = objRegister.Min
            ctlNumericUpDown.Maximum = objRegister.Max
            ctlNumericUpDown.Increment = objRegister.Delta
            objRegister = ControlDictionary(controlItem.Name)
            SetValue(ctlNumericUpDown, -GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, objRegister) * objRegister.Delta)

          ' Same negated scaling as loop A, using loop B's own register entry.
          Case nudLoopBNclThreshold.Name
            ctlNumericUpDown.Minimum = objRegister.Min
            ctlNumericUpDown.Maximum = objRegister.Max
            ctlNumericUpDown.Increment = objRegister.Delta
            objRegister = ControlDictionary(controlItem.Name)
            SetValue(ctlNumericUpDown, -GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, objRegister) * objRegister.Delta)

          ' Fast slew rate is capped at 55, and no minimum is set in this branch. The result of
          ' SetValue is passed to SetWarning so the control can be flagged.
          Case nudLoopAFastSR.Name, nudLoopBFastSR.Name
            ctlNumericUpDown.Maximum = 55
            SetWarning(ctlNumericUpDown, SetValue(ctlNumericUpDown, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, objRegister) * objRegister.Delta + objRegister.Offset))
          ' Any other NumericUpDown takes its Min, Max and Delta from its register entry. It uses
          ' the same raw × Delta + Offset scaling as above.
          Case Else
            ctlNumericUpDown.Minimum = objRegister.Min
            ctlNumericUpDown.Maximum = objRegister.Max
            ctlNumericUpDown.Increment = objRegister.Delta
            If objRegister.Signed Then
              SetValue(ctlNumericUpDown, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, objRegister), objRegister.Length) * objRegister.Delta + objRegister.Offset)
            Else
              SetValue(ctlNumericUpDown, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, objRegister) * objRegister.Delta + objRegister.Offset)
            End If
        End Select
      ElseIf ctlType Is GetType(ComboBox) Then
        Dim objRegister As RegisterClass
        Dim objComboBox As ComboBox
        ' Both 16-bit masks are read for every ComboBox visited, even for cases that never use
        ' them.
        Dim pre_shtdwn_reg = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SHUTDOWN_MASK_15_0)
        Dim hic_shtdwn_reg = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.HICCUP_SHUTDOWN_MASK_15_0)

        ' Each response combo decodes one bit from the shutdown mask and the same bit from the
        ' hiccup mask using (value \ 2^n) Mod 2. A shutdown bit of 0 gives index 0. A shutdown bit
        ' of 1 with a hiccup bit of 0 gives index 2. Both bits at 1 give index 1.
        Select Case controlItem.Name
          ' The item list is rebuilt on every refresh, in the order of the register value. Value 0
          ' selects "Disable PCC" and value 7 selects "31 fsw cycles".
          Case cboLoopAAssertionFilter.Name
            cboLoopAAssertionFilter.Items.Clear()
            cboLoopAAssertionFilter.Items.Add("Disable PCC")
            cboLoopAAssertionFilter.Items.Add("Bypass")
            cboLoopAAssertionFilter.Items.Add("1 fsw cycle")
            cboLoopAAssertionFilter.Items.Add("2 fsw cycles")
            cboLoopAAssertionFilter.Items.Add("3 fsw cycles")
            cboLoopAAssertionFilter.Items.Add("7 fsw cycles")
            cboLoopAAssertionFilter.Items.Add("15 fsw cycles")
            cboLoopAAssertionFilter.Items.Add("31 fsw cycles")

            Try
              objRegister = ControlDictionary(controlItem.Name)
              ' A register value outside 0 to 7 makes the SelectedIndex assignment throw, which
              ' sends control to the Catch below.
              cboLoopAAssertionFilter.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, objRegister)
            Catch ex As Exception
              ' Clears the selection and puts the error mark on the combo's parent container. The
              ' mark is shown only while the combo is enabled.
              cboLoopAAssertionFilter.SelectedIndex = -1
              If cboLoopAAssertionFilter.Enabled Then
                SetError(cboLoopAAssertionFilter.Parent, "Select a valid item")
              Else
                SetError(cboLoopAAssertionFilter.Parent, "")
              End If
            End Try

          ' Same eight items and error handling as loop A, using loop B's register.
          Case cboLoopBAssertionFilter.Name
            cboLoopBAssertionFilter.Items.Clear()
            cboLoopBAssertionFilter.Items.Add("Disable PCC")
            cboLoopBAssertionFilter.Items.Add("Bypass")
            cboLoopBAssertionFilter.Items.Add("1 fsw cycle")
            cboLoopBAssertionFilter.Items.Add("2 fsw cycles")
            cboLoopBAssertionFilter.Items.Add("3 fsw cycles")
            cboLoopBAssertionFilter.Items.Add("7 fsw cycles")
            cboLoopBAssertionFilter.Items.Add("15 fsw cycles")
            cboLoopBAssertionFilter.Items.Add("31 fsw cycles")

            Try
              objRegister = ControlDictionary(controlItem.Name)
              cboLoopBAssertionFilter.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, objRegister)
            Catch ex As Exception
              cboLoopBAssertionFilter.SelectedIndex = -1
              If cboLoopBAssertionFilter.Enabled Then
                SetError(cboLoopBAssertionFilter.Parent, "Select a valid item")
              Else
                SetError(cboLoopBAssertionFilter.Parent, "")
              End If
            End Try


          ' VID table combos are not loaded in this method.
          Case cboLoopAVidTable.Name, cboLoopBVidTable.Name
          Case cboLoopAOovpResponse.Name
            ' Bit 7 (weight 128). Example: a mask of 384 gives 384 \ 128 = 3, and 3 Mod 2 = 1.
            pre_shtdwn_reg = (pre_shtdwn_reg \ 128) Mod 2
            hic_shtdwn_reg = (hic_shtdwn_reg \ 128) Mod 2
            If pre_shtdwn_reg = 0 Then
              cboLoopAOovpResponse.SelectedIndex = 0 ' set it to disable
            ElseIf hic_shtdwn_reg = 0 Then
              cboLoopAOovpResponse.SelectedIndex = 2 ' set it to platform mode
            Else
              cboLoopAOovpResponse.SelectedIndex = 1
            End If

          Case cboLoopAOuvpResponse.Name
            ' Bit 8 (weight 256) of both masks.
            pre_shtdwn_reg = (pre_shtdwn_reg \ 256) Mod 2
            hic_shtdwn_reg = (hic_shtdwn_reg \ 256) Mod 2

            If pre_shtdwn_reg = 0 Then
              cboLoopAOuvpResponse.SelectedIndex = 0 ' set it to disable
            ElseIf hic_shtdwn_reg = 0 Then
              cboLoopAOuvpResponse.SelectedIndex = 2 ' set it to platform mode
            Else
              cboLoopAOuvpResponse.SelectedIndex = 1
            End If

          Case cboLoopAHssResponse.Name
            ' Bit 11 (weight 2048) of both masks.
            pre_shtdwn_reg = (pre_shtdwn_reg \ 2048) Mod 2
            hic_shtdwn_reg = (hic_shtdwn_reg \ 2048) Mod 2

            If pre_shtdwn_reg = 0 Then
              cboLoopAHssResponse.SelectedIndex = 0 ' set it to disable
            ElseIf hic_shtdwn_reg = 0 Then
              cboLoopAHssResponse.SelectedIndex = 2 ' set it to platform mode
            Else
              cboLoopAHssResponse.SelectedIndex = 1
            End If

          Case cboLoopADriverFaultResponse.Name
            ' Bit 15 (weight 32768), the top bit of both 16-bit masks.
            pre_shtdwn_reg = (pre_shtdwn_reg \ 32768) Mod 2
            hic_shtdwn_reg = (hic_shtdwn_reg \ 32768) Mod 2

            If pre_shtdwn_reg = 0 Then
              cboLoopADriverFaultResponse.SelectedIndex = 0 ' set it to disable
            ElseIf hic_shtdwn_reg = 0 Then
              cboLoopADriverFaultResponse.SelectedIndex = 2 ' set it to platform mode
            Else
              cboLoopADriverFaultResponse.SelectedIndex = 1
            End If

          Case cboLoopACatFaultResponse.Name
            ' Bit 14 (weight 16384) of both masks.
            pre_shtdwn_reg = (pre_shtdwn_reg \ 16384) Mod 2
            hic_shtdwn_reg = (hic_shtdwn_reg \ 16384) Mod 2

            If pre_shtdwn_reg = 0 Then
              cboLoopACatFaultResponse.SelectedIndex = 0 ' set it to disable
            ElseIf hic_shtdwn_reg = 0 Then
              cboLoopACatFaultResponse.SelectedIndex = 2 ' set it to platform mode
            Else
              cboLoopACatFaultResponse.SelectedIndex = 1
            End If

          Case cboLoopBOovpResponse.Name
            ' Loop B decodes the same bit positions of the same two registers as loop A, so the
            ' matching A and B combos always show the same index.
            pre_shtdwn_reg = (pre_shtdwn_reg \ 128) Mod 2
            hic_shtdwn_reg = (hic_shtdwn_reg \ 128) Mod 2
            If pre_shtdwn_reg = 0 Then
              cboLoopBOovpResponse.SelectedIndex = 0 ' set it to disable
            ElseIf hic_shtdwn_reg = 0 Then
              cboLoopBOovpResponse.SelectedIndex = 2 ' set it to platform mode
            Else
              cboLoopBOovpResponse.SelectedIndex = 1
            End If

          Case cboLoopBOuvpResponse.Name
            pre_shtdwn_reg = (pre_shtdwn_reg \ 256) Mod 2
            hic_shtdwn_reg = (hic_shtdwn_reg \ 256) Mod 2
            If pre_shtdwn_reg = 0 Then
              cboLoopBOuvpResponse.SelectedIndex = 0 ' set it to disable
            ElseIf hic_shtdwn_reg = 0 Then
              cboLoopBOuvpResponse.SelectedIndex = 2 ' set it to platform mode
            Else
              cboLoopBOuvpResponse.SelectedIndex = 1
            End If

          Case cboLoopBHssResponse.Name
            pre_shtdwn_reg = (pre_shtdwn_reg \ 2048) Mod 2
            hic_shtdwn_reg = (hic_shtdwn_reg \ 2048) Mod 2

            If pre_shtdwn_reg = 0 Then
              cboLoopBHssResponse.SelectedIndex = 0 ' set it to disable
            ElseIf hic_shtdwn_reg = 0 Then
              cboLoopBHssResponse.SelectedIndex = 2 ' set it to platform mode
            Else
              cboLoopBHssResponse.SelectedIndex = 1
            End If

          Case cboLoopBDriverFaultReponse.Name
            pre_shtdwn_reg = (pre_shtdwn_reg \ 32768) Mod 2
            hic_shtdwn_reg = (hic_shtdwn_reg \ 32768) Mod 2

            If pre_shtdwn_reg = 0 Then
              cboLoopBDriverFaultReponse.SelectedIndex = 0 ' set it to disable
            ElseIf hic_shtdwn_reg = 0 Then
              cboLoopBDriverFaultReponse.SelectedIndex = 2 ' set it to platform mode
            Else
              cboLoopBDriverFaultReponse.SelectedIndex = 1
            End If

          Case cboLoopBCatFaultResponse.Name
            pre_shtdwn_reg = (pre_shtdwn_reg \ 16384) Mod 2
            hic_shtdwn_reg = (hic_shtdwn_reg \ 16384) Mod 2

            If pre_shtdwn_reg = 0 Then
              cboLoopBCatFaultResponse.SelectedIndex = 0 ' set it to disable
            ElseIf hic_shtdwn_reg = 0 Then
              cboLoopBCatFaultResponse.SelectedIndex = 2 ' set it to platform mode
            Else
              cboLoopBCatFaultResponse.SelectedIndex = 1
            End If

          Case cboLoopAInstOcpResponse.Name
            ' Bit 4 (weight 16) of both masks.
            pre_shtdwn_reg = (pre_shtdwn_reg \ 16) Mod 2
            hic_shtdwn_reg = (hic_shtdwn_reg \ 16) Mod 2

            If pre_shtdwn_reg = 0 Then
              cboLoopAInstOcpResponse.SelectedIndex = 0 ' set it to disable
            ElseIf hic_shtdwn_reg = 0 Then
              cboLoopAInstOcpResponse.SelectedIndex = 2 ' set it to platform mode
            Else
              cboLoopAInstOcpResponse.SelectedIndex = 1
            End If

          Case cboLoopAP2clResponse.Name
            ' Bit 6 (weight 64) of both masks.
            pre_shtdwn_reg = (pre_shtdwn_reg \ 64) Mod 2
            hic_shtdwn_reg = (hic_shtdwn_reg \ 64) Mod 2

            If pre_shtdwn_reg = 0 Then
              cboLoopAP2clResponse.SelectedIndex = 0 ' set it to disable
            ElseIf hic_shtdwn_reg = 0 Then
              cboLoopAP2clResponse.SelectedIndex = 2 ' set it to platform mode
            Else
              cboLoopAP2clResponse.SelectedIndex = 1
            End If

          Case cboLoopAPhaseFaultResponse.Name
            ' Phase fault uses the separately read 23_16 mask registers instead of the 15_0 values
            ' read above. Bit 3 (weight 8) of each is decoded.
            pre_shtdwn_reg = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SHUTDOWN_MASK_23_16)
            hic_shtdwn_reg = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.HICCUP_SHUTDOWN_MASK_23_16)
            pre_shtdwn_reg = (pre_shtdwn_reg \ 8) Mod 2
            hic_shtdwn_reg = (hic_shtdwn_reg \ 8) Mod 2

            If pre_shtdwn_reg = 0 Then
              cboLoopAPhaseFaultResponse.SelectedIndex = 0 ' set it to disable
            ElseIf hic_shtdwn_reg = 0 Then
              cboLoopAPhaseFaultResponse.SelectedIndex = 2 ' set it to platform mode
            Else
              cboLoopAPhaseFaultResponse.SelectedIndex = 1
            End If

          Case cboLoopAAvgOcpResponse.Name
            ' Bit 5 (weight 32) of both masks.
            pre_shtdwn_reg = (pre_shtdwn_reg \ 32) Mod 2
            hic_shtdwn_reg = (hic_shtdwn_reg \ 32) Mod 2

            If pre_shtdwn_reg = 0 Then
              cboLoopAAvgOcpResponse.SelectedIndex = 0 ' set it to disable
            ElseIf hic_shtdwn_reg = 0 Then
              cboLoopAAvgOcpResponse.SelectedIndex = 2 ' set it to platform mode
            Else
              cboLoopAAvgOcpResponse.SelectedIndex = 1
            End If

          Case cboLoopBInstOcpResponse.Name
            pre_shtdwn_reg = (pre_shtdwn_reg \ 16) Mod 2
            hic_shtdwn_reg = (hic_shtdwn_reg \ 16) Mod 2

            If pre_shtdwn_reg = 0 Then
              cboLoopBInstOcpResponse.SelectedIndex = 0 ' set it to disable
            ElseIf hic_shtdwn_reg = 0 Then
              cboLoopBInstOcpResponse.SelectedIndex = 2 ' set it to platform mode
            Else
              cboLoopBInstOcpResponse.SelectedIndex = 1
            End If

          Case cboLoopBP2clResponse.Name
            pre_shtdwn_reg = (pre_shtdwn_reg \ 64) Mod 2
            hic_shtdwn_reg = (hic_shtdwn_reg \ 64) Mod 2

            If pre_shtdwn_reg = 0 Then
              cboLoopBP2clResponse.SelectedIndex = 0 ' set it to disable
            ElseIf hic_shtdwn_reg = 0 Then
              cboLoopBP2clResponse.SelectedIndex = 2 ' set it to platform mode
            Else
              cboLoopBP2clResponse.SelectedIndex = 1
            End If

          Case cboLoopBPhaseFaultResponse.Name
            ' Same registers and bit 3 as the loop A phase fault combo.
            pre_shtdwn_reg = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SHUTDOWN_MASK_23_16)
            hic_shtdwn_reg = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.HICCUP_SHUTDOWN_MASK_23_16)
            pre_shtdwn_reg = (pre_shtdwn_reg \ 8) Mod 2
            hic_shtdwn_reg = (hic_shtdwn_reg \ 8) Mod 2

            If pre_shtdwn_reg = 0 Then
              cboLoopBPhaseFaultResponse.SelectedIndex = 0 ' set it to disable
            ElseIf hic_shtdwn_reg = 0 Then
              cboLoopBPhaseFaultResponse.SelectedIndex = 2 ' set it to platform mode
            Else
              cboLoopBPhaseFaultResponse.SelectedIndex = 1
            End If

          Case cboLoopBAvgOcpResponse.Name
            pre_shtdwn_reg = (pre_shtdwn_reg \ 32) Mod 2
            hic_shtdwn_reg = (hic_shtdwn_reg \ 32) Mod 2

            If pre_shtdwn_reg = 0 Then
              cboLoopBAvgOcpResponse.SelectedIndex = 0 ' set it to disable
            ElseIf hic_shtdwn_reg = 0 Then
              cboLoopBAvgOcpResponse.SelectedIndex = 2 ' set it to platform mode
            Else
              cboLoopBAvgOcpResponse.SelectedIndex = 1
            End If


          Case Else
            ' Any other combo uses its register value directly as SelectedIndex. An out-of-range
            ' value throws, and the Catch below handles it.
            objComboBox = controlItem
            Try
              objRegister = ControlDictionary(controlItem.Name)
              objComboBox.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, objRegister)
            Catch ex As Exception
              ' Unlike the assertion filter combos, the error mark goes on the combo itself rather
              ' than its parent.
              objComboBox.SelectedIndex = -1
              If objComboBox.Enabled Then
                SetError(objComboBox, "Select a valid item")
              Else
                SetError(objComboBox, "")
              End If
            End Try
        End Select
      ElseIf ctlType Is GetType(TextBox) Then
        ' will add if necessary
        Dim loop_a_nph_max = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_NPH_MAX)
        ' Both loops' maximum phase counts are read for every TextBox visited. They scale the
        ' per-phase thresholds below.
        Dim loop_b_nph_max = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX)
        Select Case controlItem.Name
          Case txtLoopAVout.Name, txtLoopBVout.Name
          Case txtLoopAInstOcpTotalThr.Name
            ' Total threshold = per-phase control Value × loop A's maximum phase count. Example:
            ' 30 × 4 = 120. The number comes from the control, not from a register.
            txtLoopAInstOcpTotalThr.Text = (nudLoopAInstOcpThr.Value * loop_a_nph_max).ToString
          Case txtLoopAAvgOcpTotalThr.Name
            txtLoopAAvgOcpTotalThr.Text = (nudLoopAAvgOcpThr.Value * loop_a_nph_max).ToString
          Case txtLoopAOcWarningTotalThr.Name
            txtLoopAOcWarningTotalThr.Text = (nudLoopAOcWarningThr.Value * loop_a_nph_max).ToString
          Case txtLoopAP2clInductance.Name
            Dim objRegister = ControlDictionary(controlItem.Name)
            ' The raw LP0_L_DIV_TCLK value is scaled by the Delta of this text box's own
            ' ControlDictionary entry. The Double is turned into Text by implicit conversion.
            txtLoopAP2clInductance.Text = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_L_DIV_TCLK) * objRegister.Delta)
          Case txtLoopBInstOcpTotalThr.Name
            ' Same products as loop A, using loop B's controls and maximum phase count.
            txtLoopBInstOcpTotalThr.Text = (nudLoopBInstOcpThr.Value * loop_b_nph_max).ToString
          Case txtLoopBAvgOcpTotalThr.Name
            txtLoopBAvgOcpTotalThr.Text = (nudLoopBAvgOcpThr.Value * loop_b_nph_max).ToString
          Case txtLoopBOcWarningTotalThr.Name
            txtLoopBOcWarningTotalThr.Text = (nudLoopBOcWarningThr.Value * loop_b_nph_max).ToString
          Case txtLoopBP2clInductance.Name
            Dim objRegister = ControlDictionary(controlItem.Name)
            ' Loop B uses LP1_L_DIV_TCLK with the Delta of its own text box entry.
            txtLoopBP2clInductance.Text = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_L_DIV_TCLK) * objRegister.Delta)
          Case txtLoopAImaxDigitized.Name
            ' The digitized values are filled by Action_25_3A and Action_25_3B, called without
            ' arguments.
            Call Action_25_3A()
          Case txtLoopBImaxDigitized.Name
            Call Action_25_3B()
        End Select
      End If
    Catch ex As Exception
      ' Shows the full exception text. The exception stops only the branch for the current
      ' control.
      MsgBox(ex.ToString)
    End Try
    ' Runs after the Try on every call, including each recursive one, so the button text is reset
    ' after any refresh.
    btnWrite.Text = "Write to device"
  End Sub

  Public Sub WriteToExcel()

  End Sub

  ''' <summary>
  ''' Builds the register list from each control placed directly on a top-level tab page. It writes
  ''' the list, then reads it back only if the write returned 0.
  ''' </summary>
  Private Sub UpdateRegisters()
    Dim objReturn As Integer
    Dim objRegisterList As New List(Of RegisterClass)
    'Create a list of registers that have been modified
    For Each tb As TabPage In tbcTopLevel.TabPages
      For Each ctl As Control In tb.Controls
        ' The two-argument overload adds the registers to objRegisterList.
        UpdateRegisters(ctl, objRegisterList)
      Next
    Next


    objReturn = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, objRegisterList)

    If objReturn = 0 Then
      ' The read-back result replaces the write result. A failure here is reported even though the
      ' write succeeded.
      objReturn = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, objRegisterList)
    End If

    ' A result of 0 clears the button's error mark. -1 points to the USB connection. Any other
    ' nonzero code is reported as an I2C bus interruption.
    If objReturn = 0 Then
      errWriteButton.SetError(Me.btnWrite, "")
    ElseIf objReturn = -1 Then
      errWriteButton.SetError(Me.btnWrite, "Check USB cable connections.")
    Else
      errWriteButton.SetError(Me.btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
    End If
  End Sub

End Class
