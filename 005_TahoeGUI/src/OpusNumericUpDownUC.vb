''' <summary>
''' Converts the values of three numeric up-down controls into voltage text for each loop's unit
''' label, with one ValueChanged handler per loop. Each handler looks up that loop's VID table mode
''' through GetRegisterValue for the selected group and device. Only when the selected PMBus
''' command's format is "VID Table" does it map the raw step count to volts, using that mode's
''' offset and step size. All three handlers read the same selection state (SelectedGroupIndex,
''' SelectedDeviceIndex, SelectedPMBusCommand), so that state must already point at the intended
''' device and command when a value changes.
''' </summary>
Public Class OpusNumericUpDownUC

    ''' <summary>
    ''' Runs on every change of nudLoopA, whether the change comes from the user or from code, and
    ''' rewrites only lblLoopAUnit.
    ''' </summary>
    Private Sub nudLoopA_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopA.ValueChanged
        Dim reg As Integer
        Dim value As Integer

        ' The mode is looked up on every call rather than kept, so the label follows the mode
        ' stored for the selected device at that moment.
        reg = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Opus.LP0_VID_TABLE)
        ' The control's Decimal value is narrowed to Integer here, so the step math below works on
        ' whole step counts.
        value = nudLoopA.Value

        ' For any other format the handler does nothing and the label keeps its previous text. A
        ' table mode outside 0 to 3 likewise falls through the inner Select unchanged.
        Select Case SelectedPMBusCommand.Format
            Case "VID Table"
                Select Case reg
                    Case 0 'LP_0_VID Table = 0: PVID-->0.5V to 1.55V, 0.01V/step
                        ' Only mode 0 shows "N/A" for step counts above 206; the other modes have
                        ' no upper check. Example: value 106 gives 0.5 + 105 × 0.01 = 1.550V.
                        If value <= 206 Then
                            ' In every mode, zero is handled separately and shows 0.000V. Without
                            ' this, the offset formulas would give a nonzero voltage for step 0,
                            ' for example 0.5 − 0.01 = 0.490V here.
                            If value = 0 Then
                                lblLoopAUnit.Text = "0.000V"
                            Else
                                lblLoopAUnit.Text = Format(0.5 + (value - 1) * 0.01, "0.000") & "V"
                            End If
                        Else
                            lblLoopAUnit.Text = "N/A"
                        End If

                    Case 1 'LP_0_VID Table = 1: PVID-->0.25V to 0.775V, 0.005V/step
                        If value = 0 Then
                            lblLoopAUnit.Text = "0.000V"
                        Else
                            ' Example: value 106 gives 0.25 + 105 × 0.005 = 0.775V, the top of the
                            ' range in the comment above.
                            lblLoopAUnit.Text = Format(0.25 + (value - 1) * 0.005, "0.000") & "V"
                        End If
                    Case 2 'LP_0_VID Table = 2: PVID-->0V to 1.59375V, 0.00625V/step
                        If value = 0 Then
                            lblLoopAUnit.Text = "0.000V"
                        Else
                            ' Mode 2 has no offset, so its zero branch matches the formula.
                            ' Example: value 255 gives 1.59375V, shown as 1.594V after formatting
                            ' to three places.
                            lblLoopAUnit.Text = Format(value * 0.00625, "0.000") & "V"
                        End If
                    Case 3 'LP_0_VID Table = 3: PVID-->0.2V to 1.75V, 0.01V/step
                        If value = 0 Then
                            lblLoopAUnit.Text = "0.000V"
                        Else
                            ' Example: value 156 gives 0.2 + 155 × 0.01 = 1.750V.
                            lblLoopAUnit.Text = Format(0.2 + (value - 1) * 0.01, "0.000") & "V"
                        End If

                End Select
            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Same conversion as loop A, applied to nudLoopB, with its mode read from LP1_VID_TABLE and
    ''' the result written to lblLoopBUnit. Any change to the formulas must be made in all three
    ''' handlers to keep the labels consistent.
    ''' </summary>
    Private Sub nudLoopB_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopB.ValueChanged
        Dim reg As Integer
        Dim value As Integer

        reg = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Opus.LP1_VID_TABLE)
        value = nudLoopB.Value

        Select Case SelectedPMBusCommand.Format
            Case "VID Table"
                Select Case reg
                    Case 0 'LP_1_VID Table = 0: PVID-->0.5V to 1.55V, 0.01V/step
                        If value <= 206 Then
                            If value = 0 Then
                                lblLoopBUnit.Text = "0.000V"
                            Else
                                lblLoopBUnit.Text = Format(0.5 + (value - 1) * 0.01, "0.000") & "V"
                            End If
                        Else
                            lblLoopBUnit.Text = "N/A"
                        End If

                    Case 1 'LP_1_VID Table = 1: PVID-->0.25V to 0.775V, 0.005V/step
                        If value = 0 Then
                            lblLoopBUnit.Text = "0.000V"
                        Else
                            lblLoopBUnit.Text = Format(0.25 + (value - 1) * 0.005, "0.000") & "V"
                        End If
                    Case 2 'LP_1_VID Table = 2: PVID-->0V to 1.59375V, 0.00625V/step
                        If value = 0 Then
                            lblLoopBUnit.Text = "0.000V"
                        Else
                            lblLoopBUnit.Text = Format(value * 0.00625, "0.000") & "V"
                        End If
                    Case 3 'LP_1_VID Table = 3: PVID-->0.2V to 1.75V, 0.01V/step
                        If value = 0 Then
                            lblLoopBUnit.Text = "0.000V"
                        Else
                            lblLoopBUnit.Text = Format(0.2 + (value - 1) * 0.01, "0.000") & "V"
                        End If

                End Select
            Case Else

        End Select

    End Sub


    ''' <summary>
    ''' Same conversion as loop A, with the table mode read from LP2_VID_TABLE.
    ''' </summary>
    Private Sub nudLoopC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopC.ValueChanged
        Dim reg As Integer
        Dim value As Integer

        ' The mode register here is LP2_VID_TABLE and the result goes to lblLoopCUnit; nothing
        ' else differs from loop A.
        reg = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Opus.LP2_VID_TABLE)
        value = nudLoopC.Value

        Select Case SelectedPMBusCommand.Format
            Case "VID Table"
                Select Case reg
                    Case 0 'LP_1_VID Table = 0: PVID-->0.5V to 1.55V, 0.01V/step
                        If value <= 206 Then
                            If value = 0 Then
                                lblLoopCUnit.Text = "0.000V"
                            Else
                                lblLoopCUnit.Text = Format(0.5 + (value - 1) * 0.01, "0.000") & "V"
                            End If
                        Else
                            lblLoopCUnit.Text = "N/A"
                        End If

                    Case 1 'LP_1_VID Table = 1: PVID-->0.25V to 0.775V, 0.005V/step
                        If value = 0 Then
                            lblLoopCUnit.Text = "0.000V"
                        Else
                            lblLoopCUnit.Text = Format(0.25 + (value - 1) * 0.005, "0.000") & "V"
                        End If
                    Case 2 'LP_1_VID Table = 2: PVID-->0V to 1.59375V, 0.00625V/step
                        If value = 0 Then
                            lblLoopCUnit.Text = "0.000V"
                        Else
                            lblLoopCUnit.Text = Format(value * 0.00625, "0.000") & "V"
                        End If
                    Case 3 'LP_1_VID Table = 3: PVID-->0.2V to 1.75V, 0.01V/step
                        If value = 0 Then
                            lblLoopCUnit.Text = "0.000V"
                        Else
                            lblLoopCUnit.Text = Format(0.2 + (value - 1) * 0.01, "0.000") & "V"
                        End If

                End Select
            Case Else

        End Select

    End Sub

End Class
