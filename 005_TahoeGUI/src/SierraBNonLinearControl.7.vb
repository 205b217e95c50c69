' Pushes this form's settings to the selected device: it stores the loop A and B overshoot and
' undershoot track-bar values on the device, collects registers from the tab-page controls into
' one list, writes and reads back that list, then flags the Write button with the result.
Partial Public Class SierraBNonLinearControl
    Inherits System.Windows.Forms.Form

#Region "Private variables"
#End Region

#Region "Private functions"
    ' Private function that updates the Register list
    Private Sub UpdateRegisters()
        Dim UsbErrorCode As Integer
        ' Filled by the two-argument UpdateRegisters overload, then used by both the write and the
        ' read-back.
        Dim RegisterLst As New List(Of RegisterClass)
        Dim CtrlTabPage As TabPage

        ' update the tag registers.
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkLoopAOvershoot = trkLoopADvidOvershoot.Value
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkLoopAundershoot = trkLoopADvidUndershoot.Value

        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkloopBOvershoot = trkLoopBDvidOvershoot.Value
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkloopBundershoot = trkLoopBDvidUndershoot.Value

        ' Write new settings
        For Each CtrlTabPage In tbcTopLevel.TabPages
            ' Only the direct children of each tab page are passed in from this loop.
            For Each Ctrl As Control In CtrlTabPage.Controls
                UpdateRegisters(Ctrl, RegisterLst)
            Next
        Next

        ' write the register list to the board.
        UsbErrorCode = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegisterLst)

        ' Read-back runs only after a successful write, so a write failure keeps its own code.
        If UsbErrorCode = 0 Then
            ' read back.
            UsbErrorCode = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegisterLst)
        End If

        ' Process error code
        If UsbErrorCode = 0 Then
            errWriteButton.SetError(btnWrite, "")
        Else
            ' -1 means a USB connection problem; any other nonzero code is reported as an I2C
            ' interruption.
            If UsbErrorCode = -1 Then
                errWriteButton.SetError(btnWrite, "Check USB cable connections.")
            Else
                errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
            End If
        End If
    End Sub
#End Region

End Class
