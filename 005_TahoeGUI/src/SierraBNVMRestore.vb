''' <summary>
''' Lists every device on the board in a two-column grid and, on OK, sends two register writes to
''' each checked device in one USB call. Load fills the grid from all of Board.Group's devices,
''' labelling each row "U&lt;n&gt;(0x&lt;hex&gt;)" and leaving the checkbox editable and ticked only
''' for devices whose i2cOK equals 2. btnOK_Click parses the address back out of that label, so it
''' depends on the format Load writes. When Use8BitAddress is set, the label shows the address
''' doubled and OK halves it again. An orange status strip marks a restore in progress.
''' </summary>
Public Class SierraBNVMRestore

    Private Sub SierraBNVMRestore_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim iRowIndex As Integer

        Try
            Dim index As Integer
            Dim row As System.Windows.Forms.DataGridViewRow
            ' Running number across all groups, so U-numbers continue from one group to the next
            ' and start at 1.
            Dim inegerRowIndex As Integer = 0

            'set the header of list
            For index = 0 To 1 Step 1
                dgvRailList.Columns(index).HeaderCell.Style.Font = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
                dgvRailList.Columns(index).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next

            dgvRailList.Rows.Clear()

            For deviceGroup = 0 To Board.Group.Count - 1
                For uIndex = 0 To Board.Group(deviceGroup).Device.Count - 1
                    iRowIndex = dgvRailList.Rows.Add
                    row = dgvRailList.Rows.Item(iRowIndex)
                    inegerRowIndex += 1
                    If GlobalVariables.Use8BitAddress Then
                        ' 8-bit display doubles the stored address, e.g. 0x2C becomes "U1(0x58)";
                        ' PadLeft keeps at least two hex digits.
                        row.Cells(0).Value = String.Concat("U", inegerRowIndex.ToString(), "(0x", Hex((Board.Group(deviceGroup).Device(uIndex).i2cAddress) * 2).PadLeft(2, "0"), ")")
                    Else
                        row.Cells(0).Value = String.Concat("U", inegerRowIndex.ToString(), "(0x", Hex(Board.Group(deviceGroup).Device(uIndex).i2cAddress).PadLeft(2, "0"), ")")
                    End If

                    If Board.Group(deviceGroup).Device(uIndex).i2cOK = 2 Then
                        row.Cells(1).Value = True
                    Else
                        row.Cells(1).Value = False
                        row.Cells(1).ReadOnly = True
                        row.Cells(0).Style.BackColor = Color.LightGray
                        row.Cells(1).Style.BackColor = Color.LightGray
                    End If

                    dgvRailList.Rows.Item(iRowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Next
            Next
        Catch ex As Exception
            ' Any failure while filling the grid is only shown to the user; rows added before the
            ' error stay in the grid.
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim rowCounter As Integer
        Dim deviceID As Byte

        Dim i2cCommmands As New List(Of Byte())

        Try
            ' Orange serves as the busy flag, so a click while it is set does nothing. The flag is
            ' cleared at the end of the normal path and when an error occurs.
            If tssMessage.BackColor <> Color.Orange Then
                tssMessage.BackColor = Color.Orange
                tssMessage.Text = "Downloading..."

                For rowCounter = 0 To dgvRailList.RowCount - 1

                    ' The checkbox cell's Boolean value decides whether the row is sent.
                    If dgvRailList.Rows(rowCounter).Cells(1).Value Then
                        Dim tmpStr As String = dgvRailList.Rows(rowCounter).Cells(0).Value.ToString()
                        ' Takes the two characters after the last "0x", e.g. "U3(0x58)" gives
                        ' "58", parsed as hex 88.
                        deviceID = CByte("&H" & tmpStr.Substring(tmpStr.LastIndexOf("0x") + 2, 2))

                        If GlobalVariables.Use8BitAddress Then
                            ' Undoes the doubling from Load: 88 becomes 44, the 7-bit address.
                            deviceID /= 2
                        End If
                        ' Each ticked device gets the same two writes in this order, register 0x02
                        ' then register 0x01, queued and sent together below.
                        i2cCommmands.Add(New Byte() {deviceID, &H2, &H0, 50})
                        i2cCommmands.Add(New Byte() {deviceID, &H1, &H22})
                    End If
                Next


                ' A return of 0 is treated as success; any other value is reported as failure.
                If UsbCommandModule.WriteRegisterList(i2cCommmands) = 0 Then
                    tssMessage.Text = "Restore NVM to register succeeded"
                Else
                    tssMessage.Text = "Restore NVM failed"
                End If
                tssMessage.BackColor = Color.White
            End If

        Catch ex As Exception
            tssMessage.Text = "Restore NVM failed"
            tssMessage.BackColor = Color.White
        End Try

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
