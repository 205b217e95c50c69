' Drives SVID sequences through the emulator form's frame list. Each routine clears the queued
' frames, queues commands with AddSVIDCommand, clicks the run button, and then pumps messages
' until the status strip is no longer orange. The frames live in lvwSvidTool, and NoSvidFrame
' holds their count, so every clear depends on the two staying in step. CheckWPRange_Full sweeps
' eight registers, and for each one CheckWPRange writes every byte value, reads it back and logs
' each frame to a CSV on the desktop.
Imports System.IO
Partial Public Class SvidMFEmulator
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Queues a fixed setup sequence whose order depends on cboIntelMode, runs it to completion,
    ''' and then clears the list so that no frames are left behind.
    ''' </summary>
    Private Sub Initialize_251_Test()

        Dim i As Integer
        For i = 1 To NoSvidFrame
            Me.lvwSvidTool.Items(0).Remove()
        Next

        NoSvidFrame = 0
        nudStLpFrame.Maximum = 0

        If cboIntelMode.Text = "VR12.5" Then
            Call AddSVIDCommand("05", "30", "2")
            Call AddSVIDCommand("06", "FE", "2")
            Call AddSVIDCommand("01", "50", "200000")

            Call AddSVIDCommand("07", "10", "2")
            Call AddSVIDCommand("05", "34", "2")
            Call AddSVIDCommand("06", "00", "2")
            Call AddSVIDCommand("05", "30", "2")
        Else
            Call AddSVIDCommand("01", "50", "200000")

            Call AddSVIDCommand("07", "10", "2")
            Call AddSVIDCommand("05", "34", "2")
            Call AddSVIDCommand("06", "00", "2")
            Call AddSVIDCommand("05", "3A", "2")
            Call AddSVIDCommand("06", "25", "2")
        End If

        btnStRun.PerformClick()

        Do While Me.tssMessage.BackColor = Color.Orange
            Application.DoEvents()
        Loop

        For i = 1 To NoSvidFrame
            Me.lvwSvidTool.Items(0).Remove()
        Next

        NoSvidFrame = 0
        nudStLpFrame.Maximum = 0

    End Sub
    ''' <summary>
    ''' This routine does not clear after the run, so the read results stay in lvwSvidTool for the
    ''' caller to inspect; the final register read depends on the mode.
    ''' </summary>
    Private Sub GetStatus_251()

        Dim i As Integer
        For i = 1 To NoSvidFrame
            Me.lvwSvidTool.Items(0).Remove()
        Next

        NoSvidFrame = 0
        nudStLpFrame.Maximum = 0

        Call AddSVIDCommand("07", "31", "2")
        Call AddSVIDCommand("07", "32", "2")
        Call AddSVIDCommand("07", "34", "2")
        Call AddSVIDCommand("07", "35", "2")
        If cboIntelMode.Text = "VR12.5" Then
            Call AddSVIDCommand("07", "30", "2")
        Else
            Call AddSVIDCommand("07", "3A", "2")
        End If

        btnStRun.PerformClick()
        Do While Me.tssMessage.BackColor = Color.Orange
            Application.DoEvents()
        Loop

    End Sub

    ''' <summary>
    ''' Returns the bit that makes the total count of '1' characters even: "1101" contains three
    ''' ones, so the result is "1". An empty string gives "0".
    ''' </summary>
    Public Function CalcSvidParity(ByVal binString As String) As String

        Dim strLength As Integer = binString.Length()

        Dim strOne As Integer = 0
        Dim i As Integer = 0
        For i = 0 To strLength - 1

            If binString.Substring(i, 1) = "1" Then
                strOne = strOne + 1
            End If

        Next i

        If strOne Mod 2 = 1 Then
            Return "1"
        Else
            Return "0"
        End If

    End Function

    Public Sub CheckWPRange_Full(ByVal TargetHexLoopAddress As String)

        'Hard coded

        Dim TargetIntLoopAddress As Integer = Hex2Int(TargetHexLoopAddress)

        ' Values 14 and 15 are rejected before any file is touched; otherwise registers 0x3A
        ' through 0x41 are each checked in turn.
        If TargetIntLoopAddress > 13 Then
            MsgBox("The address must be between 0 - 13 (0x00 - 0x0D). 0xE and 0xF are not valid.")
            Exit Sub
        End If

        Dim i As Integer
        For i = &H3A To &H41

            CheckWPRange(TargetIntLoopAddress, i)

        Next

    End Sub

    Private Sub CheckWPRange(ByVal TargetLoopAddress As Integer, ByVal TargetWPRegisterAddress As Integer)

        Call ClearSVIDBuffer()

        Dim obj As System.IO.StreamWriter = Nothing

        ' The file index is the register's offset from 0x3A, so register 0x3C writes
        ' CheckWP2Output.csv.
        Dim filename = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) + "\CheckWP" & TargetWPRegisterAddress - &H3A & "Output.csv"
        Try
            obj = New System.IO.StreamWriter(filename)
        Catch ex As Exception
            ' After one prompt the open is retried once; a second failure propagates. Any other
            ' error is shown and this register is skipped.
            If TypeOf ex Is IOException Then
                MsgBox("File is open. Close it, then click OK.")
                obj = New System.IO.StreamWriter(filename)
            Else
                MsgBox(ex.Message)
                Exit Sub
            End If
        End Try

        Dim HexLoopAddress As String = Bin2Hex(Int2Bin(TargetLoopAddress, 8))
        Dim HexRW As String = "05"
        Dim HexVR As String = "06"
        Dim HexRegister As String = "07"
        Dim HexTargetWPRegisterAddress As String = Bin2Hex(Int2Bin(TargetWPRegisterAddress, 8))
        Dim DataNoByte As String = "2"
        Dim ColTargetWPRegisterAddress As Integer = 5
        Dim ColAck As Integer = 13
        Dim ColRxData As Integer = 14
        Dim AckExpected As String = "10"
        Dim Result As String = "Pass"

        Call AddSVIDCommand(HexLoopAddress, HexRW, HexTargetWPRegisterAddress, DataNoByte)
        Call RunSVIDCommand()

        Dim Ack As String

        ' The pointer frame is queued alone right after a clear, so its result is in row 0. A
        ' wrong ACK leaves the file unrenamed and holding only this message.
        Ack = Me.lvwSvidTool.Items(0).SubItems(ColAck).Text
        If Ack <> AckExpected Then
            obj.WriteLine("Attempt to Set Target Register Address to target WP was not successful. Received ACK code: " & Ack)
            obj.Close()
            Exit Sub
        End If

        Call ClearSVIDBuffer()

        obj.WriteLine("No, Preamble, Start, Addr, Cmd, Data, O/E, End, #Clock, NextFrm, Edge, Delay, Talert, ACK, RxData, Alert, Pass/Fail")

        Dim i As Integer
        For i = 0 To 255

            ' Each value adds an even row that writes it and an odd row that reads the register
            ' back, so rows pair up by index.
            Call AddSVIDCommand(HexLoopAddress, HexVR, Bin2Hex(Int2Bin(i, 8)), DataNoByte)
            Call AddSVIDCommand(HexLoopAddress, HexRegister, HexTargetWPRegisterAddress, DataNoByte)

            ' With one frame counted per command, the count reaches 254 at i = 126, so the values
            ' run in batches of 127, 127 and 2. Even batch sizes keep the write/read pairs
            ' aligned.
            If NoSvidFrame >= 254 Or i = 255 Then

                Call RunSVIDCommand()

                Dim j As Integer
                'Check the output
                For j = 0 To Me.lvwSvidTool.Items.Count - 1
                    Dim itm As ListViewItem = lvwSvidTool.Items(j)
                    Dim res As String = itm.Text + ","
                    Dim k As Integer
                    ' Fields 0 to 15 are joined with commas, matching the sixteen header columns
                    ' before Pass/Fail.
                    For k = 1 To 14

                        res = res + itm.SubItems(k).Text + ","

                    Next

                    res = res + itm.SubItems(15).Text

                    Ack = itm.SubItems(ColAck).Text
                    Dim RxData As String = lvwSvidTool.Items(j).SubItems(ColRxData).Text

                    If Ack <> AckExpected Then

                        res = res + ", " + "Fail"
                        Result = "Fail"

                    Else

                        If j Mod 2 = 1 Then
                            ' A read-back frame passes only if its RxData equals "0x" followed by
                            ' the column 5 text (the header's Data) of the write frame just before
                            ' it.
                            If RxData <> "0x" & lvwSvidTool.Items(j - 1).SubItems(ColTargetWPRegisterAddress).Text Then
                                res = res + ", " + "Fail"
                                Result = "Fail"
                            Else
                                res = res + ", " + "Pass"
                            End If

                        Else

                            res = res + ", " + "Pass"
                        End If

                    End If

                    obj.WriteLine(res)
                Next
                ' Clearing after each batch makes the next batch start again at row 0, which keeps
                ' the pairing check valid.
                Call ClearSVIDBuffer()
            End If
        Next

        obj.Close()

        If Result = "Fail" Then
            ' Only a new name is passed, so the file stays on the desktop; a single failing frame
            ' marks the whole register as Fail.
            My.Computer.FileSystem.RenameFile(filename, "CheckWP" & TargetWPRegisterAddress - &H3A & "Output_Fail.csv")
        Else
            My.Computer.FileSystem.RenameFile(filename, "CheckWP" & TargetWPRegisterAddress - &H3A & "Output_Pass.csv")

        End If

    End Sub

    ''' <summary>
    ''' DoEvents keeps the form processing events while the queued frames run, including other
    ''' handlers, until the status strip leaves orange.
    ''' </summary>
    Private Sub RunSVIDCommand()
        btnStRun.PerformClick()
        Do While Me.tssMessage.BackColor = Color.Orange
            Application.DoEvents()
        Loop
    End Sub

    Private Sub ClearSVIDBuffer()

        ' Row 0 is always the one removed, because the remaining rows shift down. The count comes
        ' from NoSvidFrame, not Items.Count.
        If NoSvidFrame > 0 Then
            Dim i As Integer
            For i = 1 To NoSvidFrame
                Me.lvwSvidTool.Items(0).Remove()
            Next

            NoSvidFrame = 0
            nudStLpFrame.Maximum = 0
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        ' Starts a full sweep at loop address 0.
        CheckWPRange_Full("0")
    End Sub
End Class
