' Validates the multi-function pin selections and reports the live level of each pin on the form.
' CheckLoopBVREN gathers every enabled pin combo box set to the BVR_EN function and marks each one
' with an error when more than one pin claims it. The Read Pin handler takes the stored GP0_FLIP
' value, writes a fixed value into register 5, 9, and reads TEST_TBUS back. It then decodes one
' bit per pin into High or Low. The Help button opens the help document for this page.
Imports TahoeGUI.SierraBRegisterModule

Partial Public Class SierraBMultiFunction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Make sure something is not selected twice for BVREN
    ''' </summary>
    Private Sub CheckLoopBVREN()
        ' The list holds the combo boxes that currently claim BVR_EN, and the dictionary maps each
        ' one's Name to its group's Enabled state. Entries are only added when Enabled is True, so
        ' every stored value is True.
        Dim myList As New List(Of ComboBox)
        Dim myDict As New Dictionary(Of String, Boolean)

        ' For BVRREADY, BVREN, FAULT1 and FAULT2, index 1 in the combo box counts as choosing
        ' BVR_EN. A pin whose group is disabled is never counted, even when index 1 is selected.
        If cboBvrReadyFunction.SelectedIndex = 1 And grpBVRREADY.Enabled = True Then
            myList.Add(cboBvrReadyFunction)
            myDict.Add(cboBvrReadyFunction.Name, grpBVRREADY.Enabled)
        End If
        If cboBvrEnFunction.SelectedIndex = 1 And grpBVREN.Enabled = True Then
            myList.Add(cboBvrEnFunction)
            myDict.Add(cboBvrEnFunction.Name, grpBVREN.Enabled)

        End If
        If cboFault1Function.SelectedIndex = 1 And grpFAULT1.Enabled = True Then
            myList.Add(cboFault1Function)
            myDict.Add(cboFault1Function.Name, grpFAULT1.Enabled)
        End If
        If cboFault2Function.SelectedIndex = 1 And grpFAULT2.Enabled = True Then
            myList.Add(cboFault2Function)
            myDict.Add(cboFault2Function.Name, grpFAULT2.Enabled)
        End If
        ' IMON is matched on the item text "BVR_EN" rather than on an index. With no selection it
        ' gets its own error and is left out of the conflict count.
        If cboIMONFunction.SelectedIndex >= 0 Then
            If cboIMONFunction.SelectedItem.ToString = "BVR_EN" And grpIMON.Enabled = True Then
                myList.Add(cboIMONFunction)
                myDict.Add(cboIMONFunction.Name, grpIMON.Enabled)
            End If
        Else
            SetError(cboIMONFunction, "Select a valid item")
        End If

        ' Conflict rule: if BVREN and FAULT1 both sit at index 1 with their groups enabled, the
        ' count is 2, so both boxes get the message. If only one pin claims BVR_EN, the count is 1
        ' and its error is cleared.
        If myList.Count > 1 Then
            For Each colorbinning In myList
                If myDict(colorbinning.Name) = True Then

                    SetError(colorbinning, "Loop B VR_EN can only be selected at one pin")
                End If
            Next
        Else
            ' Only boxes still in the list are cleared here. A box that no longer claims BVR_EN
            ' keeps whatever error it had before.
            For Each colorbinning In myList
                If myDict(colorbinning.Name) = True Then
                    SetError(colorbinning, "")
                End If
            Next
        End If

    End Sub
    Private Sub btnReadPin_Click(sender As System.Object, e As System.EventArgs) Handles btnReadPin.Click

        '=================================================================================================================
        'Read GP0_FLIP, set up TEST_TBUS and read it back. GP0_FLIP inverts the level that each pin bit stands for.
        '==================================================================================================================
        Dim bvrenIndex As Integer
        ' GetRegisterValue returns the value already held for GP0_FLIP; this handler does not read
        ' that register from the device first.
        Dim GP0FlipInitialValue As Integer = UsbCommandModule.GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, SierraB.GP0_FLIP)
        ' The stored value for register 5, 9 is updated first, and WriteRegister then sends it to
        ' the device. This step has to come before TEST_TBUS is read.
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, 5, 9, 4165)
        UsbCommandModule.WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, 5, 9)
        ' ReadRegister refreshes TEST_TBUS from the device, and GetRegisterValue then returns that
        ' fresh value. The later bit tests depend on this order.
        UsbCommandModule.ReadRegister(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, SierraB.TEST_TBUS)
        bvrenIndex = UsbCommandModule.GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, SierraB.TEST_TBUS)

        '================================================================================================================
        'Check the state of each pin. GP0_FLIP determines the behavior.
        '    GP0_FLIP is '0'         |        GP0_FLIP is '1'
        '    -----------------------------------------------
        '    bit set   = High        |        bit set   = Low
        '    bit clear = Low         |        bit clear = High
        '================================================================================================================
        If cboBvrReadyFunction.SelectedIndex >= 0 Then
            ' Each of the six pin blocks runs on this same test of the BVRREADY combo box's item
            ' text. Any item other than the three named ones shows N/A for that pin.
            If cboBvrReadyFunction.SelectedItem.ToString = "BVR_EN" Or cboBvrReadyFunction.SelectedItem.ToString = "Fault1" Or cboBvrReadyFunction.SelectedItem.ToString = "Fault2" Then
                ' Only a GP0_FLIP of exactly 0 means no inversion; any nonzero value inverts. For
                ' example, with TEST_TBUS = &H109 (bits 0, 3 and 8 set) and a flip of 0, VREN,
                ' BVRRDY and Fault1 read High, while BVREN, IMON and Fault2 read Low. With a
                ' nonzero flip, each of those six results is reversed.
                If GP0FlipInitialValue = 0 Then
                    If (bvrenIndex And &H1) = &H1 Then
                        txtVREN.Text = "High"
                    Else
                        txtVREN.Text = "Low"
                    End If

                Else
                    If (bvrenIndex And &H1) = &H1 Then
                        txtVREN.Text = "Low"
                    Else
                        txtVREN.Text = "High"
                    End If
                End If
            Else
                txtVREN.Text = "N/A"
            End If

            If cboBvrReadyFunction.SelectedItem.ToString = "BVR_EN" Or cboBvrReadyFunction.SelectedItem.ToString = "Fault1" Or cboBvrReadyFunction.SelectedItem.ToString = "Fault2" Then
                If GP0FlipInitialValue = 0 Then
                    ' Bit 3 of TEST_TBUS holds the BVRRDY pin level.
                    If (bvrenIndex And &H8) = &H8 Then
                        txtBVRRDY.Text = "High"
                    Else
                        txtBVRRDY.Text = "Low"
                    End If

                Else
                    If (bvrenIndex And &H8) = &H8 Then
                        txtBVRRDY.Text = "Low"
                    Else
                        txtBVRRDY.Text = "High"
                    End If
                End If
            Else
                txtBVRRDY.Text = "N/A"
            End If

            If cboBvrReadyFunction.SelectedItem.ToString = "BVR_EN" Or cboBvrReadyFunction.SelectedItem.ToString = "Fault1" Or cboBvrReadyFunction.SelectedItem.ToString = "Fault2" Then
                If GP0FlipInitialValue = 0 Then
                    ' Bit 4 of TEST_TBUS holds the BVREN pin level.
                    If (bvrenIndex And &H10) = &H10 Then
                        txtBVREN.Text = "High"
                    Else
                        txtBVREN.Text = "Low"
                    End If

                Else
                    If (bvrenIndex And &H10) = &H10 Then
                        txtBVREN.Text = "Low"
                    Else
                        txtBVREN.Text = "High"
                    End If
                End If
            Else
                txtBVREN.Text = "N/A"
            End If

            If cboBvrReadyFunction.SelectedItem.ToString = "BVR_EN" Or cboBvrReadyFunction.SelectedItem.ToString = "Fault1" Or cboBvrReadyFunction.SelectedItem.ToString = "Fault2" Then
                If GP0FlipInitialValue = 0 Then
                    ' Bit 7 of TEST_TBUS holds the IMON pin level.
                    If (bvrenIndex And &H80) = &H80 Then
                        txtIMON.Text = "High"
                    Else
                        txtIMON.Text = "Low"
                    End If

                Else
                    If (bvrenIndex And &H80) = &H80 Then
                        txtIMON.Text = "Low"
                    Else
                        txtIMON.Text = "High"
                    End If
                End If
            Else
                txtIMON.Text = "N/A"
            End If

            If cboBvrReadyFunction.SelectedItem.ToString = "BVR_EN" Or cboBvrReadyFunction.SelectedItem.ToString = "Fault1" Or cboBvrReadyFunction.SelectedItem.ToString = "Fault2" Then
                If GP0FlipInitialValue = 0 Then
                    ' Bit 8 of TEST_TBUS holds the Fault1 pin level.
                    If (bvrenIndex And &H100) = &H100 Then
                        txtFault1.Text = "High"
                    Else
                        txtFault1.Text = "Low"
                    End If

                Else
                    If (bvrenIndex And &H100) = &H100 Then
                        txtFault1.Text = "Low"
                    Else
                        txtFault1.Text = "High"
                    End If
                End If
            Else
                txtFault1.Text = "N/A"
            End If

            If cboBvrReadyFunction.SelectedItem.ToString = "BVR_EN" Or cboBvrReadyFunction.SelectedItem.ToString = "Fault1" Or cboBvrReadyFunction.SelectedItem.ToString = "Fault2" Then
                If GP0FlipInitialValue = 0 Then
                    ' Bit 9 of TEST_TBUS holds the Fault2 pin level.
                    If (bvrenIndex And &H200) = &H200 Then
                        txtFault2.Text = "High"
                    Else
                        txtFault2.Text = "Low"
                    End If

                Else
                    If (bvrenIndex And &H200) = &H200 Then
                        txtFault2.Text = "Low"
                    Else
                        txtFault2.Text = "High"
                    End If
                End If
            Else
                txtFault2.Text = "N/A"
            End If


        Else
            ' With nothing selected in the BVRREADY combo box, the register reads and write above
            ' have already run. The pin text boxes simply keep their previous values.
            SetError(cboBvrReadyFunction, "Select a valid item")
        End If
    End Sub
    Private Sub btnHelp_Click(sender As Object, e As System.EventArgs) Handles btnHelp.Click
        ' Opens the help file for the multi-function page through the shared help launcher.
        HelpDocuments.LaunchHelpFile(SierraBHelpDocuments.MultiFunction)
    End Sub

End Class
