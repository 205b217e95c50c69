' Shows the registers on pages 0x20 to 0x22 for the selected device and group in a list, and can
' export them to a CSV file. Load builds the list view and fills it once. After that, becoming
' visible or a "Sequoia" change notice from the main form copies the selected indices from
' GlobalVariables and refills the list. ListRegisters and the export walk the same regArray rows,
' fill one reused RegisterClass from each row, read its value through GetRegisterValue and turn
' that value into text with RegisterDecoder. The export also keeps only rows whose Customer column
' is General or General_A.
Imports System.IO
Public Class SequoiaSonySummary

    Private WithEvents lvwSummary As FlickerFreeListView
    ''' <summary>
    ''' Each row has 16 string columns. Column 0 is the name, 1 the page, 2 the page index and 3 the
    ''' address; 4 and 5 are start and length, 9 to 14 fill Signed through Unit, and 15 is the
    ''' customer.
    ''' </summary>
    Private regArray(,) As String = SequoiaSonyRegisters
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' WithEvents binds this field to frmMain, so RegisterUpdate_Event receives that form's
    ''' PropertyChanged.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' Both indices stay 0 until RefreshForm copies the globals. The export uses whatever they held
    ''' at the last refresh.
    ''' </summary>
    Dim SelectedDeviceIndex As Integer = 0
    Dim SelectedGroupIndex As Integer = 0
    ''' <summary>
    ''' When this is not empty, the export dialog opens in its folder with its file name.
    ''' </summary>
    Dim recentlyLoadedExcel As String
    ''----------------------------------------------
    ''Register Changed Property. If register is changed in main form.
    ''----------------------------------------------
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Only a change named "Sequoia" redraws this list, once Load has made it; other property
        ' changes are ignored.
        If e.PropertyName = "Sequoia" And FormLoaded Then RefreshForm()
    End Sub


    Private Sub TahoeTempSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Before Load finishes, FormLoaded is False, so an early visibility change does not touch
        ' the list view before it exists.
        If Me.Visible And FormLoaded = True Then
            RefreshForm()
        End If
    End Sub


    ''' <summary>
    ''' GenerateListView must run before ListRegisters, which uses lvwSummary; the first listing
    ''' uses device and group index 0 because the globals are not read here. FormLoaded is set
    ''' after it, so the VisibleChanged that follows Load lists the selected device.
    ''' </summary>
    Private Sub Sequoia_Summary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GenerateListView()
        ListRegisters()
        FormLoaded = True
    End Sub

    Private Sub RefreshForm()
        ' The indices are copied before listing so that ListRegisters and any later export read
        ' the same device and group.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        ListRegisters()
    End Sub
    Private Sub GenerateListView()
        Dim lvw As New FlickerFreeListView
        ' The column widths add up to 545, so the five columns fit inside the 570-pixel width. The
        ' anchor set below lets the view grow with the form.
        lvw.Size = New Size(570, 470)
        lvw.Columns.Add("Register Name", 160, HorizontalAlignment.Center)
        lvw.Columns.Add("Page", 50, HorizontalAlignment.Center)
        lvw.Columns.Add("Address", 75, HorizontalAlignment.Center)
        lvw.Columns.Add("Data ", 60, HorizontalAlignment.Center)
        lvw.Columns.Add("Meaning ", 200, HorizontalAlignment.Center)
        lvw.Location = New Point(5, 5)
        lvw.Name = "lvwSummary"
        lvw.View = View.Details
        lvw.FullRowSelect = True
        lvw.GridLines = True
        lvw.HeaderStyle = ColumnHeaderStyle.Nonclickable
        lvw.BackColor = Color.AliceBlue
        lvwSummary = lvw
        Me.Controls.Add(lvw)
        lvw.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
    End Sub

    Private Sub ListRegisters()
        'Lists all registers on the main Spreadsheet page in the list view
        Dim i As Integer
        ' One instance serves every row. Each matching row overwrites the fields it uses before
        ' the value is read.
        Dim regClass = New RegisterClass("", 32, 0, 0, 0, 0, "RW_2", 0, "", False, 0, 0, 0, 0, "", "")
        Dim regAddress As String
        Dim regvalue As Integer
        Dim regMeaning As String
        Dim colors(1) As Color
        colors(0) = Color.White                               'background color of every other items
        colors(1) = Color.FromArgb(222, 252, 222)
        Dim c As Integer = 0
        ' The list is cleared so that a refresh replaces the rows instead of adding a second copy.
        lvwSummary.Items.Clear()
        ' Length counts every cell, so dividing by 16 gives the number of rows.
        For i = 0 To regArray.Length / 16 - 1
            regClass.Page = CType(regArray(i, 1), Byte)
            ' Pages 32 to 34 are 0x20 to 0x22. Rows on other pages are skipped and do not advance
            ' the colour index.
            If regClass.Page >= 32 And regClass.Page <= 34 Then
                regClass.PageIndex = CType(regArray(i, 2), Integer)
                regClass.Address = CType(regArray(i, 3), Byte)
                regClass.Register = regArray(i, 0)
                regClass.Start = CType(regArray(i, 4), Integer)
                regClass.Length = CType(regArray(i, 5), Integer)
                regClass.Signed = CType(regArray(i, 9), Boolean)
                regClass.Delta = CType(regArray(i, 10), Single)
                regClass.Offset = CType(regArray(i, 11), Single)
                regClass.Max = CType(regArray(i, 12), Single)
                regClass.Min = CType(regArray(i, 13), Single)
                regClass.Unit = regArray(i, 14)
                ' The bit range is written high to low. For example, address 26 with Start 4 and
                ' Length 3 gives "0x1A [6:4]".
                regAddress = "0x" + Hex(regClass.Address) + " [" + (regClass.Start + regClass.Length - 1).ToString + ":" + regClass.Start.ToString + "]"
                regvalue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regClass)
                regMeaning = RegisterDecoder(regClass, regvalue)
                Dim lvi As ListViewItem = lvwSummary.Items.Add(regClass.Register)
                ' The page is padded to two hex digits, so 32 shows as "0x20". The address and
                ' data are not padded.
                lvi.SubItems.Add("0x" + Hex(regClass.Page).PadLeft(2, "0"c))
                lvi.SubItems.Add(regAddress)
                lvi.SubItems.Add("0x" + Hex(regvalue))
                lvi.SubItems.Add(regMeaning)
                ' Only shown rows toggle c, so shown rows alternate white and light green,
                ' starting with white.
                lvi.BackColor = colors(c)               'Alternate color of the row
                lvi.SubItems(0).BackColor = colors(c)
                lvi.SubItems(1).BackColor = colors(c)
                c = (c + 1) Mod 2
            End If
        Next

    End Sub
    Private Sub btnExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportExcel.Click
        'Exports Spreadsheet values to an Excel compatible CSV file
        Dim regAddress As String
        Dim regvalue As Integer
        Dim regMeaning As String
        Dim str As String
        Dim saveFileDialog As New SaveFileDialog
        Dim regClass = New RegisterClass("", 32, 0, 0, 0, 0, "RW_2", 0, "", False, 0, 0, 0, 0, "", "")
        With saveFileDialog
            .DefaultExt = "csv"
            .Filter = "Comma Separated Vaule (*.csv)|*.csv|All files (*.*)|*.*"
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "Save File"

            ' The last path gives the folder and the file name.
            If recentlyLoadedExcel <> "" Then
                .InitialDirectory = Path.GetDirectoryName(recentlyLoadedExcel)
                .FileName = Path.GetFileName(recentlyLoadedExcel)
            End If
        End With
        If saveFileDialog.ShowDialog() = DialogResult.OK Then
            ' The StreamWriter replaces any existing file. The dialog has already asked before
            ' overwriting.
            Dim sw As New StreamWriter(saveFileDialog.FileName)
            sw.WriteLine("Register,PAge,Address,Data,Meaning")
            ' This uses the same row count and page test as ListRegisters, plus a filter on the
            ' customer column.
            For i As Integer = 0 To regArray.Length / 16 - 1
                regClass.Register = regArray(i, 0)
                regClass.Customer = regArray(i, 15)
                regClass.Page = CType(regArray(i, 1), Byte)
                ' The filter keeps General and General_A rows, so the file can hold fewer rows
                ' than the list shows.
                If regClass.Page >= 32 And regClass.Page <= 34 AndAlso (regClass.Customer = "General" Or regClass.Customer = "General_A") Then
                    regClass.PageIndex = CType(regArray(i, 2), Integer)
                    regClass.Address = CType(regArray(i, 3), Byte)
                    regClass.Register = regArray(i, 0)
                    regClass.Start = CType(regArray(i, 4), Integer)
                    regClass.Length = CType(regArray(i, 5), Integer)
                    regClass.Signed = CType(regArray(i, 9), Boolean)
                    regClass.Delta = CType(regArray(i, 10), Single)
                    regClass.Offset = CType(regArray(i, 11), Single)
                    regClass.Max = CType(regArray(i, 12), Single)
                    regClass.Min = CType(regArray(i, 13), Single)
                    regClass.Unit = regArray(i, 14)
                    regAddress = "0x" + Hex(regClass.Address) + " [" + (regClass.Start + regClass.Length - 1).ToString + ":" + regClass.Start.ToString + "]"
                    ' The value is read live for the indices last stored by RefreshForm, not taken
                    ' from the list view's text.
                    regvalue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regClass)
                    regMeaning = RegisterDecoder(regClass, regvalue)
                    ' The columns follow the header order. The meaning text is written as it is,
                    ' without quoting.
                    str = regClass.Register + ",0x" + Hex(regClass.Page).PadLeft(2, "0"c) + "," + regAddress + ",0x" + Hex(regvalue) + "," + regMeaning
                    sw.WriteLine(str)
                End If
            Next
            sw.Close()
        End If
        ' The dialog is disposed whether the user saved or cancelled.
        saveFileDialog.Dispose()
        saveFileDialog = Nothing
    End Sub

End Class
