' Lists the Sierra registers whose page is 32 to 34 and whose customer column is "General" or
' "General_A". Each row shows the register's page, address with bit range, current value and
' decoded meaning, and the export button writes the same rows to a CSV file. Load builds the list
' view once and then calls RefreshForm, which copies the selected device and group indexes from
' GlobalVariables before ListRegisters refills the rows. The table is rebuilt when the main form
' reports a "Sierra" property change or when this form becomes visible, but only after Load has
' set FormLoaded.
Imports System.Numerics
Public Class SierraSummary

    ''' <summary>
    ''' Each row holds 16 columns: 0 is the name, 1 the page, 2 the page index, 3 the address, 4 the
    ''' start bit, 5 the length, 9 the signed flag, 10 to 14 delta, offset, max, min and unit, and
    ''' 15 the customer.
    ''' </summary>
    Dim regArray(,) As String = SierraBRegisterArray
    ''' <summary>
    ''' Keeps the event handlers from refreshing before Load has created lvwSummary, which
    ''' ListRegisters clears and fills.
    ''' </summary>
    Dim FormLoaded As Boolean = False
    Private WithEvents lvwSummary As FlickerFreeListView

    Public WithEvents RegisterUpdate As MainForm = frmMain
    Dim SelectedDeviceIndex As Integer = 0
    Dim SelectedGroupIndex As Integer = 0
    Dim recentlyLoadedExcel As String

    Private Sub RegisterUpdate_Event(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Changes to any other property name leave the table as it is.
        If e.PropertyName = "Sierra" And FormLoaded Then
            RefreshForm()
        End If
    End Sub


    Private Sub SierraTempSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' VisibleChanged is also raised when the form hides, so only a show triggers a refresh.
        If Me.Visible Then
            If FormLoaded Then
                RefreshForm()
            End If
        End If
    End Sub

    Private Sub Sierra_Summary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' The list view must exist before RefreshForm clears and fills it, and FormLoaded is set
        ' last so events raised during Load do nothing.
        GenerateListView()
        RefreshForm()
        FormLoaded = True

    End Sub

    Private Sub RefreshForm()
        ' These stored copies are also what the CSV export reads, so an export reflects the device
        ' and group as of the last refresh.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ListRegisters()

    End Sub

    Private Sub GenerateListView()

        ' This local shadows the WithEvents field until it is assigned to Me.lvwSummary below.
        Dim lvwSummary As New FlickerFreeListView
        lvwSummary.Size = New System.Drawing.Size(570, 470)

        lvwSummary.Columns.Add("Register Name", 160, HorizontalAlignment.Center)
        lvwSummary.Columns.Add("Page", 50, HorizontalAlignment.Center)
        lvwSummary.Columns.Add("Address", 75, HorizontalAlignment.Center)
        lvwSummary.Columns.Add("Data ", 60, HorizontalAlignment.Center)
        lvwSummary.Columns.Add("Meaning ", 200, HorizontalAlignment.Center)

        lvwSummary.Location = New System.Drawing.Point(5, 5)
        lvwSummary.Name = "lvwSummary"
        lvwSummary.View = System.Windows.Forms.View.Details



        lvwSummary.FullRowSelect = True
        lvwSummary.GridLines = True
        lvwSummary.HeaderStyle = ColumnHeaderStyle.Nonclickable

        lvwSummary.BackColor = Color.AliceBlue

        Me.lvwSummary = lvwSummary
        Me.Controls.Add(lvwSummary)
        ' Anchoring to all four edges lets the 570 x 470 list resize with the form.
        lvwSummary.Anchor = Windows.Forms.AnchorStyles.Left Or Windows.Forms.AnchorStyles.Right Or Windows.Forms.AnchorStyles.Top Or Windows.Forms.AnchorStyles.Bottom


    End Sub

    Private Sub ListRegisters()
        Dim i As Integer
        Dim HexString As String
        Dim displayString As String

        ' One RegisterClass instance is reused, and its fields are overwritten for every row that
        ' passes the filter.
        Dim RegisterArray As New RegisterClass("", 32, 0, 0, 0, 0, "RW_2", 0, "", False, 0, 0, 0, 0, "", "")
        Dim registerValue As Integer

        ' Row background colours alternate between these two entries, counting only the rows that
        ' are shown.
        Dim x As Color() = {Color.White, Color.FromArgb(222, 252, 222)}
        Dim ColorIndex As Integer = 0

        lvwSummary.Items.Clear()

        ' Length counts every element of the 2-D array, so dividing by the 16 columns gives the
        ' row count; 160 elements give rows 0 to 9.
        For i = 0 To regArray.Length / 16 - 1
            RegisterArray.Register = regArray(i, 0)
            RegisterArray.Customer = regArray(i, 15)

            RegisterArray.Page = regArray(i, 1)


            ' Pages 32 to 34 appear as 0x20 to 0x22 in the Page column.
            If (RegisterArray.Page >= 32 And RegisterArray.Page <= 34) AndAlso (RegisterArray.Customer = "General" Or RegisterArray.Customer = "General_A") Then

                RegisterArray.PageIndex = regArray(i, 2)
                RegisterArray.Address = regArray(i, 3)
                RegisterArray.Register = regArray(i, 0)
                RegisterArray.Start = regArray(i, 4)
                RegisterArray.Length = regArray(i, 5)
                RegisterArray.Signed = regArray(i, 9)

                RegisterArray.Delta = regArray(i, 10)
                RegisterArray.Offset = regArray(i, 11)
                RegisterArray.Max = regArray(i, 12)
                RegisterArray.Min = regArray(i, 13)
                RegisterArray.Unit = regArray(i, 14)

                ' The bit range is written high:low, so an address of 26, start 4 and length 3
                ' gives "0x1A [6:4]".
                HexString = "0x" & Hex(RegisterArray.Address) & " [" & (RegisterArray.Start + RegisterArray.Length - 1).ToString & ":" & RegisterArray.Start.ToString & "]"
                ' The value is fetched for the currently stored group and device, then turned into
                ' readable text by RegisterDecoder.
                registerValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterArray)
                displayString = RegisterDecoder(RegisterArray, registerValue)

                With lvwSummary
                    Dim NewListItem As ListViewItem
                    NewListItem = .Items.Add(RegisterArray.Register)
                    ' The page is padded to two hex digits, so page 32 shows as "0x20".
                    NewListItem.SubItems.Add("0x" & Hex(RegisterArray.Page).PadLeft(2, "0"))
                    NewListItem.SubItems.Add(HexString)
                    NewListItem.SubItems.Add("0x" & Hex(registerValue))
                    NewListItem.SubItems.Add(displayString)

                    NewListItem.BackColor = x(ColorIndex)
                    NewListItem.SubItems(0).BackColor = x(ColorIndex)
                    NewListItem.SubItems(1).BackColor = x(ColorIndex)


                    ' This toggles between 0 and 1 so consecutive listed rows alternate colours.
                    ColorIndex = (ColorIndex + 1) Mod 2

                End With
            End If
        Next


    End Sub

    Private Sub btnExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportExcel.Click
        ' Exports the listed registers to a comma-delimited file for conversion to an Excel spreadsheet

        Dim i As Integer
        Dim HexString As String
        Dim displayString As String
        Dim RegisterArray As New RegisterClass("", 32, 0, 0, 0, 0, "RW_2", 0, "", False, 0, 0, 0, 0, "", "")
        Dim registerValue As Integer

        Dim builderLine As String


        Dim dlgSaveFile As New SaveFileDialog()
        With dlgSaveFile
            .DefaultExt = "csv"
            .Filter = "Comma Separated Vaule (*.csv)|*.csv" + "|All files (*.*)|*.*"
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "Save File"
            If recentlyLoadedExcel <> "" Then


                .InitialDirectory = IO.Path.GetDirectoryName(recentlyLoadedExcel)
                .FileName = IO.Path.GetFileName(recentlyLoadedExcel)

            End If

        End With


        If dlgSaveFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The file is opened for overwrite; the dialog has already asked the user to confirm
            ' replacing an existing file.
            Dim writer As New System.IO.StreamWriter(dlgSaveFile.FileName)
            writer.WriteLine("Register,PAge,Address,Data,Meaning")
            ' The export applies the same filter and formatting as ListRegisters, so the file
            ' matches the rows on screen.
            For i = 0 To regArray.Length / 16 - 1
                RegisterArray.Register = regArray(i, 0)
                RegisterArray.Customer = regArray(i, 15)

                RegisterArray.Page = regArray(i, 1)


                If (RegisterArray.Page >= 32 And RegisterArray.Page <= 34) AndAlso (RegisterArray.Customer = "General" Or RegisterArray.Customer = "General_A") Then

                    RegisterArray.PageIndex = regArray(i, 2)
                    RegisterArray.Address = regArray(i, 3)
                    RegisterArray.Register = regArray(i, 0)
                    RegisterArray.Start = regArray(i, 4)
                    RegisterArray.Length = regArray(i, 5)
                    RegisterArray.Signed = regArray(i, 9)

                    RegisterArray.Delta = regArray(i, 10)
                    RegisterArray.Offset = regArray(i, 11)
                    RegisterArray.Max = regArray(i, 12)
                    RegisterArray.Min = regArray(i, 13)
                    RegisterArray.Unit = regArray(i, 14)

                    HexString = "0x" & Hex(RegisterArray.Address) & " [" & (RegisterArray.Start + RegisterArray.Length - 1).ToString & ":" & RegisterArray.Start.ToString & "]"
                    registerValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterArray)
                    displayString = RegisterDecoder(RegisterArray, registerValue)
                    ' The same columns are joined with commas in the same order as the header
                    ' line.
                    builderLine = RegisterArray.Register & ",0x" & Hex(RegisterArray.Page).PadLeft(2, "0") & "," & HexString & ",0x" & Hex(registerValue) & "," & displayString

                    writer.WriteLine(builderLine)
                End If
            Next
            ' Closing flushes the buffered lines to disk.
            writer.Close()


        End If
        dlgSaveFile.Dispose()
        dlgSaveFile = Nothing
    End Sub


End Class
