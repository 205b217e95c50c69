' Handlers and helpers for the overclocking form, each built as a mirrored pair for loop A (LP0
' registers) and loop B (LP1 registers). Register values are read through GetRegisterValue for the
' selected group and device. The spread-spectrum handlers keep the max delta below the rate held
' in the device. The Action_51 routines relabel and enable controls and work out the displayed
' output voltage from the VID table, offset byte and VID code. PopulateVoutComboBox fills a combo
' box with 256 voltages using the same table formulas. After the form has loaded, edits put an
' asterisk on the write button.
Imports System.Math

Partial Public Class SierraBOverclocking
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stops the max delta from reaching the spread-spectrum rate. Setting Value raises this event
    ''' again, so the value steps down until the rule holds. Example: rate 10, delta 12, increment 1
    ''' gives 11, then 10, then 9; at 9, 10 - 9 = 1 is above zero, so the equations run.
    ''' </summary>
    Private Sub nudLoopAFswSSMaxDelta_ValueChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles nudLoopAFswSSMaxDelta.ValueChanged
        Dim tempFSWSSRate As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_OSRATE)
        Dim tempFswSSMaxDelta As Single = nudLoopAFswSSMaxDelta.Value

        ' While the form is loading, changes only set up values and do no clamping or
        ' recalculation.
        If FormLoaded Then
            If tempFSWSSRate - tempFswSSMaxDelta <= 0 Then
                ' newValue is an Integer, so a fractional increment is rounded to a whole number.
                ' A result at or below zero is clamped to 0, which ends the repeated events.
                Dim newValue As Integer = nudLoopAFswSSMaxDelta.Value - nudLoopAFswSSMaxDelta.Increment
                If newValue <= 0 Then
                    nudLoopAFswSSMaxDelta.Value = 0
                Else
                    nudLoopAFswSSMaxDelta.Value = newValue
                End If
            Else
                ' Only runs once the delta is valid, and the two equations are called in this
                ' order.
                Equation_51_1()
                Equation_51_2()
                ' The asterisk shows there are edits that have not yet been written to the device.
                btnWrite.Text = "Write to device*"

            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as the loop A handler, but it reads LP1_OSRATE and calls the loop B equations.
    ''' </summary>
    Private Sub nudLoopBFswSSMaxDelta_ValueChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles nudLoopBFswSSMaxDelta.ValueChanged
        Dim tempFSWSSRate As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_OSRATE)
        Dim tempFswSSMaxDelta As Single = nudLoopBFswSSMaxDelta.Value

        If FormLoaded Then
            If tempFSWSSRate - tempFswSSMaxDelta <= 0 Then
                Dim newValue As Integer = nudLoopBFswSSMaxDelta.Value - nudLoopBFswSSMaxDelta.Increment
                If newValue <= 0 Then
                    nudLoopBFswSSMaxDelta.Value = 0
                Else
                    nudLoopBFswSSMaxDelta.Value = newValue
                End If
            Else
                Equation_51_1_1()
                Equation_51_1_2()
                btnWrite.Text = "Write to device*"

            End If
        End If
    End Sub

    ''' <summary>
    ''' Selection 0 treats the two bytes as an offset plus a VID code. Any other selection disables
    ''' the offset box and reads the low byte as a signed offset, which matches how Action_51_5A
    ''' reads it.
    ''' </summary>
    Private Sub Action_51_3A()
        If cboLoopAManualVidType.SelectedIndex = 0 Then 'Full Offset
            lblLoopAOffset.Enabled = True
            nudLoopAOffset.Enabled = True

            lblLoopAOffset.Text = "High Byte (Offset)"
            lblLoopAVidCode.Text = "Low Byte (VID Code)"
            lblLoopAVout.Text = "Vout = "

        Else 'VID Code Only
            lblLoopAOffset.Enabled = False
            nudLoopAOffset.Enabled = False

            lblLoopAOffset.Text = "High Byte"
            lblLoopAVidCode.Text = "Low Byte (Offset)"
            lblLoopAVout.Text = "Offset"

        End If
    End Sub

    Private Sub Action_51_3B()
        If cboLoopBManualVidType.SelectedIndex = 0 Then 'Full Offset
            lblLoopBOffset.Enabled = True
            nudLoopBOffset.Enabled = True

            lblLoopBOffset.Text = "High Byte (Offset)"
            lblLoopBVidCode.Text = "Low Byte (VID Code)"
            lblLoopBVout.Text = "Vout = "

        Else 'VID Code Only
            lblLoopBOffset.Enabled = False
            nudLoopBOffset.Enabled = False

            lblLoopBOffset.Text = "High Byte"
            lblLoopBVidCode.Text = "Low Byte (Offset)"
            lblLoopBVout.Text = "Offset"
        End If
    End Sub

    ''' <summary>
    ''' Enables the overclocking limits for both loops when the box is checked; when it is unchecked
    ''' this method changes nothing.
    ''' </summary>
    Private Sub Action_51_4()
        If chkEnableOverclocking.Checked Then 'Overclocking is enabled
            lblLoopASRFast.Enabled = True
            nudLoopASRFast.Enabled = True
            lblLoopASRFastUnit.Enabled = True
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
    ''' Works out the loop A voltage text. The VID table register sets the step: 1 gives 5 mV, 2
    ''' gives 6.25 mV, and any other value gives 10 mV.
    ''' </summary>
    Private Sub Action_51_5A()
        Dim lp0_Vid_Table As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VID_TABLE)
        Dim lp0_VidStep As Single
        Dim lp0_Offset As Single
        Dim lp0_SVI2_Enable_Cfg As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SVI2_ENABLE_CFG)
        Dim lp0_PWM_VID_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PWM_VID_EN)

        Select Case lp0_Vid_Table
            Case 1
                lp0_VidStep = 0.005
            Case 2
                lp0_VidStep = 0.00625
            Case Else
                lp0_VidStep = 0.01
        End Select

        If cboLoopAManualVidType.SelectedIndex = 0 Then 'Full Offset
            ' The offset byte is two's complement, so values above 127 are negative. Example: 250
            ' with 10 mV steps gives -(256 - 250) × 0.01 = -0.06 V.
            If nudLoopAOffset.Value > 127 Then
                lp0_Offset = (-1 * (256 - nudLoopAOffset.Value)) * lp0_VidStep
            Else
                lp0_Offset = nudLoopAOffset.Value * lp0_VidStep
            End If

            ' VID code 0 means off, so it shows 0.000 whatever the offset is.
            If nudLoopAVidCode.Value = 0 Then
                txtLoopAVout.Text = "0.000"

            Else

                Select Case lp0_Vid_Table
                    Case 0 'Vid Table = 0
                        ' Table 0 gives 0.49 + code × 0.01 + offset, clamped at zero. Example:
                        ' code 51 with offset 0 gives 1.000.
                        Dim VoutTemp As Double = Max(0, (lp0_Offset + 0.49 + (nudLoopAVidCode.Value * 0.01)))
                        txtLoopAVout.Text = Format(VoutTemp, "0.000")

                    Case 1 'Vid Table = 1
                        ' Table 1 gives 0.245 + code × 0.005 + offset. Example: code 151 gives
                        ' 1.000.
                        Dim VoutTemp As Double = Max(0, (lp0_Offset + 0.245 + (nudLoopAVidCode.Value * 0.005)))
                        txtLoopAVout.Text = Format(VoutTemp, "0.000")

                    Case 2 'Vid Table = 2
                        ' With SVI-2 on and PWM VID off, the voltage falls as the code rises.
                        ' Example: (248 - 88) × 0.00625 = 1.000. This path has no Max clamp.
                        If lp0_SVI2_Enable_Cfg = 1 And lp0_PWM_VID_EN = 0 Then 'SVI-2 is enabled AND PWM Vid is disabled
                            txtLoopAVout.Text = Format((lp0_Offset + ((248 - nudLoopAVidCode.Value) * 0.00625)), "0.000")
                        Else
                            ' In the non-SVI-2 case, codes from 216 upward show the text "Off"
                            ' instead of a voltage.
                            If nudLoopAVidCode.Value >= 216 Then 'Loop A Vid Code is >= 216
                                txtLoopAVout.Text = "Off"
                            Else
                                ' Example: code 160 × 0.00625 = 1.000 with no offset.
                                txtLoopAVout.Text = Format((lp0_Offset + (nudLoopAVidCode.Value * 0.00625)), "0.000")
                            End If
                        End If

                    ' Handles table 3 and any other value. Example: 0.19 + 81 × 0.01 = 1.000.
                    Case Else 'Vid Table = 3
                        Dim VoutTemp As Double = Max(0, (lp0_Offset + 0.19 + (nudLoopAVidCode.Value * 0.01)))
                        txtLoopAVout.Text = Format(VoutTemp, "0.000")

                End Select


            End If
        Else 'VID Code Only
            ' In this mode the VID code box holds the signed offset itself. Example: 200 with
            ' table 2 gives -(56) × 0.00625 = -0.350.
            If nudLoopAVidCode.Value > 127 Then
                lp0_Offset = (-1 * (256 - nudLoopAVidCode.Value)) * lp0_VidStep
            Else
                lp0_Offset = nudLoopAVidCode.Value * lp0_VidStep
            End If
            txtLoopAVout.Text = Format(lp0_Offset, "0.000")

        End If
    End Sub

    ''' <summary>
    ''' Mirror of Action_51_5A for loop B. The VID table comes from LP1, but SVI2_ENABLE_CFG and
    ''' PWM_VID_EN are the same registers loop A reads.
    ''' </summary>
    Private Sub Action_51_5B()
        Dim lp1_Vid_Table As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VID_TABLE)
        Dim lp1_VidStep As Single
        Dim lp1_Offset As Single
        Dim lp1_SVI2_Enable_Cfg As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SVI2_ENABLE_CFG)
        Dim lp1_PWM_VID_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PWM_VID_EN)

        Select Case lp1_Vid_Table
            Case 1
                lp1_VidStep = 0.005
            Case 2
                lp1_VidStep = 0.00625
            Case Else
                lp1_VidStep = 0.01
        End Select

        If cboLoopBManualVidType.SelectedIndex = 0 Then 'Full Offset
            If nudLoopBOffset.Value > 127 Then
                lp1_Offset = (-1 * (256 - nudLoopBOffset.Value)) * lp1_VidStep
            Else
                lp1_Offset = nudLoopBOffset.Value * lp1_VidStep
            End If

            If nudLoopBVidCode.Value = 0 Then
                txtLoopBVout.Text = "0.000"

            Else
                Select Case lp1_Vid_Table
                    Case 0 'Vid Table = 0
                        Dim VoutTemp As Double = Max(0, (lp1_Offset + 0.49 + (nudLoopBVidCode.Value * 0.01)))
                        txtLoopBVout.Text = Format(VoutTemp, "0.000")

                    Case 1 'Vid Table = 1
                        Dim VoutTemp As Double = Max(0, (lp1_Offset + 0.245 + (nudLoopBVidCode.Value * 0.005)))
                        txtLoopBVout.Text = Format(VoutTemp, "0.000")

                    Case 2 'Vid Table = 2
                        If lp1_SVI2_Enable_Cfg = 1 And lp1_PWM_VID_EN = 0 Then 'SVI-2 is enabled AND PWM Vid is disabled
                            txtLoopBVout.Text = Format((lp1_Offset + ((248 - nudLoopBVidCode.Value) * 0.00625)), "0.000")
                        Else
                            If nudLoopBVidCode.Value >= 216 Then 'Loop B Vid Code is >= 216
                                txtLoopBVout.Text = "Off"
                            Else
                                txtLoopBVout.Text = Format((lp1_Offset + (nudLoopBVidCode.Value * 0.00625)), "0.000")

                            End If
                        End If

                    Case Else 'Vid Table = 3
                        Dim VoutTemp As Double = Max(0, (lp1_Offset + 0.19 + (nudLoopBVidCode.Value * 0.01)))
                        txtLoopBVout.Text = Format(VoutTemp, "0.000")

                End Select
            End If
        Else 'VID Code Only
            If nudLoopBVidCode.Value > 127 Then
                lp1_Offset = (-1 * (256 - nudLoopBVidCode.Value)) * lp1_VidStep
            Else
                lp1_Offset = nudLoopBVidCode.Value * lp1_VidStep
            End If
            txtLoopBVout.Text = Format(lp1_Offset, "0.000")

        End If
    End Sub

    ''' <summary>
    ''' Populate a VOut ComboBox based on the selected VidTable of the device
    ''' </summary>
    ''' <param name="controlItem">Control to test</param>
    ''' <param name="vidTableValue">Value of VidTable to use (0,1,2,3)</param>
    Private Sub PopulateVoutComboBox(ByRef controlItem As Control, ByRef vidTableValue As Integer)
        ' This is an exact type comparison, so a control derived from ComboBox goes to the message
        ' box branch.
        If controlItem.GetType = GetType(ComboBox) Then
            Dim cboBox As ComboBox = CType(controlItem, ComboBox)
            ' The control's name is the key that finds its register, and the current register
            ' value is then read for the selected device.
            Dim regClass As RegisterClass = ControlDictionary(cboBox.Name)
            Dim regValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regClass)

            ' Clearing first stops repeated calls from adding duplicate items. In the error branch
            ' the list is left empty.
            cboBox.Items.Clear()

            ' Each item's index is its VID code. Index 0 is "0.00", and index i follows the same
            ' table formula as Action_51_5A. Example: table 0, index 51 gives "1.00". Table 2 has
            ' no case here and goes to the error branch.
            Select Case vidTableValue

                Case 0
                    cboBox.Items.Add("0.00") 'The code is off (0x00)...0 Volts
                    For i As Integer = 1 To 255
                        cboBox.Items.Add(Format((i * 0.01) + 0.49, "0.00"))
                    Next

                    If cboBox.Enabled Then
                        ' The text returned by SetValue after selecting the register's item
                        ' becomes the control's error text.
                        SetError(cboBox, SetValue(cboBox, regValue)) 'Select the value in cboBox that represents the value of regValue

                    Else
                        ' Disabled boxes have their error text cleared, so only active controls
                        ' show problems.
                        SetError(cboBox, "")
                    End If

                Case 1
                    cboBox.Items.Add("0.00") 'The code is off (0x00)...0 Volts
                    For i As Integer = 1 To 255
                        cboBox.Items.Add(Format((i * 0.005) + 0.245, "0.000"))
                    Next

                    If cboBox.Enabled Then
                        SetError(cboBox, SetValue(cboBox, regValue)) 'Select the value in cboBox that represents the value of regValue

                    Else
                        SetError(cboBox, "")
                    End If

                Case 3
                    cboBox.Items.Add("0.00") 'The code is off (0x00)...0 Volts
                    For i As Integer = 1 To 255
                        cboBox.Items.Add(Format((i * 0.01) + 0.19, "0.00"))
                    Next

                    If cboBox.Enabled Then
                        SetError(cboBox, SetValue(cboBox, regValue)) 'Select the value in cboBox that represents the value of regValue

                    Else
                        SetError(cboBox, "")
                    End If

                ' Covers table 2 and any value outside 0 to 3.
                Case Else
                    If cboBox.Enabled Then
                        SetError(cboBox, "VID Table is set to an incorrect value.")

                    Else
                        SetError(cboBox, "")
                    End If

            End Select

        Else 'Calling control is not a ComboBox

            MsgBox("PopulateVoutComboBox has been called with an invalid Control Type.")

        End If

    End Sub


    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs)
        HelpDocuments.LaunchHelpFile(SierraBHelpDocuments.Overclocking)
    End Sub

    ''' <summary>
    ''' Copies the loop A pin maximum into loop B's text box so both loops show one value. The copy
    ''' also happens while the form is loading, but the write flag is only set after load.
    ''' </summary>
    Private Sub nudLoopAPinMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAPinMax.ValueChanged
        txtLoopBPinMax.Text = nudLoopAPinMax.Value.ToString()

        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Opens the overclocking help document for this device.
    ''' </summary>
    Private Sub btnHelp_Click_1(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(SierraBHelpDocuments.Overclocking)
    End Sub
End Class
