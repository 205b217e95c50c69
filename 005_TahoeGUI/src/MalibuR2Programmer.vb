' Shows how many programming slots remain in three non-volatile memory areas of the selected
' MalibuR2 device, and lets the user burn the areas they check. On load, each area's pointer
' register is read and its leading zero bits are counted into a TRIM, CNFG or USER grid row with
' an unchecked box. The program button reads those counts and checkboxes back from the grid and,
' for each eligible row in turn, writes a command to register 214 over I2C. The shared selected
' group and device indices pick the device for every read and write.
Imports System.Threading

Public Class MalibuR2Programmer
    Private Sub MalibuR2Programmer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Column As Integer
        Dim RowIndex As Integer
        For Column = 0 To 2
            dgvProgrammer.Columns.Item(Column).HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Bold)
            dgvProgrammer.Columns.Item(Column).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        RowIndex = 0
        ' With 8-bit addressing, the 7-bit I2C address is shown doubled, that is shifted left one
        ' bit, so 0x28 displays as 0x50.
        If Use8BitAddress Then
            Me.Text = "MalibuR2 Programmer " & "(0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c) & ")"
        Else
            Me.Text = "MalibuR2 Programmer " & "(0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c) & ")"
        End If
        dgvProgrammer.Rows.Clear()
        ' Row order matters, because btnProgram_Click reads TRIM, CNFG and USER as rows 0, 1 and
        ' 2.
        RowIndex = dgvProgrammer.Rows.Add
        With dgvProgrammer.Rows(RowIndex)
            .Cells(0).Value = "TRIM"
            .Cells(1).Value = TrimMtpLeft()
            .Cells(2).Value = False
        End With
        dgvProgrammer.Rows(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        RowIndex = dgvProgrammer.Rows.Add
        With dgvProgrammer.Rows(RowIndex)
            .Cells(0).Value = "CNFG"
            .Cells(1).Value = CnfgMtpLeft()
            .Cells(2).Value = False
        End With
        dgvProgrammer.Rows(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        RowIndex = dgvProgrammer.Rows.Add
        With dgvProgrammer.Rows(RowIndex)
            .Cells(0).Value = "USER"
            .Cells(1).Value = UserMtpLeft()
            .Cells(2).Value = False
        End With
        dgvProgrammer.Rows(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
    End Sub

    ''' <summary>
    ''' Counts the leading zero bits of the five-bit CNFG pointer from bit 4 downward, stopping at
    ''' the first set bit. For example, 4 (00100) gives 2, and 0 gives 5.
    ''' </summary>
    Private Function CnfgMtpLeft() As String
        Dim OldValue As Integer
        Dim Result As Integer
        Dim i As Integer
        OldValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2RegisterModule.MalibuR2.NVM_PTR_CNFG)
        i = 4
        Do
            If (OldValue \ 2 ^ i) <> 0 Then Exit Do
            Result += 1
            OldValue = OldValue Mod (2 ^ i)
            i -= 1
        Loop While i >= 0
        Return Result.ToString
    End Function

    ''' <summary>
    ''' Does the same count over bits 2 to 0 of the TRIM pointer, so results run from 0 to 3. For
    ''' example, 1 (001) gives 2.
    ''' </summary>
    Private Function TrimMtpLeft() As String
        Dim OldValue As Integer
        Dim Result As Integer
        Dim i As Integer
        OldValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2RegisterModule.MalibuR2.NVM_PTR_TRIM)
        i = 2
        Do
            If (OldValue \ 2 ^ i) <> 0 Then Exit Do
            Result += 1
            OldValue = OldValue Mod (2 ^ i)
            i -= 1
        Loop While i >= 0
        Return Result.ToString
    End Function

    ''' <summary>
    ''' Treats MSB and LSB as one 32-bit pointer. A set bit in MSB returns the count at once;
    ''' otherwise counting continues through LSB. For example, MSB 0 and LSB 0x0100 give 16 + 7 =
    ''' 23.
    ''' </summary>
    Private Function UserMtpLeft() As String
        Dim OldValue As Integer
        Dim Result As Integer
        Dim i As Integer
        OldValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2RegisterModule.MalibuR2.NVM_PTR_USER_MSB)
        i = 15
        Do
            If (OldValue \ 2 ^ i) <> 0 Then Return Result.ToString
            Result += 1
            OldValue = OldValue Mod (2 ^ i)
            i -= 1
        Loop While i >= 0
        OldValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2RegisterModule.MalibuR2.NVM_PTR_USER_LSB)
        i = 15
        Do
            If (OldValue \ 2 ^ i) <> 0 Then Exit Do
            Result += 1
            OldValue = OldValue Mod (2 ^ i)
            i -= 1
        Loop While i >= 0
        Return Result.ToString
    End Function

    Private Sub btnProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProgram.Click
        Dim WrittenValues As New List(Of Byte())
        Dim i2cAddress As Byte

        ' An orange status strip marks programming in progress, so a second click during that time
        ' is ignored.
        If tssMessage.BackColor = Color.Orange Then Exit Sub
        tssMessage.BackColor = Color.Orange
        tssMessage.Text = "Programming..."
        ' The counts come from the grid as it was filled at load. A row is written only if it has
        ' slots left, its box is checked and the device's i2cOK equals 2.
        If ((CInt(dgvProgrammer.Rows(0).Cells(1).Value) > 0) And dgvProgrammer.Rows(0).Cells(2).Value) Then
            i2cAddress = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress
            If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 Then
                MalibuWriteRegister(i2cAddress, 0, 214, "3F22")
                ' Pauses after each write before the next command. The USER write waits 100 ms
                ' instead of 20.
                Thread.Sleep(20)
            End If
        End If
        If ((CInt(dgvProgrammer.Rows(1).Cells(1).Value) > 0) And dgvProgrammer.Rows(1).Cells(2).Value) Then
            i2cAddress = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress
            If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 Then
                MalibuWriteRegister(i2cAddress, 0, 214, "3F12")
                Thread.Sleep(20)
            End If
        End If
        If ((CInt(dgvProgrammer.Rows(2).Cells(1).Value) > 0) And dgvProgrammer.Rows(2).Cells(2).Value) Then
            i2cAddress = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress
            If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 Then
                MalibuWriteRegister(i2cAddress, 0, 214, "3F42")
                Thread.Sleep(100)
            End If
        End If
        ' Reports Done even when no row qualified and nothing was written.
        tssMessage.BackColor = Color.White
        tssMessage.Text = "Done"
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
