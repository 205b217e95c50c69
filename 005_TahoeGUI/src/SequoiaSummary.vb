' Shows a table of the registers on pages 32 to 34, reading each one's value from the selected
' device and decoding it into text, and can export a similar table to a CSV file. Load builds the
' list view in code, fills it once, then sets FormLoaded. After that, a "Sequoia" property change
' on the main form, or the form becoming visible, goes through RefreshForm, which copies the
' selected group and device indices before relisting. ListRegisters and the export handler each
' walk the 16-column register table with one reused RegisterClass, differing in which customer
' rows they keep and where the output goes.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Public Class SequoiaSummary

    ''' <summary>
    ''' Each row has 16 columns: 0 name, 1 page, 2 page index, 3 address, 4 start bit, 5 bit length,
    ''' 9 signed, 10 to 13 delta, offset, max and min, 14 unit, 15 customer.
    ''' </summary>
    Dim regArray(,) As String = SequoiaRegisterArray
    ''' <summary>
    ''' Keeps the refresh handlers from touching lvwSummary before Load has created it.
    ''' </summary>
    Dim FormLoaded As Boolean = False
    WithEvents lvwSummary As FlickerFreeListView
    ''' <summary>
    ''' Bound to the main form instance when this form is constructed; a "Sequoia" property change
    ''' re-reads and relists every register once Load has made the list.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = MainModule.frmMain
    ''' <summary>
    ''' Set only in RefreshForm, so the first listing made by Load uses their default of zero.
    ''' </summary>
    Dim SelectedDeviceIndex, SelectedGroupIndex As Integer
    Dim recentlyLoadedExcel As String
    Private Sub RegisterUpdate_Event(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' The check runs on every property change, but only "Sequoia" relists.
        If e.PropertyName = "Sequoia" And FormLoaded Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' VisibleChanged fires on hide as well as show, so only becoming visible relists.
    ''' </summary>
    Private Sub TahoeTempSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True And FormLoaded = True Then
            RefreshForm()
        End If
    End Sub

    Private Sub Sequoia_Summary_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The list view must exist before ListRegisters clears it, and the flag is set last so no
        ' event relists during Load.
        GenerateListView()
        ListRegisters()
        FormLoaded = True
    End Sub
    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ListRegisters()
    End Sub

    Private Sub GenerateListView()

        Dim newLVW As New FlickerFreeListView
        newLVW.Size = New Size(570, 470)

        newLVW.Columns.Add("Register Name", 160, HorizontalAlignment.Center)
        newLVW.Columns.Add("Page", 50, HorizontalAlignment.Center)
        newLVW.Columns.Add("Address", 75, HorizontalAlignment.Center)
        newLVW.Columns.Add("Data", 60, HorizontalAlignment.Center)
        newLVW.Columns.Add("Meaning ", 200, HorizontalAlignment.Center)


        newLVW.Location = New Point(5, 5)
        newLVW.Name = "lvwSummary"
        newLVW.View = View.Details
        newLVW.FullRowSelect = True
        newLVW.GridLines = True
        newLVW.HeaderStyle = ColumnHeaderStyle.Nonclickable
        newLVW.BackColor = Color.AliceBlue

        lvwSummary = newLVW
        Me.Controls.Add(newLVW)
        newLVW.Anchor = CType(AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right, AnchorStyles)
    End Sub
    Private Sub ListRegisters()
        ' Each row overwrites every field it uses before the decode reads them, so the constructor
        ' values carry nothing over.
        Dim reg As New RegisterClass("", 32, 0, 0, 0, 0, "RW_2", 0, "", False, 0, 0, 0, 0, "", "")
        Dim registerValue As Integer
        Dim mainInfo, subInfo, addrString As String
        Dim RowColors() As Color = {Color.White, Color.FromArgb(222, 252, 222)}
        Dim RowColorIndex As Integer = 0
        lvwSummary.Items.Clear()
        ' Length counts every element of the 2-D array, so dividing by 16 gives the row count; 320
        ' elements give rows 0 to 19.
        For i As Integer = 0 To regArray.Length / 16 - 1
            reg.Page = regArray(i, 1)
            reg.Customer = regArray(i, 15)
            ' Pages 32 to 34 appear as 0x20 to 0x22 in the Page column.
            If reg.Page >= 32 And reg.Page <= 34 Then
                ' "General" rows are listed for every user, and the "FAE" user level sees every
                ' row on these pages.
                If reg.Customer = "General" Or GlobalVariables.Board.UserLevel = "FAE" Then
                    reg.PageIndex = regArray(i, 2)
                    reg.Address = regArray(i, 3)
                    reg.Register = regArray(i, 0)
                    reg.Start = regArray(i, 4)
                    reg.Length = regArray(i, 5)
                    reg.Signed = regArray(i, 9)
                    reg.Delta = regArray(i, 10)
                    reg.Offset = regArray(i, 11)
                    reg.Max = regArray(i, 12)
                    reg.Min = regArray(i, 13)
                    reg.Unit = regArray(i, 14)
                    ' Address 0x4A with start bit 3 and length 4 gives "0x4A [6:3]", the high bit
                    ' first.
                    addrString = "0x" & Hex(reg.Address) & " [" & (reg.Start + reg.Length - 1).ToString & ":" & reg.Start.ToString & "]"
                    ' The value is read for the selected group and device, then decoded into the
                    ' Meaning text.
                    registerValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)

                    mainInfo = RegisterDecoder(reg, registerValue)

                    Dim TempItem As ListViewItem = lvwSummary.Items.Add(reg.Register)
                    TempItem.SubItems.Add("0x" & Hex(reg.Page).PadLeft(2, "0"))
                    TempItem.SubItems.Add(addrString)
                    TempItem.SubItems.Add("0x" & Hex(registerValue))
                    TempItem.SubItems.Add(mainInfo)

                    ' Rows alternate white and light green; the index only advances when a row is
                    ' added, so the stripes follow the rows shown.
                    TempItem.BackColor = RowColors(RowColorIndex)
                    TempItem.SubItems(0).BackColor = RowColors(RowColorIndex)
                    TempItem.SubItems(1).BackColor = RowColors(RowColorIndex)

                    RowColorIndex = (RowColorIndex + 1) Mod 2
                End If
            End If
        Next i

    End Sub

    Private Sub btnExportExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExportExcel.Click
        Dim SaveFile As New SaveFileDialog
        Dim reg As New RegisterClass("", 32, 0, 0, 0, 0, "RW_2", 0, "", False, 0, 0, 0, 0, "", "")
        Dim registerValue As Integer
        Dim fileString, mainInfo, addrString As String
        Dim writeString As System.IO.StreamWriter
        With SaveFile
            .DefaultExt = "csv"
            .Filter = "Comma Separated Vaule (*.csv)|*.csv|All files (*.*)|*.*"
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "Save File"

            ' Reuses the last path as the starting folder and file name.
            If recentlyLoadedExcel <> "" Then
                .InitialDirectory = IO.Path.GetDirectoryName(recentlyLoadedExcel)
                .FileName = IO.Path.GetFileName(recentlyLoadedExcel)
            End If
        End With

        If SaveFile.ShowDialog() = DialogResult.OK Then
            writeString = New System.IO.StreamWriter(SaveFile.FileName)
            ' The header names the same five columns as the list view, joined by commas.
            writeString.WriteLine("Register" & "," & "PAge" & "," & "Address" & "," & "Data" & "," & "Meaning")

            For i As Integer = 0 To regArray.Length / 16 - 1

                reg.Register = regArray(i, 0)
                reg.Customer = regArray(i, 15)
                reg.Page = regArray(i, 1)

                If reg.Page >= 32 And reg.Page <= 34 Then
                    ' Export keeps "General" and "General_A" rows whatever the user level, so its
                    ' rows can differ from the list view's.
                    If reg.Customer = "General" Or reg.Customer = "General_A" Then

                        reg.PageIndex = regArray(i, 2)
                        reg.Address = regArray(i, 3)
                        reg.Register = regArray(i, 0)
                        reg.Start = regArray(i, 4)
                        reg.Length = regArray(i, 5)
                        reg.Signed = regArray(i, 9)
                        reg.Delta = regArray(i, 10)
                        reg.Offset = regArray(i, 11)
                        reg.Max = regArray(i, 12)
                        reg.Min = regArray(i, 13)
                        reg.Unit = regArray(i, 14)
                        addrString = "0x" & Hex(reg.Address) & " [" & (reg.Start + reg.Length - 1).ToString & ":" & reg.Start.ToString & "]"
                        registerValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)

                        mainInfo = RegisterDecoder(reg, registerValue)
                        ' The file line holds the same five values as a list row, in the same
                        ' order.
                        fileString = reg.Register & "," & "0x" & Hex(reg.Page).PadLeft(2, "0") & "," & addrString & "," & "0x" & Hex(registerValue) & "," & mainInfo
                        writeString.WriteLine(fileString)

                    End If

                End If

            Next i
            ' Closing flushes the buffered lines to the file and releases it.
            writeString.Close()
        End If
        ' The dialog is disposed whether or not the user chose a file.
        SaveFile.Dispose()
        SaveFile = Nothing
    End Sub
End Class
