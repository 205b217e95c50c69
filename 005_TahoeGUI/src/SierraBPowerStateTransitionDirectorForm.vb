' Collects register values from the controls on every tab of the form, then adjusts registers
' depending on whether each loop's VR14 enable bit is zero, and writes the collected list to the
' selected device. After a successful write it reads the same list back, and the Write button's
' error indicator reports the result. The enable bits are captured before the per-control pass
' runs.
Imports Microsoft.VisualBasic.ControlChars
Imports System.IO.Ports
Imports System.Math

Partial Public Class SierraBPowerStateTransition
    Inherits System.Windows.Forms.Form

    '***********************************************
    '*****  Private Variables **********************
    '***********************************************

    '***********************************************
    '*****  Private Subroutines ********************
    '***********************************************
    Private Sub UpdateRegisters()

        Dim i As Integer
        Dim ListForWrite As New List(Of RegisterClass)
        Dim LP0_VR14_EN As Integer
        Dim LP1_VR14_EN As Integer


        'going to check if these bits are disabled
        LP0_VR14_EN = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                         SierraBRegisterModule.SierraB.LP0_VR14_ENABLE)

        LP1_VR14_EN = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                         SierraBRegisterModule.SierraB.LP1_VR14_ENABLE)

        ' Each top-level control on each tab page goes to the overload, which receives
        ' ListForWrite so it can add the registers it updates.
        For Each TabControl As TabPage In tbcTopLevel.TabPages
            For Each ControlObject As Control In TabControl.Controls
                UpdateRegisters(ControlObject, ListForWrite)
            Next
        Next

        'if disable, change the reset value to 0
        'after disable, just need to disable everything
        If LP0_VR14_EN = 0 Then
            ' When loop 0 is disabled, its phase-shed OTP value is forced to 0 and queued for
            ' writing. Otherwise PD_IGNORE_PS is cleared instead.
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                    SierraBRegisterModule.SierraB.LP0_PHSHED_ACT_OTP, 0)

            ListForWrite.Add(SierraBRegisterModule.SierraB.LP0_PHSHED_ACT_OTP)
        Else
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                   SierraBRegisterModule.SierraB.PD_IGNORE_PS, 0)

            ListForWrite.Add(SierraBRegisterModule.SierraB.PD_IGNORE_PS)
        End If


        If LP1_VR14_EN = 0 Then
            ' Loop 1 follows the same rule. When both enable bits are nonzero, PD_IGNORE_PS is
            ' added to the list twice.
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                    SierraBRegisterModule.SierraB.LP1_PHSHED_ACT_OTP, 0)

            ListForWrite.Add(SierraBRegisterModule.SierraB.LP1_PHSHED_ACT_OTP)
        Else
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                   SierraBRegisterModule.SierraB.PD_IGNORE_PS, 0)

            ListForWrite.Add(SierraBRegisterModule.SierraB.PD_IGNORE_PS)
        End If


        ' A status of 0 means success. Read-back runs only after a successful write, so its status
        ' replaces the write status.
        i = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, ListForWrite)

        If i = 0 Then
            i = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, ListForWrite)
        End If

        ' An empty message clears the error icon. A status of -1 is shown as a USB hint, and any
        ' other nonzero status is shown as an I2C interruption.
        If i = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf i = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C " & _
                                    "bus during communication. Please make sure that the I2C " & _
                                    "communication has no interruption, then click the Refresh " & _
                                    "button to update the GUI.")
        End If
    End Sub


End Class
