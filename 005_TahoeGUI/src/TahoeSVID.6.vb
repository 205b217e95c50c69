Option Explicit On
Option Strict On

Partial Public Class TahoeSVID
    Inherits System.Windows.Forms.Form

#Region "Global Variables!"

    ' we need these to help keep track of what group and device is selected
    ' when we write to the register

#End Region

#Region "Controls"

#End Region


#Region "Form Button Handlers"

    ''' <summary>
    ''' Updates the Control registers a group at a time based on the checked values of the buttons
    ''' </summary>
    Private Sub UpdateRegisters()

        ' Create new registers
        Dim RegistersToWrite As New List(Of RegisterClass)
        ' 0 means success, -1 a USB failure, and any other value an I2C bus interruption.
        Dim ErrorReturn As Integer

        ' Loop through all controls in the tab page
        For Each tp As TabPage In tbcTopLevel.TabPages
            For Each ctl As Control In tp.Controls

                ' If the control is enabled, that means that it is visible as well, and can
                ' have its register updated
                If ctl.Enabled Then
                    ' Only direct children of each tab page are handed over from here.
                    UpdateRegisters(ctl, RegistersToWrite)
                End If

            Next
        Next

        'Now, write all of the changes we made to the register
        ErrorReturn = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegistersToWrite)

        ' Whatif moment: we want to definitely read the register after we write to it so we can confirm.  If there's an error
        ' with the reading then lets report the reading error instead of the writing error.
        If ErrorReturn = 0 Then
            ' The read-back reuses the same list and runs only after a successful write, so a read
            ' failure code replaces the write's 0.
            ErrorReturn = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegistersToWrite)
        End If

        'Tell the operator if the write did not work.
        If ErrorReturn = 0 Then
            ' An empty message clears any earlier error icon on the write button.
            errWriteButton.SetError(btnWrite, "")
        ElseIf ErrorReturn = -1 Then
            ' A -1 from either the write or the read-back is reported as a USB cable problem.
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

    End Sub

#End Region


End Class
