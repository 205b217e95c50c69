Imports TahoeGUI.TahoeRegisterModule
Imports TahoeGUI.TahoeHelpDocumentsModule
Partial Public Class TahoeMultiFunction
    Inherits System.Windows.Forms.Form

    ' Check what pin of BVR READY/BVR EN/ FAULT1/FAULT2 has been set as loop B VR_EN. 
    ' VR _EN can only be set at one pin and only one pin
    Private Sub CheckLoopBVREN()
        ' Index 1 is taken as the Loop B VR_EN choice in all four combo lists, so their item order
        ' must keep it there.
        Dim _listLoopBVREN As New List(Of ComboBox)

        ' check which pin has been set as Loop B VR EN
        If Me.cboBVRREADYFunction.SelectedIndex = 1 Then _listLoopBVREN.Add(Me.cboBVRREADYFunction)
        If Me.cboBVRENFunction.SelectedIndex = 1 Then _listLoopBVREN.Add(Me.cboBVRENFunction)
        If Me.cboFAULT1Function.SelectedIndex = 1 Then _listLoopBVREN.Add(Me.cboFAULT1Function)
        If Me.cboFAULT2Function.SelectedIndex = 1 Then _listLoopBVREN.Add(Me.cboFAULT2Function)

        ' Every pin in conflict gets the message. With zero or one such pin, errors are cleared,
        ' but a combo with no selection (index -1) is skipped and keeps any error already set.
        If _listLoopBVREN.Count > 1 Then ' only one pin can set as Loop B VR EN pin
            For Each _item As ComboBox In _listLoopBVREN
                SetError(_item, "Loop B VR_EN can only be selected at one pin")
            Next
        Else
            ' clear error.

            If Me.cboBVRREADYFunction.SelectedIndex <> -1 Then SetError(Me.cboBVRREADYFunction, "")
            If Me.cboBVRENFunction.SelectedIndex <> -1 Then SetError(Me.cboBVRENFunction, "")
            If Me.cboFAULT1Function.SelectedIndex <> -1 Then SetError(Me.cboFAULT1Function, "")
            If Me.cboFAULT2Function.SelectedIndex <> -1 Then SetError(Me.cboFAULT2Function, "")
        End If

    End Sub

    Private Sub btnReadPin_Click(sender As System.Object, e As System.EventArgs) Handles btnReadPin.Click
        ' read register TEST_TBUS, Monitor bus multiplexed pins 
        Dim _reg = Tahoe.TEST_TBUS
        Dim _regValue As Integer

        ' WriteRegister takes no value, so UpdateRegisterValue must stage &H1045 for 5, 9 first.
        ' This write is done before TEST_TBUS is read.
        Dim _REG_0x0009 As Integer = &H1045
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, 5, 9, _REG_0x0009)
        UsbCommandModule.WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, 5, 9)
        UsbCommandModule.ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, _reg)
        ' Taken after the ReadRegister call so it holds the value just read.
        _regValue = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _reg)

        ' read VREN pin
        If (_regValue And &H1) = 1 Then
            Me.txtVREN.Text = "High"
        Else
            Me.txtVREN.Text = "Low"
        End If

        ' read PINALERT pin
        If (_regValue And &H4) = 4 Then
            Me.txtPINALERT.Text = "High"
        Else
            Me.txtPINALERT.Text = "Low"
        End If

        ' read BVR READY pin
        If (_regValue And &H8) = 8 Then
            Me.txtBVRRDY.Text = "High"
        Else
            Me.txtBVRRDY.Text = "Low"
        End If

        ' read Loop B VR_EN pin
        If (_regValue And &H10) = &H10 Then
            Me.txtBVREN.Text = "High"
        Else
            Me.txtBVREN.Text = "Low"
        End If

        ' read IMON pin
        If (_regValue And &H80) = &H80 Then
            Me.txtIMON.Text = "High"
        Else
            Me.txtIMON.Text = "Low"
        End If

        ' read Fault1 pin
        If (_regValue And &H100) = &H100 Then
            Me.txtFault1.Text = "High"
        Else
            Me.txtFault1.Text = "Low"
        End If

        ' read Fault2 pin
        If (_regValue And &H200) = &H200 Then
            Me.txtFault2.Text = "High"
        Else
            Me.txtFault2.Text = "Low"
        End If

    End Sub

    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(TahoeHelpDocuments.MultiFunction)
    End Sub
End Class
