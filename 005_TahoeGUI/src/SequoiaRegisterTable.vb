' Shows and edits the registers of the device picked by the selected group and device indexes,
' through three views: per-page register lists with a single-register editor, a 16 by 16
' hexadecimal map of each page, and a group command grid that can be saved to and loaded from .cmd
' files. Load builds twelve pages, each a tab with a sorted list box and a map grid sharing one
' index, and that index is the page index given to the register buffer calls. Values shown come
' from GetRegisterValue on the shared buffer. Device access goes through ReadRegister,
' WriteRegister and their list forms, whose result the handlers treat as success at 0, a USB
' connection fault at -1 and a bus interruption otherwise. After each write the form raises a
' property change on the main form, whose PropertyChanged event this form also handles to refresh
' itself, and SelectedRegister is the state shared by the lists, the value box and the Read and
' Write buttons.
Partial Public Class SequoiaRegisterTable

    ''' <summary>
    ''' Holds the main form so its PropertyChanged events reach RegisterUpdate_Event; the write
    ''' handlers raise that same notification through frmMain after changing the device.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' Twelve elements each, upper bound 11: index i is tab i of tbcRegister, the list box on it,
    ''' the grid for the same page on the map tab, and the page index given to the register buffer
    ''' calls.
    ''' </summary>
    Private tabRegisterPage(11) As TabPage
    Private lbxRegisterPage(11) As ListBox
    ''' <summary>
    ''' Set only from a page list selection; Read and Write act on it, and the value box is decoded
    ''' against it.
    ''' </summary>
    Private SelectedRegister As RegisterClass
    Private dgvRegisterMap(11) As DataGridView

    ''' <summary>
    ''' Only the property name the write handlers raise triggers a refresh; other property changes
    ''' on the main form are ignored.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "Sequoia" Then
            RefreshForm()
        End If

    End Sub

    ''' <summary>
    ''' A close by the user is cancelled and the form is only hidden, so the same instance, with its
    ''' lists, grids and group commands, is shown again later; Windows shutdown, Application.Exit
    ''' and the owner closing are let through. Hide runs in every case, and showing the form again
    ''' raises VisibleChanged, which refreshes it.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If (e.CloseReason <> CloseReason.WindowsShutDown) AndAlso (e.CloseReason <> CloseReason.ApplicationExitCall) AndAlso (e.CloseReason <> CloseReason.FormOwnerClosing) Then
            ' Cancel the Closing event from closing the form.
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Refreshes on each show, since the buffer may have changed while the form was hidden; hiding
    ''' raises this too but does nothing.
    ''' </summary>
    Private Sub SequoiaRegisterTable_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Sets the title to the device's I2C address, then reloads the selected register value and the
    ''' visible map page. Any exception ends the refresh silently, leaving whatever was not yet
    ''' updated as it was.
    ''' </summary>
    Private Sub RefreshForm()
        Try
            If Use8BitAddress Then
                ' In 8-bit mode the stored address is doubled, so 0x3A is shown as 0x74; Hex gives
                ' upper-case digits and PadLeft keeps two, so 0x5 shows as 0x05.
                Me.Text = "Register Table - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c) & " - "
            Else
                Me.Text = "Register Table - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c) & " - "
            End If

            RefreshSelectedRegister()
            RefreshRegisterMap()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' True until the search box is first clicked; that click clears the box's starting text.
    ''' </summary>
    Private firstmouseclick As Boolean = True

    ''' <summary>
    ''' Polls the device selection: while the selected device index is -1 every direct child control
    ''' of the form is disabled, otherwise all are enabled. The timer is stopped for the body and
    ''' started again at the end.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        tmrErrorProvider.Stop()
        If SelectedDeviceIndex = -1 Then
            For Each control As Control In Me.Controls
                control.Enabled = False
            Next
        Else
            For Each control As Control In Me.Controls
                control.Enabled = True
            Next
        End If
        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Build order matters: the tabs and list boxes come first, then the grids that the tab change
    ''' handler needs, then the first page and its first register are selected, which fills
    ''' SelectedRegister through the list's SelectedIndexChanged handler.
    ''' </summary>
    Private Sub RegisterMap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        errWriteButton.SetIconPadding(btnGroupWrite, 2)
        errWriteButton.SetIconPadding(btnWriteRegister, 2)
        AddRegisterToListBox()
        ' Styles the headers of the four group command columns: register name, page, address and
        ' value, in the order the double-click handlers and the .cmd files use.
        For i1 As Integer = 0 To 3
            dgvGroupCommand.Columns(i1).HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Bold)
            dgvGroupCommand.Columns(i1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        AddGroupCommands()
        AddRegisterMap()
        RefreshRegisterMap()
        tbcRegister.SelectedIndex = 0
        lbxRegisterPage(0).SelectedIndex = 0
        ' Owner drawing hands the tab captions to tbcRegister_DrawItem, which bolds the selected
        ' one.
        tbcRegister.DrawMode = TabDrawMode.OwnerDrawFixed
        ' Starts the enable and disable polling done in tmrErrorProvider_Tick.
        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Reloads the value box from the buffer for the register last picked and marks the value as
    ''' written.
    ''' </summary>
    Private Sub RefreshSelectedRegister()
        Try
            ' The register picked last, which Write writes, even where the list of the page turned
            ' to shows another; none is picked until Load selects the first.
            If SelectedRegister IsNot Nothing Then
                SetValue(nudRegisterValue, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister))
                ' Removes the pending-edit asterisk that nudRegisterValue_ValueChanged adds.
                btnWriteRegister.Text = "Write"
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Redraws only the grid of the selected tab, and only while the form is shown, from the
    ''' buffered values. Cells whose text changes turn yellow-green and all others white, so after a
    ''' read the highlight marks what differs from the previous refresh.
    ''' </summary>
    Private Sub RefreshRegisterMap()
        Try
            If Me.Visible Then
                Dim selectedTab As Integer
                Dim regAddress As Integer
                Dim regValue As Integer
                selectedTab = tbcRegister.SelectedIndex

                ' Column 0 holds the row labels, so grid column x is the low nibble x-1 and row y
                ' the high nibble: x=4, y=2 gives 2*16+3 = 35, address 0x23.
                For x As Integer = 1 To 16
                    For y As Integer = 0 To 15
                        regAddress = y * 16 + (x - 1)
                        regValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, selectedTab, regAddress)
                        ' Values are kept as four hex digits, so 26 becomes 001A, and a comparison
                        ' with the same formatting detects a change.
                        If dgvRegisterMap(selectedTab)(x, y).Value <> Hex(regValue).PadLeft(4, "0"c) Then

                            dgvRegisterMap(selectedTab)(x, y).Value = Hex(regValue).PadLeft(4, "0"c)
                            dgvRegisterMap(selectedTab)(x, y).Style.BackColor = Color.YellowGreen
                        Else
                            dgvRegisterMap(selectedTab)(x, y).Style.BackColor = Color.White
                        End If
                    Next
                Next
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Creates one tab and sorted list box per page, then files every register name from the
    ''' register tables into the list box of its page.
    ''' </summary>
    Private Sub AddRegisterToListBox()

        ' The order of this list fixes the tab index of each page and must match the list in
        ' PageToIndex, which maps a page number back to its tab.
        Dim pagelist() As Integer = New Integer() {&H20, &H21, &H22, &H30, &H31, &H32, &H40, &H50, &H60, &H61, &H62, &H70}
        Dim pageName() As String = New String() {"20 L0CF", "21  L1CF", "22  GLCF", "30 L0CT", "31 L1CT", "32 GLCT", "40 GLTr", " 50 OTP1", "60 L0ST", "61  L1ST", "62 GLST", "70 PWM"}
        Try


            Dim pageIndex As Integer
            Dim tabPage As TabPage
            Dim lbxTemp As ListBox

            For i As Integer = 0 To pagelist.Length - 1
                tabPage = New TabPage
                tabPage.Text = pageName(i)
                ' Tag keeps the page index so a list box's handlers can tell which page raised the
                ' event.
                tabPage.Tag = i

                lbxTemp = New ListBox
                lbxTemp.Size = New Size(216, 237)
                lbxTemp.Sorted = True
                lbxTemp.Tag = i
                tabPage.Controls.Add(lbxTemp)
                tbcRegister.Controls.Add(tabPage)
                tabRegisterPage(i) = tabPage
                lbxRegisterPage(i) = lbxTemp
                ' Selection and focus both load the register into the editor, so returning to a
                ' page's list reloads its selected register; a double-click adds it to the group
                ' commands.
                AddHandler lbxRegisterPage(i).SelectedIndexChanged, AddressOf lbxRegisterPage_SelectedIndexChanged
                AddHandler lbxRegisterPage(i).GotFocus, AddressOf lbxRegisterPage_SelectedIndexChanged
                AddHandler lbxRegisterPage(i).DoubleClick, AddressOf lbxRegisterPage_DoubleClick
            Next


            Dim pageReg As String
            Dim pageNumber As Integer


            ' Length counts every element of the two-dimensional table, so dividing by 16 gives
            ' the row count when each row has 16 entries; entry 0 is the register name and entry 1
            ' its page number.
            For i As Integer = 0 To SequoiaRegisterArray.Length / 16 - 1
                pageReg = SequoiaRegisterArray(i, 0)
                pageNumber = SequoiaRegisterArray(i, 1)
                ' A page number not in pagelist gives -1, the list box lookup then throws, and the
                ' catch shows the error and stops adding names.
                pageIndex = Array.IndexOf(pagelist, pageNumber)
                lbxRegisterPage(pageIndex).Items.Add(pageReg)
            Next

            ' The two extra tables are listed only for the customer named in each check or for the
            ' user level that sees both.
            If Board.Customer = "BRIVERIA" Or Board.UserLevel = "MOUNTAIN" Then
                For i As Integer = 0 To SequoiaBriveriaRegisters.Length / 16 - 1
                    pageReg = SequoiaBriveriaRegisters(i, 0)
                    pageNumber = SequoiaBriveriaRegisters(i, 1)
                    pageIndex = Array.IndexOf(pagelist, pageNumber)
                    lbxRegisterPage(pageIndex).Items.Add(pageReg)
                Next
            End If

            If Board.Customer = "NORRANO" Or Board.UserLevel = "MOUNTAIN" Then
                For i As Integer = 0 To SequoiaNorranoRegisters.Length / 16 - 1
                    pageReg = SequoiaNorranoRegisters(i, 0)
                    pageNumber = SequoiaNorranoRegisters(i, 1)
                    pageIndex = Array.IndexOf(pagelist, pageNumber)
                    lbxRegisterPage(pageIndex).Items.Add(pageReg)
                Next
            End If

        Catch ex As Exception
            ' ex.ToString shows the full exception with its stack trace.
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Builds twelve 16 by 16 hex grids stacked at the same point on the map tab, one per page in
    ''' tab order; tbcRegister_SelectedIndexChanged brings the one for the selected tab to the
    ''' front.
    ''' </summary>
    Private Sub AddRegisterMap()
        Dim column As DataGridViewTextBoxColumn
        Dim regGrid As DataGridView
        For gridIndex As Integer = 0 To 11
            regGrid = New DataGridView
            regGrid.Size = New Size(718, 346)
            regGrid.Location = New Point(3, 3)
            regGrid.RowHeadersVisible = False
            regGrid.AllowUserToAddRows = False
            regGrid.AllowUserToDeleteRows = False
            regGrid.AllowUserToOrderColumns = False
            regGrid.AllowUserToResizeColumns = False
            regGrid.AllowUserToResizeRows = False
            tabRegisterMap.Controls.Add(regGrid)
            dgvRegisterMap(gridIndex) = regGrid
            AddHandler dgvRegisterMap(gridIndex).CellClick, AddressOf dgvRegisterMap_CellClick

            'Column 1
            column = New DataGridViewTextBoxColumn
            ' Widths and row heights are multiplied by Xscale and Yscale, so the grid scales along
            ' with the rest of the form.
            column.Width = 42 * Xscale
            column.SortMode = DataGridViewColumnSortMode.NotSortable
            column.Name = "Base16"
            dgvRegisterMap(gridIndex).Columns.Add(column)
            column.HeaderText = ""

            'Column 2 - 17
            For i As Integer = 0 To 15
                column = New DataGridViewTextBoxColumn
                column.SortMode = DataGridViewColumnSortMode.NotSortable
                column.Width = 42 * Xscale
                column.Name = "A" & i.ToString
                dgvRegisterMap(gridIndex).Columns.Add(column)
                column.HeaderText = Hex(i)
                column.HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Bold)
            Next

            For rowAddress As Integer = 0 To 15
                ' Rows.Add with one value fills column 0, the row label: row 15 gets Hex(240)
                ' padded, 00F0.
                dgvRegisterMap(gridIndex).Rows.Add(Hex(rowAddress * 16).PadLeft(4, "0"c))
                dgvRegisterMap(gridIndex).Rows(rowAddress).Height = 20 * Yscale

            Next

            dgvRegisterMap(gridIndex).Columns(0).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
            dgvRegisterMap(gridIndex).Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            For row As Integer = 0 To 15
                dgvRegisterMap(gridIndex).Rows(row).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                For column1 As Integer = 1 To 16
                    ' Cells start as 0000, the same four-digit form RefreshRegisterMap compares
                    ' with.
                    dgvRegisterMap(gridIndex)(column1, row).Value = "0000"
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Draws each tab caption centered in its tab rectangle, bold blue for the selected tab and
    ''' regular black otherwise. A new font and brush are made on each call and disposed at the end;
    ''' the black brush is disposed before the blue one replaces it.
    ''' </summary>
    Private Sub tbcRegister_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcRegister.DrawItem
        Dim g As Graphics = e.Graphics
        Dim tc As TabControl = DirectCast(sender, TabControl)
        Dim tabFont As Font = tc.Font
        Dim brushTabText As Brush = New SolidBrush(Color.Black)
        Dim tabrect As RectangleF = tc.GetTabRect(e.Index)
        If (tc.SelectedIndex = e.Index) Then
            tabFont = New Font(tabFont, FontStyle.Bold)
            brushTabText.Dispose()
            brushTabText = New SolidBrush(Color.Blue)
        Else
            tabFont = New Font(tabFont, FontStyle.Regular)
        End If

        Dim stringF As StringFormat = New StringFormat
        stringF.Alignment = StringAlignment.Center
        stringF.LineAlignment = StringAlignment.Center
        g.DrawString(tc.TabPages(e.Index).Text, tabFont, brushTabText, tabrect, stringF)
        stringF.Dispose()
        tabFont.Dispose()
        brushTabText.Dispose()
    End Sub

    ''' <summary>
    ''' Switching tabs shows the grid for the new page and refills it straight from the device's
    ''' page buffer with every cell white, so no highlight carries across a tab change.
    ''' </summary>
    Private Sub tbcRegister_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbcRegister.SelectedIndexChanged
        Dim selectedTab As Integer
        Dim regAddress As Integer
        selectedTab = tbcRegister.SelectedIndex

        ' All twelve grids sit at the same place on the Register Map tab. Bringing this one to the
        ' front is what makes it the visible page.
        ' Mono raises this while the tabs are added, before the grids exist.
        If dgvRegisterMap(selectedTab) Is Nothing Then Exit Sub
        dgvRegisterMap(selectedTab).BringToFront()

        For x As Integer = 1 To 16
            For y As Integer = 0 To 15
                regAddress = y * 16 + (x - 1)
                ' Values come directly from PageBuffer at the selected tab's page index, the same
                ' index RefreshRegisterMap gives GetRegisterValue.
                dgvRegisterMap(selectedTab)(x, y).Value = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(selectedTab, regAddress)
                dgvRegisterMap(selectedTab)(x, y).Style.BackColor = Color.White

            Next
        Next

    End Sub

    ''' <summary>
    ''' Clicking a value cell copies its address and text into the word address and data boxes used
    ''' by btnWordRead and btnWordWrite. Header clicks, row -1, and the label column 0 are ignored.
    ''' </summary>
    Private Sub dgvRegisterMap_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim regPage As Integer
        Dim regAddressRowIndex As Integer
        Dim regAddressColumnIndex As Integer
        regPage = tbcRegister.SelectedIndex
        regAddressRowIndex = e.RowIndex
        regAddressColumnIndex = e.ColumnIndex
        If regAddressRowIndex <> -1 And regAddressColumnIndex <> 0 Then
            ' Row 2, column 4 gives 2*16+3 = 35, shown as 0023.
            txtWordAddress.Text = Hex(regAddressRowIndex * 16 + (regAddressColumnIndex - 1)).PadLeft(4, "0"c)
            txtWordData.Text = dgvRegisterMap(regPage)(regAddressColumnIndex, regAddressRowIndex).Value.ToString

        End If
    End Sub


    ''' <summary>
    ''' Loads the picked register into the editor: address label, value range, buffered value,
    ''' description and decoded text. The selected name is looked up in the register dictionary, and
    ''' any failure is swallowed and leaves the editor as it was.
    ''' </summary>
    Private Sub lbxRegisterPage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lbxTemp As ListBox
        Dim selectedPage As Integer
        Dim regTemp As RegisterClass
        lbxTemp = DirectCast(sender, ListBox)
        selectedPage = CInt(lbxTemp.Tag)
        Try
            ' In VB string comparison Nothing equals the empty string, so a list with no selection
            ' is skipped.
            If lbxTemp.SelectedItem <> "" Then
                regTemp = SequoiaRegisterDictionary(lbxTemp.SelectedItem.ToString)
                SelectedRegister = regTemp
                ' Shows the address and the bit range with the high bit first: Start 4 and Length
                ' 3 give [6:4].
                lblRegisterAddress.Text = "x" & Hex(regTemp.Address).PadLeft(2, "0"c) & " [" & (regTemp.Start + regTemp.Length - 1).ToString & ":" & regTemp.Start.ToString & "]"
                ' The maximum is set before the value so a buffered value of the new width fits:
                ' Length 3 allows up to 2^3-1 = 7.
                nudRegisterValue.Maximum = 2 ^ regTemp.Length - 1
                SetValue(nudRegisterValue, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regTemp))
                txtDescription.Text = regTemp.Description
                lblRegisterDecoded.Text = SequoiaRegisterDecoder(regTemp, CInt(nudRegisterValue.Value))
            End If

        Catch ex As Exception

        End Try

    End Sub




    ''' <summary>
    ''' Appends the register picked on the current tab to the group command grid: its name, page and
    ''' address in two hex digits, and its buffered value in hex without padding.
    ''' </summary>
    Private Sub lbxRegisterPage_DoubleClick(sender As Object, e As System.EventArgs)
        Dim sLB As ListBox
        sLB = DirectCast(sender, ListBox)

        Dim RowIndex As Integer
        Dim selectedPage As Integer
        RowIndex = dgvGroupCommand.Rows.Add()
        Dim dRow As DataGridViewRow = dgvGroupCommand.Rows(RowIndex)
        Dim registermp As RegisterClass
        selectedPage = tbcRegister.SelectedIndex
        ' The register is taken from the list box of the selected tab.
        registermp = SequoiaRegisterDictionary(lbxRegisterPage(selectedPage).SelectedItem.ToString)
        dRow.Cells(0).Value = registermp.Register
        dRow.Cells(1).Value = Hex(registermp.Page).PadLeft(2, "0"c)
        dRow.Cells(2).Value = Hex(registermp.Address).PadLeft(2, "0"c)
        dRow.Cells(3).Value = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registermp))
        dgvGroupCommand.Rows(RowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        AddRowNumbers()
    End Sub

    ''' <summary>
    ''' Shows the description of the register in the clicked row, found by the name in column 0;
    ''' header clicks, row -1, are ignored.
    ''' </summary>
    Private Sub dgvGroupCommand_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGroupCommand.CellClick
        Dim selectedRowIndex As Integer
        Dim regTemp As RegisterClass
        selectedRowIndex = e.RowIndex
        If selectedRowIndex <> -1 Then
            regTemp = SequoiaRegisterDictionary(dgvGroupCommand.Item(0, selectedRowIndex).Value.ToString)
            txtGroupDesription.Text = regTemp.Description
        End If
    End Sub


    ''' <summary>
    ''' The first click empties the starting text and sets black text; later clicks keep what was
    ''' typed. Emptying raises TextChanged, which then lists every register, since an empty keyword
    ''' is contained in any name.
    ''' </summary>
    Private Sub txtKeyWord_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtKeyWord.MouseClick
        If firstmouseclick Then
            txtKeyWord.ForeColor = Color.Black
            txtKeyWord.Text = ""
        End If
        firstmouseclick = False
    End Sub

    ''' <summary>
    ''' Rebuilds the search results on every change from the base table and, under the same customer
    ''' and user-level checks as the page lists, the two extra tables.
    ''' </summary>
    Private Sub txtKeyWord_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKeyWord.TextChanged
        lbxSearchResult.Items.Clear()
        Dim resultString As String

        For i As Integer = 0 To SequoiaRegisterArray.GetUpperBound(0)
            resultString = SequoiaRegisterArray(i, 0)
            ' The keyword is lowered but the names are not, and Contains is case-sensitive: typing
            ' ABC finds names holding abc. An empty keyword matches every name.
            If resultString.Contains(txtKeyWord.Text.ToLower) Then
                lbxSearchResult.Items.Add(resultString)
            End If
        Next

        If Board.Customer = "BRIVERIA" Or Board.UserLevel = "MOUNTAIN" Then
            For i As Integer = 0 To SequoiaBriveriaRegisters.GetUpperBound(0)
                resultString = SequoiaBriveriaRegisters(i, 0)
                If resultString.Contains(txtKeyWord.Text.ToLower) Then
                    lbxSearchResult.Items.Add(resultString)
                End If
            Next
        End If

        If Board.Customer = "NORRANO" Or Board.UserLevel = "MOUNTAIN" Then
            For i As Integer = 0 To SequoiaNorranoRegisters.GetUpperBound(0)
                resultString = SequoiaNorranoRegisters(i, 0)
                If resultString.Contains(txtKeyWord.Text.ToLower) Then
                    lbxSearchResult.Items.Add(resultString)
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Jumps to the clicked result: selecting its tab reloads that page's grid, and selecting the
    ''' same name in that page's list raises the list's handler, which loads the register into the
    ''' editor. TopIndex then scrolls the name to the top of the list.
    ''' </summary>
    Private Sub lbxSearchResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxSearchResult.Click
        ' Nothing compares equal to the empty string here, so a click on empty space does nothing.
        If lbxSearchResult.SelectedItem <> "" Then
            Dim regSel As RegisterClass
            regSel = SequoiaRegisterDictionary(lbxSearchResult.SelectedItem.ToString)
            Dim RegisterPage As Integer
            RegisterPage = PageToIndex(regSel.Page)
            tbcRegister.SelectedIndex = RegisterPage
            lbxRegisterPage(RegisterPage).SelectedItem = lbxSearchResult.SelectedItem
            lbxRegisterPage(RegisterPage).TopIndex = lbxRegisterPage(RegisterPage).SelectedIndex
        End If
    End Sub


    ''' <summary>
    ''' Same jump as lbxSearchResult_Click, but it reports when no result is selected.
    ''' </summary>
    Private Sub btnGoToRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If lbxSearchResult.SelectedItems.Count > 0 Then
            Dim regSel As RegisterClass
            regSel = SequoiaRegisterDictionary(lbxSearchResult.SelectedItem.ToString)
            Dim RegisterPage As Integer
            RegisterPage = PageToIndex(regSel.Page)
            tbcRegister.SelectedIndex = RegisterPage
            lbxRegisterPage(RegisterPage).SelectedItem = lbxSearchResult.SelectedItem
            lbxRegisterPage(RegisterPage).TopIndex = lbxRegisterPage(RegisterPage).SelectedIndex
        Else
            MsgBox("Please select a register first.")
        End If

    End Sub

    ''' <summary>
    ''' Adds the double-clicked result to the group command grid with the same four cells as
    ''' lbxRegisterPage_DoubleClick.
    ''' </summary>
    Private Sub lbxSearchResult_DoubleClick(sender As Object, e As System.EventArgs) Handles lbxSearchResult.DoubleClick
        If Not lbxSearchResult.SelectedItem = Nothing Then
            Dim RowIndex As Integer
            RowIndex = dgvGroupCommand.Rows.Add()
            Dim row As DataGridViewRow = dgvGroupCommand.Rows(RowIndex)
            Dim tempregs As RegisterClass
            tempregs = SequoiaRegisterDictionary(lbxSearchResult.SelectedItem.ToString)


            row.Cells(0).Value = tempregs.Register
            row.Cells(1).Value = Hex(tempregs.Page).PadLeft(2, "0"c)
            row.Cells(2).Value = Hex(tempregs.Address).PadLeft(2, "0"c)
            row.Cells(3).Value = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempregs))
            dgvGroupCommand.Rows(RowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            AddRowNumbers()
        End If
    End Sub




    ''' <summary>
    ''' Maps a page number to its tab index using the same order as AddRegisterToListBox: 0x30 gives
    ''' 3, and a page not in the list gives -1.
    ''' </summary>
    Private Function PageToIndex(ByVal page As Byte) As Integer
        Dim pagelist() As Byte = New Byte() {&H20, &H21, &H22, &H30, &H31, &H32, &H40, &H50, &H60, &H61, &H62, &H70}
        Return Array.IndexOf(pagelist, page)
    End Function

    ''' <summary>
    ''' Decodes the register again on every change of the value box and marks the button Write* for
    ''' a value not yet written; Write, word write and RefreshSelectedRegister put the plain text
    ''' back.
    ''' </summary>
    Private Sub nudRegisterValue_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRegisterValue.ValueChanged
        lblRegisterDecoded.Text = SequoiaRegisterDecoder(SelectedRegister, CInt(nudRegisterValue.Value))
        btnWriteRegister.Text = "Write*"
    End Sub



    ''' <summary>
    ''' Reads the selected register from the device into the buffer and shows it. An orange status
    ''' strip marks an access in progress: a click while it is orange does nothing, and it is set
    ''' white again after the read whatever the result.
    ''' </summary>
    Private Sub btnReadRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadRegister.Click
        Dim returnvalue As Integer
        If SelectedRegister Is Nothing Then
            MsgBox("Please select a register first.")
        End If
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange

            Try
                returnvalue = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
                ' A result of 0 means success, -1 a USB connection fault and any other value an
                ' interrupted bus transfer; the other handlers use the same three cases.
                If returnvalue = 0 Then
                    SetValue(nudRegisterValue, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister))
                    lblRegisterDecoded.Text = SequoiaRegisterDecoder(SelectedRegister, CInt(nudRegisterValue.Value))
                    ' The read also changes the buffer behind the map, so the visible page is
                    ' redrawn with the changed cells highlighted.
                    RefreshRegisterMap()
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf returnvalue = -1 Then
                    tssMessage.Text = "Check USB cable connections."
                    tssMessage.ForeColor = Color.Red
                Else
                    tssMessage.Text = "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI."
                    tssMessage.ForeColor = Color.Red
                End If
            Catch ex As Exception
                tssMessage.Text = ex.Message
                tssMessage.ForeColor = Color.Red
            End Try
            tssMessage.BackColor = Color.White
            ' A completed read clears the error icons left by earlier failed writes.
            errWriteButton.SetError(btnWriteRegister, "")
            errWriteButton.SetError(btnWordWrite, "")
        End If

    End Sub

    ''' <summary>
    ''' Stores the value box into the buffer for the selected register, writes it to the device, and
    ''' on success reads it back so the buffer holds what the device returned. The error icon shows
    ''' the first call that failed, or is cleared when both succeed.
    ''' </summary>
    Private Sub btnWriteRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteRegister.Click
        Dim returnvalue As Integer
        If SelectedRegister Is Nothing Then
            MsgBox("Please select a register first.")
            Exit Sub
        End If

        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister, CInt(nudRegisterValue.Value))
        returnvalue = WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
        If returnvalue = 0 Then
            returnvalue = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
        End If

        If returnvalue = 0 Then
            errWriteButton.SetError(btnWriteRegister, "")
        ElseIf returnvalue = -1 Then
            errWriteButton.SetError(btnWriteRegister, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWriteRegister, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If


        btnWriteRegister.Text = "Write"
        ' Raises the property change that RegisterUpdate_Event handles, which refreshes the title,
        ' value box and map from the updated buffer.
        frmMain.NotifyPropertyChanged("Sequoia")
    End Sub

    ''' <summary>
    ''' Stores each row's value in the buffer, then writes every row of the group grid in one
    ''' WriteRegisterList call; unlike the single write there is no read-back.
    ''' </summary>
    Private Sub btnGroupWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupWrite.Click
        Dim regTemp As RegisterClass
        Dim templist As New List(Of RegisterClass)
        Dim value As Integer
        For i As Integer = 0 To (dgvGroupCommand.RowCount - 1)
            regTemp = SequoiaRegisterDictionary(dgvGroupCommand.Rows(i).Cells(0).Value)
            ' Prefixing &H makes the string-to-Integer conversion read column 3 as hex, so 1F
            ' becomes 31; a cell that is not hex makes the conversion throw.
            value = "&H" & dgvGroupCommand.Rows(i).Cells(3).Value
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regTemp, value)
            templist.Add(regTemp)
        Next i

        Dim returnvalue As Integer
        returnvalue = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, templist)
        If returnvalue = 0 Then
            errWriteButton.SetError(btnGroupWrite, "")
        ElseIf returnvalue = -1 Then
            errWriteButton.SetError(btnGroupWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnGroupWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If


        frmMain.NotifyPropertyChanged("Sequoia")
    End Sub

    ''' <summary>
    ''' Reads every register in the group grid in one ReadRegisterList call, then on success
    ''' rewrites each row's value cell from the buffer in hex without padding.
    ''' </summary>
    Private Sub btnGroupRead_Click(sender As Object, e As System.EventArgs) Handles btnGroupRead.Click
        Dim regTemp As RegisterClass
        Dim templist As New List(Of RegisterClass)


        For i As Integer = 0 To (dgvGroupCommand.RowCount - 1)
            regTemp = SequoiaRegisterDictionary(dgvGroupCommand.Rows(i).Cells(0).Value)
            templist.Add(regTemp)
        Next i

        Dim returnvalue, templistvalue As Integer
        returnvalue = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, templist)
        If returnvalue = 0 Then
            For i As Integer = 0 To (dgvGroupCommand.RowCount - 1)
                regTemp = SequoiaRegisterDictionary(dgvGroupCommand.Rows(i).Cells(0).Value)
                templistvalue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regTemp)
                dgvGroupCommand.Rows(i).Cells(3).Value = Hex(templistvalue)
            Next i
            tssMessage.Text = "Ready"
            tssMessage.ForeColor = Color.Black
        ElseIf returnvalue = -1 Then
            tssMessage.Text = "Check USB cable connections."
            tssMessage.ForeColor = Color.Red
        Else
            tssMessage.Text = "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI."
            tssMessage.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Reads one word of the selected tab's page at the address in the word address box, then
    ''' updates that map cell, highlighting it if its text changed. The orange status strip guards
    ''' against a second access as in btnReadRegister_Click.
    ''' </summary>
    Private Sub btnWordRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWordRead.Click
        Dim returnvalue, regAddress, RowAddress, ColumnAddress As Integer
        Dim regPage As Integer = tbcRegister.SelectedIndex
        Try
            ' Only the low byte of the address box is used: the text is padded to four characters
            ' and characters 2 and 3 are taken, so 0123 gives 0x23 = 35 and 5 gives 05. The page
            ' comes from the selected tab, not from the address.
            regAddress = CInt("&H" & txtWordAddress.Text.PadLeft(4, "0"c).Substring(2, 2))
        Catch ex As Exception
            tssMessage.Text = ex.Message
            tssMessage.ForeColor = Color.Red
            Exit Sub
        End Try
        ' Address 35 lands in row 35\16 = 2 and column 35 Mod 16 + 1 = 4, the offset of one
        ' skipping the label column.
        RowAddress = regAddress \ 16
        ColumnAddress = ((regAddress Mod 16) + 1)
        If SelectedRegister Is Nothing Then
            MsgBox("Please select a register first.")
        End If
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            Try
                returnvalue = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, regPage, regAddress)
                If returnvalue = 0 Then
                    ' Padded to four digits to match the map's cell text for the comparison below.
                    txtWordData.Text = Int2Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regPage, regAddress)).PadLeft(4, "0"c)
                    If dgvRegisterMap(regPage)(ColumnAddress, RowAddress).Value <> txtWordData.Text Then

                        dgvRegisterMap(regPage)(ColumnAddress, RowAddress).Value = txtWordData.Text
                        dgvRegisterMap(regPage)(ColumnAddress, RowAddress).Style.BackColor = Color.YellowGreen
                    Else
                        dgvRegisterMap(regPage)(ColumnAddress, RowAddress).Style.BackColor = Color.White
                    End If

                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf returnvalue = -1 Then
                    tssMessage.Text = "Check USB cable connections."
                    tssMessage.ForeColor = Color.Red
                Else
                    tssMessage.Text = "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI."
                    tssMessage.ForeColor = Color.Red
                End If
            Catch ex As Exception
                tssMessage.Text = ex.Message
                tssMessage.ForeColor = Color.Red
            End Try
            tssMessage.BackColor = Color.White
            errWriteButton.SetError(btnWriteRegister, "")
            errWriteButton.SetError(btnWordWrite, "")
        End If

    End Sub

    ''' <summary>
    ''' Stores the word in the buffer at the selected page and address, writes it, reads it back on
    ''' success, and then puts the entered text into the map cell, highlighted if it differs from
    ''' the cell's previous text.
    ''' </summary>
    Private Sub btnWordWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWordWrite.Click
        Dim returnvalue, regPage, regAddress, regValue, RowAddress, ColumnAddress As Integer
        regPage = tbcRegister.SelectedIndex
        Try
            regAddress = CInt("&H" & txtWordAddress.Text.PadLeft(4, "0"c).Substring(2, 2))
            ' Both boxes must parse as hex; a bad entry stops before anything is stored or sent.
            regValue = CInt("&H" & txtWordData.Text)
        Catch ex As Exception
            MsgBox("Please enter hex values for the address and data.")
            Exit Sub
        End Try
        RowAddress = regAddress \ 16
        ColumnAddress = ((regAddress Mod 16) + 1)
        ' Upper case and four digits give the data the same form as the map cells, so 1a becomes
        ' 001A and compares equal to an unchanged cell.
        txtWordData.Text = txtWordData.Text.ToUpper.PadLeft(4, "0"c)
        txtWordAddress.Text = txtWordAddress.Text.ToUpper.PadLeft(4, "0"c)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regPage, regAddress, regValue)
        returnvalue = WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, regPage, regAddress)
        If returnvalue = 0 Then
            returnvalue = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, regPage, regAddress)
        End If
        If returnvalue = 0 Then
            errWriteButton.SetError(btnWordWrite, "")
            If dgvRegisterMap(regPage)(ColumnAddress, RowAddress).Value <> txtWordData.Text Then

                dgvRegisterMap(regPage)(ColumnAddress, RowAddress).Value = txtWordData.Text
                dgvRegisterMap(regPage)(ColumnAddress, RowAddress).Style.BackColor = Color.YellowGreen
            Else
                dgvRegisterMap(regPage)(ColumnAddress, RowAddress).Style.BackColor = Color.White
            End If


        ElseIf returnvalue = -1 Then
            errWriteButton.SetError(btnWordWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWordWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
        ' Notifies the main form so RegisterUpdate_Event refreshes this form from the buffer.
        frmMain.NotifyPropertyChanged("Sequoia")

        btnWriteRegister.Text = "Write"

    End Sub

    ''' <summary>
    ''' Rejects an edit of the Value column that is empty or outside 0 to 2^Length-1 for the row's
    ''' register, keeping the cell in edit with the row's error text shown: Length 4 allows 0 to 15.
    ''' CInt reads the text as decimal.
    ''' </summary>
    Private Sub dgvGroupCommand_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
        Dim headerText As String = dgvGroupCommand.Columns(e.ColumnIndex).HeaderText
        Dim rowIndex As Integer
        Dim columnIndex As Integer
        Dim regTemp As RegisterClass
        Dim registerMaxvalue As Integer
        rowIndex = dgvGroupCommand.CurrentCell.RowIndex
        columnIndex = dgvGroupCommand.CurrentCell.ColumnIndex
        regTemp = SequoiaRegisterDictionary(dgvGroupCommand.Rows(rowIndex).Cells(0).Value)

        registerMaxvalue = (2 ^ regTemp.Length) - 1
        If headerText.Equals("Value") Then
            If String.IsNullOrEmpty(e.FormattedValue.ToString()) Then
                dgvGroupCommand.Rows(e.RowIndex).ErrorText = "Value must not be empty"
                e.Cancel = True
                Return
            ElseIf CInt(e.FormattedValue) > registerMaxvalue Or CInt(e.FormattedValue) < 0 Then
                dgvGroupCommand.Rows(e.RowIndex).ErrorText = "Value must be >= 0  and < " + registerMaxvalue.ToString
                e.Cancel = True
                Return
            End If
        End If

    End Sub

    ''' <summary>
    ''' Clears the row's error text once the edit is accepted.
    ''' </summary>
    Private Sub dgvGroupCommand_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        dgvGroupCommand.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub

    ''' <summary>
    ''' Numbers the row headers from 1 in the current order, so the third row shows 3; it runs again
    ''' after each add, move, delete or load so the numbers follow the rows.
    ''' </summary>
    Private Sub AddRowNumbers()
        Dim index As Integer
        For Each dr As DataGridViewRow In dgvGroupCommand.Rows
            dgvGroupCommand.Rows(index).HeaderCell.Value = (index + 1).ToString
            index += 1
        Next

    End Sub

    ''' <summary>
    ''' The first row cannot move up; MoveRow(-1) moves the current row one place up.
    ''' </summary>
    Private Sub btnGroupCmdMoveUp_Click(sender As Object, e As System.EventArgs) Handles btnGroupCmdMoveUp.Click
        If dgvGroupCommand.CurrentCell IsNot Nothing AndAlso dgvGroupCommand.CurrentCell.RowIndex <> 0 Then
            MoveRow(-1)
            AddRowNumbers()
        End If
    End Sub

    ''' <summary>
    ''' The last row cannot move down; MoveRow(1) moves the current row one place down.
    ''' </summary>
    Private Sub btnGroupCmdMoveDown_Click(sender As Object, e As System.EventArgs) Handles btnGroupCmdMoveDown.Click
        If dgvGroupCommand.CurrentCell IsNot Nothing AndAlso dgvGroupCommand.CurrentCell.RowIndex <> dgvGroupCommand.RowCount - 1 Then
            MoveRow(1)
            AddRowNumbers()
        End If
    End Sub


    ''' <summary>
    ''' Moves the current row by i places by removing it and inserting it again. Indexes shift on
    ''' removal, so for rows A, B, C moving B down leaves A, C and then inserts at 2, giving A, C,
    ''' B. The current cell follows the row in the same column.
    ''' </summary>
    Private Sub MoveRow(ByVal i As Integer)

        Try

            If dgvGroupCommand.SelectedCells.Count > 0 Then

                Dim rowindex As Integer = dgvGroupCommand.CurrentCell.RowIndex
                Dim columnindex As Integer = dgvGroupCommand.CurrentCell.ColumnIndex
                Dim selectedrow As DataGridViewRow = dgvGroupCommand.CurrentRow
                dgvGroupCommand.Rows.Remove(selectedrow)
                dgvGroupCommand.Rows.Insert(rowindex + i, selectedrow)
                dgvGroupCommand.CurrentCell = dgvGroupCommand(columnindex, rowindex + i)

            End If

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Needs a whole row selected, not just a cell; one selected row is removed.
    ''' </summary>
    Private Sub btnGroupDeleteSingleCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupDeleteSingleCommand.Click
        If dgvGroupCommand.SelectedRows.Count > 0 Then
            dgvGroupCommand.Rows.Remove(dgvGroupCommand.SelectedRows(0))
            AddRowNumbers()
        Else
            MessageBox.Show("Select a row number first.")
        End If

    End Sub

    ''' <summary>
    ''' Asks for confirmation before clearing the grid; an empty grid is left alone without asking.
    ''' </summary>
    Private Sub btnGroupDeleteAllCommands_Click(sender As System.Object, e As System.EventArgs) Handles btnGroupDeleteAllCommands.Click
        If dgvGroupCommand.Rows.Count > 0 Then
            If MessageBox.Show("Do you want to delete all items?", "Confirm", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                dgvGroupCommand.Rows.Clear()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the group grid as one line per row of the four cell texts joined by commas, such as
    ''' name,20,05,1F, through a dialog that opens on the Group Commands folder under the program,
    ''' created if missing.
    ''' </summary>
    Private Sub btnGroupSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupSave.Click
        Dim savedgvg As New SaveFileDialog
        If dgvGroupCommand.Rows.Count = 0 Then
            MsgBox("There are no group register to save.")
            Exit Sub
        End If
        Dim docPath As String = Application.StartupPath & "\Group Commands"
        If Not IO.Directory.Exists(docPath) Then
            IO.Directory.CreateDirectory(docPath)
        End If
        With savedgvg
            .InitialDirectory = docPath
            .DefaultExt = "cmd"
            .Filter = "group register files (*.cmd)|*.cmd|All files (*.*)|*.*"
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "Save File"
            If .ShowDialog = DialogResult.OK Then
                Dim sw As New System.IO.StreamWriter(savedgvg.FileName)
                Dim rows As Integer
                Dim str, shortname As String
                Dim columns As Integer
                For rows = 0 To dgvGroupCommand.RowCount - 1
                    str = ""
                    For columns = 0 To 3
                        ' Convert.ToString turns an empty cell into an empty field, so every line
                        ' keeps its three separating commas.
                        str = str & Convert.ToString(dgvGroupCommand.Rows(rows).Cells(columns).Value) & ","
                    Next
                    ' Drops the comma after the last field.
                    str = str.Substring(0, (str.LastIndexOf(",")))
                    sw.WriteLine(str)
                Next
                sw.Close()
                ' The list name is the file name without its extension, so "a.b.cmd" is listed
                ' as "a.b". Saving over a listed file does not list it again.
                shortname = IO.Path.GetFileNameWithoutExtension(savedgvg.FileName)
                If Not lbxGroupCommand.Items.Contains(shortname) Then
                    lbxGroupCommand.Items.Add(shortname)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Replaces the group grid with the rows of a chosen .cmd file. Reading stops at the first
    ''' empty line or at end of file, since the Nothing that ReadLine returns there compares equal
    ''' to the empty string.
    ''' </summary>
    Private Sub btnGroupLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupLoad.Click
        Dim selectline As Integer
        Dim openfile As New OpenFileDialog

        Dim docPath As String = Application.StartupPath & "\Group Commands"
        If IO.Directory.Exists(docPath) Then
            openfile.InitialDirectory = docPath
        Else
            openfile.InitialDirectory = Application.StartupPath
        End If

        openfile.DefaultExt = "cmd"
        openfile.Filter = "group register files (*.cmd)|*.cmd|All files (*.*)|*.*"
        openfile.FilterIndex = 1
        openfile.Title = "Open File"
        If openfile.ShowDialog = DialogResult.OK Then
            dgvGroupCommand.Rows.Clear()
            Dim sr As New System.IO.StreamReader(openfile.FileName)
            Try
                Dim str As String
                str = sr.ReadLine

                While str <> ""
                    selectline = dgvGroupCommand.Rows.Add
                    Dim row As DataGridViewRow = dgvGroupCommand.Rows(selectline)
                    ' The first three fields end at commas and the value takes the rest of the
                    ' line; a line with fewer than three commas makes Substring throw, and the
                    ' rows read so far stay in the grid.
                    row.Cells(0).Value = str.Substring(0, str.IndexOf(","))
                    str = str.Substring(str.IndexOf(",") + 1)
                    row.Cells(1).Value = str.Substring(0, str.IndexOf(","))
                    str = str.Substring(str.IndexOf(",") + 1)
                    row.Cells(2).Value = str.Substring(0, str.IndexOf(","))
                    row.Cells(3).Value = str.Substring(str.IndexOf(",") + 1)
                    dgvGroupCommand.Rows(selectline).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    str = sr.ReadLine
                End While
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                sr.Close()
            End Try
            AddRowNumbers()
        End If

    End Sub

    ''' <summary>
    ''' Lists the .cmd files of the Group Commands folder by name without extension at load; the
    ''' extension check is case-sensitive, so .CMD files are left out.
    ''' </summary>
    Private Sub AddGroupCommands()
        Dim cmdFolder As String = Application.StartupPath & "\Group Commands"
        If IO.Directory.Exists(cmdFolder) Then
            Dim dirInfo As New System.IO.DirectoryInfo(cmdFolder)
            Dim fileInfo As System.IO.FileInfo
            Dim cleanedfilename As String
            For Each fileInfo In dirInfo.GetFiles()

                If fileInfo.Extension = ".cmd" Then
                    cleanedfilename = IO.Path.GetFileNameWithoutExtension(fileInfo.Name)
                    lbxGroupCommand.Items.Add(cleanedfilename)
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' A right click opens the command menu at the pointer for the selected item, and warns when
    ''' none is selected.
    ''' </summary>
    Private Sub lbxGroupCommand_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lbxGroupCommand.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If lbxGroupCommand.SelectedItems.Count > 0 Then
                cmsGroupCommand.Show(lbxGroupCommand, New Point(e.X, e.Y))
            Else
                MsgBox("Please select a command first.")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Delete removes the name from the list only; the file stays in the folder and is listed again
    ''' the next time the form loads.
    ''' </summary>
    Private Sub lbxGroupCommand_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles lbxGroupCommand.KeyDown
        If e.KeyCode = Keys.Delete Then
            If lbxGroupCommand.SelectedItem <> Nothing Then
                lbxGroupCommand.Items.RemoveAt(lbxGroupCommand.SelectedIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any answer but Cancel deletes the file named by the selected item from the Group Commands
    ''' folder and then removes the item.
    ''' </summary>
    Private Sub tsmDeleteCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDeleteCommand.Click
        If lbxGroupCommand.SelectedItems.Count = 0 Then
            MsgBox("Please select a command first.")
            Exit Sub
        End If


        If MessageBox.Show("Delete command : " & lbxGroupCommand.SelectedItem.ToString, "", MessageBoxButtons.OKCancel) <> Windows.Forms.DialogResult.Cancel Then
            System.IO.File.Delete(Application.StartupPath & "\Group Commands" & "\" & lbxGroupCommand.SelectedItem.ToString & ".cmd")
            lbxGroupCommand.Items.Remove(lbxGroupCommand.SelectedItem)
        End If

    End Sub

    ''' <summary>
    ''' Renames the selected command's file to the name typed in EditItemForm, checking the whole
    ''' path with FilenameIsOK and the name against the listed forbidden characters. The list item
    ''' is changed only after Rename succeeds; a failure is shown and leaves both file and item as
    ''' they were.
    ''' </summary>
    Private Sub tsmEditName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEditName.Click
        If lbxGroupCommand.SelectedItems.Count = 0 Then
            MsgBox("Please select a command first.")
            Exit Sub
        End If

        Dim filename As String = Application.StartupPath & "\Group Commands"
        Dim oldfilename As String = filename & "\" & lbxGroupCommand.SelectedItem.ToString & ".cmd"
        Dim editForm As New EditItemForm(lbxGroupCommand.SelectedItem.ToString)
        If editForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If FilenameIsOK(filename & "\" & editForm.newText & ".cmd") AndAlso editForm.newText.IndexOfAny("\/:*?""<>|".ToCharArray) < 0 Then
                Dim newfilename As String = filename & "\" & editForm.newText & ".cmd"
                Try
                    Rename(oldfilename, newfilename)
                    lbxGroupCommand.Items(lbxGroupCommand.SelectedIndex) = editForm.newText
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            Else
                MsgBox("The filename cannot contain \ / : * ? "" < > | ")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a name loads it, as the menu's Load item does.
    ''' </summary>
    Private Sub lbxGroupCommand_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbxGroupCommand.DoubleClick
        LoadGroupCommand()
    End Sub

    ''' <summary>
    ''' Loads the selected name, as a double-click does.
    ''' </summary>
    Private Sub tsmLoadCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmLoadCommand.Click
        LoadGroupCommand()
    End Sub

    ''' <summary>
    ''' Fills the group grid from the selected name's file with the same line format as
    ''' btnGroupLoad_Click, then numbers the rows and shows the description of the first row's
    ''' register. A missing file leaves the grid as it was; a line that fails to parse shows the
    ''' error and keeps the rows read before it.
    ''' </summary>
    Private Sub LoadGroupCommand()

        Dim filename As String
        filename = Application.StartupPath & "\Group Commands"
        filename = filename & "\" & lbxGroupCommand.SelectedItem.ToString & ".cmd"
        If System.IO.File.Exists(filename) Then
            dgvGroupCommand.Rows.Clear()
            Dim objReader As New System.IO.StreamReader(filename)
            Try
                Dim str As String
                str = objReader.ReadLine
                Dim selectline As Integer
                While str <> ""
                    selectline = dgvGroupCommand.Rows.Add
                    Dim row As DataGridViewRow = dgvGroupCommand.Rows(selectline)
                    row.Cells(0).Value = str.Substring(0, str.IndexOf(","))
                    str = str.Substring(str.IndexOf(",") + 1)
                    row.Cells(1).Value = str.Substring(0, str.IndexOf(","))
                    str = str.Substring(str.IndexOf(",") + 1)
                    row.Cells(2).Value = str.Substring(0, str.IndexOf(","))
                    row.Cells(3).Value = str.Substring(str.IndexOf(",") + 1)
                    dgvGroupCommand.Rows(selectline).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    str = objReader.ReadLine
                End While
            Catch ex As Exception
                MsgBox(ex.Message)
                AddRowNumbers()
                Exit Sub
            Finally
                objReader.Close()
            End Try
        End If
        Dim regTemp As RegisterClass
        AddRowNumbers()
        If dgvGroupCommand.RowCount > 0 Then
            regTemp = SequoiaRegisterDictionary(dgvGroupCommand(0, 0).Value.ToString)
            txtGroupDesription.Text = regTemp.Description
        End If
    End Sub

    ''' <summary>
    ''' Checks the name part against the characters invalid in file names and the folder part
    ''' against those invalid in paths, returning False at the first match.
    ''' </summary>
    Public Shared Function FilenameIsOK(ByVal fileNameAndPath As String) As Boolean
        Dim justFilename As String = System.IO.Path.GetFileName(fileNameAndPath)
        Dim justPath As String = System.IO.Path.GetDirectoryName(fileNameAndPath)

        For Each badChar As Char In System.IO.Path.GetInvalidFileNameChars
            If justFilename.Contains(badChar) Then Return False
        Next

        For Each badChar As Char In System.IO.Path.GetInvalidPathChars
            If justPath.Contains(badChar) Then Return False
        Next

        Return True
    End Function

End Class
