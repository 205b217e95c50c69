' Turns register values and control settings into voltage text for two loops, and fills voltage
' combo boxes on this form. Action_51_5A and Action_51_5B each read their loop's VID table
' register, pick a step size from it, and write a formatted Vout. PopulateVoutComboBox rebuilds a
' combo box's list from a VID table value and passes the stored register value to SetValue. All of
' them read from the group and device in SelectedGroupIndex and SelectedDeviceIndex, so those must
' already point at the device to show.
Partial Public Class TahoeOverclocking
    Inherits System.Windows.Forms.Form

#Region "Upper NumericUpDown Boxes"

#Region "LP0"

    ''' <summary>
    ''' Computes the loop A output voltage shown in txtLoopAVout from the VID code, the offset and
    ''' the manual VID type. Table 1 uses a step of 0.005, table 2 a step of 0.00625, and any other
    ''' value a step of 0.01.
    ''' </summary>
    Private Sub Action_51_5A()
        Dim tmpVIDTableValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_VID_TABLE)
        Dim tmpSingle As Single

        Select Case tmpVIDTableValue
            Case 1
                tmpSingle = 0.005
            Case 2
                tmpSingle = 0.00625
            Case Else
                tmpSingle = 0.01
        End Select

        ' With manual type index 0, the offset box is a signed byte count of steps added to the
        ' table's base voltage. Values above 127 wrap to negative, so 250 becomes -6, which with a
        ' step of 0.01 gives -0.06.
        If (cboLoopAManualVidType.SelectedIndex = 0) Then
            If (nudLoopAOffset.Value > 127) Then
                tmpSingle = Convert.ToSingle(-1 * (256 - nudLoopAOffset.Value)) * tmpSingle
            Else
                tmpSingle = Convert.ToSingle(nudLoopAOffset.Value) * tmpSingle
            End If

            ' Code 0 always shows 0.000, whatever the offset, which matches item 0 of the lists
            ' built in PopulateVoutComboBox.
            If nudLoopAVidCode.Value = 0 Then
                txtLoopAVout.Text = "0.000"
            Else
                ' For table 0, offset 250 and code 10 give -0.06 + 0.49 + 0.10 = 0.53. Math.Max
                ' keeps a large negative offset from showing a voltage below zero.
                Select Case tmpVIDTableValue
                    Case 0 ' See Confluence Wiki Page for calculations
                        Dim tmpDouble As Double = Math.Max(0, tmpSingle + 0.49 + (Convert.ToDouble(nudLoopAVidCode.Value) * 0.01))
                        txtLoopAVout.Text = Format(tmpDouble, "0.000")
                    Case 1
                        Dim tmpDouble As Double = Math.Max(0, tmpSingle + 0.245 + (Convert.ToDouble(nudLoopAVidCode.Value) * 0.005))
                        txtLoopAVout.Text = Format(tmpDouble, "0.000")
                    Case 2
                        ' Table 2 counts down from 248, so the voltage falls as the code rises.
                        ' Code 200 with no offset gives 48 × 0.00625 = 0.300, and code 248 leaves
                        ' only the offset.
                        Dim tmpDouble As Double = Math.Max(0, tmpSingle + (Convert.ToDouble(248 - nudLoopAVidCode.Value) * 0.00625))
                        txtLoopAVout.Text = Format(tmpDouble, "0.000")
                    Case Else
                        Dim tmpDouble As Double = Math.Max(0, tmpSingle + 0.19 + (Convert.ToDouble(nudLoopAVidCode.Value) * 0.01))
                        txtLoopAVout.Text = Format(tmpDouble, "0.000")
                End Select
            End If
        Else
            ' Any other manual type treats the VID code itself as a signed step count, with no
            ' base voltage and no clamp. So code 255 with a step of 0.01 shows -0.010.
            If (nudLoopAVidCode.Value > 127) Then
                tmpSingle = Convert.ToSingle(-1 * (256 - nudLoopAVidCode.Value)) * tmpSingle
            Else
                tmpSingle = Convert.ToSingle(nudLoopAVidCode.Value) * tmpSingle
            End If
            txtLoopAVout.Text = Format(tmpSingle, "0.000")
        End If
    End Sub

#End Region

#Region "LP1"

    ''' <summary>
    ''' Same calculation as Action_51_5A, but for loop B, reading LP1_VID_TABLE and the loop B
    ''' controls. A change to one formula needs the same change in the other.
    ''' </summary>
    Private Sub Action_51_5B()
        Dim tmpVIDTableValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_VID_TABLE)
        Dim tmpSingle As Single

        Select Case tmpVIDTableValue
            Case 1
                tmpSingle = 0.005
            Case 2
                tmpSingle = 0.00625
            Case Else
                tmpSingle = 0.01
        End Select

        If (cboLoopBManualVidType.SelectedIndex = 0) Then
            If (nudLoopBOffset.Value > 127) Then
                tmpSingle = Convert.ToSingle(-1 * (256 - nudLoopBOffset.Value)) * tmpSingle
            Else
                tmpSingle = Convert.ToSingle(nudLoopBOffset.Value) * tmpSingle
            End If

            If nudLoopBVidCode.Value = 0 Then
                txtLoopBVout.Text = "0.000"
            Else
                Select Case tmpVIDTableValue
                    Case 0 ' See Confluence Wiki Page for calculations
                        Dim tmpDouble As Double = Math.Max(0, tmpSingle + 0.49 + (Convert.ToDouble(nudLoopBVidCode.Value) * 0.01))
                        txtLoopBVout.Text = Format(tmpDouble, "0.000")
                    Case 1
                        Dim tmpDouble As Double = Math.Max(0, tmpSingle + 0.245 + (Convert.ToDouble(nudLoopBVidCode.Value) * 0.005))
                        txtLoopBVout.Text = Format(tmpDouble, "0.000")
                    Case 2
                        Dim tmpDouble As Double = Math.Max(0, tmpSingle + (Convert.ToDouble(248 - nudLoopBVidCode.Value) * 0.00625))
                        txtLoopBVout.Text = Format(tmpDouble, "0.000")
                    Case Else
                        Dim tmpDouble As Double = Math.Max(0, tmpSingle + 0.19 + (Convert.ToDouble(nudLoopBVidCode.Value) * 0.01))
                        txtLoopBVout.Text = Format(tmpDouble, "0.000")
                End Select
            End If
        Else
            If (nudLoopBVidCode.Value > 127) Then
                tmpSingle = Convert.ToSingle(-1 * (256 - nudLoopBVidCode.Value)) * tmpSingle
            Else
                tmpSingle = Convert.ToSingle(nudLoopBVidCode.Value) * tmpSingle
            End If
            txtLoopBVout.Text = Format(tmpSingle, "0.000")
        End If
    End Sub

#End Region

#End Region

#Region "Populate Comboboxes"

    Private Sub PopulateVoutComboBox(ByRef controlItem As Control, ByRef vidTableValue As Integer)
        If (controlItem.GetType Is GetType(ComboBox)) Then
            Dim tmpComboBox As ComboBox = CType(controlItem, ComboBox)
            ' The register is found by the combo box's Name, so the control's name is what ties it
            ' to its register.
            Dim tmpRegIndex As RegisterClass = ControlDictionary(tmpComboBox.Name)
            Dim tmpRegValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpRegIndex)
            Dim i As Integer
            ' Each list puts "0.00" at position 0 and the voltage for code i at position i, using
            ' the same base and step as the Action methods. For table 0, position 1 is 0.50 and
            ' position 206 is 2.55.
            tmpComboBox.Items.Clear()
            Select Case vidTableValue
                Case 0 ' See Confluence Wiki Page for calculations
                    tmpComboBox.Items.Add("0.00")
                    For i = 1 To 206
                        tmpComboBox.Items.Add(Format(i * 0.01 + 0.49, "0.00"))
                    Next
                    ' Only an enabled box has the register value passed to SetValue, and whatever
                    ' SetValue returns goes to SetError. A disabled box gets an empty error string
                    ' instead.
                    If tmpComboBox.Enabled Then
                        SetError(tmpComboBox, SetValue(tmpComboBox, tmpRegValue))
                    Else
                        SetError(tmpComboBox, "")
                    End If
                Case 1 ' See Confluence Wiki Page for calculations
                    tmpComboBox.Items.Add("0.00")
                    For i = 1 To 255
                        tmpComboBox.Items.Add(Format(i * 0.005 + 0.245, "0.000"))
                    Next
                    If tmpComboBox.Enabled Then
                        SetError(tmpComboBox, SetValue(tmpComboBox, tmpRegValue))
                    Else
                        SetError(tmpComboBox, "")
                    End If
                ' Table 3 uses the same formula as the Case Else branch in the Action methods:
                ' position 1 is 0.20 and position 255 is 2.74.
                Case 3 ' See Confluence Wiki Page for calculations
                    tmpComboBox.Items.Add("0.00")
                    For i = 1 To 255
                        tmpComboBox.Items.Add(Format(i * 0.01 + 0.19, "0.00"))
                    Next
                    If tmpComboBox.Enabled Then
                        SetError(tmpComboBox, SetValue(tmpComboBox, tmpRegValue))
                    Else
                        SetError(tmpComboBox, "")
                    End If
                ' Any table value other than 0, 1 or 3, including 2, leaves the list empty. If the
                ' box is enabled, it shows an error instead of a value.
                Case Else
                    If tmpComboBox.Enabled Then
                        SetError(tmpComboBox, "VID Table is set to an incorrect value.")
                    Else
                        SetError(tmpComboBox, "")
                    End If
            End Select
        Else
            ' The exact-type check with GetType Is sends anything that is not exactly a ComboBox
            ' here, including a class derived from ComboBox, and nothing is changed.
            MsgBox("PopulateVoutComboBox has been called with an invalid Control Type.")
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Opens the overclocking help document through HelpDocuments.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(TahoeHelpDocuments.Overclocking)
    End Sub
End Class
