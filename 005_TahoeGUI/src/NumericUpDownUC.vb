''' <summary>
''' Turns the values of two numeric up-down controls into voltage text on the labels beside them,
''' with one handler per loop. Each handler reads that loop's table-select register through
''' UsbCommandModule for the selected group and device. It then picks a linear level-to-volt formula
''' by that register value. A label changes only when the selected command's Format is "VID Table"
''' and the register holds 0 to 3; otherwise its old text stays.
''' </summary>
Public Class NumericUpDownUC

    Private Sub nudLoopA_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopA.ValueChanged
        ' Read on every value change, so the label follows the register's current value.
        Dim LoopAVidTable = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_VID_TABLE)
        Dim VidLevel As Integer = Convert.ToInt32(nudLoopA.Value)
        Select Case SelectedPMBusCommand.Format
            Case "VID Table"
                Select Case LoopAVidTable
                    Case 0
                        ' Level 0 shows 0 V, and from level 1 the voltage climbs 10 mV per step:
                        ' level 11 gives 0.5 + 10 × 0.01 = 0.600V.
                        If VidLevel = 0 Then
                            lblLoopAUnit.Text = "0.000V"
                        Else
                            lblLoopAUnit.Text = Format(0.5 + CSng(VidLevel - 1) * 0.01, "0.000") + "V"
                        End If
                    Case 1
                        If VidLevel = 0 Then
                            lblLoopAUnit.Text = "0.000V"
                        Else
                            ' 5 mV steps from 0.250V, so level 11 gives 0.300V.
                            lblLoopAUnit.Text = Format(0.25 + CSng(VidLevel - 1) * 0.005, "0.000") + "V"
                        End If
                    Case 2
                        ' This table runs downward: level 48 gives (248 − 48) × 0.00625 = 1.250V,
                        ' level 247 rounds to 0.006V, and 248 and above show 0 V.
                        If VidLevel <= 247 Then
                            lblLoopAUnit.Text = Format(CSng(248 - VidLevel) * 0.00625, "0.000") + "V"
                        Else
                            lblLoopAUnit.Text = "0.000V"
                        End If
                    Case 3
                        If VidLevel = 0 Then
                            lblLoopAUnit.Text = "0.000V"
                        Else
                            ' Level 11 gives 0.2 + 10 × 0.01 = 0.300V.
                            lblLoopAUnit.Text = Format(0.2 + CSng(VidLevel - 1) * 0.01, "0.000") + "V"
                        End If
                End Select
        End Select
    End Sub

    Private Sub nudLoopB_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopB.ValueChanged
        Dim LoopBVidTable = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_VID_TABLE)
        Dim VidLevel As Integer = Convert.ToInt32(nudLoopB.Value)
        Select Case SelectedPMBusCommand.Format
            Case "VID Table"
                ' Same four formulas as loop A, so a change to one handler must be made in both.
                Select Case LoopBVidTable
                    Case 0
                        If VidLevel = 0 Then
                            lblLoopBUnit.Text = "0.000V"
                        Else
                            lblLoopBUnit.Text = Format(0.5 + CSng(VidLevel - 1) * 0.01, "0.000") + "V"
                        End If
                    Case 1
                        If VidLevel = 0 Then
                            lblLoopBUnit.Text = "0.000V"
                        Else
                            lblLoopBUnit.Text = Format(0.25 + CSng(VidLevel - 1) * 0.005, "0.000") + "V"
                        End If
                    Case 2
                        If VidLevel <= 247 Then
                            lblLoopBUnit.Text = Format(CSng(248 - VidLevel) * 0.00625, "0.000") + "V"
                        Else
                            lblLoopBUnit.Text = "0.000V"
                        End If
                    Case 3
                        If VidLevel = 0 Then
                            lblLoopBUnit.Text = "0.000V"
                        Else
                            lblLoopBUnit.Text = Format(0.2 + CSng(VidLevel - 1) * 0.01, "0.000") + "V"
                        End If
                End Select
        End Select
    End Sub
End Class
