''' <summary>
''' Shows how many programming slots remain in three non-volatile areas (TRIM, CNFG, USER) of the
''' selected device, and programs the rows the user ticks. On load, the title shows the device's I2C
''' address. Each grid row is then filled by a counter function that reads a pointer register
''' through GetRegisterValue and counts its leading zero bits. btnProgram_Click reads those counts
''' and checkboxes back by row position, so rows 0, 1 and 2 must stay TRIM, CNFG and USER. The
''' device comes from the shared GlobalVariables group and device indices.
''' </summary>
Public Class MalibuR1Programmer

    Private Sub MalibuR1Programmer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim rowIndex As Integer
        ' Styles the headers of the first three columns, so the grid must define at least three
        ' columns.
        For i As Integer = 0 To 2
            dgvProgrammer.Columns(i).HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Bold)
            dgvProgrammer.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        rowIndex = 0

        ' In 8-bit mode the stored address is doubled for display, e.g. 0x28 shows as 0x50;
        ' padding keeps a single hex digit such as 5 as 05.
        If GlobalVariables.Use8BitAddress Then
            Me.Text = "MalibuR1 Programmer (0x" & Hex(GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c) & ")"
        Else
            Me.Text = "MalibuR1 Programmer (0x" & Hex(GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c) & ")"
        End If

        ' Clearing first leaves exactly three rows, whose indices match the fixed row numbers used
        ' here and in btnProgram_Click.
        dgvProgrammer.Rows.Clear()

        rowIndex = dgvProgrammer.Rows.Add()
        With dgvProgrammer.Rows(rowIndex)
            .Cells(0).Value = "TRIM"
            .Cells(1).Value = TrimMtpLeft()
            .Cells(2).Value = False
        End With

        dgvProgrammer.Rows(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        rowIndex = dgvProgrammer.Rows.Add()
        With dgvProgrammer.Rows(rowIndex)
            .Cells(0).Value = "CNFG"
            .Cells(1).Value = CnfgMtpLeft()
            .Cells(2).Value = False
        End With
        dgvProgrammer.Rows(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        rowIndex = dgvProgrammer.Rows.Add()
        With dgvProgrammer.Rows(rowIndex)
            .Cells(0).Value = "USER"
            .Cells(1).Value = UserMtpLeft()
            .Cells(2).Value = False
        End With
        dgvProgrammer.Rows(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

    End Sub

    ''' <summary>
    ''' Counts zeros from bit 4 down to bit 0 of the CNFG pointer and stops at the first set bit;
    ''' e.g. 3 (00011) gives "3", 0 gives "5", and any value of 16 or more gives "0".
    ''' </summary>
    Private Function CnfgMtpLeft() As String
        Dim count As Integer = 0
        Dim registerValue As Integer
        Dim i As Integer
        Dim bitPosition As Integer

        registerValue = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, MalibuR1.NVM_PTR_CNFG)

        bitPosition = 4
        For i = bitPosition To 0 Step -1
            If (registerValue \ (2 ^ i)) = 0 Then 'count the leading zero bits
                count = count + 1
                registerValue = registerValue Mod (2 ^ i)
            Else
                Exit For
            End If
        Next i

        Return count.ToString
    End Function

    ''' <summary>
    ''' Uses the same scan over bits 2 to 0 of the TRIM pointer, so the result runs from "0" to "3";
    ''' e.g. 1 (001) gives "2".
    ''' </summary>
    Private Function TrimMtpLeft() As String
        Dim count As Integer = 0
        Dim registerValue As Integer
        Dim i As Integer
        Dim bitPosition As Integer

        registerValue = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, MalibuR1.NVM_PTR_TRIM)

        bitPosition = 2
        For i = bitPosition To 0 Step -1
            If (registerValue \ (2 ^ i)) = 0 Then 'count the leading zero bits
                count = count + 1
                registerValue = registerValue Mod (2 ^ i)
            Else
                Exit For
            End If
        Next i

        Return count.ToString
    End Function

    ''' <summary>
    ''' Treats the USER MSB and LSB registers as one 32-bit pointer. Counting continues into the LSB
    ''' only when all 16 MSB bits are zero; e.g. MSB 0 and LSB 256 give 16 + 7 = "23".
    ''' </summary>
    Private Function UserMtpLeft() As String
        Dim count As Integer = 0
        Dim registerValue As Integer
        Dim i As Integer
        Dim bitPosition As Integer

        registerValue = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, MalibuR1.NVM_PTR_USER_MSB)

        bitPosition = 15
        For i = bitPosition To 0 Step -1
            If (registerValue \ (2 ^ i)) = 0 Then 'count the leading zero bits
                count = count + 1
                registerValue = registerValue Mod (2 ^ i)
            Else
                ' A set bit in the MSB ends the count, so the jump skips reading the LSB.
                GoTo Exit_Loop
            End If
        Next i

        registerValue = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, MalibuR1.NVM_PTR_USER_LSB)

        bitPosition = 15
        For i = bitPosition To 0 Step -1
            If (registerValue \ (2 ^ i)) = 0 Then 'count the leading zero bits
                count = count + 1
                registerValue = registerValue Mod (2 ^ i)
            Else
                Exit For
            End If
        Next i

Exit_Loop:
        Return count.ToString
    End Function

    Private Sub btnProgram_Click(sender As System.Object, e As System.EventArgs) Handles btnProgram.Click
        Dim regDataToLoad As New List(Of Byte())
        Dim vendorSpecificAddr As Byte

        ' The orange strip doubles as a busy flag, so a click while programming is under way does
        ' nothing.
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            tssMessage.Text = "Programming..."
            Try

                ' A row is written only when its count is above zero, its box is ticked and the
                ' device's i2cOK equals 2; rows run in the order TRIM, CNFG, USER.
                If CInt(dgvProgrammer.Rows(0).Cells(1).Value) > 0 _
                        And dgvProgrammer.Rows(0).Cells(2).Value Then
                    vendorSpecificAddr = GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cAddress
                    If GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cOK = 2 Then
                        ' Each area writes register 214 with its own command string and then
                        ' pauses before the next write.
                        MalibuWriteRegister(vendorSpecificAddr, 0, 214, "3F22")
                        Threading.Thread.Sleep(20)

                    End If
                End If

                If CInt(dgvProgrammer.Rows(1).Cells(1).Value) > 0 _
                        And dgvProgrammer.Rows(1).Cells(2).Value Then
                    vendorSpecificAddr = GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cAddress
                    If GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cOK = 2 Then
                        MalibuWriteRegister(vendorSpecificAddr, 0, 214, "3F12")
                        Threading.Thread.Sleep(20)
                    End If
                End If

                If CInt(dgvProgrammer.Rows(2).Cells(1).Value) > 0 _
                        And dgvProgrammer.Rows(2).Cells(2).Value Then
                    vendorSpecificAddr = GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cAddress
                    If GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cOK = 2 Then
                        MalibuWriteRegister(vendorSpecificAddr, 0, 214, "3F42")
                        ' The USER write gets a 100 ms wait, against 20 ms for the other two.
                        Threading.Thread.Sleep(100)
                    End If
                End If

            Finally
            ' Runs even when a write throws, so the busy flag clears; the exception still
            ' propagates.
            tssMessage.BackColor = Color.White
            tssMessage.Text = "Done"
            End Try
        End If

    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
