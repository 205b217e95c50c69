''' <summary>
''' Lists the board's devices in a grid and, on OK, sends a fixed pair of register writes to each
''' checked device. The load handler fills one row per non-Malibu device with a U-numbered label
''' that embeds its hex address, the family name, and a checkbox that is enabled only when the
''' device's i2cOK value is 2. The OK handler parses these same cells back, so it relies on the
''' label format and column order set at load. The status strip's orange colour acts as a busy
''' marker while the writes run.
''' </summary>
Public Class NVMRestoreRegisters
#Region "Form Events"
    Private Sub NVMRestore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim device_count As Integer = 0
        Dim row As DataGridViewRow

        ' Only the first two columns get the bold centred header style, and the checkbox column
        ' header keeps its default style.
        For x As Integer = 0 To 1
            dgvRailList.Columns(x).HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Bold)
            dgvRailList.Columns(x).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        dgvRailList.Rows.Clear()

        For group As Integer = 0 To GlobalVariables.Board.Group.Count - 1
            For device As Integer = 0 To GlobalVariables.Board.Group(group).Device.Count - 1
                'Malibu devices have no registers to restore
                If (GlobalVariables.Board.Group(group).Device(device).Family <> "Malibu") Then
                    Dim index As Integer = dgvRailList.Rows.Add()
                    row = dgvRailList.Rows(index)
                    ' Only listed rows are counted, so labels run U1, U2 and so on with no gaps
                    ' for skipped Malibu devices.
                    device_count = device_count + 1
                    ' Device Address
                    If GlobalVariables.Use8BitAddress = True Then
                        ' In 8-bit mode the shown address is the stored value doubled, so
                        ' i2cAddress &H30 appears as U1(0x60), and btnOK_Click halves it back.
                        row.Cells(0).Value = "U" & device_count.ToString & "(0x" & Hex(GlobalVariables.Board.Group(group).Device(device).i2cAddress * 2).PadLeft(2, "0"c) & ")"
                    Else
                        row.Cells(0).Value = "U" & device_count.ToString & "(0x" & Hex(GlobalVariables.Board.Group(group).Device(device).i2cAddress).PadLeft(2, "0"c) & ")"
                    End If

                    'Family
                    row.Cells(1).Value = GlobalVariables.Board.Group(group).Device(device).Family
                    'NVM Download
                    If GlobalVariables.Board.Group(group).Device(device).i2cOK = 2 Then
                        row.Cells(2).Value = True
                    Else
                        ' Other rows start unchecked, are locked against editing and are greyed,
                        ' so they cannot be picked for the restore.
                        row.Cells(2).Value = False
                        row.Cells(2).ReadOnly = True
                        row.Cells(0).Style.BackColor = Color.LightGray
                        row.Cells(1).Style.BackColor = Color.LightGray
                        row.Cells(2).Style.BackColor = Color.LightGray
                    End If
                    dgvRailList.Rows(index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End If
            Next
        Next
    End Sub
#End Region

#Region "Button Events"
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim RegWriteData As New List(Of Byte())

        ' A click is ignored while the strip is orange, and the colour goes back to white once the
        ' writes finish.
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            tssMessage.Text = "Downloading..."
            For i As Integer = 0 To dgvRailList.RowCount - 1
                If CBool(dgvRailList.Rows(i).Cells(2).Value) = True Then
                    Dim sAddr As String = dgvRailList.Rows(i).Cells(0).Value.ToString()
                    ' Takes the two hex characters after the last "0x" in the label, so "U1(0x60)"
                    ' gives &H60 = 96, which becomes 48 (&H30) in 8-bit mode.
                    Dim bAddr As Byte = CByte("&H" & sAddr.Substring(sAddr.LastIndexOf("0x") + 2, 2))
                    If GlobalVariables.Use8BitAddress = True Then
                        bAddr = CByte(bAddr / 2)
                    End If

                    ' Each entry begins with the 7-bit address, and every supported family gets
                    ' the same two writes. An unknown family shows a message and adds nothing for
                    ' that row, but the loop still goes on.
                    Select Case dgvRailList.Rows(i).Cells(1).Value.ToString()
                        Case "Tahoe"
                            RegWriteData.Add(New Byte() {bAddr, 2, &H0, &H32})
                            RegWriteData.Add(New Byte() {bAddr, 1, &H22})
                        Case "Sierra", "SierraB", "Sequoia"
                            RegWriteData.Add(New Byte() {bAddr, 2, &H0, &H32})
                            RegWriteData.Add(New Byte() {bAddr, 1, &H22})
                        Case Else
                            MsgBox("Not supported device")
                    End Select
                End If
            Next
            ' All queued writes go out in one list call, and only a zero return is reported as
            ' success.
            If UsbCommandModule.WriteRegisterList(RegWriteData) = 0 Then
                tssMessage.Text = "Restore NVM to register succeeded"
            Else
                tssMessage.Text = "Restore NVM failed"
            End If
            tssMessage.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Closes the form without sending any writes.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
#End Region
End Class
