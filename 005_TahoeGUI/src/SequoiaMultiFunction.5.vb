Partial Public Class SequoiaMultiFunction
    Inherits System.Windows.Forms.Form

    Private Sub UpdateRegisters()
        Dim errorCode As Integer

        'creates a list to hold all the registers that need to be updated
        Dim registerList As New List(Of RegisterClass)

        'Search for each control's attached Register class object to add to registerList
        For Each page As TabPage In tbcTopLevel.TabPages
            For Each control As Control In page.Controls
                UpdateRegisters(control, registerList)
            Next
        Next

        'Handles the pin alert command, the PIN_ALERT_FLIP register updated to 1, and the PIN_ALERT_DRIVE_EN register updated to 0, both if the PIN_ALERT# function is selected or the PCRIT# function is selected
        'For the PCRIT# function, the PSYS_ENABLE register also updated to 1 so that PCRIT# function can be enabled
        If cboPinAlertFunction.SelectedIndex >= 0 Then
            If cboPinAlertFunction.SelectedItem.ToString = "PIN_ALERT#" Or cboPinAlertFunction.SelectedItem.ToString = "PCRIT#" Then
                ' Values are set before the registers are listed, so the write below sends these
                ' settings.
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_ALERT_FLIP, 1)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_ALERT_DRIVE_EN, 0)
                registerList.Add(Sequoia.PIN_ALERT_FLIP)
                registerList.Add(Sequoia.PIN_ALERT_DRIVE_EN)
            End If
            If cboPinAlertFunction.SelectedItem.ToString = "PCRIT#" Then
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_ENABLE, 1)
            Else
                ' Any function other than PCRIT# clears PSYS_ENABLE, so switching away from PCRIT#
                ' turns it off on the next write.
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_ENABLE, 0)
            End If
            ' PSYS_ENABLE goes into the list whenever any pin alert function is selected, even
            ' when it is only being cleared.
            registerList.Add(Sequoia.PSYS_ENABLE)
        Else
            ' The write below still runs without the pin alert registers; only this combo's
            ' container is flagged.
            SetError(cboPinAlertFunction.Parent, "Select a valid item")
        End If

        If cboSmbAlertFunction.SelectedIndex >= 0 Then
            ' Other SMB alert choices add no SMB alert registers here, so those keep whatever the
            ' page controls supplied.
            If cboSmbAlertFunction.SelectedItem.ToString = "SMB_ALERT#" Then
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SMB_ALERT_FLIP, 0)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SMB_ALERT_DRIVE_EN, 0)
                registerList.Add(Sequoia.SMB_ALERT_FLIP)
                registerList.Add(Sequoia.SMB_ALERT_DRIVE_EN)
            End If
        Else
            SetError(cboSmbAlertFunction.Parent, "Select a valid item")
        End If


        errorCode = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, registerList)

        ' The read-back is skipped when the write failed.
        If errorCode = 0 Then
            errorCode = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, registerList)
        End If

        ' 0 means success and clears the icon; -1 is a USB failure; any other nonzero code is
        ' reported as an I2C bus fault.
        If errorCode = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf errorCode = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

    End Sub

End Class
