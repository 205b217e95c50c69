' Checks that the Loop B VR_EN function is assigned to at most one multi-function pin, and reads
' back and shows the logic level of each pin. CheckLoopBVREN gathers every enabled pin group whose
' combo box selects that function and flags each one's parent with an error when more than one
' does. btnReadPin_Click writes a fixed value to register 5, 9, then reads the TEST_TBUS register
' and decodes one bit per pin. It shows the bits inverted whenever GP0_FLIP is nonzero.
Imports TahoeGUI.SequoiaRegisterModule
Imports TahoeGUI.UsbCommandModule
Imports TahoeGUI.HelpDocuments
Imports TahoeGUI.SequoiaHelpDocumentsModule

Partial Public Class SequoiaMultiFunction
    Inherits System.Windows.Forms.Form

#Region " GLOBAL DEFINITIONS " '------------------------------------------------>>
#End Region  '--------------------------------------------------------------------<<
#Region " PRIVATE METHODS "  '---------------------------------------------->> 

    Private Sub CheckLoopBVREN()
        'Error Checking for Loop B VR_EN Assignment  
        Dim cboList As New List(Of ComboBox)
        Dim GrpDict As New Dictionary(Of String, Boolean)

        ' Index 1 is taken as the VR_EN choice for the four fixed-list pins, while IMON below is
        ' matched by its item text instead. A pin only counts while its group box is enabled.
        If ((cboBvrReadyFunction.SelectedIndex = 1) And (grpBVRREADY.Enabled = True)) Then
            cboList.Add(cboBvrReadyFunction)
            GrpDict.Add(cboBvrReadyFunction.Name, grpBVRREADY.Enabled)
        End If

        If ((cboBvrEnFunction.SelectedIndex = 1) And (grpBVREN.Enabled = True)) Then
            cboList.Add(cboBvrEnFunction)
            GrpDict.Add(cboBvrEnFunction.Name, grpBVREN.Enabled)
        End If

        If ((cboFault1Function.SelectedIndex = 1) And (grpFAULT1.Enabled = True)) Then
            cboList.Add(cboFault1Function)
            GrpDict.Add(cboFault1Function.Name, grpFAULT1.Enabled)
        End If

        If ((cboFault2Function.SelectedIndex = 1) And (grpFAULT2.Enabled = True)) Then
            cboList.Add(cboFault2Function)
            GrpDict.Add(cboFault2Function.Name, grpFAULT2.Enabled)
        End If

        ' SelectedItem is only read once an item is chosen, which avoids dereferencing Nothing.
        If (cboIMONFunction.SelectedIndex >= 0) Then
            If ((cboIMONFunction.SelectedItem.ToString() = "BVR_EN") And (grpIMON.Enabled = True)) Then
                cboList.Add(cboIMONFunction)
                GrpDict.Add(cboIMONFunction.Name, grpIMON.Enabled)
            End If
        Else
            ' With no IMON item selected, the IMON group is flagged and is left out of the count.
            SetError(cboIMONFunction.Parent, "Select a valid item")
        End If

        ' GrpDict holds only True values, since entries are added only for enabled groups. Every
        ' listed pin is therefore flagged, so two pins selecting VR_EN both show the error.
        If (cboList.Count > 1) Then
            For Each c As ComboBox In cboList
                If (GrpDict(c.Name) = True) Then
                    SetError(c.Parent, "Loop B VR_EN can only be selected at one pin")
                End If
            Next
        Else
            ' With zero or one selecting pin, only that pin's error is cleared. Errors on pins
            ' that no longer select VR_EN are not touched here.
            For Each c As ComboBox In cboList
                If (GrpDict(c.Name) = True) Then
                    SetError(c.Parent, "")
                End If
            Next
        End If
    End Sub
#End Region  '--------------------------------------------------------------------<<

#Region " FORM EVENT HANDLES " '---------------------------------------------->>
    Private Sub btnReadPin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadPin.Click
        Dim GP0FlipValue As Integer
        Dim TBusValue As Integer

        ' GP0_FLIP is taken from the stored register values with no ReadRegister call, unlike
        ' TEST_TBUS below.
        GP0FlipValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.GP0_FLIP)

        'Enable GPIO Reads
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, 5, 9, &H1045)
        ' The value is staged with UpdateRegisterValue first, so this write sends it before the
        ' TBUS read.
        WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, 5, 9)

        'READ TBUS REGISTER
        ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TEST_TBUS)
        ' ReadRegister must run first so that GetRegisterValue returns the freshly read bus value.
        TBusValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TEST_TBUS)

        '================== GP0FLIP_0 NORMAL ====================
        If (GP0FlipValue = 0) Then

            ' Bit mapping: bit 0 is VREN, bit 3 is BVRRDY, bit 4 is BVREN, bit 7 is IMON, bit 8 is
            ' FAULT1 and bit 9 is FAULT2. For example, TBusValue &H109 (265) has bits 0, 3 and 8
            ' set, so VREN, BVRRDY and Fault1 read High here.
            If ((TBusValue And 1) = 1) Then
                txtVREN.Text = "High"
            Else
                txtVREN.Text = "Low"
            End If

            If ((TBusValue And 8) = 8) Then
                txtBVRRDY.Text = "High"
            Else
                txtBVRRDY.Text = "Low"
            End If

            If ((TBusValue And 16) = 16) Then
                txtBVREN.Text = "High"
            Else
                txtBVREN.Text = "Low"
            End If

            If ((TBusValue And 128) = 128) Then
                txtIMON.Text = "High"
            Else
                txtIMON.Text = "Low"
            End If


            If ((TBusValue And 256) = 256) Then
                txtFault1.Text = "High"
            Else
                txtFault1.Text = "Low"
            End If

            If ((TBusValue And 512) = 512) Then
                txtFault2.Text = "High"
            Else
                txtFault2.Text = "Low"
            End If

            '======== GP0FLIP_1 : FLIP
        Else

            ' Any nonzero GP0_FLIP lands here and inverts each reading, so &H109 would show VREN,
            ' BVRRDY and Fault1 as Low.
            If ((TBusValue And 1) = 1) Then
                txtVREN.Text = "Low"
            Else
                txtVREN.Text = "High"
            End If

            If ((TBusValue And 8) = 8) Then
                txtBVRRDY.Text = "Low"
            Else
                txtBVRRDY.Text = "High"
            End If

            If ((TBusValue And 16) = 16) Then
                txtBVREN.Text = "Low"
            Else
                txtBVREN.Text = "High"
            End If

            If ((TBusValue And 128) = 128) Then
                txtIMON.Text = "Low"
            Else
                txtIMON.Text = "High"
            End If

            If ((TBusValue And 256) = 256) Then
                txtFault1.Text = "Low"
            Else
                txtFault1.Text = "High"
            End If

            If ((TBusValue And 512) = 512) Then
                txtFault2.Text = "Low"
            Else
                txtFault2.Text = "High"
            End If
        End If

    End Sub

    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        ' Opens the help document for this multi-function page.
        LaunchHelpFile(SequoiaHelpDocuments.MultiFunction)
    End Sub
#End Region  '--------------------------------------------------------------------<<
End Class
