' Converts VID codes and offsets for two regulation loops into displayed output voltages, and
' fills voltage combo boxes for the form. It also opens the help document from the help button.
' Every register read goes through GetRegisterValue for the currently selected group and device,
' so that selection must be set before any of these routines run. The loop A and loop B routines
' are identical except for the VID table register and the controls they use. PopulateVoutComboBox
' clears and rebuilds a list, then applies the control's register value and reports the outcome
' through SetError.
Imports TahoeGUI.SierraRegisterModule
Imports TahoeGUI.SierraBRegisterModule
Imports TahoeGUI.SierraHelpDocumentsModule

Partial Public Class SierraOverclocking
    Inherits System.Windows.Forms.Form

#Region "Private Variables"

#End Region 'Private Variables


#Region "Sub Routines and Functions"

    Private Sub Action_51_5A()

        Dim VidTable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_VID_TABLE)
        Dim VoutResolution, Offset As Single
        Dim Svi2Enable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SVI2_ENABLE_CFG)
        Dim PwmVidEnable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PWM_VID_EN)

        ' The step size depends on the VID table: table 1 gives 0.005, table 2 gives 0.00625, and
        ' any other value gives 0.01. This step scales only the offset; the VID code terms below
        ' use their own fixed steps.
        Select Case VidTable
            Case 1
                VoutResolution = 0.005
            Case 2
                VoutResolution = 6.25 / 1000
            Case Else
                VoutResolution = 0.01
        End Select

        If cboLoopAManualVidType.SelectedIndex = 0 Then

            ' The offset is a signed 8-bit value in two's complement form. For example, 250
            ' becomes -(256-250) = -6, which with a 0.01 step is an offset of -0.06.
            If nudLoopAOffset.Value > 127 Then
                Offset = Convert.ToSingle(-1 * (256 - nudLoopAOffset.Value)) * VoutResolution
            Else
                Offset = Convert.ToSingle(nudLoopAOffset.Value) * VoutResolution
            End If

            ' A VID code of zero always shows 0.000, whatever the offset or table.
            If nudLoopAVidCode.Value = 0 Then txtLoopAVout.Text = "0.000" : Exit Sub

            Select Case VidTable

                Case 0
                    ' Table 0 example: code 100 with no offset gives 0.49 + 1.00 = 1.490. Math.Max
                    ' keeps a large negative offset from producing a negative reading.
                    txtLoopAVout.Text = Format(Math.Max(0, Offset + 0.49 + Convert.ToDouble(nudLoopAVidCode.Value) * 0.01), "0.000")    'VoutResolution = 0.01
                Case 1
                    txtLoopAVout.Text = Format(Math.Max(0, Offset + 0.245 + Convert.ToDouble(nudLoopAVidCode.Value) * 0.005), "0.000")  'VoutResolution = 0.005
                Case 2
                    ' Table 2 with SVI2 enabled and PWM VID disabled counts down from 248. Code 8
                    ' gives 240 * 0.00625 = 1.500. Neither table 2 branch is clamped at zero.
                    If Svi2Enable = 1 And PwmVidEnable = 0 Then
                        txtLoopAVout.Text = Format(Offset + Convert.ToDouble(248 - nudLoopAVidCode.Value) * 0.00625, "0.000") 'VoutResolution = 0.00625
                    Else
                        txtLoopAVout.Text = Format(Offset + Convert.ToDouble(nudLoopAVidCode.Value) * 0.00625, "0.000")
                    End If
                Case Else
                    txtLoopAVout.Text = Format(Math.Max(0, Offset + 0.19 + Convert.ToDouble(nudLoopAVidCode.Value) * 0.01), "0.000")     'VoutResolution = 0.01
            End Select

        Else

            ' In this mode the VID code field is itself read as a signed 8-bit value, and the
            ' result is only that value times the step. For example, 130 with a 0.01 step gives
            ' -126 * 0.01 = -1.260.
            If nudLoopAVidCode.Value > 127 Then
                Offset = Convert.ToSingle(-1 * (256 - nudLoopAVidCode.Value)) * VoutResolution
            Else
                Offset = Convert.ToSingle(nudLoopAVidCode.Value) * VoutResolution
            End If

            txtLoopAVout.Text = Format(Offset, "0.000")

        End If

    End Sub

    Private Sub Action_51_5B()

        ' Mirrors Action_51_5A for loop B, reading LP1_VID_TABLE and the loop B controls instead.
        Dim VidTable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_VID_TABLE)
        Dim VoutResolution, Offset As Single
        Dim Svi2Enable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SVI2_ENABLE_CFG)
        Dim PwmVidEnable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PWM_VID_EN)

        Select Case VidTable
            Case 1
                VoutResolution = 0.005
            Case 2
                VoutResolution = 6.25 / 1000
            Case Else
                VoutResolution = 0.01
        End Select

        If cboLoopBManualVidType.SelectedIndex = 0 Then

            If nudLoopBOffset.Value > 127 Then
                Offset = Convert.ToSingle(-1 * (256 - nudLoopBOffset.Value)) * VoutResolution
            Else
                Offset = Convert.ToSingle(nudLoopBOffset.Value) * VoutResolution
            End If

            If nudLoopBVidCode.Value = 0 Then txtLoopBVout.Text = "0.000" : Exit Sub

            Select Case VidTable

                Case 0
                    txtLoopBVout.Text = Format(Math.Max(0, Offset + 0.49 + Convert.ToDouble(nudLoopBVidCode.Value) * 0.01), "0.000")     'VoutResolution = 0.01
                Case 1
                    txtLoopBVout.Text = Format(Math.Max(0, Offset + 0.245 + Convert.ToDouble(nudLoopBVidCode.Value) * 0.005), "0.000")   'VoutResolution = 0.005
                Case 2
                    If Svi2Enable = 1 And PwmVidEnable = 0 Then
                        txtLoopBVout.Text = Format(Offset + Convert.ToDouble(248 - nudLoopBVidCode.Value) * 0.00625, "0.000")   'VoutResolution = 0.00625
                    Else
                        txtLoopBVout.Text = Format(Offset + Convert.ToDouble(nudLoopBVidCode.Value) * 0.00625, "0.000")
                    End If
                Case Else
                    txtLoopBVout.Text = Format(Math.Max(0, Offset + 0.19 + Convert.ToDouble(nudLoopBVidCode.Value) * 0.01), "0.000")    'VoutResolution = 0.01
            End Select

        Else

            If nudLoopBVidCode.Value > 127 Then
                Offset = Convert.ToSingle(-1 * (256 - nudLoopBVidCode.Value)) * VoutResolution
            Else
                Offset = Convert.ToSingle(nudLoopBVidCode.Value) * VoutResolution
            End If

            txtLoopBVout.Text = Format(Offset, "0.000")

        End If

    End Sub

    ''' <summary>
    ''' The register is found through ControlDictionary by the combo box's name, so the control's
    ''' name must be a key there.
    ''' </summary>
    Private Sub PopulateVoutComboBox(ByRef controlItem As Control, ByRef vidTableValue As Integer)

        Dim i As Integer

        ' This is an exact type match, so a class derived from ComboBox would reach the message
        ' box instead.
        If controlItem.GetType() = GetType(ComboBox) Then
            Dim comboBoxItem As ComboBox = CType(controlItem, ComboBox)
            Dim registerObject As RegisterClass = ControlDictionary(comboBoxItem.Name)
            Dim controlValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerObject)

            ' Item index i holds the voltage for VID code i, with index 0 fixed at "0.00", so the
            ' list stays aligned with code values.
            comboBoxItem.Items.Clear()

            Select Case vidTableValue
                Case Sierra.ENUM_VID_TABLE.SVI2
                    comboBoxItem.Items.Add("0.00")
                    ' 207 entries: code 1 is 0.50 and code 206 is 2.55.
                    For i = 1 To 206
                        comboBoxItem.Items.Add(Format(i * 0.01 + 0.49, "0.00"))
                    Next i
                    ' Only enabled combo boxes get the register value applied; disabled ones just
                    ' have their error cleared.
                    If comboBoxItem.Enabled Then
                        SetError(comboBoxItem, SetValue(comboBoxItem, controlValue))
                    Else
                        SetError(comboBoxItem, "")
                    End If
                Case Sierra.ENUM_VID_TABLE.PWM
                    comboBoxItem.Items.Add("0.00")
                    ' 256 entries in steps of 0.005, from 0.250 at code 1 to 1.520 at code 255.
                    For i = 1 To 255
                        comboBoxItem.Items.Add(Format(i * 0.005 + 0.245, "0.000"))
                    Next i
                    If comboBoxItem.Enabled Then
                        SetError(comboBoxItem, SetValue(comboBoxItem, controlValue))
                    Else
                        SetError(comboBoxItem, "")
                    End If

                Case Sierra.ENUM_VID_TABLE.VBOOST
                    comboBoxItem.Items.Add("0.00")
                    ' 256 entries in steps of 0.01, from 0.20 at code 1 to 2.74 at code 255.
                    For i = 1 To 255
                        comboBoxItem.Items.Add(Format(i * 0.01 + 0.19, "0.00"))
                    Next i
                    If comboBoxItem.Enabled Then
                        SetError(comboBoxItem, SetValue(comboBoxItem, controlValue))
                    Else
                        SetError(comboBoxItem, "")
                    End If

                ' For any other table value the list stays empty after the earlier Clear, and an
                ' enabled control shows an error.
                Case Else
                    If comboBoxItem.Enabled Then
                        SetError(comboBoxItem, "VID Table is set to an incorrect value.")
                    Else
                        SetError(comboBoxItem, "")
                    End If
            End Select

        Else

            MsgBox("PopulateVoutComboBox has been called with an invalid Control Type.")

        End If

    End Sub

#End Region 'Sub Routines and Functions


#Region "Sierra Overclocking Form Events"

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click

        ' Opens the overclocking help document.
        HelpDocuments.LaunchHelpFile(SierraHelpDocuments.Overclocking)

    End Sub

#End Region 'Sierra Overclocking Form Events

End Class
