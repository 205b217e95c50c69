' Implements the overclocking page of the form: it checks and adjusts the loop controls, shows or
' hides the offset field, turns VID codes into displayed output voltages and fills the Vout
' drop-downs. Every device value is read with UsbCommandModule.GetRegisterValue for the device
' chosen by SelectedGroupIndex and SelectedDeviceIndex, so those indexes must be set before any of
' these routines run. Each voltage routine first reads the VID table register and picks a start
' voltage and step size from it, then applies the manual offset byte. The Action_51_* routines
' work only on controls and labels, and the ValueChanged handlers act only after FormLoaded is
' set.
Partial Public Class SequoiaOverclocking
    Inherits System.Windows.Forms.Form

#Region " Private Variables "

#End Region

    ''' <summary>
    ''' Keeps LP1_OSRATE minus the spin box value above zero. When the gap is zero or less, the box
    ''' is moved down one increment, or set to 0 if that step would reach zero or go below it.
    ''' Changing Value raises ValueChanged again, so the handler runs once per step until the gap is
    ''' positive. Example: OSRATE 10, delta 10, increment 1 gives a gap of 0, so the box is set to
    ''' 9; on the next call the gap is 1 and the equations run.
    ''' </summary>
    Private Sub nudLoopBFswSSMaxDelta_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBFswSSMaxDelta.ValueChanged
        Dim OSRATELP1 As Single = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_OSRATE)
        Dim SSMaxDelta As Single = nudLoopBFswSSMaxDelta.Value
        ' Skipped while the form is still loading, so filling the controls at startup does not
        ' trigger clamping or recalculation.
        If FormLoaded Then
            If OSRATELP1 - SSMaxDelta <= 0 Then
                'the register value is too low
                If Not nudLoopBFswSSMaxDelta.Value - nudLoopBFswSSMaxDelta.Increment <= 0 Then
                    nudLoopBFswSSMaxDelta.Value = nudLoopBFswSSMaxDelta.Value - nudLoopBFswSSMaxDelta.Increment
                Else
                    nudLoopBFswSSMaxDelta.Value = 0
                End If
            Else
                ' The equations run only for an accepted delta; the asterisk on the button text
                ' marks that the shown values have changed since the last write.
                Equation_51_1_1()
                Equation_51_1_2()
                btnWrite.Text = "Write to device*"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Index 0 ("Set Vout") treats the two bytes as offset (high) and VID code (low). Any other
    ''' index disables the high byte and reads the low byte as the offset alone. Action_51_5A reads
    ''' the same controls in the same way.
    ''' </summary>
    Private Sub Action_51_3A()
        'Offset Enable and label handlers
        If cboLoopAManualVidType.SelectedIndex = 0 Then 'Set Vout
            lblLoopAOffset.Enabled = True
            nudLoopAOffset.Enabled = True
            lblLoopAOffset.Text = "High Byte (Offset)"
            lblLoopAVidCode.Text = "Low Byte (VID Code)"
            lblLoopAVout.Text = "Vout = "
        Else
            lblLoopAOffset.Enabled = False
            nudLoopAOffset.Enabled = False
            lblLoopAOffset.Text = "High Byte"
            lblLoopAVidCode.Text = "Low Byte (Offset)"
            lblLoopAVout.Text = "Offset"
        End If
    End Sub

    ''' <summary>
    ''' Loop B version of Action_51_3A; it follows the same byte rules for the loop B controls.
    ''' </summary>
    Private Sub Action_51_3B()
        'Offset Enable and label handlers
        If cboLoopBManualVidType.SelectedIndex = 0 Then 'Set Vout
            lblLoopBOffset.Enabled = True
            nudLoopBOffset.Enabled = True
            lblLoopBOffset.Text = "High Byte (Offset)"
            lblLoopBVidCode.Text = "Low Byte (VID Code)"
            lblLoopBVout.Text = "Vout = "
        Else
            lblLoopBOffset.Enabled = False
            nudLoopBOffset.Enabled = False
            lblLoopBOffset.Text = "High Byte"
            lblLoopBVidCode.Text = "Low Byte (Offset)"
            lblLoopBVout.Text = "Offset"
        End If
    End Sub

    ''' <summary>
    ''' Has an effect only when the box is checked, and then enables the speed, limit, scaling and
    ''' maximum-voltage controls of both loops.
    ''' </summary>
    Private Sub Action_51_4()
        'Enable Overclocking checkbox handler 
        If chkEnableOverclocking.Checked Then
            lblLoopASRFast.Enabled = True
            nudLoopASRFast.Enabled = True
            lblLoopASRFastUnit.Enabled = True
            lblLoopAIccMax.Enabled = True
            nudLoopAIccMax.Enabled = True
            lblLoopAIccMaxUnit.Enabled = True
            lblLoopAVoutMax.Enabled = True
            cboLoopAVoutMax.Enabled = True
            lblLoopAVoutMaxUnit.Enabled = True
            lblLoopAOCIoutScaling.Enabled = True
            cboLoopAOCIoutScaling.Enabled = True
            lblLoopAOCTempScaling.Enabled = True
            cboLoopAOCTempScaling.Enabled = True
            lblLoopAOCMaxVout.Enabled = True
            nudLoopAOCMaxVout.Enabled = True
            lblLoopAOCMaxVoutUnit.Enabled = True
            lblLoopBSRFast.Enabled = True
            nudLoopBSRFast.Enabled = True
            lblLoopBSRFastUnit.Enabled = True
            lblLoopBVoutMax.Enabled = True
            cboLoopBVoutMax.Enabled = True
            lblLoopBVoutMaxUnit.Enabled = True
            lblLoopBOCIoutScaling.Enabled = True
            cboLoopBOCIoutScaling.Enabled = True
            lblLoopBOCTempScaling.Enabled = True
            cboLoopBOCTempScaling.Enabled = True
            lblLoopBOCMaxVout.Enabled = True
            nudLoopBOCMaxVout.Enabled = True
            lblLoopBOCMaxVoutUnit.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Computes the loop A voltage shown in txtLoopAVout from LP0_VID_TABLE. Table 1 uses a 5 mV
    ''' step, table 2 uses 6.25 mV and every other value uses 10 mV. The offset byte is signed two's
    ''' complement: values above 127 become value minus 256, so 250 with a 10 mV step gives -6 *
    ''' 0.01 = -0.06 V.
    ''' </summary>
    Private Sub Action_51_5A()
        'Set Equation 51-5 VID Code
        Dim VIDTablePO As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_VID_TABLE)
        Dim Step_size As Single
        Dim SVI2_EN As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.SVI2_ENABLE_CFG)
        Dim PWM_VID_EN As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.PWM_VID_EN)
        Select Case VIDTablePO
            Case 1
                Step_size = 0.005   '5mV
            Case 2
                Step_size = 0.00625 '6.25mV
            Case Else
                Step_size = 0.01    '10mV
        End Select

        '@Val1 is the VID to Vout offset
        Dim Offset As Single
        ' In Vout mode, the voltage is the table's start voltage plus code times step, plus the
        ' signed offset.
        If cboLoopAManualVidType.SelectedIndex = 0 Then
            'if combobox index is set to 0 - overwrite Vout value
            If nudLoopAOffset.Value > 127 Then
                Offset = Convert.ToSingle(-1 * (256 - nudLoopAOffset.Value)) * Step_size
            Else
                Offset = Convert.ToSingle(nudLoopAOffset.Value) * Step_size
            End If

            ' A VID code of 0 always shows 0.000, whatever the offset is.
            If nudLoopAVidCode.Value = 0 Then
                txtLoopAVout.Text = "0.000"
            Else
                Select Case VIDTablePO
                    Case 0
                        ' Table 0 starts at 0.49 V, and Math.Max keeps the result from going below
                        ' zero. Example: code 50 with offset 0 gives 0.49 + 0.50 = 0.990.
                        Dim vOut As Double = Math.Max(0, Offset + 0.49 + Convert.ToDouble(nudLoopAVidCode.Value) * 0.01)
                        txtLoopAVout.Text = Format(vOut, "0.000")
                    Case 1
                        Dim vOut As Double = Math.Max(0, Offset + 0.245 + Convert.ToDouble(nudLoopAVidCode.Value) * 0.005)
                        txtLoopAVout.Text = Format(vOut, "0.000")
                    Case 2
                        ' Table 2 with SVI2 on and PWM VID off counts down from 248 with no clamp.
                        ' Example: code 88 gives (248 - 88) * 0.00625 = 1.000.
                        If SVI2_EN = 1 And PWM_VID_EN = 0 Then
                            txtLoopAVout.Text = Format(Offset + Convert.ToDouble(248 - nudLoopAVidCode.Value) * 0.00625, "0.000")
                        Else
                            ' In the other table 2 mode, codes 216 and above are shown as "Off"
                            ' instead of a voltage.
                            If nudLoopAVidCode.Value >= 216 Then
                                txtLoopAVout.Text = "Off"
                            Else
                                txtLoopAVout.Text = Format(Offset + Convert.ToDouble(nudLoopAVidCode.Value) * 0.00625, "0.000")
                            End If
                        End If

                    Case Else
                        ' Tables other than 0, 1 and 2 start at 0.19 V with 10 mV steps. Example:
                        ' code 100 gives 1.190.
                        Dim vOut As Double = Math.Max(0, Offset + 0.19 + Convert.ToDouble(nudLoopAVidCode.Value) * 0.01)
                        txtLoopAVout.Text = Format(vOut, "0.000")
                End Select
            End If
        Else
            ' In offset mode the low byte alone is the signed offset. For example, 255 shows -1
            ' step (-0.010 with a 10 mV table).
            If nudLoopAVidCode.Value > 127 Then
                Offset = Convert.ToSingle(-1 * (256 - nudLoopAVidCode.Value)) * Step_size
            Else
                Offset = Convert.ToSingle(nudLoopAVidCode.Value) * Step_size
            End If
            txtLoopAVout.Text = Format(Offset, "0.000")
        End If
    End Sub

    ''' <summary>
    ''' Loop B version of Action_51_5A. It reads LP1_VID_TABLE and the loop B controls and uses the
    ''' same step sizes, start voltages and signed-byte rules.
    ''' </summary>
    Private Sub Action_51_5B()
        'Set Equation 51-5 VID Code
        Dim VIDTablePO As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_VID_TABLE)
        Dim Step_size As Single
        Dim SVI2_EN As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.SVI2_ENABLE_CFG)
        Dim PWM_VID_EN As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.PWM_VID_EN)
        Select Case VIDTablePO
            Case 1
                Step_size = 0.005   '5mV
            Case 2
                Step_size = 0.00625 '6.25mV
            Case Else
                Step_size = 0.01    '10mV
        End Select

        '@Val1 is the VID to Vout offset
        Dim Offset As Single
        If cboLoopBManualVidType.SelectedIndex = 0 Then
            'if combobox index is set to 0 - overwrite Vout value
            If nudLoopBOffset.Value > 127 Then
                Offset = Convert.ToSingle(-1 * (256 - nudLoopBOffset.Value)) * Step_size
            Else
                Offset = Convert.ToSingle(nudLoopBOffset.Value) * Step_size
            End If

            If nudLoopBVidCode.Value = 0 Then
                txtLoopBVout.Text = "0.000"
            Else
                Select Case VIDTablePO
                    Case 0
                        Dim vOut As Double = Math.Max(0, Offset + 0.49 + Convert.ToDouble(nudLoopBVidCode.Value) * 0.01)
                        txtLoopBVout.Text = Format(vOut, "0.000")
                    Case 1
                        Dim vOut As Double = Math.Max(0, Offset + 0.245 + Convert.ToDouble(nudLoopBVidCode.Value) * 0.005)
                        txtLoopBVout.Text = Format(vOut, "0.000")
                    Case 2
                        If SVI2_EN = 1 And PWM_VID_EN = 0 Then
                            txtLoopBVout.Text = Format(Offset + Convert.ToDouble(248 - nudLoopBVidCode.Value) * 0.00625, "0.000")
                        Else
                            If nudLoopBVidCode.Value >= 216 Then
                                txtLoopBVout.Text = "Off"
                            Else
                                txtLoopBVout.Text = Format(Offset + Convert.ToDouble(nudLoopBVidCode.Value) * 0.00625, "0.000")
                            End If
                        End If

                    Case Else
                        Dim vOut As Double = Math.Max(0, Offset + 0.19 + Convert.ToDouble(nudLoopBVidCode.Value) * 0.01)
                        txtLoopBVout.Text = Format(vOut, "0.000")
                End Select
            End If
        Else
            If nudLoopBVidCode.Value > 127 Then
                Offset = Convert.ToSingle(-1 * (256 - nudLoopBVidCode.Value)) * Step_size
            Else
                Offset = Convert.ToSingle(nudLoopBVidCode.Value) * Step_size
            End If
            txtLoopBVout.Text = Format(Offset, "0.000")
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds a Vout drop-down for the given VID table. The combo box's register is found through
    ''' ControlDictionary by control name, and its value is read before the list is cleared.
    ''' </summary>
    Private Sub PopulateVoutComboBox(ByRef controlItem As Control, ByRef vidTableValue As Integer)
        If controlItem.GetType() Is GetType(ComboBox) Then
            Dim cboBox As ComboBox = controlItem
            Dim cboRegister As RegisterClass = ControlDictionary(cboBox.Name)
            Dim regValue As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, cboRegister)

            cboBox.Items.Clear()
            ' Tables 0, 1 and 3 each get 256 entries: index 0 is "0.00" and index i is start + i *
            ' step, so the item index equals the VID code. Example: in table 1, index 100 shows
            ' 0.245 + 0.500 = 0.745.
            Select Case vidTableValue
                Case 0
                    'table 0: 0.49V starting voltage; 10mV step size
                    cboBox.Items.Add("0.00")
                    For i As Integer = 1 To 255
                        cboBox.Items.Add(Format(i * 0.01 + 0.49, "0.00"))
                    Next i
                    ' For an enabled box, the result of SetValue is passed to SetError as the
                    ' error text. A disabled box has its error cleared.
                    If cboBox.Enabled Then
                        SetError(cboBox, SetValue(cboBox, regValue))
                    Else
                        SetError(cboBox, String.Empty)
                    End If
                Case 1
                    'table 1: 0.245V starting voltage; 5mV step size
                    cboBox.Items.Add("0.00")
                    For i As Integer = 1 To 255
                        cboBox.Items.Add(Format(i * 0.005 + 0.245, "0.000"))
                    Next i
                    If cboBox.Enabled Then
                        SetError(cboBox, SetValue(cboBox, regValue))
                    Else
                        SetError(cboBox, String.Empty)
                    End If
                Case 3
                    'table 3: 0.19V starting voltage; 10mV step size
                    cboBox.Items.Add("0.00")
                    For i As Integer = 1 To 255
                        cboBox.Items.Add(Format(i * 0.01 + 0.19, "0.00"))
                    Next i
                    If cboBox.Enabled Then
                        SetError(cboBox, SetValue(cboBox, regValue))
                    Else
                        SetError(cboBox, String.Empty)
                    End If
                ' Table 2 and any other value leave the list empty. An enabled box then shows an
                ' error, and a disabled box has its error cleared.
                Case Else
                    If cboBox.Enabled Then
                        SetError(cboBox, "VID Table is set to an incorrect value.")
                    Else
                        SetError(cboBox, String.Empty)
                    End If
            End Select
        Else
            ' Any control that is not a ComboBox is refused with a message box and left unchanged.
            MsgBox("PopulateVoutComboBox has been called with an invalid Control Type.")
        End If
    End Sub

    ''' <summary>
    ''' Has no Handles clause. The button's click goes to btnHelp_Click_1, which opens the same
    ''' overclocking help document.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        HelpDocuments.LaunchHelpFile(SequoiaHelpDocumentsModule.SequoiaHelpDocuments.Overclocking)
    End Sub

    Private Sub nudLoopALoadline_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopALoadline.ValueChanged

    End Sub

    Private Sub lblLoopAIccMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click

    End Sub

    ''' <summary>
    ''' Handles btnHelp.Click and opens the overclocking help document through
    ''' HelpDocuments.LaunchHelpFile.
    ''' </summary>
    Private Sub btnHelp_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(SequoiaHelpDocumentsModule.SequoiaHelpDocuments.Overclocking)
    End Sub
End Class
