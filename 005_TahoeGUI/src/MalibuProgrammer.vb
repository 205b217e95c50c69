Imports System.Threading
Public Class MalibuProgrammer
    ''' <summary>
    ''' The "Loading" method of the form.
    ''' </summary>
    ''' <param name="sender">This object.</param>
    ''' <param name="e">Event arguments.</param>
    Private Sub MalibuProgrammer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim dgvRow As DataGridViewRow
        Dim i4 As Integer

        ' Setup the columns
        Dim i1 As Integer = 0
        ' Styles columns 0 to 2 only. The grid holds exactly three columns; the two spare designer
        ' columns are never added to it.
        Do
            dgvProgrammer.Columns(i1).HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Bold)
            dgvProgrammer.Columns(i1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            i1 = i1 + 1
        Loop While i1 <= 2

        i4 = 0

        ' In 8-bit mode the title shows the stored address doubled (0x30 shows as 0x60), padded to
        ' at least two hex digits.
        If Use8BitAddress Then
            Me.Text = "Malibu Programmer (0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c) & ")"
        Else
            Me.Text = "Malibu Programmer (0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c) & ")"
        End If

        ' Initialize DataGridView and fill the first row with TRIM data
        dgvProgrammer.Rows.Clear()
        ' Row order is TRIM, CNFG, USER. btnProgram_Click reads the rows by index 0, 1 and 2, so
        ' the order must match.
        i4 = dgvProgrammer.Rows.Add()
        dgvRow = dgvProgrammer.Rows(i4)
        dgvRow.Cells(0).Value = "TRIM"
        dgvRow.Cells(1).Value = TrimMtpLeft()
        dgvRow.Cells(2).Value = False
        ' The match is exact and case-sensitive. Any other level leaves the TRIM box unticked and
        ' locked.
        If Board.UserLevel <> "ICDESIGN" Then
            dgvRow.Cells(2).ReadOnly = True ' Disable editing of "Program" because user should not be programming MTP blocks
        End If
        dgvProgrammer.Rows(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Add row and fill with CNFG data
        i4 = dgvProgrammer.Rows.Add()
        dgvRow = dgvProgrammer.Rows(i4)
        dgvRow.Cells(0).Value = "CNFG"
        dgvRow.Cells(1).Value = CnfgMtpLeft()
        dgvRow.Cells(2).Value = False
        dgvProgrammer.Rows(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Add row and fill in with USER data
        i4 = dgvProgrammer.Rows.Add()
        dgvRow = dgvProgrammer.Rows(i4)
        dgvRow.Cells(0).Value = "USER"
        dgvRow.Cells(1).Value = UserMtpLeft()
        dgvRow.Cells(2).Value = False
        dgvProgrammer.Rows(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

    End Sub
    ''' <summary>
    ''' Scans the CNFG pointer register and returns how many writes are left on the CNFG block.
    ''' </summary>
    Private Function CnfgMtpLeft() As String
        ' The CNFG pointer uses 5 bits; every unused bit counted from the top is one write left on CNFG.

        Dim writecount_cnfg As Integer = 0
        Dim tempcnfg As Integer
        Dim exponent As Integer

        tempcnfg = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Malibu.NVM_PTR_CNFG)

        For exponent = 4 To 0 Step -1

            ' Counts leading zero bits from bit 4 down and stops at the first set bit. For
            ' example, a pointer of 3 (00011) gives 3 writes left, 0 gives 5, and any value of 16
            ' or more gives 0.
            If tempcnfg \ (2 ^ exponent) <> 0 Then
                Exit For
            End If
            writecount_cnfg = writecount_cnfg + 1
            tempcnfg = tempcnfg Mod (2 ^ exponent)

        Next
        Return writecount_cnfg.ToString()

    End Function
    ''' <summary>
    ''' Scans the TRIM pointer register and returns how many writes are left on the TRIM block.
    ''' </summary>
    Private Function TrimMtpLeft() As String

        ' The TRIM pointer uses 3 bits; every unused bit counted from the top is one write left on TRIM.

        Dim writecount_trim As Integer = 0
        Dim temptrim As Integer
        Dim exponent As Integer

        temptrim = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Malibu.NVM_PTR_TRIM)

        For exponent = 2 To 0 Step -1

            ' Same leading-zero count over bits 2 to 0. For example, 1 (001) gives 2, 0 gives 3,
            ' and 4 or more gives 0.
            If temptrim \ (2 ^ exponent) <> 0 Then
                Exit For
            End If
            writecount_trim = writecount_trim + 1
            temptrim = temptrim Mod (2 ^ exponent)

        Next
        Return writecount_trim.ToString()
    End Function
    ''' <summary>
    ''' Scans the USER pointer and returns how many writes are left on the USER block. This block
    ''' consists of a total of 32 bits. Our MLX90316
    ''' registers unfortunately can only write 16 bits at a time and so we need to scan the upper 16 bits register
    ''' (NVM_PTR_USER_MSB) and the lower 16 bits register (NVM_PTR_USER_LSB) for the information.
    ''' </summary>
    Private Function UserMtpLeft() As String
        ' The MSB register is scanned first. Only if all of its bits are unused is the LSB register scanned too.

        Dim writecount_user As Integer
        Dim tempuser_lsb As Integer
        Dim tempuser_msb As Integer
        Dim exponent As Integer

        tempuser_lsb = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Malibu.NVM_PTR_USER_LSB)
        writecount_user = 0
        tempuser_msb = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Malibu.NVM_PTR_USER_MSB)

        ' A set bit in MSB ends the count without reading further, so the result ranges from 0 to
        ' 32.
        For exponent = 15 To 0 Step -1
            If tempuser_msb \ (2 ^ exponent) <> 0 Then
                Return writecount_user.ToString()
            End If
            writecount_user = writecount_user + 1
            tempuser_msb = tempuser_msb Mod (2 ^ exponent)
        Next

        tempuser_lsb = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Malibu.NVM_PTR_USER_LSB)

        ' Only reached when MSB is 0. For example, LSB 0x0100 gives 16 + 7 = 23.
        For exponent = 15 To 0 Step -1

            If tempuser_lsb \ (2 ^ exponent) <> 0 Then
                Exit For
            End If
            writecount_user = writecount_user + 1
            tempuser_lsb = tempuser_lsb Mod (2 ^ exponent)

        Next
        Return writecount_user.ToString()

    End Function
    
    ''' <summary>
    ''' Handles the "Program" button click.
    ''' </summary>
    Private Sub btnProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProgram.Click

        Dim SlaveAddress As Byte
        Dim MtpList As List(Of Byte())

        MtpList = New List(Of Byte())

        ' Orange marks a commit in progress. The body is skipped while it is set.
        If tssMessage.BackColor <> Color.Orange Then

            tssMessage.BackColor = Color.Orange
            tssMessage.Text = "Programming..."

            ' A section is committed only if it is ticked and still has writes left. Counts are
            ' not re-read after a commit, so the grid keeps showing the values read at load.
            If CInt(dgvProgrammer.Rows(0).Cells(1).Value) > 0 And dgvProgrammer.Rows(0).Cells(2).Value Then
                ' TRIM Data
                SlaveAddress = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress
                ' With any other i2cOK value the write is skipped without notice and the status
                ' still ends as "Done".
                If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 Then
                    MalibuWriteRegister(SlaveAddress, 0, 214, "3F22")
                    ' Each commit is followed by a fixed pause before the next command is sent.
                    ' The USER commit waits 100 ms instead of 20.
                    Thread.Sleep(20)
                End If
            End If

            If CInt(dgvProgrammer.Rows(1).Cells(1).Value) > 0 And dgvProgrammer.Rows(1).Cells(2).Value Then
                ' CNFG Data
                SlaveAddress = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress
                If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 Then
                    MalibuWriteRegister(SlaveAddress, 0, 214, "3F12")
                    Thread.Sleep(20)
                End If
            End If

            ' USER Data
            If CInt(dgvProgrammer.Rows(2).Cells(1).Value) > 0 And dgvProgrammer.Rows(2).Cells(2).Value Then
                SlaveAddress = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress
                If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 Then
                    MalibuWriteRegister(SlaveAddress, 0, 214, "3F42")
                    Thread.Sleep(100)
                End If
            End If

            tssMessage.BackColor = Color.White
            tssMessage.Text = "Done"

        End If


    End Sub

    ''' <summary>
    ''' Handles the "Cancel" button click.
    ''' </summary>    
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
