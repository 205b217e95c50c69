' Checks that Loop B VR_EN is assigned to at most one pin, reads the test bus register to show pin
' levels, and opens the help document. CheckLoopBVREN collects every enabled pin combo box whose
' second entry is selected, then sets or clears an error on each one through SetError.
' btnReadPin_Click writes a register, reads TEST_TBUS back, and maps single bits of the value to
' High or Low text boxes.
Partial Public Class SierraMultiFunction
    Inherits System.Windows.Forms.Form

    Private Sub CheckLoopBVREN()
        ' A combo box is collected only when its second entry is selected and its group box is
        ' enabled.
        Dim colBvrEn As New List(Of ComboBox)
        Dim dicEnabled As New Dictionary(Of String, Boolean)

        'If a Snowbird config selects BVR_EN then add to collection                
        If cboBvrReadyFunction.SelectedIndex = 1 And grpBVRREADY.Enabled = True Then
            colBvrEn.Add(cboBvrReadyFunction)
            dicEnabled.Add(cboBvrReadyFunction.Name, grpBVRREADY.Enabled)
        End If
        If cboBvrEnFunction.SelectedIndex = 1 And grpBVREN.Enabled = True Then
            colBvrEn.Add(cboBvrEnFunction)
            dicEnabled.Add(cboBvrEnFunction.Name, grpBVREN.Enabled)
        End If
        If cboFault1Function.SelectedIndex = 1 And grpFAULT1.Enabled = True Then
            colBvrEn.Add(cboFault1Function)
            dicEnabled.Add(cboFault1Function.Name, grpFAULT1.Enabled)
        End If
        If cboFault2Function.SelectedIndex = 1 And grpFAULT2.Enabled = True Then
            colBvrEn.Add(cboFault2Function)
            dicEnabled.Add(cboFault2Function.Name, grpFAULT2.Enabled)
        End If

        ' Two or more collected pins conflict, so each one gets the error. With one or none, the
        ' collected boxes have their error cleared. Boxes that were not collected keep whatever
        ' error text they already had.
        If colBvrEn.Count > 1 Then
            For Each cbo As ComboBox In colBvrEn
                If dicEnabled(cbo.Name) Then
                    SetError(cbo, "Loop B VR_EN can only be selected at one pin")
                End If
            Next
        Else

            For Each cbo As ComboBox In colBvrEn
                If dicEnabled(cbo.Name) Then
                    SetError(cbo, "")
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' This function will read a register and parse and display the bit values
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnReadPin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadPin.Click

        'Write the Test_tbus register
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, 5, 9, 4165)
        ' The write must come before the read, so that TEST_TBUS is read after the written value
        ' has been sent to the device.
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, 5, 9)

        'Read the Test_tbus register
        ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, Sierra.TEST_TBUS)

        'Store its value
        Dim iTestTbusValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.TEST_TBUS)

        'Parse the values
        'VR_EN
        If (iTestTbusValue And 1) = 1 Then txtVREN.Text = "High" Else txtVREN.Text = "Low"

        'PIN_ALERT
        If (iTestTbusValue And 6) <> 0 Then txtPINALERT.Text = "High" Else txtPINALERT.Text = "Low"

        'BVR_RDY
        If (iTestTbusValue And 8) = 8 Then txtBVRRDY.Text = "High" Else txtBVRRDY.Text = "Low"

        'BVR_EN
        If (iTestTbusValue And 16) = 16 Then txtBVREN.Text = "High" Else txtBVREN.Text = "Low"

        'IMON
        If (iTestTbusValue And 128) = 128 Then txtIMON.Text = "High" Else txtIMON.Text = "Low"

        'FAULT1 & FAULT2
        If (iTestTbusValue And 256) = 256 Then txtFault1.Text = "High" Else txtFault1.Text = "Low"
        ' For example, a value of 264 (256 + 8) gives FAULT1 High, FAULT2 Low and BVR_RDY High.
        If (iTestTbusValue And 512) = 512 Then txtFault2.Text = "High" Else txtFault2.Text = "Low"
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' The help topic passed here is the one for the multi-function pin settings.
        HelpDocuments.LaunchHelpFile(SierraHelpDocuments.MultiFunction)
    End Sub
End Class
