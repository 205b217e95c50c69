Option Explicit On
Option Strict On

Partial Public Class TahoeMultiFunction
    Inherits System.Windows.Forms.Form

#Region "Button and other UI Function"

    ''' <summary>
    ''' Writes the register values from all pages in the UI to the device and reads them back
    ''' </summary>
    Private Sub UpdateRegisters()

        ' One list is filled from every tab, so all registers go to the device in a single write
        ' call.
        Dim RegisterList As New List(Of RegisterClass)
        For Each page As TabPage In tbcTopLevel.TabPages
            For Each ctrl As Control In page.Controls
                UpdateRegisters(ctrl, RegisterList)
            Next
        Next

        Dim Status As Integer = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegisterList)
        If (Status = 0) Then
            ' Read back only after a clean write, so the status shown always comes from the first
            ' step that failed.
            Status = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegisterList)
        End If

        If (Status = 0) Then
            ' An empty message clears any error icon left by an earlier failed attempt.
            errWriteButton.SetError(btnWrite, "")
        ElseIf (Status = -1) Then
            '-- Serious error. Inform user.
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            '-- Minor error. Inform user.
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

    End Sub

#End Region

End Class
