' Applies the form's settings to the selected device by passing each control on each tab page,
' with one shared list, to the UpdateRegisters overload. It then zeroes and adds registers chosen
' by the two LP VR14 enable values. The list is written in one call and read back only after a
' successful write. The final status sets or clears the error shown beside the write button.
Imports TahoeGUI.SequoiaRegisterModule
Partial Public Class SequoiaPowerStateTransition
    Inherits System.Windows.Forms.Form

    Private Sub UpdateRegisters()

        Dim localStatus As Integer
        Dim RegistersToWrite As List(Of RegisterClass) = New List(Of RegisterClass)()

        'LP settings
        Dim LP0BuckBoostStatus As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VR14_ENABLE)
        Dim LP1BuckBoostStatus As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VR14_ENABLE)

        For Each tb As TabPage In tbcTopLevel.TabPages
            For Each c As Control In tb.Controls
                UpdateRegisters(c, RegistersToWrite)
            Next
        Next

        ' A zero enable clears that LP's phase-shed OTP register, and any other value clears
        ' PD_IGNORE_PS instead.
        If (LP0BuckBoostStatus = 0) Then
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PHSHED_ACT_OTP, 0)
            RegistersToWrite.Add(Sequoia.LP0_PHSHED_ACT_OTP)
        Else
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PD_IGNORE_PS, 0)
            RegistersToWrite.Add(Sequoia.PD_IGNORE_PS)
        End If
        If (LP1BuckBoostStatus = 0) Then
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PHSHED_ACT_OTP, 0)
            RegistersToWrite.Add(Sequoia.LP1_PHSHED_ACT_OTP)
        Else
            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PD_IGNORE_PS, 0)
            RegistersToWrite.Add(Sequoia.PD_IGNORE_PS)
        End If


        localStatus = UsbCommandModule.WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegistersToWrite)
        ' Read-back runs on the same list only when the write returned 0.
        If localStatus = 0 Then
            localStatus = UsbCommandModule.ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegistersToWrite)
        End If
        ' Status 0 clears the error, -1 points to the USB link, and any other nonzero value is
        ' reported as an I2C interruption.
        If localStatus = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf localStatus = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub
End Class
