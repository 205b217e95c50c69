' Converts loop A and loop B working-point register codes into voltage text, and writes the form's
' edited register values back to the selected device. LoopAWP and LoopBWP map a text box name to
' its working-point register and scale the code by that loop's VID table setting. UpdateRegisters
' passes each enabled control on every tab page, with a shared list, to an overload that fills the
' list. It then adds the three power sensor address registers, writes and reads back the list in
' chunks of at most 127, and shows the outcome on the write button's error provider.
Imports TahoeGUI.SierraBRegisterModule.SierraB
Imports TahoeGUI.UsbCommandModule
Imports System.Math


Partial Public Class SierraBSVID
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any unrecognised text box name falls back to working point 0. For example, a code of 100
    ''' gives 1.49 with table 0 (100*0.01+0.49), 0.745 with table 1 (100*0.005+0.245) and 1.19 with
    ''' any other table value (100*0.01+0.19).
    ''' </summary>
    Private Function LoopAWP(ByVal txtBoxName As String, ByVal register As Integer) As String
        Dim i2cRegister As RegisterClass
        Select Case txtBoxName
            Case "txtLoopAI2CWP0"
                i2cRegister = SierraB.LP0_WP0
            Case "txtLoopAI2CWP1"
                i2cRegister = SierraB.LP0_WP1
            Case "txtLoopAI2CWP2"
                i2cRegister = SierraB.LP0_WP2
            Case "txtLoopAI2CWP3"
                i2cRegister = SierraB.LP0_WP3
            Case "txtLoopAI2CWP4"
                i2cRegister = SierraB.LP0_WP4
            Case Else
                i2cRegister = SierraB.LP0_WP0
        End Select

        ' The zero test uses the value already stored for the mapped register, not the register
        ' argument, so a stored zero always displays "0" whatever code was passed in.
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, i2cRegister) = 0 Then
            Return CStr(0)
        End If

        ' The loop A VID table register selects the scale: table 1 uses half the step and offset
        ' of table 0, and every other table value uses the 0.01 step with a lower offset.
        Select Case GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VID_TABLE)
            Case 0
                Return (register * 0.01 + 0.49).ToString
            Case 1
                Return (register * 0.005 + 0.245).ToString
            Case Else
                Return (register * 0.01 + 0.19).ToString
        End Select

    End Function
    ''' <summary>
    ''' Mirrors LoopAWP for loop B, using the LP1 working-point registers and the LP1 VID table
    ''' register.
    ''' </summary>
    Private Function LoopBWP(ByVal txtBoxName As String, ByVal register As Integer) As String
        Dim i2cRegister As RegisterClass
        Select Case txtBoxName
            Case "txtLoopBI2CWP0"
                i2cRegister = SierraB.LP1_WP0
            Case "txtLoopBI2CWP1"
                i2cRegister = SierraB.LP1_WP1
            Case "txtLoopBI2CWP2"
                i2cRegister = SierraB.LP1_WP2
            Case "txtLoopBI2CWP3"
                i2cRegister = SierraB.LP1_WP3
            Case "txtLoopBI2CWP4"
                i2cRegister = SierraB.LP1_WP4
            Case Else
                i2cRegister = SierraB.LP1_WP0
        End Select

        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, i2cRegister) = 0 Then
            Return CStr(0)
        End If

        Select Case GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VID_TABLE)
            Case 0
                Return (register * 0.01 + 0.49).ToString
            Case 1
                Return (register * 0.005 + 0.245).ToString
            Case Else
                Return (register * 0.01 + 0.19).ToString
        End Select

    End Function
    
    ''' <summary>
    ''' Registers are queued in the order they are found, tab page by tab page and then the three
    ''' sensor addresses, and that order decides which chunk each register is sent in.
    ''' </summary>
    Private Sub UpdateRegisters()
        'Store the result for the final status dialog box
        Dim lngTransferResult As Integer

        Dim lstWriteValues As New List(Of RegisterClass)

        Dim ctrlGroup As TabPage
        For Each ctrlGroup In tbcTopLevel.TabPages
            'Loop through all of the controls on the tab page
            Dim ctrlVIDLoopA As Control
            For Each ctrlVIDLoopA In ctrlGroup.Controls
                'We don't want to iterate through a control if it isn't enabled
                If ctrlVIDLoopA.Enabled = False Then Continue For
                UpdateRegisters(ctrlVIDLoopA, lstWriteValues)
            Next
        Next

        ' A SelectedIndex of -1 means nothing is selected, so only indexes 0 to 15 are stored,
        ' with the index itself used as the address value.
        If cboInputPowerSensorSVIDAddressOpt1.SelectedIndex >= 0 And cboInputPowerSensorSVIDAddressOpt1.SelectedIndex <= 15 Then
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_SPS_ADDR1, cboInputPowerSensorSVIDAddressOpt1.SelectedIndex)
            lstWriteValues.Add(SierraB.XV_SPS_ADDR1)
        End If

        If cboInputPowerSensorSVIDAddressOpt2.SelectedIndex >= 0 And cboInputPowerSensorSVIDAddressOpt2.SelectedIndex <= 15 Then
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_SPS_ADDR2, cboInputPowerSensorSVIDAddressOpt2.SelectedIndex)
            lstWriteValues.Add(SierraB.XV_SPS_ADDR2)
        End If

        If cboInputPowerSensorSVIDAddressOpt3.SelectedIndex >= 0 And cboInputPowerSensorSVIDAddressOpt3.SelectedIndex <= 15 Then
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_SPS_ADDR3, cboInputPowerSensorSVIDAddressOpt3.SelectedIndex)
            lstWriteValues.Add(SierraB.XV_SPS_ADDR3)
        End If

        'Write all of the modified registers back to the device in a list.
        'If there are more than 127 registers in the list, then divide them
        'into two register lists.
        Dim registerListLengthLimit As Integer = 127

        ' For example, 200 queued registers give a first list of indexes 0 to 126 (127 registers)
        ' and a second list of the remaining 73. Only two lists are formed, so a count above 254
        ' still sends all the rest in the second list.
        If lstWriteValues.Count > registerListLengthLimit Then
            Dim divisionPoint As Integer = registerListLengthLimit
            Dim registerListOne As List(Of RegisterClass) = lstWriteValues.GetRange(0, divisionPoint)
            Dim registerListTwo As List(Of RegisterClass) = lstWriteValues.GetRange(divisionPoint, lstWriteValues.Count - divisionPoint)

            'Write both lists to the device.
            lngTransferResult = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, registerListOne)
            ' Each list is read back only after its write returns 0. The second list is sent only
            ' if the first write and read both succeeded, so lngTransferResult keeps the first
            ' failing code.
            If lngTransferResult = 0 Then
                lngTransferResult = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, registerListOne)
            End If
            If lngTransferResult = 0 Then
                lngTransferResult = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, registerListTwo)
                If lngTransferResult = 0 Then
                    lngTransferResult = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, registerListTwo)
                End If
            End If
        Else
            'There are no more than 127 registers, so write them all to the device at once.
            lngTransferResult = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, lstWriteValues)
            If lngTransferResult = 0 Then
                lngTransferResult = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, lstWriteValues)
            End If
        End If

        'Return all the possible results
        If lngTransferResult = 0 Then
            ' A result of 0 clears the error, -1 points to the USB link, and any other nonzero
            ' value is reported as an I2C interruption.
            errWriteButton.SetError(btnWrite, "")
        ElseIf lngTransferResult = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

    End Sub

End Class
