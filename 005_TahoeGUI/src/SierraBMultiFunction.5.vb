' Gathers the form's register settings, writes them to the selected device, then reads them back
' to confirm. UpdateRegisters first has an overload add each tab page control's registers to one
' list. It then sets the alert-pin registers from the two combo boxes in UsbCommandModule's stored
' values and appends them to the list. The whole list goes out in one write, and the resulting
' status code picks the message shown beside the Write button.
Partial Public Class SierraBMultiFunction
    Inherits System.Windows.Forms.Form

#Region "Write Button"

    Private Sub UpdateRegisters()
        Dim TmpRegisterList As New List(Of RegisterClass)
        Dim Ret As Integer

        Dim tbpSubControl As TabPage
        Dim ctlSubControl As Windows.Forms.Control
        For Each tbpSubControl In tbcTopLevel.TabPages
            For Each ctlSubControl In tbpSubControl.Controls
                ' Collect the registers of each control.
                UpdateRegisters(ctlSubControl, TmpRegisterList)
            Next
        Next

        'Get the option value from cboPinAlertFunction
        'Assign values to SierraB.PIN_ALERT_FLIP, SierraB.PIN_ALERT_DRIVE_EN and SierraB.PSYS_ENABLE and add them to TmpRegisterList
        If cboPinAlertFunction.SelectedIndex >= 0 Then
            ' Both PIN_ALERT# and PCRIT# give PIN_ALERT_FLIP 1 and PIN_ALERT_DRIVE_EN 0.
            ' UpdateRegisterValue only stores these values; they reach the device in the list
            ' write below.
            If cboPinAlertFunction.SelectedItem.ToString = "PIN_ALERT#" Or cboPinAlertFunction.SelectedItem.ToString = "PCRIT#" Then
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIN_ALERT_FLIP, 1)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIN_ALERT_DRIVE_EN, 0)
                TmpRegisterList.Add(SierraB.PIN_ALERT_FLIP)
                TmpRegisterList.Add(SierraB.PIN_ALERT_DRIVE_EN)
            End If

            ' PSYS_ENABLE is 1 only for PCRIT#. For example, PIN_ALERT# yields flip 1, drive 0 and
            ' PSYS_ENABLE 0.
            If cboPinAlertFunction.SelectedItem.ToString = "PCRIT#" Then
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PSYS_ENABLE, 1)
            Else
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PSYS_ENABLE, 0)
            End If
            ' PSYS_ENABLE is appended for any selected item, even one matching neither name above.
            TmpRegisterList.Add(SierraB.PSYS_ENABLE)
        Else
            SetError(cboPinAlertFunction, "Select a valid item")
        End If

        'Get the option value from cboSmbAlertFunction and add SierraB.SMB_ALERT_FLIP and SierraB.SMB_ALERT_DRIVE_EN to TmpRegisterList
        If cboSmbAlertFunction.SelectedIndex >= 0 Then
            ' Only SMB_ALERT# adds the SMB alert registers, so any other item leaves them out of
            ' the write.
            If cboSmbAlertFunction.SelectedItem.ToString = "SMB_ALERT#" Then
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SMB_ALERT_FLIP, 0)
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SMB_ALERT_DRIVE_EN, 0)
                TmpRegisterList.Add(SierraB.SMB_ALERT_FLIP)
                TmpRegisterList.Add(SierraB.SMB_ALERT_DRIVE_EN)
            End If
        Else
            SetError(cboSmbAlertFunction, "Select a valid item")
        End If

        ' Write the configuration to the device.
        Ret = UsbCommandModule.WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, TmpRegisterList)

        ' The read-back of the same list runs only after a successful write, so Ret then holds the
        ' read status.
        If Ret = 0 Then
            ' All registers have been written, read all registers to make sure everything went well
            Ret = UsbCommandModule.ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, TmpRegisterList)
        End If

        If Ret = 0 Then
            ' An empty message clears any error shown earlier on the button.
            errWriteButton.SetError(btnWrite, "")

        ElseIf Ret = bcCommStatusResult.bcCommStatusNotDetected Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")

        Else
            ' Any other nonzero code, from either the write or the read-back, is reported as an
            ' I2C interruption.
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")

        End If

    End Sub

#End Region

End Class
