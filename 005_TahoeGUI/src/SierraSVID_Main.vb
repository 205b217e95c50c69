' Gathers register settings from the enabled controls on every tab of the form, writes them to the
' selected group and device, and reads each batch back only when its write succeeds. Writes are
' sent in batches of at most 127 registers. The combined result code is shown as an error beside
' the Write button.
Imports TahoeGUI.Puma5TCComm
Imports TahoeGUI.FileIO
Imports TahoeGUI.UsbCommandModule
Imports TahoeGUI.TahoeTopLevelDefs
Imports System.Runtime.InteropServices

Partial Public Class SierraSVID
    Inherits System.Windows.Forms.Form

    '---------------------------------------------------------------------
    ' WRITE ALL Registers in the GUI
    '---------------------------------------------------------------------
    Private Sub UpdateRegisters()
        Dim ReturnValue As Integer
        Dim RegList As New List(Of RegisterClass)
        For Each tp As TabPage In tbcTopLevel.TabPages       'cycle through all registers on ALL tabs
            For Each ctl As Control In tp.Controls
                If ctl.Enabled = True Then
                    ' Each enabled control is handed to the overload together with the shared
                    ' RegList, and that list is what gets written below.
                    Me.UpdateRegisters(ctl, RegList)
                End If
            Next
        Next

        'If list contains more than 127 items, split into two lists.
        If RegList.Count > 127 Then
            Dim MaxListLimit = 127

            Dim Write_List1 As List(Of RegisterClass) = RegList.GetRange(0, MaxListLimit)
            ' For example, 200 registers give a first batch of indices 0 to 126 and a second batch
            ' of 73 starting at index 127.
            Dim Write_List2 As List(Of RegisterClass) = RegList.GetRange(MaxListLimit, RegList.Count - MaxListLimit)

            'Write List 1
            ReturnValue = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, Write_List1)
            If ReturnValue = 0 Then
                ReturnValue = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, Write_List1)
            End If
            ' ReturnValue is reused for the second batch, so the first batch's result is saved
            ' here.
            Dim List1ReturnValue As Integer = ReturnValue

            'Write List 2
            ReturnValue = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, Write_List2)
            If ReturnValue = 0 Then
                ReturnValue = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, Write_List2)
            End If
            ' The second batch is still sent when the first fails, but the first batch's error
            ' code is the one reported.
            If List1ReturnValue <> 0 Then ReturnValue = List1ReturnValue
        Else
            'write everything in the register list if 127 or fewer
            ReturnValue = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegList)
            If ReturnValue = 0 Then
                ReturnValue = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegList)
            End If
        End If


        If ReturnValue = 0 Then
            ' An empty message clears any earlier error on the button.
            Me.errWriteButton.SetError(Me.btnWrite, "")
        ElseIf ReturnValue = -1 Then
            ' Only -1 gets the USB message, and any other nonzero code gets the I2C message.
            Me.errWriteButton.SetError(Me.btnWrite, "Check USB cable connections.")
        Else
            Me.errWriteButton.SetError(Me.btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub

End Class
