''' <summary>
''' Shows and edits the selected device's registers three ways: named registers picked from per-page
''' lists or a keyword search, a 16 by 16 word map of each page, and a group-command grid that reads
''' or writes many registers at once and is saved to and loaded from .cmd files. Load builds twelve
''' pages, each a list on tbcRegister and a stacked grid on tabRegisterMap, all indexed by tab
''' position. Transfers return 0 for success, -1 (reported as a USB cable problem) or anything else
''' (reported as an I2C interruption). SelectedRegister, set by the page lists, is what the Read and
''' Write buttons act on.
''' </summary>
Public Class SierraRegisterTable
    ''' <summary>
    ''' Bound to the main form so its PropertyChanged events reach RegisterUpdate_Event. The write
    ''' handlers below call frmMain.NotifyPropertyChanged with "Sierra", the same name that handler
    ''' filters on.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = MainModule.frmMain

    ''' <summary>
    ''' Each array is declared with upper bound 11, giving indices 0 to 11: one slot for each of the
    ''' twelve pages in PageArray. Slot i of every array belongs to tab i of tbcRegister.
    ''' </summary>
    Dim tabRegisterPage(11) As TabPage
    Dim lbxRegisterPage(11) As ListBox
    Dim SelectedRegister As RegisterClass
    Dim dgvRegisterMap(11) As DataGridView
    ''' <summary>
    ''' True until the keyword box is first clicked. That first click clears its placeholder text
    ''' and turns it black; later clicks leave typed text alone.
    ''' </summary>
    Dim firstmouseclick As Boolean = True

    ''' <summary>
    ''' Other property names raised by the main form are ignored here, so only "Sierra" changes
    ''' redraw this form.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If (e.PropertyName = "Sierra") Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Calling the base after setting Cancel lets FormClosing subscribers see the cancel flag. The
    ''' form is hidden rather than disposed, so the tabs, lists and grids built at Load, and
    ''' SelectedRegister, are still there when it is shown again.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        'Hide the form instead of closing it so the controls won't be initialized again.

        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Refreshes only on becoming visible. RefreshRegisterMap does nothing while hidden, so the map
    ''' catches up here on each reshow.
    ''' </summary>
    Private Sub SierraRegisterTable_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Builds the title from the selected group and device, then redraws the register value and the
    ''' current page's map. The selected register is refreshed before the map.
    ''' </summary>
    Private Sub RefreshForm()
        If Use8BitAddress Then
            ' In 8-bit mode the stored 7-bit address is doubled for display. For example, 0x2A is
            ' shown as 0x54.
            Me.Text = "Register Table - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0") & " - "
        Else
            Me.Text = "Register Table - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0") & " - "
        End If

        RefreshSelectedRegister()
        RefreshRegisterMap()
    End Sub

    ''' <summary>
    ''' Polls while the form is loaded. Every top-level control is disabled while no device is
    ''' selected (index -1) and enabled otherwise. Controls nested inside them follow their parent's
    ''' Enabled state. The timer is stopped during the work and restarted afterwards.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        Me.tmrErrorProvider.Stop()
        If SelectedDeviceIndex = -1 Then
            For Each item In Me.Controls
                CType(item, Control).Enabled = False
            Next
        Else
            For Each item In Me.Controls
                CType(item, Control).Enabled = True
            Next
        End If
        Me.tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Order matters here. AddRegisterToListBox creates the tabs and page lists that later steps
    ''' index into. The four designer columns of the group grid (register, page, address, value) are
    ''' styled next. Then saved group names are listed, and the twelve map grids are built before
    ''' the map is refreshed.
    ''' </summary>
    Private Sub RegisterMap_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim i As Integer
        errWriteButton.SetIconPadding(btnGroupWrite, 2)
        errWriteButton.SetIconPadding(btnWriteRegister, 2)
        AddRegisterToListBox()
        For i = 0 To 3
            dgvGroupCommand.Columns(i).HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Bold)
            dgvGroupCommand.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        AddGroupCommands()
        AddRegisterMap()
        RefreshRegisterMap()

        tbcRegister.SelectedIndex = 0
        ' Selecting the first item raises the list's SelectedIndexChanged handler, which sets
        ' SelectedRegister and fills the detail fields. The first page therefore needs at least
        ' one register.
        lbxRegisterPage(0).SelectedIndex = 0

        ' Owner drawing makes tbcRegister_DrawItem paint every tab header.
        tbcRegister.DrawMode = TabDrawMode.OwnerDrawFixed
        tmrErrorProvider.Start()
    End Sub

    Private Sub RefreshSelectedRegister()
        ' The register picked last, which Write writes, even where the list of the page turned to
        ' shows another; none is picked until Load selects the first.
        If SelectedRegister IsNot Nothing Then

            ' Reloads the control from the stored register value. "Write" is set afterwards so
            ' that any "Write*" mark left by the ValueChanged handler is cleared, since the shown
            ' value again matches the store.
            nudRegisterValue.SetValue(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister))
            btnWriteRegister.Text = "Write"
        End If
    End Sub

    ''' <summary>
    ''' Only the grid of the current tab is updated. In the loops, Page is a grid column (1 to 16)
    ''' and Addr is a row, so Address = row * 16 + (column - 1). For example, column 3 in row 5
    ''' gives 0x52. Each value is written as four hex digits. A cell whose text changed turns
    ''' yellow-green; an unchanged cell turns white. A highlight therefore marks only what changed
    ''' since the previous refresh.
    ''' </summary>
    Private Sub RefreshRegisterMap()
        If Me.Visible Then
            Dim RegIndex As Integer = tbcRegister.SelectedIndex
            For Page = 1 To 16
                For Addr = 0 To 15
                    Dim Address = Addr * 16 + (Page - 1)
                    Dim RegVal As String = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegIndex, Address)).PadLeft(4, "0")
                    If dgvRegisterMap(RegIndex)(Page, Addr).Value <> RegVal Then
                        dgvRegisterMap(RegIndex)(Page, Addr).Value = RegVal
                        dgvRegisterMap(RegIndex)(Page, Addr).Style.BackColor = Color.YellowGreen
                    Else
                        dgvRegisterMap(RegIndex)(Page, Addr).Style.BackColor = Color.White
                    End If
                Next

            Next
        End If
    End Sub


    Private Sub AddRegisterToListBox()
        Dim i, PageIndex, PageNumber As Integer
        Dim RegisterName As String
        ' Maps a page number to a tab index by position. PageTextArray holds the matching tab
        ' labels in the same order, and PageToIndex repeats the same numbers, so all three lists
        ' must stay aligned.
        Dim PageArray() As Integer = {&H20, &H21, &H22, &H30, &H31, &H32, &H40, &H50, &H60, &H61, &H62, &H70}
        Dim PageTextArray() As String = {"20 L0CF", "21  L1CF", "22  GLCF", "30 L0CT", "31 L1CT", "32 GLCT", "40 GLTr", " 50 OTP1", "60 L0ST", "61  L1ST", "62 GLST", "70 PWM"}

        Try

            'add tab page
            For i = 0 To PageArray.Length - 1
                Dim TempTabPage As New TabPage
                TempTabPage.Text = PageTextArray(i)
                ' The Tag holds the tab index, not the page number.
                TempTabPage.Tag = i

                Dim TempListBox As New ListBox
                TempListBox.Size = New Size(216, 237)
                ' Sorting makes each list alphabetical whatever the order of the source arrays.
                TempListBox.Sorted = True
                TempListBox.Tag = i
                TempTabPage.Controls.Add(TempListBox)
                tbcRegister.Controls.Add(TempTabPage)

                tabRegisterPage(i) = TempTabPage
                lbxRegisterPage(i) = TempListBox

                AddHandler lbxRegisterPage(i).SelectedIndexChanged, AddressOf lbxRegisterPage_SelectedIndexChanged
                ' GotFocus runs the same handler, so clicking back into a page list makes its
                ' highlighted register the SelectedRegister again.
                AddHandler lbxRegisterPage(i).GotFocus, AddressOf lbxRegisterPage_SelectedIndexChanged
                AddHandler lbxRegisterPage(i).DoubleClick, AddressOf lbxRegisterPage_DoubleClick
            Next

            ' Length of a two-dimensional array counts every element, so dividing by 15 (the
            ' column count) gives the row count. For example, 30 rows give 450 / 15 - 1 = 29 as
            ' the last index. Column 0 holds the name and column 1 the page number.
            For i = 0 To CInt(SierraRegisterArray.Length / 15 - 1)
                RegisterName = SierraRegisterArray(i, 0)
                PageNumber = CType(SierraRegisterArray(i, 1), Integer)
                ' A page number missing from PageArray gives -1, and indexing lbxRegisterPage(-1)
                ' throws. The Catch then shows the exception, and the remaining registers are not
                ' added.
                PageIndex = Array.IndexOf(PageArray, PageNumber)
                lbxRegisterPage(PageIndex).Items.Add(RegisterName)
            Next

            ' Extra register sets are added only for particular customer or user-level values.
            ' Both sets are added when the user level matches.
            If Board.Customer = "BRIVERIA" Or Board.UserLevel = "MOUNTAIN" Then
                For i = 0 To CInt(SierraBriveriaRegisters.Length / 15 - 1)
                    RegisterName = SierraBriveriaRegisters(i, 0)
                    PageNumber = CType(SierraBriveriaRegisters(i, 1), Integer)
                    PageIndex = Array.IndexOf(PageArray, PageNumber)
                    lbxRegisterPage(PageIndex).Items.Add(RegisterName)
                Next
            End If
            If Board.Customer = "NORRANO" Or Board.UserLevel = "MOUNTAIN" Then
                For i = 0 To CInt(SierraNorranoRegisters.Length / 15 - 1)
                    RegisterName = SierraNorranoRegisters(i, 0)
                    PageNumber = CType(SierraNorranoRegisters(i, 1), Integer)
                    PageIndex = Array.IndexOf(PageArray, PageNumber)
                    lbxRegisterPage(PageIndex).Items.Add(RegisterName)
                Next
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Builds twelve identical 16 by 16 grids. All sit at the same spot on tabRegisterMap, and
    ''' tbcRegister_SelectedIndexChanged brings the current page's grid to the front. Each CellClick
    ''' goes to one shared handler, which finds the grid through the selected tab.
    ''' </summary>
    Private Sub AddRegisterMap()
        Dim dgvnewcolumn As DataGridViewTextBoxColumn
        For p = 0 To 11
            Dim dgvTemp As New DataGridView
            dgvTemp.Size = New Size(718, 346)
            dgvTemp.Location = New Point(3, 3)
            dgvTemp.RowHeadersVisible = False
            dgvTemp.AllowUserToAddRows = False
            dgvTemp.AllowUserToDeleteRows = False
            dgvTemp.AllowUserToOrderColumns = False
            dgvTemp.AllowUserToResizeColumns = False
            dgvTemp.AllowUserToResizeRows = False
            tabRegisterMap.Controls.Add(dgvTemp)
            dgvRegisterMap(p) = dgvTemp
            AddHandler dgvRegisterMap(p).CellClick, AddressOf dgvRegisterMap_CellClick

            dgvnewcolumn = New DataGridViewTextBoxColumn()
            ' Column 0, "Base16", shows each row's base address. Columns 1 to 16, named A0 to AF
            ' with headers 0 to F, hold the words whose low hex digit is the column minus one.
            dgvnewcolumn.Width = CInt(42 * Xscale)
            dgvnewcolumn.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvnewcolumn.Name = "Base16"
            dgvRegisterMap(p).Columns.Add(dgvnewcolumn)
            dgvnewcolumn.HeaderText = ""

            For i = 0 To &HF
                dgvnewcolumn = New DataGridViewTextBoxColumn()
                dgvnewcolumn.SortMode = DataGridViewColumnSortMode.NotSortable
                dgvnewcolumn.Width = CInt(42 * Xscale)
                dgvnewcolumn.Name = "A" & i.ToString
                dgvRegisterMap(p).Columns.Add(dgvnewcolumn)
                dgvnewcolumn.HeaderText = Hex(i)
                dgvnewcolumn.HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Bold)
            Next

            'Add Hex Base Number
            For i = 0 To &HF
                ' Rows.Add with one value fills column 0. For example, row 5 shows "0050", the
                ' base of addresses 0x50 to 0x5F.
                dgvRegisterMap(p).Rows.Add(Hex(i * 16).PadLeft(4, "0"))
                dgvRegisterMap(p).Rows(i).Height = CInt(20 * Yscale)
            Next
            dgvRegisterMap(p).Columns(0).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
            dgvRegisterMap(p).Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            For i = 0 To &HF
                dgvRegisterMap(p).Rows(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                For j = 1 To &H10
                    ' Every word starts as "0000", the same four-digit form RefreshRegisterMap
                    ' compares against.
                    dgvRegisterMap(p).Item(j, i).Value = "0000"
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' The selected tab is drawn bold and blue, the others regular and black, centred in the tab
    ''' rectangle. thisFont is always replaced by a new Font before it is disposed, so the control's
    ''' own Font is never disposed.
    ''' </summary>
    Private Sub tbcRegister_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcRegister.DrawItem
        Dim tabs As TabControl = DirectCast(sender, TabControl)
        Dim G As Graphics = e.Graphics
        Dim thisFont As Font = tabs.Font
        Dim thisBrush As System.Drawing.SolidBrush = New System.Drawing.SolidBrush(System.Drawing.Color.Black)
        Dim rf As RectangleF = tabs.GetTabRect(e.Index)
        If tabs.SelectedIndex = e.Index Then
            thisFont = New Font(thisFont, FontStyle.Bold)
            thisBrush.Color = Color.Blue
        Else
            thisFont = New Font(thisFont, FontStyle.Regular)
        End If

        Dim thisStringFormat As StringFormat = New StringFormat()
        thisStringFormat.Alignment = System.Drawing.StringAlignment.Center
        thisStringFormat.LineAlignment = System.Drawing.StringAlignment.Center
        Dim headerString As String = tabs.TabPages(e.Index).Text

        G.DrawString(headerString, thisFont, thisBrush, rf, thisStringFormat)
        thisStringFormat.Dispose()
        thisBrush.Dispose()
        thisFont.Dispose()

    End Sub

    ''' <summary>
    ''' Switching tabs shows that page's grid, fills it from the device's PageBuffer at the same row
    ''' * 16 + (column - 1) addresses, and turns every cell white, so highlights from the previous
    ''' page do not carry over.
    ''' </summary>
    Private Sub tbcRegister_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbcRegister.SelectedIndexChanged
        Dim RegIndex As Integer = tbcRegister.SelectedIndex
        Dim Address As Integer = 0
        ' Mono raises this while the tabs are added, before the grids exist.
        If dgvRegisterMap(RegIndex) Is Nothing Then Exit Sub
        dgvRegisterMap(RegIndex).BringToFront()
        For Page = 1 To 16
            For Addr = 0 To 15
                Address = Addr * 16 + (Page - 1)
                dgvRegisterMap(RegIndex).Item(Page, Addr).Value = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(RegIndex, Address)
                dgvRegisterMap(RegIndex)(Page, Addr).Style.BackColor = Color.White
            Next

        Next
    End Sub

    ''' <summary>
    ''' Clicks on the header row (-1) and on the base column (0) are ignored. For example, row 3,
    ''' column 11 gives address 3 * 16 + 10 = 0x3A. The address box then shows "003A" and the data
    ''' box shows that cell, ready for Word Read or Word Write.
    ''' </summary>
    Private Sub dgvRegisterMap_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim regindex As Integer = tbcRegister.SelectedIndex
        Dim rowindex As Integer = e.RowIndex
        Dim colindex As Integer = e.ColumnIndex
        Dim page As Integer
        Dim address As Integer

        If rowindex <> -1 And colindex <> 0 Then
            page = (colindex - 1)
            address = rowindex * 16 + page
            txtWordAddress.Text = Hex(address).PadLeft(4, "0")
            txtWordData.Text = dgvRegisterMap(regindex).Item(colindex, rowindex).Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' Makes the chosen register the SelectedRegister and fills the detail panel. With nothing
    ''' selected, SelectedItem is Nothing, which Visual Basic compares as equal to "", so the block
    ''' is skipped.
    ''' </summary>
    Private Sub lbxRegisterPage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lbxRegPage As ListBox = sender
        Dim PageNumber As Integer = lbxRegPage.Tag

        If lbxRegPage.SelectedItem <> "" Then
            Dim pageRegister As RegisterClass = SierraRegisterDictionary(lbxRegPage.SelectedItem.ToString)
            SelectedRegister = pageRegister
            ' The bit range prints as [high:low]. For example, Start 4 and Length 3 give "[6:4]".
            lblRegisterAddress.Text = "x" & Hex(pageRegister.Address).PadLeft(2, "0") & " [" & (pageRegister.Start + pageRegister.Length - 1).ToString & ":" & pageRegister.Start.ToString & "]"
            ' Maximum is set before the value so it fits the new register's width. For example, a
            ' 3-bit register allows 0 to 7.
            nudRegisterValue.Maximum = 2 ^ pageRegister.Length - 1
            nudRegisterValue.SetValue(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, pageRegister))
            txtDescription.Text = pageRegister.Description
            lblRegisterDecoded.Text = SierraRegisterDecoder(pageRegister, nudRegisterValue.Value)
        End If

    End Sub

    ''' <summary>
    ''' Appends the register to the group grid as name, two-digit hex page, two-digit hex address
    ''' and its stored value in unpadded hex. Column 0's name is later the dictionary key for group
    ''' read, write and validation.
    ''' </summary>
    Private Sub lbxRegisterPage_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lbxRegPage As ListBox = sender

        ' The register comes from the list on the current tab, which is the list that was
        ' double-clicked since only that tab's list is visible.
        Dim idx As Integer = dgvGroupCommand.Rows.Add()
        Dim dgvrow As DataGridViewRow
        dgvrow = dgvGroupCommand.Rows(idx)
        Dim regindex As Integer = tbcRegister.SelectedIndex
        Dim Register As RegisterClass
        Register = SierraRegisterDictionary(lbxRegisterPage(regindex).SelectedItem.ToString)
        dgvrow.Cells(0).Value = Register.Register
        dgvrow.Cells(1).Value = Hex(Register.Page).PadLeft(2, "0")
        dgvrow.Cells(2).Value = Hex(Register.Address).PadLeft(2, "0")
        dgvrow.Cells(3).Value = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Register))
        dgvGroupCommand.Rows(idx).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' Renumbers every row header after the append.
        AddRowNumbers()
    End Sub

    ''' <summary>
    ''' Column 0 holds the register name, which keys the register dictionary.
    ''' </summary>
    Private Sub dgvGroupCommand_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGroupCommand.CellClick
        Dim rowindex As Integer = e.RowIndex
        If rowindex <> -1 Then
            Dim register As RegisterClass = SierraRegisterDictionary(dgvGroupCommand(0, rowindex).Value.ToString)
            txtGroupDesription.Text = register.Description
        End If
    End Sub

    Private Sub txtKeyWord_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtKeyWord.MouseClick
        If firstmouseclick Then
            txtKeyWord.ForeColor = Color.Black
            txtKeyWord.Text = ""
        End If
        firstmouseclick = False
    End Sub

    ''' <summary>
    ''' Rebuilds the results on every text change. An empty keyword matches every name, so the box
    ''' being cleared by its first click lists all base registers.
    ''' </summary>
    Private Sub txtKeyWord_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKeyWord.TextChanged
        Dim i As Integer
        Dim registername As String
        lbxSearchResult.Items.Clear()
        For i = 0 To SierraRegisterArray.GetUpperBound(0)
            registername = SierraRegisterArray(i, 0)
            ' Only the base register array is searched; customer-specific registers added to the
            ' page lists do not appear. The keyword is lower-cased, as the names are.
            If registername.Contains(txtKeyWord.Text.ToLower) Then
                lbxSearchResult.Items.Add(registername)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Jumps to a found register. Setting the tab reloads that page's grid through
    ''' tbcRegister_SelectedIndexChanged. Setting the page list's SelectedItem raises its
    ''' SelectedIndexChanged, which updates SelectedRegister and the detail panel. TopIndex then
    ''' scrolls the item to the top.
    ''' </summary>
    Private Sub lbxSearchResult_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbxSearchResult.Click
        Dim register As RegisterClass
        Dim pageindex As Integer
        If lbxSearchResult.SelectedItem <> "" Then
            register = SierraRegisterDictionary(lbxSearchResult.SelectedItem.ToString)
            pageindex = PageToIndex(register.Page)
            tbcRegister.SelectedIndex = pageindex
            lbxRegisterPage(pageindex).SelectedItem = lbxSearchResult.SelectedItem
            lbxRegisterPage(pageindex).TopIndex = lbxRegisterPage(pageindex).SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' Same jump as a click on a search result, with a message when no result is selected.
    ''' </summary>
    Private Sub btnGoToRegister_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim register As RegisterClass
        Dim pageindex As Integer
        If lbxSearchResult.SelectedItems.Count > 0 Then
            register = SierraRegisterDictionary(lbxSearchResult.SelectedItem.ToString)
            pageindex = PageToIndex(register.Page)
            tbcRegister.SelectedIndex = pageindex
            lbxRegisterPage(pageindex).SelectedItem = lbxSearchResult.SelectedItem
            lbxRegisterPage(pageindex).TopIndex = lbxRegisterPage(pageindex).SelectedIndex
        Else
            MsgBox("Please select a register first.")
        End If
    End Sub

    ''' <summary>
    ''' Appends the found register to the group grid in the same four-column form as a page-list
    ''' double-click.
    ''' </summary>
    Private Sub lbxSearchResult_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbxSearchResult.DoubleClick
        Dim idx As Integer
        If lbxSearchResult.SelectedItem <> Nothing Then
            idx = dgvGroupCommand.Rows.Add()
            Dim dgvrow As DataGridViewRow
            dgvrow = dgvGroupCommand.Rows(idx)
            Dim Register As RegisterClass
            Register = SierraRegisterDictionary(lbxSearchResult.SelectedItem.ToString)
            dgvrow.Cells(0).Value = Register.Register
            dgvrow.Cells(1).Value = Hex(Register.Page).PadLeft(2, "0")
            dgvrow.Cells(2).Value = Hex(Register.Address).PadLeft(2, "0")
            dgvrow.Cells(3).Value = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Register))
            dgvGroupCommand.Rows(idx).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            AddRowNumbers()
        End If
    End Sub

    ''' <summary>
    ''' Returns the tab index for a page number, or -1 if the number is not listed. For example,
    ''' &amp;H31 gives 4. The table must match AddRegisterToListBox's PageArray.
    ''' </summary>
    Private Function PageToIndex(ByVal page As Byte) As Integer
        Dim PageArray() As Byte = {&H20, &H21, &H22, &H30, &H31, &H32, &H40, &H50, &H60, &H61, &H62, &H70}
        Return Array.IndexOf(PageArray, page)
    End Function

    ''' <summary>
    ''' Re-decodes on every change. "Write*" flags that the shown value has not been written to the
    ''' device yet.
    ''' </summary>
    Private Sub nudRegisterValue_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRegisterValue.ValueChanged
        lblRegisterDecoded.Text = SierraRegisterDecoder(SelectedRegister, nudRegisterValue.Value)
        btnWriteRegister.Text = "Write*"
    End Sub

    ''' <summary>
    ''' An orange status label doubles as a busy flag. A click that arrives while a transfer is
    ''' running does nothing, and the colour returns to white afterwards whether the transfer
    ''' succeeded, failed or threw. On success, the value, the decode text and the current page map
    ''' are redrawn from the store.
    ''' </summary>
    Private Sub btnReadRegister_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReadRegister.Click
        If SelectedRegister Is Nothing Then
            MsgBox("Please select a register first.")
        End If

        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            Try
                Dim readerror As Integer = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
                If readerror = 0 Then
                    nudRegisterValue.SetValue(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister))
                    lblRegisterDecoded.Text = SierraRegisterDecoder(SelectedRegister, nudRegisterValue.Value)
                    RefreshRegisterMap()
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf readerror = -1 Then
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
            ' Error icons left by earlier writes are cleared after any read attempt.
            errWriteButton.SetError(btnWriteRegister, "")
            errWriteButton.SetError(btnWordWrite, "")
        End If
    End Sub

    ''' <summary>
    ''' The control's value goes into the store first, because WriteRegister sends what the store
    ''' holds for SelectedRegister. After a successful write the register is read back, so the store
    ''' reflects the device. A failed read-back reports the same way as a failed write.
    ''' </summary>
    Private Sub btnWriteRegister_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWriteRegister.Click
        If SelectedRegister Is Nothing Then
            MsgBox("Please select a register first.")
        End If

        Dim value As Integer = nudRegisterValue.Value
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister, value)
        Dim writeerror As Integer = WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
        If writeerror = 0 Then
            writeerror = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
        End If
        If writeerror = 0 Then
            errWriteButton.SetError(btnWriteRegister, "")
        ElseIf writeerror = -1 Then
            errWriteButton.SetError(btnWriteRegister, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWriteRegister, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
        btnWriteRegister.Text = "Write"
        frmMain.NotifyPropertyChanged("Sierra")
    End Sub

    ''' <summary>
    ''' Every row's value is parsed as hex ("&amp;H" prefix), so "1F" becomes 31. The store is
    ''' updated for all rows before one WriteRegisterList call. An empty grid gives an empty list.
    ''' Results go to the error icon beside the button, not the status bar.
    ''' </summary>
    Private Sub btnGroupWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGroupWrite.Click
        Dim items As New List(Of RegisterClass)
        For i = 0 To dgvGroupCommand.RowCount - 1
            Dim register As RegisterClass = SierraRegisterDictionary(dgvGroupCommand.Rows(i).Cells(0).Value)
            Dim value As Integer = CInt("&H" & dgvGroupCommand.Rows(i).Cells(3).Value)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, value)
            items.Add(register)
        Next
        Dim Err As Integer = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, items)
        If Err = 0 Then
            errWriteButton.SetError(btnGroupWrite, "")
        ElseIf Err = -1 Then
            errWriteButton.SetError(btnGroupWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnGroupWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
        frmMain.NotifyPropertyChanged("Sierra")
    End Sub

    ''' <summary>
    ''' Collects every row's register, reads them in one call, and only on success rewrites each
    ''' value cell from the store in unpadded hex. On failure the grid is left unchanged.
    ''' </summary>
    Private Sub btnGroupRead_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGroupRead.Click
        Dim ValHex As Integer
        Dim items As New List(Of RegisterClass)
        For i = 0 To dgvGroupCommand.RowCount - 1
            Dim register As RegisterClass = SierraRegisterDictionary(dgvGroupCommand.Rows(i).Cells(0).Value)
            items.Add(register)
        Next
        Dim Err As Integer = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, items)
        If Err = 0 Then
            For i = 0 To dgvGroupCommand.RowCount - 1
                Dim register As RegisterClass = SierraRegisterDictionary(dgvGroupCommand.Rows(i).Cells(0).Value)
                ValHex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register)
                dgvGroupCommand.Rows(i).Cells(3).Value = Hex(ValHex)
            Next
            tssMessage.Text = "Ready"
            tssMessage.ForeColor = Color.Black
        ElseIf Err = -1 Then
            tssMessage.Text = "Check USB cable connections."
            tssMessage.ForeColor = Color.Red
        Else
            tssMessage.Text = "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI."
            tssMessage.ForeColor = Color.Red
        End If
    End Sub

    Private Sub btnWordRead_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWordRead.Click
        Dim pagebuffer As Integer
        Dim regptr As Integer = tbcRegister.SelectedIndex
        ' Only the last two characters of the address box, left-padded to four digits, are used,
        ' so "012A" or "2A" gives 0x2A.
        Dim addr As Integer
        Try
            addr = CInt("&H" & txtWordAddress.Text.PadLeft(4, "0").Substring(2, 2))
        Catch ex As Exception
            tssMessage.Text = ex.Message
            tssMessage.ForeColor = Color.Red
            Exit Sub
        End Try
        ' Row is the high hex digit and column is the low digit plus one. For example, 0x2A gives
        ' row 2, column 11.
        Dim hcnt As Integer = addr \ 16
        Dim wcnt As Integer = addr Mod 16 + 1

        If SelectedRegister Is Nothing Then
            MsgBox("Please select a register first.")
        End If
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            Try
                ' The tab index is passed as the page position. ReadRegister's result is a status
                ' code, not the word, and the word is then taken from the store.
                pagebuffer = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, regptr, addr)
                If pagebuffer = 0 Then
                    txtWordData.Text = Int2Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regptr, addr)).PadLeft(4, "0")
                    If dgvRegisterMap(regptr).Item(wcnt, hcnt).Value <> txtWordData.Text Then
                        dgvRegisterMap(regptr).Item(wcnt, hcnt).Value = txtWordData.Text
                        dgvRegisterMap(regptr)(wcnt, hcnt).Style.BackColor = Color.YellowGreen
                    Else
                        dgvRegisterMap(regptr)(wcnt, hcnt).Style.BackColor = Color.White
                    End If
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf pagebuffer = -1 Then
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
    ''' Parses both boxes as hex before anything is sent. Invalid text shows a message and stops
    ''' before the store is touched.
    ''' </summary>
    Private Sub btnWordWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWordWrite.Click
        Dim pagebuffer As Integer
        Dim regptr As Integer = tbcRegister.SelectedIndex
        Dim addr As Integer
        Dim dat As Integer
        Try
            addr = CInt("&H" & txtWordAddress.Text.PadLeft(4, "0").Substring(2, 2))
            dat = CInt("&H" & txtWordData.Text)
        Catch ex As Exception
            MsgBox("Please enter hex values for the address and data.")
            Exit Sub
        End Try
        Dim hcnt As Integer = addr \ 16
        Dim wcnt As Integer = addr Mod 16 + 1
        ' Both boxes are upper-cased and padded so the data text matches the four-digit uppercase
        ' form in the grid. For example, "a5" becomes "00A5" and compares equal to a cell showing
        ' "00A5".
        txtWordData.Text = txtWordData.Text.ToUpper.PadLeft(4, "0")
        txtWordAddress.Text = txtWordAddress.Text.ToUpper.PadLeft(4, "0")
        ' The store is updated first, because WriteRegister sends the stored word. On success it
        ' is read back before the grid cell is updated and highlighted if it changed.
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regptr, addr, dat)
        pagebuffer = WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, regptr, addr)
        If pagebuffer = 0 Then
            pagebuffer = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, regptr, addr)
        End If

        If pagebuffer = 0 Then
            errWriteButton.SetError(btnWordWrite, "")
            If dgvRegisterMap(regptr).Item(wcnt, hcnt).Value <> txtWordData.Text Then
                dgvRegisterMap(regptr).Item(wcnt, hcnt).Value = txtWordData.Text
                dgvRegisterMap(regptr)(wcnt, hcnt).Style.BackColor = Color.YellowGreen
            Else
                dgvRegisterMap(regptr)(wcnt, hcnt).Style.BackColor = Color.White
            End If
        ElseIf pagebuffer = -1 Then
            errWriteButton.SetError(btnWordWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWordWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
        frmMain.NotifyPropertyChanged("Sierra")
        btnWriteRegister.Text = "Write"

    End Sub

    ''' <summary>
    ''' Checks only the column headed "Value". The register is looked up from the current row's name
    ''' before that check, so validating any column needs a known name in column 0. The limit is 2 ^
    ''' Length - 1; for example, a 4-bit register allows 0 to 15. Cancelling keeps the cell in edit
    ''' mode.
    ''' </summary>
    Private Sub dgvGroupCommand_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs)
        Dim headerText As String = dgvGroupCommand.Columns(e.ColumnIndex).HeaderText
        Dim RowIndex As Integer = dgvGroupCommand.CurrentCell.RowIndex
        Dim ColIndex As Integer = dgvGroupCommand.CurrentCell.ColumnIndex
        Dim register As RegisterClass = SierraRegisterDictionary(dgvGroupCommand.Rows(RowIndex).Cells(0).Value)
        Dim max As Integer = CInt(2 ^ register.Length - 1)

        If headerText.Equals("Value") Then
            If String.IsNullOrEmpty(e.FormattedValue.ToString()) Then
                dgvGroupCommand.Rows(e.RowIndex).ErrorText = "Value must not be empty"
                e.Cancel = True
            ElseIf CInt(e.FormattedValue) > max Or CInt(e.FormattedValue) < 0 Then
                dgvGroupCommand.Rows(e.RowIndex).ErrorText = "Value must be >= 0 " & " and < " & max.ToString
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub dgvGroupCommand_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        ' Clears the message set by validation once editing ends.
        dgvGroupCommand.Rows(e.RowIndex).ErrorText = [String].Empty
    End Sub

    ''' <summary>
    ''' rowNumber starts at 0, so the headers read 1, 2, 3 in grid order.
    ''' </summary>
    Private Sub AddRowNumbers()
        Dim rowNumber As Integer
        For Each r As DataGridViewRow In dgvGroupCommand.Rows
            dgvGroupCommand.Rows(rowNumber).HeaderCell.Value = (rowNumber + 1).ToString()
            rowNumber += 1
        Next
    End Sub

    Private Sub btnGroupCmdMoveUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGroupCmdMoveUp.Click
        ' An empty grid has no current cell. The top row cannot move up and the bottom row cannot
        ' move down; MoveRow would otherwise insert out of range.
        If dgvGroupCommand.CurrentCell IsNot Nothing AndAlso dgvGroupCommand.CurrentCell.RowIndex <> 0 Then
            MoveRow(-1)
            AddRowNumbers()
        End If

    End Sub

    Private Sub btnGroupCmdMoveDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGroupCmdMoveDown.Click
        If dgvGroupCommand.CurrentCell IsNot Nothing AndAlso dgvGroupCommand.CurrentCell.RowIndex <> dgvGroupCommand.RowCount - 1 Then
            MoveRow(1)
            AddRowNumbers()
        End If
    End Sub

    ''' <summary>
    ''' Moves the current row by i places (-1 up, +1 down). The row is removed and reinserted at its
    ''' old index plus i, and the same column is reselected at the new position, so repeated clicks
    ''' keep moving the same row. For example, moving row 2 up reinserts it at 1. Exceptions are
    ''' swallowed.
    ''' </summary>
    Private Sub MoveRow(ByVal i As Integer)
        Try
            If dgvGroupCommand.SelectedCells.Count > 0 Then
                Dim currentRowIndex As Integer = dgvGroupCommand.CurrentCell.RowIndex
                Dim currentColIndex As Integer = dgvGroupCommand.CurrentCell.ColumnIndex
                Dim currentRow As DataGridViewRow = dgvGroupCommand.CurrentRow
                dgvGroupCommand.Rows.Remove(currentRow)
                dgvGroupCommand.Rows.Insert(currentRowIndex + i, currentRow)
                dgvGroupCommand.CurrentCell = dgvGroupCommand(currentColIndex, currentRowIndex + i)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Needs a whole selected row, picked through its header; a selected cell alone does not count.
    ''' </summary>
    Private Sub btnGroupDeleteSingleCommand_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGroupDeleteSingleCommand.Click
        If dgvGroupCommand.SelectedRows.Count > 0 Then
            dgvGroupCommand.Rows.Remove(dgvGroupCommand.SelectedRows.Item(0))
            AddRowNumbers()
        Else
            MessageBox.Show("Select a row number first.")
        End If
    End Sub

    ''' <summary>
    ''' Only the grid is emptied; saved .cmd files and the saved-name list are untouched.
    ''' </summary>
    Private Sub btnGroupDeleteAllCommands_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGroupDeleteAllCommands.Click
        If dgvGroupCommand.Rows.Count > 0 Then
            If MessageBox.Show("Do you want to delete all items?" _
            , "Confirm", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                dgvGroupCommand.Rows.Clear()
            End If

        End If
    End Sub


    ''' <summary>
    ''' Writes one line per grid row, with its four cells joined by commas and the trailing comma
    ''' removed, for example "name,31,05,1F". The Group Commands folder under the startup path is
    ''' created if missing and offered as the start folder.
    ''' </summary>
    Private Sub btnGroupSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGroupSave.Click
        Dim dlgSave As New SaveFileDialog
        If dgvGroupCommand.Rows.Count = 0 Then
            MsgBox("There are no group register to save.")
            Exit Sub
        End If

        Dim CmdPath As String = Application.StartupPath & "\Group Commands"
        If Not System.IO.Directory.Exists(CmdPath) Then
            System.IO.Directory.CreateDirectory(CmdPath)
        End If

        dlgSave.InitialDirectory = CmdPath
        dlgSave.DefaultExt = "cmd"
        dlgSave.Filter = "group register files (*.cmd)|*.cmd|All files (*.*)|*.*"
        dlgSave.FilterIndex = 1
        dlgSave.OverwritePrompt = True
        dlgSave.Title = "Save File"
        If dlgSave.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim objWriter As New System.IO.StreamWriter(dlgSave.FileName)
            Dim line As String
            Dim groupname As String
            Dim r, c As Integer
            For r = 0 To dgvGroupCommand.RowCount - 1
                line = ""
                For c = 0 To 3
                    line = line + dgvGroupCommand.Rows(r).Cells(c).Value.ToString & ","
                Next
                line = line.Substring(0, line.LastIndexOf(","))
                objWriter.WriteLine(line)
            Next
            objWriter.Close()
            ' The list name is the file name without its .cmd extension, e.g. "boot.1.cmd" becomes
            ' "boot.1". Saving over an existing file still adds another entry with that name.
            groupname = IO.Path.GetFileName(dlgSave.FileName)
            If IO.Path.GetExtension(groupname) = ".cmd" Then
                lbxGroupCommand.Items.Add(IO.Path.GetFileNameWithoutExtension(groupname))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces the grid with a file's rows. Reading stops at the first empty line or at end of
    ''' file, since ReadLine then returns Nothing, which compares equal to "".
    ''' </summary>
    Private Sub btnGroupLoad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGroupLoad.Click
        Dim dlgLoad As New OpenFileDialog
        Dim CmdPath As String = Application.StartupPath & "\Group Commands"

        If System.IO.Directory.Exists(CmdPath) Then
            dlgLoad.InitialDirectory = CmdPath
        Else
            dlgLoad.InitialDirectory = Application.StartupPath
        End If

        dlgLoad.DefaultExt = "cmd"
        dlgLoad.Filter = "group register files (*.cmd)|*.cmd|All files (*.*)|*.*"
        dlgLoad.FilterIndex = 1
        dlgLoad.Title = "Open File"

        If dlgLoad.ShowDialog() = Windows.Forms.DialogResult.OK Then
            dgvGroupCommand.Rows.Clear()
            Dim line As String
            Dim idx As Integer
            Dim objReader As New System.IO.StreamReader(dlgLoad.FileName)
            Try
                line = objReader.ReadLine()
                Do Until line = ""
                    idx = dgvGroupCommand.Rows.Add()
                    Dim dgvrow As DataGridViewRow
                    dgvrow = dgvGroupCommand.Rows(idx)
                    ' The first three comma-separated fields fill Register, Page and Address, and the
                    ' remainder is the value. A line with fewer than three commas ends the load with a
                    ' message.
                    dgvrow.Cells(0).Value = line.Substring(0, line.IndexOf(","))
                    line = line.Substring(line.IndexOf(",") + 1)
                    dgvrow.Cells(1).Value = line.Substring(0, line.IndexOf(","))
                    line = line.Substring(line.IndexOf(",") + 1)
                    dgvrow.Cells(2).Value = line.Substring(0, line.IndexOf(","))
                    ' Everything after the third comma becomes the value, so extra commas stay
                    ' inside it.
                    dgvrow.Cells(3).Value = line.Substring(line.IndexOf(",") + 1)
                    dgvGroupCommand.Rows(idx).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    line = objReader.ReadLine
                Loop
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                objReader.Close()
            End Try
            ' Rows are renumbered even when a bad line stopped the load part way.
            AddRowNumbers()
        End If

    End Sub

    ''' <summary>
    ''' Lists every .cmd file in Group Commands when the form loads. The extension check is
    ''' case-sensitive, so a file ending in ".CMD" is not listed.
    ''' </summary>
    Private Sub AddGroupCommands()
        Dim CmdPath As String = Application.StartupPath & "\Group Commands"
        If System.IO.Directory.Exists(CmdPath) Then
            Dim dirinfo As New System.IO.DirectoryInfo(CmdPath)
            Dim fileinfo As System.IO.FileInfo
            Dim groupname As String
            For Each fileinfo In dirinfo.GetFiles()
                If fileinfo.Extension = ".cmd" Then
                    ' Same naming rule as saving: the name without its .cmd extension.
                    groupname = IO.Path.GetFileNameWithoutExtension(fileinfo.Name)
                    lbxGroupCommand.Items.Add(groupname)
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' The context menu opens only on a right-click while an item is selected.
    ''' </summary>
    Private Sub lbxGroupCommand_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbxGroupCommand.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If lbxGroupCommand.SelectedItems.Count > 0 Then
                cmsGroupCommand.Show(lbxGroupCommand, New System.Drawing.Point(e.X, e.Y))
            Else
                MsgBox("Please select a command first.")
            End If
        End If
    End Sub

    ''' <summary>
    ''' The Delete key removes only the list entry; the file stays on disk and reappears the next
    ''' time the form loads. The menu's delete command removes the file too.
    ''' </summary>
    Private Sub lbxGroupCommand_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lbxGroupCommand.KeyDown
        If e.KeyCode = Keys.Delete Then
            If lbxGroupCommand.SelectedItem <> Nothing Then
                lbxGroupCommand.Items.RemoveAt(lbxGroupCommand.SelectedIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The file path is rebuilt from the list text, so the entry must equal the file name without
    ''' ".cmd". The file is deleted before the entry is removed.
    ''' </summary>
    Private Sub tsmDeleteCommand_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmDeleteCommand.Click
        If lbxGroupCommand.SelectedItems.Count > 0 Then
            If MessageBox.Show("Delete command : " & lbxGroupCommand.SelectedItem.ToString, _
            "", MessageBoxButtons.OKCancel) <> Windows.Forms.DialogResult.Cancel Then
                System.IO.File.Delete(Application.StartupPath & "\Group Commands" + "\" + lbxGroupCommand.SelectedItem.ToString + ".cmd")
                lbxGroupCommand.Items.Remove(lbxGroupCommand.SelectedItem)
            End If
        Else
            MsgBox("Please select a command first.")
        End If
    End Sub


    Private Sub tsmEditName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEditName.Click
        If lbxGroupCommand.SelectedItems.Count > 0 Then
            Dim retval As Integer
            Dim cmdPath As String = Application.StartupPath & "\Group Commands"
            ' The old path is captured before the dialog, while the selected entry still holds the
            ' old name.
            Dim oldname As String = cmdPath & "\" & lbxGroupCommand.SelectedItem.ToString + ".cmd"
            Dim frmEditName As New EditItemForm(lbxGroupCommand.SelectedItem.ToString)
            retval = frmEditName.ShowDialog

            If retval = Windows.Forms.DialogResult.OK Then
                ' The new name is checked for invalid file-name characters, then the file and only
                ' then the list entry are renamed; a name already taken is refused.
                If FilenameIsOK(cmdPath & "\" & frmEditName.newText & ".cmd") AndAlso frmEditName.newText.IndexOfAny("\/:*?""<>|".ToCharArray) < 0 Then
                    Dim newname As String = cmdPath & "\" & frmEditName.newText + ".cmd"
                    If System.IO.File.Exists(newname) Then
                        MsgBox("A command with this name already exists.")
                    Else
                        Rename(oldname, newname)
                        lbxGroupCommand.Items.Item(lbxGroupCommand.SelectedIndex) = frmEditName.newText
                    End If
                Else
                    MsgBox("The filename cannot contain \ / : * ? "" < > | ")
                End If
            End If
        Else
            MsgBox("Please select a command first.")
        End If
    End Sub

    ''' <summary>
    ''' A double-click and the menu's load command share LoadGroupCommand.
    ''' </summary>
    Private Sub lbxGroupCommand_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbxGroupCommand.DoubleClick
        LoadGroupCommand()
    End Sub

    Private Sub tsmLoadCommand_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmLoadCommand.Click
        LoadGroupCommand()
    End Sub

    ''' <summary>
    ''' Loads the selected saved list into the grid with the same line format as btnGroupLoad, and
    ''' needs a selected entry. If the file is missing, the grid keeps its rows. If a line fails to
    ''' parse, the rows read so far are numbered and no description is shown.
    ''' </summary>
    Private Sub LoadGroupCommand()
        Dim CmdPath As String = Application.StartupPath & "\Group Commands"
        CmdPath = CmdPath & "\" & lbxGroupCommand.SelectedItem.ToString + ".cmd"
        If IO.File.Exists(CmdPath) Then
            dgvGroupCommand.Rows.Clear()
            Dim line As String
            Dim idx As Integer
            Dim objReader As New System.IO.StreamReader(CmdPath)
            Try
                line = objReader.ReadLine()
                Do Until line = ""
                    idx = dgvGroupCommand.Rows.Add()
                    Dim dgvrow As DataGridViewRow
                    dgvrow = dgvGroupCommand.Rows(idx)
                    dgvrow.Cells(0).Value = line.Substring(0, line.IndexOf(","))
                    line = line.Substring(line.IndexOf(",") + 1)
                    dgvrow.Cells(1).Value = line.Substring(0, line.IndexOf(","))
                    line = line.Substring(line.IndexOf(",") + 1)
                    dgvrow.Cells(2).Value = line.Substring(0, line.IndexOf(","))
                    dgvrow.Cells(3).Value = line.Substring(line.IndexOf(",") + 1)
                    dgvGroupCommand.Rows(idx).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    line = objReader.ReadLine
                Loop
            Catch ex As Exception
                MsgBox(ex.Message)
                AddRowNumbers()
                Exit Sub
            Finally
                objReader.Close()
            End Try
        End If
        AddRowNumbers()

        ' Shows the description of the first command, when the grid holds one.
        If dgvGroupCommand.RowCount > 0 Then
            Dim register As RegisterClass = SierraRegisterDictionary(dgvGroupCommand(0, 0).Value.ToString)
            txtGroupDesription.Text = register.Description
        End If
    End Sub

    ''' <summary>
    ''' The name part is checked against invalid file-name characters and the folder part against
    ''' invalid path characters. Returns False on the first match, and True otherwise.
    ''' </summary>
    Public Shared Function FilenameIsOK(ByVal fileNameAndPath As String) As Boolean

        Dim fileNameOnly As String = System.IO.Path.GetFileName(fileNameAndPath)
        Dim tempPath As String = System.IO.Path.GetDirectoryName(fileNameAndPath)

        For Each item As Char In System.IO.Path.GetInvalidFileNameChars
            If fileNameOnly.Contains(item) Then Return False
        Next

        For Each item As Char In System.IO.Path.GetInvalidPathChars
            If tempPath.Contains(item) Then Return False
        Next

        Return True
    End Function
End Class
