' Sends the form's current settings to the selected device. Each control on each tab page goes to
' the UpdateRegisters overload, which shares one register list. Registers set by the two
' alert-function combo boxes are then added to that list. The list is written, then read back only
' if the write succeeded. The final status sets the error shown on the Write button.
Imports System
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class SierraMultiFunction
    Inherits System.Windows.Forms.Form

#Region "Update Registers"

    Private Sub UpdateRegisters()
        Dim errStatus As Integer

        Dim regList As New List(Of RegisterClass)

        ' Only the direct children of each tab page are passed here. All calls add to the same
        ' regList.
        For Each p As TabPage In tbcTopLevel.TabPages
            For Each c As Control In p.Controls
                UpdateRegisters(c, regList)
            Next
        Next

        'Handle the Pin Alert Function
        If (cboPinAlertFunction.SelectedIndex >= 0) Then
            ' Both PIN_ALERT# and PCRIT# set flip to 1 and drive enable to 0. PSYS_ENABLE becomes
            ' 1 only for PCRIT#.
            If cboPinAlertFunction.SelectedItem.ToString() = "PIN_ALERT#" Or cboPinAlertFunction.SelectedItem.ToString() = "PCRIT#" Then
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PIN_ALERT_FLIP, 1)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PIN_ALERT_DRIVE_EN, 0)
                regList.Add(Sierra.PIN_ALERT_FLIP)
                regList.Add(Sierra.PIN_ALERT_DRIVE_EN)
            End If
            If cboPinAlertFunction.SelectedItem.ToString() = "PCRIT#" Then
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PSYS_ENABLE, 1)
            Else
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PSYS_ENABLE, 0)
            End If
            ' PSYS_ENABLE is queued for any selected item, even one matching neither name.
            regList.Add(Sierra.PSYS_ENABLE)
        Else
            ' With no selection, no pin-alert registers are queued, but the write below still
            ' runs.
            SetError(cboPinAlertFunction, "Select a valid item")
        End If

        'Handle the Smb Alert Function
        If (cboSmbAlertFunction.SelectedIndex >= 0) Then
            ' Only SMB_ALERT# queues registers. Other selections add nothing.
            If cboSmbAlertFunction.SelectedItem.ToString() = "SMB_ALERT#" Then
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.SMB_ALERT_FLIP, 0)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.SMB_ALERT_DRIVE_EN, 0)
                regList.Add(Sierra.SMB_ALERT_FLIP)
                regList.Add(Sierra.SMB_ALERT_DRIVE_EN)
            End If
        Else
            SetError(cboSmbAlertFunction, "Select a valid item")
        End If

        ' A status of 0 means success. -1 is reported as a USB problem, and any other nonzero
        ' value as an I2C interruption.
        errStatus = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, regList)

        If errStatus = 0 Then
            ' Runs only after a write that returned 0. Its status then decides the message.
            errStatus = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, regList)
        End If

        If errStatus = 0 Then
            ' An empty string clears any earlier error on the button.
            errWriteButton.SetError(btnWrite, "")
        ElseIf errStatus = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub

#End Region

End Class
