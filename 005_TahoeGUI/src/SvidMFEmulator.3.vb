' Drives the staging and test tabs of the emulator form. It keeps a list view of SVID frames that
' can be added, edited, deleted, reordered, loaded from CSV and saved to CSV. It can also send one
' GetReg frame straight to the FPGA and show the byte that comes back. The Run button resends the
' whole frame list in a loop, optionally raising one frame's delay, until Stop is pressed or a
' trigger matches. NoSvidFrame must stay equal to the list's item count, and nudStLpFrame.Maximum
' must follow it. The delayStop flag links the Stop and Run handlers through Application.DoEvents.
Imports System.IO
Imports System.Threading

Partial Public Class SvidMFEmulator
    Inherits System.Windows.Forms.Form

#Region "Staging"

    Private Sub btnStGetReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStGetReg.Click

        ' The 4-bit address string is the second field of the packed frame below.
        Dim strAddr As String = Int2Bin(nudStQkAddress.Value, 4)
        Dim strWrite, strData As String
        Dim strParity As String
        Dim intStatus As Integer

        ' Five command bits for code 7, the code that nudStCommand labels GetReg.
        strWrite = "00111"
        ' The data string needs at least 8 characters, because bits 0-3 and 4-7 are sliced out
        ' below; a shorter result throws.
        strData = Hex2Bin(txtStQkReg.Text, -1)

        ' Parity covers all 17 payload bits: 4 address, 5 command and 8 data.
        strParity = CalcParity(strAddr & strWrite & strData)

        ' The bit stream is split across three bytes, with index 2 sent as the high byte: "010",
        ' the address and the first command bit. For example, address bits 0011 give 01000110,
        ' which is 70.
        FpgaTxFrame(0, 2) = Bin2Int("010" & strAddr & strWrite.Substring(0, 1), False)
        ' Middle byte: the remaining four command bits (always 0111) and the upper data nibble.
        ' For example, data 10100101 gives 01111010, which is 122.
        FpgaTxFrame(0, 1) = Bin2Int(strWrite.Substring(1, 4) & strData.Substring(0, 4), False)
        ' The low byte holds the lower data nibble, the parity bit and the trailing "011"; it is 8
        ' bits only when CalcParity returns one character.
        FpgaTxFrame(0, 0) = Bin2Int(strData.Substring(4, 4) & strParity & "011", False)
        ' Cells 3 to 8 of row 0 hold fixed settings for this single-frame transfer.
        FpgaTxFrame(0, 3) = 4
        FpgaTxFrame(0, 4) = 0
        FpgaTxFrame(0, 5) = 0
        FpgaTxFrame(0, 8) = 1
        FpgaTxFrame(0, 7) = 0
        FpgaTxFrame(0, 6) = 156

        ' Each write is followed by a 5 ms pause, and the frame is written before the control
        ' registers. The status codes are added up so that one check can cover the whole sequence.
        intStatus = WriteFpgaFrame(1)
        Thread.Sleep(5)
        intStatus = intStatus + WriteFpgaReg(14, 0)
        Thread.Sleep(5)

        ' Register 15 takes one of two values, chosen by the same clock radio button that sets the
        ' delay base in nudStDelay_ValueChanged; its return value is not counted in intStatus.
        If rad25MHz.Checked Then
            WriteFpgaReg(15, 0)
        Else
            WriteFpgaReg(15, 16)
        End If

        ' Register 10 is written last, after the frame and the other registers are in place.
        intStatus = intStatus + WriteFpgaReg(10, 1)
        Thread.Sleep(5)

        ' The warning appears only when the summed codes fall below -1. The received bytes are
        ' still decoded afterwards either way.
        If intStatus + ReadFpgaRxData() < -1 Then
            tssMessage.Text = "Check USB cable connections."
            tssMessage.ForeColor = Color.Red
        End If
        ' The 8-bit reply spans two bytes: the low 6 bits of byte 0 and the top 2 bits of byte 1.
        ' For example, 00101011 and 11000000 give 101011 + 11, which is 0xAF.
        Dim StrData3 As String = Int2Bin(FpgaRxData(0), 8).Substring(2, 6)
        txtStQkRxData.Text = Bin2Hex(StrData3 & Int2Bin(FpgaRxData(1), 8).Substring(0, 2))
        ' Only the background is reset here; any warning text set above stays visible.
        tssMessage.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' The button caption doubles as the mode: "Add" opens the frame panel and "Save" commits it.
    ''' blnListViewAdd records whether Save should add a new row or overwrite the selected one.
    ''' </summary>
    Private Sub btnStAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStAdd.Click

        If btnStAdd.Text = "Add" Then
            ' The count is checked before the panel opens, so the limit is enforced when adding
            ' starts, not when saving.
            If NoSvidFrame > 255 Then
                MsgBox("SVID transmit buffer is full")
                Exit Sub
            End If
            ' The list and move buttons are locked while the panel is open, so the selection that
            ' Edit captured cannot change before Save.
            lvwSvidTool.Enabled = False
            btnStMoveUp.Enabled = False
            btnStMoveDown.Enabled = False
            btnStMoveDone.Enabled = False
            pnlStFrame.Enabled = True
            btnStAdd.Text = "Save"
            btnStEdit.Text = "Cancel"
            btnStDelete.Enabled = False
            blnListViewAdd = True
        Else
            lvwSvidTool.Enabled = True
            btnStMoveUp.Enabled = True
            btnStMoveDown.Enabled = True
            btnStMoveDone.Enabled = True
            pnlStFrame.Enabled = False
            btnStAdd.Text = "Add"
            btnStEdit.Text = "Edit"
            btnStDelete.Enabled = True
            ' blnListViewAdd was set by whichever of Add or Edit opened the panel.
            If blnListViewAdd = True Then
                AddItemToListView()
            Else
                EditItemInListView()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Edit shares the Save/Cancel toggle with btnStAdd. In Cancel mode it restores the same
    ''' control state as Save but calls neither the add nor the edit routine.
    ''' </summary>
    Private Sub btnStEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStEdit.Click

        If btnStEdit.Text = "Edit" Then
            ' Edit needs a selected row, because Save then overwrites that row.
            If lvwSvidTool.SelectedItems.Count > 0 Then
                lvwSvidTool.Enabled = False
                btnStMoveUp.Enabled = False
                btnStMoveDown.Enabled = False
                btnStMoveDone.Enabled = False
                pnlStFrame.Enabled = True
                btnStAdd.Text = "Save"
                btnStEdit.Text = "Cancel"
                btnStDelete.Enabled = False
                blnListViewAdd = False
            Else
                MessageBox.Show("Please select an SVID Frame to edit")
            End If
        Else
            lvwSvidTool.Enabled = True
            btnStMoveUp.Enabled = True
            btnStMoveDown.Enabled = True
            btnStMoveDone.Enabled = True
            pnlStFrame.Enabled = False
            btnStAdd.Text = "Add"
            btnStEdit.Text = "Edit"
            btnStDelete.Enabled = True
        End If

    End Sub

    Private Sub btnStDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStDelete.Click

        If lvwSvidTool.SelectedItems.Count > 0 Then
            ' Only the first selected row is removed. The counter is decremented, rows are
            ' renumbered, and the loop-frame picker's upper bound is shrunk so it cannot point
            ' past the list.
            lvwSvidTool.SelectedItems(0).Remove()
            NoSvidFrame = NoSvidFrame - 1
            SequenceSvidTool()
            nudStLpFrame.Maximum = NoSvidFrame
        Else
            MessageBox.Show("Please select an SVID Frame to delete")
        End If

    End Sub

    Private Sub btnStDeleteAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStDeleteAll.Click

        If NoSvidFrame > 0 Then
            'Warn user about the deletion
            If MessageBox.Show("Do you want to delete all items?", "Confirm", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' Item 0 is removed NoSvidFrame times, which relies on the counter matching the
                ' real item count.
                For i = 1 To NoSvidFrame
                    lvwSvidTool.Items(0).Remove()
                Next
                NoSvidFrame = 0
                nudStLpFrame.Maximum = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' Moves swap positions only; sequence numbers are not rewritten until Move Done calls
    ''' SequenceSvidTool.
    ''' </summary>
    Private Sub btnStMoveUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStMoveUp.Click

        Dim objListView As New System.Windows.Forms.ListViewItem
        Dim intIndex As Integer

        If lvwSvidTool.SelectedItems.Count > 0 Then
            intIndex = lvwSvidTool.SelectedIndices(0)
            ' The top row cannot move up. The row is detached, then reinserted one slot higher, so
            ' the index taken before removal is still valid.
            If intIndex > 0 And NoSvidFrame > 1 Then
                objListView = lvwSvidTool.SelectedItems(0)
                lvwSvidTool.SelectedItems(0).Remove()
                lvwSvidTool.Items.Insert(intIndex - 1, objListView)
            End If
        Else
            MessageBox.Show("Please select an SVID Frame to move")
        End If

    End Sub

    Private Sub btnStMoveDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStMoveDown.Click

        Dim objListView As New System.Windows.Forms.ListViewItem
        Dim intIndex As Integer

        If lvwSvidTool.SelectedItems.Count > 0 Then
            intIndex = lvwSvidTool.SelectedIndices(0)
            ' The last row (index NoSvidFrame - 1) cannot move down. After removal, inserting at
            ' intIndex + 1 puts it below its former neighbour.
            If intIndex < NoSvidFrame - 1 And NoSvidFrame > 1 Then
                objListView = lvwSvidTool.SelectedItems(0)
                lvwSvidTool.SelectedItems(0).Remove()
                lvwSvidTool.Items.Insert(intIndex + 1, objListView)
            End If
        Else
            MessageBox.Show("Please select an SVID Frame to move")
        End If

    End Sub

    Private Sub btnStMoveDone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStMoveDone.Click

        SequenceSvidTool()

    End Sub

    Private Sub nudStCommand_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudStCommand.ValueChanged

        ' The code-to-name table matches the one in SvidCommandNo; any value above 19 shows
        ' "Reserved".
        Select Case nudStCommand.Value
            Case 0
                lblStCommand.Text = "Extended"
            Case 1
                lblStCommand.Text = "SetVID_Fast"
            Case 2
                lblStCommand.Text = "SetVID_Slow"
            Case 3
                lblStCommand.Text = "SetVID_Decay"
            Case 4
                lblStCommand.Text = "SetPS"
            Case 5
                lblStCommand.Text = "SetRegADR"
            Case 6
                lblStCommand.Text = "SetRegDAT"
            Case 7
                lblStCommand.Text = "GetReg"
            Case 8
                lblStCommand.Text = "Test Mode"
            Case 9
                lblStCommand.Text = "SetWP"
            Case 10
                lblStCommand.Text = "SetRegAddr Vendor"
            Case 11
                lblStCommand.Text = "SetRegData Vendor"
            Case 12
                lblStCommand.Text = "GetReg Vendor"
            Case 13
                lblStCommand.Text = "GetReg PktRecent"
            Case 14
                lblStCommand.Text = "GetReg PktAlert"
            Case 15
                lblStCommand.Text = "GetReg PktBad"
            Case 16
                lblStCommand.Text = "GetReg VrEvent"
            Case 17
                lblStCommand.Text = "SetRegAddr TestCfg"
            Case 18
                lblStCommand.Text = "SetRegData TestCfg"
            Case 19
                lblStCommand.Text = "GetReg TestCfg"
            Case Else
                lblStCommand.Text = "Reserved"
        End Select

    End Sub

    Private Sub nudStDelay_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudStDelay.ValueChanged

        Dim dblDelay As Single

        'the delay is 40 or 20 + 10 * n
        If rad25MHz.Checked = True Then
            dblDelay = nudStDelay.Value * 10 + 40
        Else
            dblDelay = nudStDelay.Value * 10 + 20
        End If
        ' Values are kept in nanoseconds and rescaled for display only: 1e6 and above become ms,
        ' 1000 and above become us.
        If dblDelay >= 1000000 Then
            dblDelay = dblDelay / 1000000
            lblStDelay.Text = Format(dblDelay, "##0.00") & " ms"
        ElseIf dblDelay >= 1000 Then
            dblDelay = dblDelay / 1000
            lblStDelay.Text = Format(dblDelay, "##0.00") & " us"
        ElseIf dblDelay > 0 Then
            lblStDelay.Text = Format(dblDelay, "##0") & " ns"
        Else
            lblStDelay.Text = "Alert Low"
        End If

    End Sub

    Private Sub lblStParity_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblStParity.Click

        ' The label text itself is the stored parity choice; E shows green and O shows red.
        If lblStParity.Text = "E" Then
            lblStParity.Text = "O"
            lblStParity.ForeColor = Color.Red
        Else
            lblStParity.Text = "E"
            lblStParity.ForeColor = Color.Green
        End If

    End Sub

    Private Sub lblStTriggerOn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblStTriggerOn.Click

        ' Clicking cycles Delay, External, Alert and back to Delay. The edge selector applies only
        ' to the two non-delay modes, and the delay spinner only to Delay; any other text falls
        ' back to Delay.
        If lblStTriggerOn.Text = "Delay" Then
            lblStTriggerOn.Text = "External"
            lblStTriggerEdge.Enabled = True
            nudStDelay.Enabled = False
        ElseIf lblStTriggerOn.Text = "External" Then
            lblStTriggerOn.Text = "Alert"
            lblStTriggerEdge.Enabled = True
            nudStDelay.Enabled = False
        Else
            lblStTriggerOn.Text = "Delay"
            lblStTriggerEdge.Enabled = False
            nudStDelay.Enabled = True
        End If

    End Sub

    Private Sub lblStTriggerEdge_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblStTriggerEdge.Click

        If lblStTriggerEdge.Text = "Rising" Then
            lblStTriggerEdge.Text = "Falling"
        Else
            lblStTriggerEdge.Text = "Rising"
        End If

    End Sub

    ''' <summary>
    ''' The counter label's text is the On/Off setting.
    ''' </summary>
    Private Sub lblStTimerOn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblStDvidCounter.Click

        If lblStDvidCounter.Text = "Off" Then
            lblStDvidCounter.Text = "On"
        Else
            lblStDvidCounter.Text = "Off"
        End If

    End Sub

    Private Sub lblStlAlert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblStLpAlert.Click

        If lblStLpAlert.Text = "L" Then
            lblStLpAlert.Text = "H"
        Else
            lblStLpAlert.Text = "L"
        End If

    End Sub

    Private Sub lblAlertPin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblAlertPin.Click

        If lblAlertPin.Text = "L" Then
            lblAlertPin.Text = "H"
        Else
            lblAlertPin.Text = "L"
        End If

    End Sub

    ''' <summary>
    ''' Two CSV layouts are read into rows of 16 cells: the item text plus 15 sub items. Every field
    ''' is cut by the position of the next comma, so a field missing its comma makes Substring throw
    ''' and lands in the Catch block.
    ''' </summary>
    Private Sub btnStLoad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStLoad.Click

        Dim myReader As StreamReader = Nothing
        Dim inputstring As String
        Dim tempstring As String
        Dim i As Integer
        Dim lvwSvidCommand As System.Windows.Forms.ListViewItem
        Dim j, k, m As Integer

        Dim objDialog As OpenFileDialog = New OpenFileDialog

        With objDialog
            .DefaultExt = "csv"
            .Filter = "csv Files (*.csv)|*.csv|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
        End With

        'Exit if user cancels the open
        If objDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

            Try
                ' The list and counter are cleared before the file is opened, so a failed open
                ' leaves an empty list.
                lvwSvidTool.Items.Clear()
                NoSvidFrame = 0
                'open the file to be loaded
                myReader = New StreamReader(objDialog.FileName)
                NoSvidFrame = 0
                'skip the header
                inputstring = myReader.ReadLine
                ' A first line shorter than 12 characters throws here and is handled by the Catch
                ' block.
                If inputstring.Substring(0, 12) = "SVID Sniffer" Then
                    ' Together with the header already read, three more reads skip to the first
                    ' data row. The loop also ends at end of file, because ReadLine returns
                    ' Nothing and VB treats Nothing = "" as True.
                    inputstring = myReader.ReadLine
                    inputstring = myReader.ReadLine
                    inputstring = myReader.ReadLine
                    'fill the array with lines until it's empty
                    Do Until inputstring = ""
                        NoSvidFrame = NoSvidFrame + 1
                        ' The counter is clamped back to 255 before leaving, so it matches the
                        ' rows actually added.
                        If NoSvidFrame > 255 Then
                            NoSvidFrame = 255
                            MsgBox("Transmit buffer is full. Frames above 255 are not loaded")
                            Exit Do
                        End If
                        lvwSvidCommand = lvwSvidTool.Items.Add(NoSvidFrame.ToString)
                        ' Sub items 1 and 2 get fixed values in sniffer imports.
                        lvwSvidCommand.SubItems.Add("1")
                        lvwSvidCommand.SubItems.Add("2")
                        'the ID
                        inputstring = inputstring.Substring(inputstring.IndexOf(",") + 1)
                        lvwSvidCommand.SubItems.Add(inputstring.Substring(0, inputstring.IndexOf(",")))
                        'the command
                        inputstring = inputstring.Substring(inputstring.IndexOf(",") + 1)
                        tempstring = inputstring.Substring(0, inputstring.IndexOf(","))
                        lvwSvidCommand.SubItems.Add(SvidCommandNo(tempstring))
                        'the address
                        inputstring = inputstring.Substring(inputstring.IndexOf(",") + 1)
                        ' The first character of the address field is dropped.
                        lvwSvidCommand.SubItems.Add(inputstring.Substring(1, inputstring.IndexOf(",") - 1))
                        'the data
                        inputstring = inputstring.Substring(inputstring.IndexOf(",") + 1)
                        lvwSvidCommand.SubItems.Add(inputstring.Substring(0, inputstring.IndexOf(",")))
                        'the delay
                        inputstring = inputstring.Substring(inputstring.IndexOf(",") + 1)
                        ' The delay column is read as a binary string.
                        i = Bin2Int(inputstring.Substring(0, inputstring.IndexOf(",")), False)
                        j = CInt(i.ToString)
                        lvwSvidCommand.SubItems.Add(j)
                        'the LpTimeStamp
                        lvwSvidCommand.SubItems.Add("39")
                        'the triggerOn
                        lvwSvidCommand.SubItems.Add("Delay")
                        'the triggerEdge
                        lvwSvidCommand.SubItems.Add("Rising")
                        'the QkAddr
                        For k = 1 To 5
                            inputstring = inputstring.Substring(inputstring.IndexOf(",") + 1)
                        Next
                        m = CInt(inputstring.Substring(0, inputstring.IndexOf(",")))
                        'limit the value to 16777212
                        If m > 16777212 Then
                            m = 16777212
                        End If
                        lvwSvidCommand.SubItems.Add(m.ToString)
                        'the dvidCounter
                        lvwSvidCommand.SubItems.Add("Off")
                        ' Sub items 13 to 15 start blank; the Run loop later compares them against
                        ' the trigger settings.
                        lvwSvidCommand.SubItems.Add(" ")
                        lvwSvidCommand.SubItems.Add(" ")
                        lvwSvidCommand.SubItems.Add(" ")
                        inputstring = myReader.ReadLine
                    Loop
                    'other than SVID sniffer, read the next 11 columns
                Else
                    ' The generic layout matches btnStSave output: the first field is replaced by
                    ' the frame number, then 11 comma-terminated fields are read and the rest of
                    ' the line is the 12th.
                    Do Until inputstring = ""
                        NoSvidFrame = NoSvidFrame + 1
                        If NoSvidFrame > 255 Then
                            NoSvidFrame = 255
                            MsgBox("Transmit buffer is full. Frames above 255 are not loaded")
                            Exit Do
                        End If
                        lvwSvidCommand = lvwSvidTool.Items.Add(NoSvidFrame.ToString)
                        For k = 1 To 11
                            inputstring = inputstring.Substring(inputstring.IndexOf(",") + 1)
                            lvwSvidCommand.SubItems.Add(inputstring.Substring(0, inputstring.IndexOf(",")))
                        Next
                        ' The last field takes the rest of the line, since it has no trailing
                        ' comma.
                        lvwSvidCommand.SubItems.Add(inputstring.Substring(inputstring.IndexOf(",") + 1))
                        lvwSvidCommand.SubItems.Add(" ")
                        lvwSvidCommand.SubItems.Add(" ")
                        lvwSvidCommand.SubItems.Add(" ")
                        inputstring = myReader.ReadLine
                    Loop
                End If
                ' The loop-frame picker can select any loaded frame and none beyond.
                nudStLpFrame.Maximum = NoSvidFrame
                myReader.Close()

            Catch ex As Exception
                ' Complete rows read before a bad row stay in the list, and SequenceSvidTool below
                ' still renumbers them.
                If myReader IsNot Nothing Then myReader.Close()
                ' A row holding fewer than 16 cells was cut short by the exception and is dropped.
                ' The counter is then resynced from the list, since the exception may come before
                ' or after it was incremented.
                If lvwSvidTool.Items.Count > 0 AndAlso lvwSvidTool.Items(lvwSvidTool.Items.Count - 1).SubItems.Count < 16 Then
                    lvwSvidTool.Items(lvwSvidTool.Items.Count - 1).Remove()
                End If
                NoSvidFrame = lvwSvidTool.Items.Count
                nudStLpFrame.Maximum = NoSvidFrame
                MessageBox.Show(ex.ToString)
            End Try

            'rewrite the sequence numbers in the Listview control
            SequenceSvidTool()

        End If

    End Sub

    ''' <summary>
    ''' Maps a sniffer command name to its numeric code as text. A name that matches no Case leaves
    ''' tempstring unassigned, so Nothing is returned.
    ''' </summary>
    Private Function SvidCommandNo(ByVal Command As String) As String

        Dim tempstring As String
        'legend ID,Ack,Command,Address,Data,Delay,LpTS,TriggerOn,TriggerEdge,QkAddr,DVIDCounter,LpFrame,LpACK,LpRxData,LpAlert

        Select Case Command
            Case "Extended"
                tempstring = "0"
            Case "SetVID Fast"
                tempstring = "1"
            Case "SetVID Slow"
                tempstring = "2"
            Case "SetVID Decay"
                tempstring = "3"
            Case "SetPS"
                tempstring = "4"
            Case "SetRegADR"
                tempstring = "5"
            Case "SetRegDAT"
                tempstring = "6"
            Case "GetReg"
                tempstring = "7"
            Case "Test Mode"
                tempstring = "8"
            Case "SetWP"
                tempstring = "9"
            Case "SetRegAddr Vendor"
                tempstring = "10"
            Case "SetRegData Vendor"
                tempstring = "11"
            Case "GetReg Vendor"
                tempstring = "12"
            Case "GetReg PktRecent"
                tempstring = "13"
            Case "GetReg PktAlert"
                tempstring = "14"
            Case "GetReg PktBad"
                tempstring = "15"
            Case "GetReg VrEvent"
                tempstring = "16"
            Case "SetRegAddr TestCfg"
                tempstring = "17"
            Case "SetRegData TestCfg"
                tempstring = "18"
            Case "GetReg TestCfg"
                tempstring = "19"
            Case "Reserved"
                tempstring = "20"
        End Select
        Return tempstring

    End Function

    ''' <summary>
    ''' Each row is written as 13 fields: the frame number and sub items 1 to 12. Sub items 13 to 15
    ''' are not saved, which matches btnStLoad refilling them with blanks.
    ''' </summary>
    Private Sub btnStSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStSave.Click

        Dim myWriter As StreamWriter = Nothing
        Dim lvwSvidCommand As System.Windows.Forms.ListViewItem
        Dim tempstring As String
        Dim i As Integer


        Dim objDialog As SaveFileDialog = New SaveFileDialog

        With objDialog
            .DefaultExt = "csv"
            .Filter = "csv files (*.csv)|*.csv|All files (*.*)|*.*"
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "SaveAs File"
        End With

        'Exit if user cancels the save
        If objDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                myWriter = New StreamWriter(objDialog.FileName)
                For Each lvwSvidCommand In lvwSvidTool.Items
                    'write the sequence
                    tempstring = lvwSvidCommand.Text & ","
                    'write the other 12 columns
                    For i = 1 To 11
                        tempstring = tempstring & lvwSvidCommand.SubItems(i).Text & ","
                    Next
                    ' After the For loop completes, i is 12, so this appends sub item 12 with no
                    ' trailing comma.
                    tempstring = tempstring & lvwSvidCommand.SubItems(i).Text
                    myWriter.WriteLine(tempstring)
                Next
                myWriter.Close()
            Catch ex As Exception
                If myWriter IsNot Nothing Then myWriter.Close()
                MessageBox.Show(ex.ToString)
            End Try
        End If

    End Sub

#End Region

#Region "Test"

    ''' <summary>
    ''' The Run loop checks this flag once per pass, after Application.DoEvents lets this click
    ''' through.
    ''' </summary>
    Private Sub btnDelayStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelayStop.Click

        delayStop = True

    End Sub

    Private Sub btnDelayRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelayRun.Click

        Dim orgDelay As Integer
        Dim orgDelayString As String
        Dim lvwSvidCommand As System.Windows.Forms.ListViewItem
        Dim delayCount As Integer
        Dim delayTemp As Integer
        Dim alertBit As String
        Dim tempString As String
        Dim timeerror As Single
        Dim alertPin As String

        ' The orange background doubles as a busy flag, so a second Run click arriving through
        ' DoEvents does nothing while the loop is running.
        If UsbDeviceType = "sniffer" And UsbOk = True And tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            delayStop = False
            'check if there is something to send
            If NoSvidFrame > 0 Then
                tssMessage.BackColor = Color.Orange
                tssMessage.Text = "Sending Commands..."
                'only send once because the sending is for the presequence
                SendSvidFrame()
                Thread.Sleep(5)
                ReceiveSvidFrame()
                Thread.Sleep(5)
                'get the original delay of the selected frame
                lvwSvidCommand = lvwSvidTool.Items(Convert.ToInt32(nudDelayFrame.Value) - 1)
                orgDelayString = lvwSvidCommand.SubItems(11).Text
                ' The implicit String-to-Integer conversion throws if the cell is not numeric.
                orgDelay = orgDelayString
                delayCount = 0
                Do Until delayStop = True
                    If chkChangeDelay.Checked = True Then
                        'change the delay
                        lvwSvidCommand = lvwSvidTool.Items(Convert.ToInt32(nudDelayFrame.Value) - 1)
                        ' Each pass raises the chosen frame's sub item 11 by one before sending.
                        delayTemp = lvwSvidCommand.SubItems(11).Text
                        delayTemp = delayTemp + 1
                        lvwSvidCommand.SubItems(11).Text = delayTemp
                    End If
                    SendSvidFrame()
                    Thread.Sleep(5)
                    ReceiveSvidFrame()
                    Thread.Sleep(5)
                    'get the alert
                    tempString = Hex(ReadFpgaReg(10)).PadLeft(2, "0"c)
                    alertBit = Hex2Bin(tempString, -1).Substring(2, 1)
                    If alertBit = "0" Then
                        alertPin = "L"
                    Else
                        alertPin = "H"
                    End If
                    Thread.Sleep(5)

                    ' Each trigger condition is skipped when its checkbox is clear; all enabled
                    ' conditions must match together to stop the loop.
                    If chkDelayTrigger.Checked = True And nudStLpFrame.Value > 0 Then
                        lvwSvidCommand = lvwSvidTool.Items(Convert.ToInt32(nudStLpFrame.Value) - 1)
                        ' LpAck, LpRxData and LpAlert are compared with sub items 13, 14 and 15.
                        ' LpRxData is compared with "0x" prefixed to the text box value.
                        If (chkStLpAck.Checked = False Or lvwSvidCommand.SubItems(13).Text = txtStLpAck.Text) And _
                            (chkStLpRxData.Checked = False Or lvwSvidCommand.SubItems(14).Text = "0x" & txtStLpRxData.Text) And _
                            (chkStLpAlert.Checked = False Or lvwSvidCommand.SubItems(15).Text = lblStLpAlert.Text) And _
                            (chkAlertPin.Checked = False Or lblAlertPin.Text = alertPin) Then
                            MsgBox("Trigger Matched.")
                            Exit Do
                        End If
                    End If
                    'increase the delayCount and check if the delay reached the targeted number of times
                    delayCount = delayCount + 1
                    ' After nudDelayCycle passes the delay returns to its original value. For
                    ' example, with original 10 and cycle 3 the frame is sent with 11, 12 and 13,
                    ' then the sweep repeats. A cycle of 0 never matches, because delayCount is
                    ' already 1 when first compared.
                    If delayCount = nudDelayCycle.Value Then
                        delayCount = 0
                        'reset the delay value in the lvw
                        lvwSvidCommand = lvwSvidTool.Items(Convert.ToInt32(nudDelayFrame.Value) - 1)
                        lvwSvidCommand.SubItems(11).Text = orgDelay.ToString
                    End If
                    'allow a delayStop click
                    Application.DoEvents()
                Loop
                'get the timeerror and display it in lblStDvidTime
                timeerror = (ReadFpgaReg(12) + ReadFpgaReg(13) * 256.0F) * 41.67
                If timeerror > 999 Then
                    timeerror = timeerror * 0.001
                    lblStDvidTime.Text = Format(timeerror, "###0.00") & " μs"
                Else
                    lblStDvidTime.Text = Format(timeerror, "##0.0") & " ns"
                End If
            End If

            ' Registers 10 and 15 are zeroed even when the list was empty and nothing was sent.
            WriteFpgaReg(10, 0)
            Thread.Sleep(5)
            WriteFpgaReg(15, 0)
            Thread.Sleep(5)
            tssMessage.BackColor = Color.White
            tssMessage.Text = "Ready"
        End If

    End Sub

#End Region

End Class
