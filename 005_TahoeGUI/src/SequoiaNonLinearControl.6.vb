' Saves the four loop A/B Dvid overshoot and undershoot slider values on the selected device,
' collects registers from the controls on every tab page, writes them to the device and reads them
' back, then shows the outcome beside the Write button.
Partial Public Class SequoiaNonLinearControl
    Inherits System.Windows.Forms.Form

    Private Sub UpdateRegisters()
        Dim Result As Integer
        Dim RegList As New List(Of RegisterClass)
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkLoopAOvershoot = trkLoopADvidOvershoot.Value
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkLoopAundershoot = trkLoopADvidUndershoot.Value
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkloopBOvershoot = trkLoopBDvidOvershoot.Value
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkloopBundershoot = trkLoopBDvidUndershoot.Value

        ' Each top-level control of each tab page is passed, with the one shared RegList, to the
        ' two-argument overload; that list is what gets written and read back below.
        For Each TabPage As TabPage In tbcTopLevel.TabPages
            For Each ctl As Control In TabPage.Controls
                UpdateRegisters(ctl, RegList)
            Next
        Next

        Result = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegList)
        ' The read-back runs only after a successful write, and its code replaces the write's
        ' code.
        If Result = 0 Then
            Result = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegList)
        End If
        ' A result of 0 clears the error, -1 shows the USB message, and any other value shows the
        ' I2C message.
        If Result = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf Result = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub

End Class
