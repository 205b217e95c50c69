' Lists the board's non-Malibu devices in a grid with each one's B1_MTP_REM_S value and I2C state,
' then sends a save sequence to the device of each checked row and refreshes that value. Load
' fills the grid and records in deviceIndex which group and device each row came from. The upload
' handler reads address, family, count and checkbox back from the grid cells and uses deviceIndex
' to reach the same board device. Grid rows and deviceIndex rows must therefore stay aligned, and
' the upload depends on the text formats Load writes into columns 0 and 1.
Imports System.Windows.Forms.DataVisualization.Charting

Public Class NVMSaveRegisters

    ''' <summary>
    ''' Maps grid row r to its device: (r, 0) is the group index and (r, 1) the device index within
    ''' that group; the bounds allow rows 0 to 99.
    ''' </summary>
    Dim deviceIndex(99, 1) As Integer

    Private Sub NVMSaveRegister_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim railIndex As Integer = 0
        Dim datagridrow As DataGridViewRow

        ' Styles the headers of the first three columns only; column 3, which holds the True/False
        ' enable value, keeps its default header style.
        For i = 0 To 2
            dgvRailList.Columns(i).HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Bold)
            dgvRailList.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        Dim rowCount As Integer = 0
        ' Clearing first makes a reload rebuild the grid from row 0, so grid rows and deviceIndex
        ' entries line up again.
        dgvRailList.Rows.Clear()
        For group = 0 To board.Group.Count - 1
            For j = 0 To board.Group(group).Device.Count - 1
                ' Malibu devices get no row and no deviceIndex entry, so they are never uploaded.
                If board.Group(group).Device(j).Family <> "Malibu" Then
                    ' rowCount here equals the number of rows already added, which is the index
                    ' the next Rows.Add returns, so deviceIndex and the grid use the same row
                    ' number.
                    deviceIndex(rowCount, 0) = group
                    deviceIndex(rowCount, 1) = j

                    ' Rows.Add returns the new row's index; the increment at the end of this block
                    ' then moves rowCount to the next free index.
                    rowCount = dgvRailList.Rows.Add()
                    datagridrow = dgvRailList.Rows.Item(rowCount)

                    ' railIndex counts only listed devices, giving labels U1, U2 and so on in grid
                    ' order.
                    railIndex = railIndex + 1

                    ' Shows the address as two hex digits, doubled in 8-bit mode: i2cAddress &H40
                    ' gives U1(0x80) in 8-bit mode and U1(0x40) otherwise. The upload parses this
                    ' text back, so its format must not change.
                    If Use8BitAddress = True Then
                        datagridrow.Cells.Item(0).Value = "U" + railIndex.ToString + "(0x" & Hex(board.Group(group).Device(j).i2cAddress * 2).PadLeft(2, "0") & ")"
                    Else
                        datagridrow.Cells.Item(0).Value = "U" + railIndex.ToString + "(0x" & Hex(board.Group(group).Device(j).i2cAddress).PadLeft(2, "0") & ")"
                    End If

                    Dim family As String = board.Group(group).Device(j).Family
                    ' SierraB is shown as Sierra B/C, and the upload's Select accepts that display
                    ' name.
                    If family = "SierraB" Then
                        family = "Sierra B/C"
                    End If
                    datagridrow.Cells.Item(1).Value = family

                    ' Reads the family's B1_MTP_REM_S register from the device, then puts its
                    ' value into column 2; a family not listed here leaves the cell empty.
                    Select Case board.Group(group).Device(j).Family
                        Case "Tahoe"
                            ReadRegister(group, j, Tahoe.B1_MTP_REM_S)
                            datagridrow.Cells.Item(2).Value = GetRegisterValue(group, j, Tahoe.B1_MTP_REM_S).ToString
                        Case "Sierra"
                            ReadRegister(group, j, Sierra.B1_MTP_REM_S)
                            datagridrow.Cells.Item(2).Value = GetRegisterValue(group, j, Sierra.B1_MTP_REM_S).ToString
                        Case "SierraB"
                            ReadRegister(group, j, SierraB.B1_MTP_REM_S)
                            datagridrow.Cells.Item(2).Value = GetRegisterValue(group, j, SierraB.B1_MTP_REM_S).ToString
                        Case "Sequoia"
                            ReadRegister(group, j, Sequoia.B1_MTP_REM_S)
                            datagridrow.Cells.Item(2).Value = GetRegisterValue(group, j, Sequoia.B1_MTP_REM_S).ToString
                    End Select

                    ' Only devices whose i2cOK is 2 start checked; the others are unchecked,
                    ' locked and grayed, so the upload skips them.
                    If board.Group(group).Device(j).i2cOK = 2 Then
                        datagridrow.Cells(3).Value = True
                    Else
                        datagridrow.Cells(3).Value = False
                        datagridrow.Cells(3).ReadOnly = True

                        datagridrow.Cells(0).Style.BackColor = Color.LightGray
                        datagridrow.Cells(1).Style.BackColor = Color.LightGray
                        datagridrow.Cells(2).Style.BackColor = Color.LightGray
                        datagridrow.Cells(3).Style.BackColor = Color.LightGray
                    End If
                    dgvRailList.Rows.Item(rowCount).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    rowCount = rowCount + 1
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then for each checked row whose count is above zero sends the
    ''' family's save sequence, reads the fault register to judge the result and reads back the new
    ''' count.
    ''' </summary>
    Private Sub btnUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpload.Click

        Dim result As Integer = 0
        Dim fault As String = ""
        Dim newFaultBin As String
        Dim newRemAttempts As Integer
        Dim success As Boolean = True
        Dim registerData As New List(Of Byte())
        Dim confirmUploadMsg As DialogResult
        Dim confirmUpload As New NVMUploadWarning

        confirmUploadMsg = confirmUpload.ShowDialog

        If confirmUploadMsg = Windows.Forms.DialogResult.Cancel Then
            tssMessage.Text = "No upload"
            Exit Sub
        End If

        ' The orange status color works as a busy flag: a click during an upload returns at once,
        ' and both the error path and normal completion set it back to white.
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            tssMessage.Text = "Uploading..."

            Dim address As String
            Dim address_HB As Byte

            For i = 0 To dgvRailList.RowCount - 1
                ' Unchecked rows and rows whose count is zero are skipped and do not affect the
                ' final message.
                If CInt(dgvRailList.Rows(i).Cells(2).Value) > 0 And dgvRailList.Rows(i).Cells(3).Value Then
                    address = dgvRailList.Rows(i).Cells(0).Value.ToString
                    ' Takes the two hex digits after the last 0x in the label, so U2(0x80) gives
                    ' &H80; in 8-bit mode this is halved back to the 7-bit address, 128 / 2 = 64
                    ' (&H40).
                    address_HB = "&H" & address.Substring(address.LastIndexOf("0x") + 2, 2)
                    If Use8BitAddress = True Then
                        address_HB = address_HB / 2
                    End If
                    ' Each rail sends only its own save sequence.
                    registerData.Clear()
                    Select Case dgvRailList.Rows(i).Cells(1).Value.ToString
                        Case "Tahoe"
                            ' Each entry is the device address, a byte count, then that many
                            ' bytes; the second entry, for example, has count 3 followed by &H1A,
                            ' &HA1 and 8.
                            registerData.Add({address_HB, &H2, 0, &H32})
                            registerData.Add({address_HB, 3, &H1A, &HA1, 8})
                            registerData.Add({address_HB, 1, &H1D})
                            registerData.Add({address_HB, 1, &H24})
                            result = WriteRegisterList(registerData)
                            ' Waits 500 ms after the list is written before the follow-up writes
                            ' and the fault read.
                            Threading.Thread.Sleep(500)
                            WriteRegister(address_HB, 3, "0000")
                            WriteRegister(address_HB, 0, "60")
                            ' This status replaces the one from WriteRegisterList, so the checks
                            ' after the Select depend on the fault read.
                            result = ReadRegister(address_HB, Tahoe.LP0_FH_FAULT_1, fault)
                            ' Expands the fault word into a binary string whose characters 12 and
                            ' 14 are tested after the Select.
                            newFaultBin = Hex2Bin(fault, 4)
                            If result = 0 Then
                                ' Only after a good fault read is the new count read, stored in
                                ' the device's page buffer and decoded with GetRegisterValue.
                                WriteRegister(address_HB, 0, "50")
                                ReadRegister(address_HB, Tahoe.B1_MTP_REM_S, fault)
                                board.Group.Item(deviceIndex(i, 0)).Device.Item(deviceIndex(i, 1)).PageBuffer(Tahoe.B1_MTP_REM_S.PageIndex, Tahoe.B1_MTP_REM_S.Address) = fault
                                newRemAttempts = GetRegisterValue(deviceIndex(i, 0), deviceIndex(i, 1), Tahoe.B1_MTP_REM_S)
                            End If
                        ' Same steps as the Tahoe case, using the Sierra register definitions.
                        Case "Sierra"
                            registerData.Add({address_HB, &H2, 0, &H32})
                            registerData.Add({address_HB, 3, &H1A, &HA1, 8})
                            registerData.Add({address_HB, 1, &H1D})
                            registerData.Add({address_HB, 1, &H24})
                            result = WriteRegisterList(registerData)
                            Threading.Thread.Sleep(500)
                            WriteRegister(address_HB, 3, "0000")
                            WriteRegister(address_HB, 0, "60")
                            result = ReadRegister(address_HB, Sierra.LP0_FH_FAULT_1, fault)
                            newFaultBin = Hex2Bin(fault, 4)
                            If result = 0 Then
                                WriteRegister(address_HB, 0, "50")
                                ReadRegister(address_HB, Sierra.B1_MTP_REM_S, fault)
                                board.Group.Item(deviceIndex(i, 0)).Device.Item(deviceIndex(i, 1)).PageBuffer(Sierra.B1_MTP_REM_S.PageIndex, Sierra.B1_MTP_REM_S.Address) = fault
                                newRemAttempts = GetRegisterValue(deviceIndex(i, 0), deviceIndex(i, 1), Sierra.B1_MTP_REM_S)
                            End If
                        ' Matches the Sierra B/C name written by Load. Before the shared save
                        ' steps it sets MCFG_EN to 0 in the stored register data, sends an entry
                        ' ending in &H22, and writes the updated MCFG_EN word.
                        Case "SierraB", "Sierra B/C"
                            UpdateRegisterValue(deviceIndex(i, 0), deviceIndex(i, 1), SierraB.MCFG_EN, 0)


                            registerData.Add({address_HB, &H2, 0, &H22})


                            Dim regData1, regData2 As Byte
                            ' The page-2 buffer entry is a hex string whose last two digits are
                            ' sent first: a stored "1A2B" gives regData1 = &H2B and regData2 =
                            ' &H1A.
                            regData1 = "&H" & board.Group.Item(deviceIndex(i, 0)).Device.Item(deviceIndex(i, 1)).PageBuffer(2, SierraB.MCFG_EN.Address).Substring(2, 2)
                            regData2 = "&H" & board.Group.Item(deviceIndex(i, 0)).Device.Item(deviceIndex(i, 1)).PageBuffer(2, SierraB.MCFG_EN.Address).Substring(0, 2)
                            registerData.Add({address_HB, 3, SierraB.MCFG_EN.Address, regData1, regData2})

                            registerData.Add({address_HB, 2, 0, &H32})
                            registerData.Add({address_HB, 3, &H1A, &HA1, 8})
                            registerData.Add({address_HB, 1, &H1D})
                            registerData.Add({address_HB, 1, &H24})
                            result = WriteRegisterList(registerData)
                            Threading.Thread.Sleep(500)
                            WriteRegister(address_HB, 3, "0000")
                            WriteRegister(address_HB, 0, "60")
                            result = ReadRegister(address_HB, SierraB.LP0_FH_FAULT_1, fault)
                            newFaultBin = Hex2Bin(fault, 4)
                            If result = 0 Then
                                WriteRegister(address_HB, 0, "50")
                                ReadRegister(address_HB, SierraB.B1_MTP_REM_S, fault)
                                board.Group.Item(deviceIndex(i, 0)).Device.Item(deviceIndex(i, 1)).PageBuffer(SierraB.B1_MTP_REM_S.PageIndex, SierraB.B1_MTP_REM_S.Address) = fault
                                newRemAttempts = GetRegisterValue(deviceIndex(i, 0), deviceIndex(i, 1), SierraB.B1_MTP_REM_S)
                            End If
                        ' Same steps as the Sierra B/C case, using the Sequoia register
                        ' definitions.
                        Case "Sequoia"
                            UpdateRegisterValue(deviceIndex(i, 0), deviceIndex(i, 1), Sequoia.MCFG_EN, 0)


                            registerData.Add({address_HB, &H2, 0, &H22})


                            Dim regData1, regData2 As Byte
                            regData1 = "&H" & board.Group.Item(deviceIndex(i, 0)).Device.Item(deviceIndex(i, 1)).PageBuffer(2, Sequoia.MCFG_EN.Address).Substring(2, 2)
                            regData2 = "&H" & board.Group.Item(deviceIndex(i, 0)).Device.Item(deviceIndex(i, 1)).PageBuffer(2, Sequoia.MCFG_EN.Address).Substring(0, 2)
                            registerData.Add({address_HB, 3, Sequoia.MCFG_EN.Address, regData1, regData2})

                            registerData.Add({address_HB, 2, 0, &H32})
                            registerData.Add({address_HB, 3, &H1A, &HA1, 8})
                            registerData.Add({address_HB, 1, &H1D})
                            registerData.Add({address_HB, 1, &H24})
                            result = WriteRegisterList(registerData)
                            Threading.Thread.Sleep(500)
                            WriteRegister(address_HB, 3, "0000")
                            WriteRegister(address_HB, 0, "60")
                            result = ReadRegister(address_HB, Sequoia.LP0_FH_FAULT_1, fault)
                            newFaultBin = Hex2Bin(fault, 4)
                            If result = 0 Then
                                WriteRegister(address_HB, 0, "50")
                                ReadRegister(address_HB, Sequoia.B1_MTP_REM_S, fault)
                                board.Group.Item(deviceIndex(i, 0)).Device.Item(deviceIndex(i, 1)).PageBuffer(Sequoia.B1_MTP_REM_S.PageIndex, Sequoia.B1_MTP_REM_S.Address) = fault
                                newRemAttempts = GetRegisterValue(deviceIndex(i, 0), deviceIndex(i, 1), Sequoia.B1_MTP_REM_S)
                            End If
                        Case Else
                            MsgBox("Not supported device")
                    End Select

                    ' A nonzero character at position 12 or 14 marks the whole upload as failed
                    ' but lets the loop go on to the next rail; otherwise column 2 shows the count
                    ' read back.
                    If result = 0 Then
                        If newFaultBin.Substring(12, 1) <> "0" Or newFaultBin.Substring(14, 1) <> "0" Then
                            success = False
                        Else
                            dgvRailList.Rows(i).Cells(2).Value = newRemAttempts.ToString
                        End If
                    Else
                        ' A failed read stops the loop at once, leaving later rows untouched, and
                        ' clears the busy color.
                        tssMessage.Text = "i2c communication error"
                        tssMessage.BackColor = Color.White
                        Exit Sub
                    End If
                End If
            Next
            tssMessage.BackColor = Color.White
        Else
            Exit Sub
        End If
        ' The message covers only the rows that were actually sent.
        If success Then
            tssMessage.Text = "NVM upload succeeded"
        Else
            tssMessage.Text = "NVM upload failed. Please upload again."
        End If

    End Sub

    ''' <summary>
    ''' Closes the form without sending anything.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
