Public Class SierraNVMSaveRegisters
    ''' <summary>
    ''' Builds one grid row per device across all groups, so the row order follows the
    ''' group-then-device order of Board. Column 0 holds a label with the I2C address, column 1 the
    ''' value read from B1_MTP_REM_S, and column 2 a checkbox; the upload handler reads all three
    ''' back from the grid.
    ''' </summary>
    Private Sub SierraNVMSaveRegister_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim row As DataGridViewRow
        Dim i, j As Integer
        i = 0
        For j = 0 To 2
            dgvRailList.Columns(j).HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Bold)
            dgvRailList.Columns(j).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        dgvRailList.Rows.Clear()
        For groupIndex As Integer = 0 To Board.Group.Count - 1
            For deviceIndex As Integer = 0 To Board.Group(groupIndex).Device.Count - 1
                Dim rowId As Integer = dgvRailList.Rows.Add()
                row = dgvRailList.Rows(rowId)
                ' The counter runs across groups, so labels go U1, U2, U3 and so on without
                ' restarting per group.
                i = i + 1
                ' In 8-bit mode the label shows the address doubled. For example, 7-bit 0x25
                ' appears as "U1(0x4A)", and the upload handler halves it again.
                If Use8BitAddress = True Then
                    row.Cells(0).Value = "U" + i.ToString + "(0x" + Hex(Board.Group(groupIndex).Device(deviceIndex).i2cAddress * 2).PadLeft(2, "0") + ")"
                Else
                    row.Cells(0).Value = "U" + i.ToString + "(0x" + Hex(Board.Group(groupIndex).Device(deviceIndex).i2cAddress).PadLeft(2, "0") + ")"
                End If
                row.Cells(1).Value = GetRegisterValue(groupIndex, deviceIndex, Sierra.B1_MTP_REM_S).ToString()
                ' Only devices whose i2cOK equals 2 start checked. Any other device is unchecked,
                ' read-only and greyed out, so the user cannot select it for upload.
                If Board.Group(groupIndex).Device(deviceIndex).i2cOK = 2 Then
                    row.Cells(2).Value = True
                Else
                    row.Cells(2).Value = False
                    row.Cells(2).ReadOnly = True
                    row.Cells(0).Style.BackColor = Color.LightGray
                    row.Cells(1).Style.BackColor = Color.LightGray
                    row.Cells(2).Style.BackColor = Color.LightGray
                End If
                dgvRailList.Rows(rowId).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next
        Next

    End Sub

    Private Sub btnUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpload.Click
        Dim i As Integer
        Dim addr As Byte
        Dim tmpStr, tmpStr2 As String
        Dim Found As String = ""
        Dim passed As Boolean = True
        Dim WriteArray As New List(Of Byte())
        ' The orange status colour acts as a busy flag: a click that arrives while it is orange
        ' skips the upload loop.
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            tssMessage.Text = "Uploading..."
            For i = 0 To dgvRailList.RowCount - 1
                ' A row is uploaded only if its column 1 count is above zero and its checkbox is
                ' ticked.
                If CInt(dgvRailList.Rows(i).Cells(1).Value) > 0 And dgvRailList.Rows(i).Cells(2).Value Then

                    tmpStr = dgvRailList.Rows(i).Cells(0).Value.ToString
                    ' Takes the two hex digits after the last "0x" in the label, for example
                    ' "U3(0x4A)" gives &H4A = 74.
                    addr = CByte("&H" + tmpStr.Substring(tmpStr.LastIndexOf("0x") + 2, 2))
                    If Use8BitAddress = True Then
                        addr = addr / 2
                    End If
                    WriteArray = New List(Of Byte())
                    WriteArray.Add(New Byte() {addr, &H2, &H0, &H32})
                    WriteArray.Add(New Byte() {addr, &H3, &H1A, &HA1, &H8})
                    WriteArray.Add(New Byte() {addr, &H1, &H1D})
                    WriteArray.Add(New Byte() {addr, &H1, &H24})
                    WriteRegisterList(WriteArray)
                    ' Waits 500 ms before sending the second write list to the same address.
                    Threading.Thread.Sleep(500)
                    WriteArray = New List(Of Byte())
                    WriteArray.Add(New Byte() {addr, &H3, &H1A, &H0, &H0})
                    WriteRegisterList(WriteArray)

                    ' A nonzero return from ReadRegister stops the whole upload. The rows after
                    ' this one are left unprocessed, and the pass/fail message is not shown.
                    If ReadRegister(addr, Sierra.LP0_FH_FAULT_1, Found) = 0 Then
                        tmpStr2 = Hex2Bin(Found, 4)
                        ' If the character at index 12 or 14 of the binary string is not "0", the
                        ' upload counts as failed. Otherwise the row's count drops by one, for
                        ' example "3" becomes "2".
                        If tmpStr2.Substring(12, 1) <> "0" Or tmpStr2.Substring(14, 1) <> "0" Then
                            passed = False
                        Else
                            dgvRailList.Rows(i).Cells(1).Value = (CInt(dgvRailList.Rows(i).Cells(1).Value) - 1).ToString
                        End If
                    Else
                        tssMessage.Text = "i2c communication error"
                        tssMessage.BackColor = Color.White
                        Exit Sub
                    End If
                End If
            Next
            ' Clearing the busy colour lets the next click pass the check at the top again.
            tssMessage.BackColor = Color.White
        End If
        If passed = True Then
            tssMessage.Text = "NVM upload succeeded"
        Else
            tssMessage.Text = "NVM upload failed. Please upload again."
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
