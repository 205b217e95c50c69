' Converts loop A and loop B register codes into display strings and pushes the form's settings to
' the selected device. LoopAWP and LoopBWP pick a register field by text box name. They then read
' that field and a VID table selector through GetRegisterValue for the device chosen by
' SelectedGroupIndex and SelectedDeviceIndex. UpdateRegisters gathers registers from the enabled
' controls on every top-level tab and adds PSYS_ENABLE. It then writes the list, reads it back and
' reports the outcome on the Write button's error provider.
Partial Public Class SequoiaSVID
    Inherits System.Windows.Forms.Form

    Private Function LoopAWP(ByVal txtBoxName As String, ByVal register As Integer) As String
        Dim BitsMapping As RegisterClass
        Select Case txtBoxName
            Case "txtLoopAI2CWP0"
                BitsMapping = SierraB.LP0_WP0
            Case "txtLoopAI2CWP1"
                BitsMapping = SierraB.LP0_WP1
            Case "txtLoopAI2CWP2"
                BitsMapping = SierraB.LP0_WP2
            Case "txtLoopAI2CWP3"
                BitsMapping = SierraB.LP0_WP3
            Case "txtLoopAI2CWP4"
                BitsMapping = SierraB.LP0_WP4
            ' Any name other than the five txtLoopAI2CWP boxes falls back to LP0_WP0.
            Case Else
                BitsMapping = SierraB.LP0_WP0
        End Select

        Dim result As String
        ' A zero in the chosen field gives "0" without consulting the table, and the Integer 0 is
        ' converted to the String result.
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, BitsMapping) = 0 Then
            result = 0
        Else
            ' Table 0 gives 0.01 steps from 0.49, so register 10 shows 0.59. Table 1 gives 0.005
            ' steps from 0.245, so 10 shows 0.295. Any other value gives 0.01 steps from 0.19, so
            ' 10 shows 0.29.
            Select Case GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VID_TABLE)
                Case 0
                    result = (register * 0.01 + 0.49).ToString
                Case 1
                    result = (register * 0.005 + 0.245).ToString
                Case Else
                    result = (register * 0.01 + 0.19).ToString
            End Select
        End If
        Return result
    End Function
    ''' <summary>
    ''' Mirrors LoopAWP for loop B, using the LP1 fields and LP1_VID_TABLE with the same three
    ''' scalings, and falls back to LP1_WP0 for unknown names.
    ''' </summary>
    Private Function LoopBWP(ByVal txtBoxName As String, ByVal register As Integer) As String
        Dim BitsMapping As RegisterClass
        Select Case txtBoxName
            Case "txtLoopBI2CWP0"
                BitsMapping = SierraB.LP1_WP0
            Case "txtLoopBI2CWP1"
                BitsMapping = SierraB.LP1_WP1
            Case "txtLoopBI2CWP2"
                BitsMapping = SierraB.LP1_WP2
            Case "txtLoopBI2CWP3"
                BitsMapping = SierraB.LP1_WP3
            Case "txtLoopBI2CWP4"
                BitsMapping = SierraB.LP1_WP4
            Case Else
                BitsMapping = SierraB.LP1_WP0
        End Select

        Dim result As String
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, BitsMapping) = 0 Then
            result = 0
        Else
            Select Case GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VID_TABLE)
                Case 0
                    result = (register * 0.01 + 0.49).ToString
                Case 1
                    result = (register * 0.005 + 0.245).ToString
                Case Else
                    result = (register * 0.01 + 0.19).ToString
            End Select
        End If
        Return result
    End Function
    Private Sub UpdateRegisters()
        Dim ErrCounter As Integer
        Dim oRegisterList As New List(Of RegisterClass)

        '------
        ' Pull data from GUI and assign to oRegisterList
        For Each oTabPage As TabPage In Me.tbcTopLevel.TabPages
            For Each oControl As Control In oTabPage.Controls
                ' Disabled controls are skipped, so their registers are neither written nor read
                ' back by this pass.
                If oControl.Enabled = True Then
                    ' The overload receives the shared list, so every control's registers end up
                    ' in one batch for a single write.
                    UpdateRegisters(oControl, oRegisterList)
                End If
            Next
        Next

        ' Handles special condition where there's no PWR/SVID on IMVP9/Sequoia
        If cboInputPowerSensorSVIDAddress.SelectedItem.ToString = "Use Input Power Rail with SVID Addr 0xD" _
           And cboProtocolID.SelectedItem.ToString = "0xD (IMVP9 Psys Device)" Then
            ' PSYS_ENABLE becomes 1 only when both combo texts match exactly, and any other pair
            ' sets it to 0. And evaluates both selections.
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_ENABLE, 1)
        Else
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_ENABLE, 0)
        End If
        ' Added after the loop, so the PSYS value is written on every call whatever the controls
        ' contributed.
        oRegisterList.Add(Sequoia.PSYS_ENABLE)

        '------
        ' Write Registers in RegisterList
        ErrCounter = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, oRegisterList)
        '------
        ' Read All Registers into oRegisterList
        If (ErrCounter = 0) Then
            ' Read-back runs only after a clean write and refreshes the same list, and its count
            ' then replaces the write result.
            ErrCounter = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, oRegisterList)
        End If
        '-------
        ' Light the Err Status Light
        If (ErrCounter = 0) Then
            ' An empty message clears the error icon.
            errWriteButton.SetError(btnWrite, "")
        ElseIf (ErrCounter = -1) Then
            ' -1 is reported as a USB connection problem, and any other non-zero count as an I2C
            ' interruption.
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
    End Sub
End Class
