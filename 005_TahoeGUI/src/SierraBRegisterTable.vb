' A window for viewing and changing the registers of the currently selected device, in three ways:
' one named bit field at a time, one raw word at a time, or a saved list of fields ("group
' command"). Each register page gets a tab with a sorted list of register names and a 16 by 16
' grid of hex words. All reads and writes go through the shared page buffer of the selected group
' and device: values are read from it for display, changed in it, and then written to or read back
' from the device. Successful writes announce the "SierraB" property on the main form, and this
' window listens for that same name to refresh itself. On Load the tabs and lists must be built
' before the grids, and the grids before the first refresh. Group command lists are kept as
' comma-separated .cmd files in a folder under the application's startup path.
Imports System.ComponentModel
Public Class SierraBRegisterTable
    ''' <summary>
    ''' Binds this window to the main form instance so that its PropertyChanged events reach
    ''' RegisterUpdate_Event below; the WithEvents declaration is what lets the Handles clause work.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    ''' <summary>
    ''' The writes in this window call NotifyPropertyChanged with "SierraB", the same name checked
    ''' here. Any change to that property, from this window or elsewhere, therefore refreshes the
    ''' title, the register widget and the visible grid, and changes to other property names are
    ''' ignored.
    ''' </summary>
    Private Sub RegisterUpdate_Event(sender As Object, e As PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "SierraB" Then
            Me.RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' A close made by the user is cancelled and the window is only hidden, so the built tabs,
    ''' lists, grids and group command rows survive until it is shown again. Windows shutdown,
    ''' Application.Exit and the owner closing are let through so that the application can still
    ''' exit.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        If e.CloseReason <> CloseReason.WindowsShutDown _
        AndAlso e.CloseReason <> CloseReason.ApplicationExitCall _
        AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        ' Runs after the base handler for every close reason; on a cancelled close this hide is
        ' what makes the close button look like it closed the window.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' RefreshRegisterMap does nothing while the window is hidden, so the values are brought up to
    ''' date here each time it becomes visible.
    ''' </summary>
    Private Sub SierraBRegisterTable_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible() Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Updates the title, the register widget and the grid of the current tab from the page buffer.
    ''' Any exception, for example an out-of-range group or device index, is swallowed, and the
    ''' parts not yet updated keep their old contents.
    ''' </summary>
    Private Sub RefreshForm()

        Try
            ' In 8-bit mode the stored 7-bit address is shown shifted left by one: a stored
            ' address of 0x50 gives 0x50 * 2 = 0xA0, and the title reads "Register Table - 0xA0 -
            ' ". Short values are padded to two digits, so 0x5 shows as 0x05.
            If GlobalVariables.Use8BitAddress Then
                Me.Text = "Register Table - " + "0x" + Hex(GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c) + " - "
            Else
                Me.Text = "Register Table - " + "0x" + Hex(GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c) + " - "
            End If
            RefreshSelectedRegister()
            RefreshRegisterMap()

        Catch ex As Exception

        End Try
    End Sub


#Region "Register Map & Command"
    ''' <summary>
    ''' The four arrays below have 12 slots each (indices 0 to 11), one per register page, and share
    ''' the same index as the tab; a slot's tab, list box and grid always belong to the same page.
    ''' </summary>
    Dim tabRegisterPage(11) As TabPage
    Dim lbxRegisterPage(11) As ListBox
    ''' <summary>
    ''' The named register that the value box, the decoder and the Read and Write buttons work on,
    ''' set by the page list boxes.
    ''' </summary>
    Dim SelectedRegister As RegisterClass
    Dim dgvRegisterMap(11) As DataGridView
    ''' <summary>
    ''' True until the keyword box is first clicked; that first click clears the placeholder text
    ''' and sets the text color to black.
    ''' </summary>
    Dim firstmouseclick As Boolean = True


    ''' <summary>
    ''' The timer is stopped while the handler runs and then restarted. Each tick enables all
    ''' top-level controls while a device is selected and disables them while SelectedDeviceIndex is
    ''' -1; controls nested inside containers follow their parent's state.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(sender As Object, e As EventArgs) Handles tmrErrorProvider.Tick

        tmrErrorProvider.Stop()
        If SelectedDeviceIndex = -1 Then
            For Each ctl As Control In Me.Controls
                ctl.Enabled = False
            Next
        Else
            For Each ctl As Control In Me.Controls
                ctl.Enabled = True
            Next
        End If
        tmrErrorProvider.Start()
    End Sub
    ''' <summary>
    ''' The order of steps matters: AddRegisterToListBox creates the tabs and list boxes,
    ''' AddRegisterMap creates the grids, and only then can RefreshRegisterMap and the page
    ''' selection use them.
    ''' </summary>
    Private Sub RegisterMap_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        errWriteButton.SetIconPadding(btnGroupWrite, 2)
        errWriteButton.SetIconPadding(btnWriteRegister, 2)

        ' Add register signm
        AddRegisterToListBox()
        ' Format column header that contain Group Command
        Dim i As Integer
        For i = 0 To 3
            ' Styles only the first four header cells, one per field of a group command row: name,
            ' page, address and value.
            dgvGroupCommand.Columns(i).HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Bold)
            dgvGroupCommand.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        ' Add Group Commands
        AddGroupCommands()

        ' Add register map
        AddRegisterMap()
        RefreshRegisterMap()
        ' select the register page that will be shown
        tbcRegister.SelectedIndex = 0
        ' Selecting the first item raises SelectedIndexChanged on that list, which sets
        ' SelectedRegister and fills the register widget, so a register is selected before the
        ' user does anything.
        lbxRegisterPage(0).SelectedIndex = 0
        ' Owner drawing is switched on only after the tabs exist; from then on
        ' tbcRegister_DrawItem draws every tab caption.
        tbcRegister.DrawMode = TabDrawMode.OwnerDrawFixed

        ' Start the timer
        tmrErrorProvider.Start()
    End Sub
    Private Sub RefreshSelectedRegister()
        Try
            ' The register picked last, which Write writes, even where the list of the page turned
            ' to shows another; none is picked until Load selects the first.
            If SelectedRegister IsNot Nothing Then
                ' The value box is loaded with the field value as it now stands in the page
                ' buffer, and the button text drops the "*" mark because the box now matches the
                ' buffer.
                nudRegisterValue.SetValue(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister))
                btnWriteRegister.Text = "Write"
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Updates only the grid of the current tab, and only while the window is visible. Each cell is
    ''' compared with the buffer: a changed cell gets the new text and a yellow-green background, an
    ''' unchanged one is set back to white, so the highlight marks exactly the words that changed
    ''' since the last refresh.
    ''' </summary>
    Private Sub RefreshRegisterMap()
        ' this function will update the value on the register map
        Try
            If Me.Visible Then
                Dim Page, Address As Integer
                Page = tbcRegister.SelectedIndex
                For col As Integer = 1 To 16
                    For row As Integer = 0 To 15
                        ' Column 0 holds the row labels, so data column col holds address offset
                        ' col - 1: row 3, column 11 gives 3 * 16 + 10 = 58 = 0x3A.
                        Address = row * 16 + (col - 1)
                        ' Values are padded to four hex digits (0x1F becomes "001F") so that the
                        ' text comparison below matches cells written elsewhere in the same
                        ' format.
                        Dim tmpHexString As String = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Page, Address)).PadLeft(4, "0"c)
                        If dgvRegisterMap(Page)(col, row).Value <> tmpHexString Then
                            dgvRegisterMap(Page)(col, row).Value = tmpHexString
                            dgvRegisterMap(Page)(col, row).Style.BackColor = Color.YellowGreen
                        Else
                            dgvRegisterMap(Page)(col, row).Style.BackColor = Color.White
                        End If
                    Next
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Creates one tab and one sorted list box for each page number in Page, then places every
    ''' register name from the register tables into the list of its page. Tab index, list index and
    ''' the Tag of both controls are the position in Page, not the page number itself.
    ''' </summary>
    Private Sub AddRegisterToListBox()
        ' use the hexadecimal number for page. e.g page 10 is 0x0A, page 15 is 0x0F
        Dim Page() As Integer = {&H20, &H21, &H22, &H30, &H31, &H32, &H40, &H50, &H60, &H61, &H62, &H70}
        ' Captions are paired with Page by position, so both arrays must keep the same length and
        ' order.
        Dim PageName() As String = {"20 L0CF", "21  L1CF", "22  GLCF", "30 L0CT", "31 L1CT", "32 GLCT", "40 GLTr", " 50 OTP1", "60 L0ST", "61  L1ST", "62 GLST", "70 PWM"}

        '************************************************
        ' Create tab control for register map
        '************************************************
        Dim i, all_regi_idx As Integer
        Dim reg_name As String
        Dim page_num As Integer
        Dim newTabPage As TabPage
        Dim newListBox As ListBox

        Try
            ' Create tabs, one tab per page and add 1 listbox inside each tab
            For i = 0 To Page.Length - 1
                newTabPage = New TabPage
                newTabPage.Text = PageName(i)
                newTabPage.Tag = i
                newListBox = New ListBox
                newListBox.Size = New System.Drawing.Size(216, 237)
                ' Sorted lists show names alphabetically, so an item's position in a list is not
                ' its row in the register table.
                newListBox.Sorted = True
                newListBox.Tag = i
                newTabPage.Controls.Add(newListBox)
                tbcRegister.Controls.Add(newTabPage)

                tabRegisterPage(i) = newTabPage
                lbxRegisterPage(i) = newListBox

                AddHandler lbxRegisterPage(i).SelectedIndexChanged, AddressOf lbxRegisterPage_SelectedIndexChanged
                ' GotFocus is routed to the selection handler too, so moving into another page's
                ' list makes its selected item the SelectedRegister again even if the selection
                ' itself did not change.
                AddHandler lbxRegisterPage(i).GotFocus, AddressOf lbxRegisterPage_SelectedIndexChanged
                AddHandler lbxRegisterPage(i).DoubleClick, AddressOf lbxRegisterPage_DoubleClick
            Next

            'ADD General Registers
            For all_regi_idx = 0 To SierraBRegisterArray.Length() / 16 - 1 ' there are 16 columns
                reg_name = SierraBRegisterArray(all_regi_idx, 0)
                page_num = CInt(SierraBRegisterArray(all_regi_idx, 1))
                ' Translates the page number into a tab index. A page number missing from Page
                ' gives -1, the indexing below throws, and the Catch shows the exception and stops
                ' adding further names.
                i = Array.IndexOf(Page, page_num)
                lbxRegisterPage(i).Items.Add(reg_name)
            Next

            'ADD Briveria registers
            ' only add Briveria registers if there's a Briveria board is connected
            If (Board.Customer = "BRIVERIA") Or Board.UserLevel = "MOUNTAIN" Then
                For all_regi_idx = 0 To SierraBBriveriaRegisters.Length() / 16 - 1 ' there are 16 columns
                    reg_name = SierraBBriveriaRegisters(all_regi_idx, 0)
                    page_num = CInt(SierraBBriveriaRegisters(all_regi_idx, 1))
                    i = Array.IndexOf(Page, page_num)
                    lbxRegisterPage(i).Items.Add(reg_name)
                Next
            End If
            'ADD Norrano registers
            ' only add Norrano registers if there's a Norrano board is connected
            If (Board.Customer = "NORRANO") Or Board.UserLevel = "MOUNTAIN" Then
                For all_regi_idx = 0 To SierraBNorranoRegisters.Length() / 16 - 1 ' there are 16 columns
                    reg_name = SierraBNorranoRegisters(all_regi_idx, 0)
                    page_num = CInt(SierraBNorranoRegisters(all_regi_idx, 1))
                    i = Array.IndexOf(Page, page_num)
                    lbxRegisterPage(i).Items.Add(reg_name)
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Builds 12 identical grids, one per page, all at the same spot inside tabRegisterMap so they
    ''' lie on top of each other; the tab change handler brings the current page's grid to the
    ''' front. Each grid has a label column plus 16 data columns and 16 rows, covering offsets 0x00
    ''' to 0xFF.
    ''' </summary>
    Private Sub AddRegisterMap()
        Dim i, rows, cols As Integer
        Dim colTemp As DataGridViewTextBoxColumn
        Dim dgvTemp As DataGridView

        For i = 0 To 11
            ' Create datagridview
            dgvTemp = New DataGridView
            dgvTemp.Size = New System.Drawing.Size(718, 346)
            dgvTemp.Location = New System.Drawing.Point(3, 3)
            dgvTemp.RowHeadersVisible = False
            dgvTemp.AllowUserToAddRows = False
            dgvTemp.AllowUserToDeleteRows = False
            dgvTemp.AllowUserToOrderColumns = False
            dgvTemp.AllowUserToResizeColumns = False
            dgvTemp.AllowUserToResizeRows = False
            tabRegisterMap.Controls.Add(dgvTemp)

            'Add GridView to array
            dgvRegisterMap(i) = dgvTemp
            AddHandler dgvRegisterMap(i).CellClick, AddressOf dgvRegisterMap_CellClick

            ' Add column for register page
            colTemp = New DataGridViewTextBoxColumn
            ' The widths and heights are multiplied by Xscale and Yscale so the grid follows the
            ' display scaling used elsewhere in the program.
            colTemp.Width = 42 * Xscale
            colTemp.SortMode = DataGridViewColumnSortMode.NotSortable
            colTemp.Name = "Base16"
            dgvRegisterMap(i).Columns.Add(colTemp)
            colTemp.HeaderText = ""

            ' Add colume for register value
            For cols = 0 To 15
                colTemp = New DataGridViewTextBoxColumn
                colTemp.SortMode = DataGridViewColumnSortMode.NotSortable
                colTemp.Width = 42 * Xscale
                colTemp.Name = "A" + cols.ToString
                dgvRegisterMap(i).Columns.Add(colTemp)
                colTemp.HeaderText = Hex(cols)
                colTemp.HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Bold)
            Next

            ' Add rows
            For rows = 0 To 15
                ' The first cell of each row is its base offset in four hex digits: row 3 shows
                ' Hex(48) = "30", padded to "0030".
                dgvRegisterMap(i).Rows.Add(Hex(rows * 16).PadLeft(4, "0"))
                dgvRegisterMap(i).Rows(rows).Height = 20 * Yscale
            Next

            ' change header style
            dgvRegisterMap(i).Columns(0).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
            dgvRegisterMap(i).Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' center register value
            For rows = 0 To 15
                dgvRegisterMap(i).Rows(rows).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                For cols = 1 To 16
                    ' All data cells start as "0000", so the first RefreshRegisterMap highlights
                    ' every word that is not zero in the buffer.
                    dgvRegisterMap(i)(cols, rows).Value = "0000"
                Next
            Next
        Next


    End Sub

    ''' <summary>
    ''' Draws each tab caption centered in its tab rectangle: the selected tab in bold blue, the
    ''' others in regular black. A new font and brush are created on every draw and disposed at the
    ''' end.
    ''' </summary>
    Private Sub tbcRegister_DrawItem(sender As Object, e As DrawItemEventArgs) Handles tbcRegister.DrawItem
        ' This code to change Register Page font
        Dim tc As TabControl = DirectCast(sender, TabControl)
        Dim g As Graphics = e.Graphics
        Dim f As Font = tc.Font
        Dim b As New SolidBrush(Color.Black)
        Dim r As RectangleF = tc.GetTabRect(e.Index)
        If tc.SelectedIndex = e.Index Then
            f = New Font(f, FontStyle.Bold)
            b.Dispose()
            b = New SolidBrush(Color.Blue)
        Else
            f = New Font(f, FontStyle.Regular)
        End If
        Dim sf As New StringFormat()
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        g.DrawString(tc.TabPages(e.Index).Text, f, b, r, sf)
        sf.Dispose()
        b.Dispose()
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Brings the new page's grid to the front and refills it straight from the page buffer with
    ''' every background set to white, so switching tabs never shows change highlights.
    ''' </summary>
    Private Sub tbcRegister_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tbcRegister.SelectedIndexChanged
        Dim Page, Address As Integer
        Address = 0
        Page = tbcRegister.SelectedIndex
        ' Mono raises this while the tabs are added, before the grids exist.
        If dgvRegisterMap(Page) Is Nothing Then Exit Sub
        dgvRegisterMap(Page).BringToFront()

        For col As Integer = 1 To 16
            For row As Integer = 0 To 15
                Address = row * 16 + (col - 1)
                dgvRegisterMap(Page)(col, row).Value = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(Page, Address)
                dgvRegisterMap(Page)(col, row).Style.BackColor = Color.White
            Next
        Next
    End Sub

    ''' <summary>
    ''' Clicking a data cell copies its offset and current text into the word address and word data
    ''' boxes for the word read and write buttons. Row -1 is the column header and column 0 holds
    ''' the row labels, so clicks there are ignored.
    ''' </summary>
    Private Sub dgvRegisterMap_CellClick(sender As Object, e As DataGridViewCellEventArgs)
        Dim Page, row, col As Integer
        Page = tbcRegister.SelectedIndex
        row = e.RowIndex
        col = e.ColumnIndex

        If row <> -1 And col <> 0 Then

            ' If I click on any of the register, update the hexAddress & hexData, so I can 
            ' program register easily

            txtWordAddress.Text = Hex(row * 16 + (col - 1)).PadLeft(4, "0"c)
            ' Row 2, column 5 gives the offset 2 * 16 + 4 = 36, which is shown as "0024".
            txtWordData.Text = dgvRegisterMap(Page)(col, row).Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' Looks up the clicked name in the register dictionary, makes it the SelectedRegister and
    ''' fills the widget: address and bit range, value limit, current value, description and decoded
    ''' text. Exceptions, such as a name missing from the dictionary, are swallowed and leave the
    ''' widget as it was.
    ''' </summary>
    Private Sub lbxRegisterPage_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' Show the selected register in Regisger Widget


        Dim lbx As ListBox = DirectCast(sender, ListBox)
        Dim Page As Integer = lbx.Tag
        Try
            If lbx.SelectedItem <> "" Then
                Dim reg As RegisterClass = SierraBRegisterDictionary(lbx.SelectedItem.ToString)
                SelectedRegister = reg

                ' Shows the address and bit range as [msb:lsb]: a field at Start 4 with Length 3
                ' gives "[6:4]".
                lblRegisterAddress.Text = "x" + Hex(reg.Address).PadLeft(2, "0") + " [" + (reg.Start + reg.Length - 1).ToString + ":" + reg.Start.ToString + "]"
                ' The maximum is set before the value so the buffer value fits the box: a 3-bit
                ' field allows 2 ^ 3 - 1 = 7.
                nudRegisterValue.Maximum = 2 ^ reg.Length - 1
                nudRegisterValue.SetValue(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
                txtDescription.Text = reg.Description
                lblRegisterDecoded.Text = SierraBRegisterDecoder(reg, CInt(nudRegisterValue.Value))
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Appends the register selected in the current tab's list to the group command grid, with the
    ''' page and address as two-digit hex and the value from the buffer as unpadded hex, then
    ''' renumbers the rows.
    ''' </summary>
    Private Sub lbxRegisterPage_DoubleClick(sender As Object, e As EventArgs)

        ' Add selected register to Group Command
        Dim lbx As ListBox = DirectCast(sender, ListBox)
        Dim newRowIndx As Integer = dgvGroupCommand.Rows.Add
        Dim newRow As DataGridViewRow = dgvGroupCommand.Rows(newRowIndx)
        Dim reg As RegisterClass

        Dim Page As Integer = tbcRegister.SelectedIndex
        ' Reads the selection of the list on the current tab, not the sender, so it relies on the
        ' double-clicked list being on the visible tab.
        reg = SierraBRegisterDictionary(lbxRegisterPage(Page).SelectedItem.ToString)

        newRow.Cells(0).Value = reg.Register
        newRow.Cells(1).Value = Hex(reg.Page).PadLeft(2, "0")
        newRow.Cells(2).Value = Hex(reg.Address).PadLeft(2, "0")
        newRow.Cells(3).Value = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
        dgvGroupCommand.Rows(newRowIndx).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        AddRowNumbers()
    End Sub

    Private Sub dgvGroupCommand_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvGroupCommand.CellClick
        ' Select a register, then display its description

        Dim row As Integer = e.RowIndex
        If row <> -1 Then
            ' Column 0 of a group command row holds the register name, which is the dictionary key
            ' used to find the description.
            Dim reg As RegisterClass = SierraBRegisterDictionary(dgvGroupCommand(0, row).Value.ToString)
            txtGroupDesription.Text = reg.Description
        End If
    End Sub


    ''' <summary>
    ''' Clears the placeholder text and sets the text color to black on the first click only; later
    ''' clicks keep what was typed.
    ''' </summary>
    Private Sub txtKeyWord_MouseClick(sender As Object, e As MouseEventArgs) Handles txtKeyWord.MouseClick
        If firstmouseclick Then
            txtKeyWord.ForeColor = Color.Black
            txtKeyWord.Text = ""
        End If
        firstmouseclick = False
    End Sub

    ''' <summary>
    ''' Rebuilds the results on every keystroke from the same tables, and with the same conditions,
    ''' as AddRegisterToListBox. An empty keyword matches every name, because every string contains
    ''' the empty string.
    ''' </summary>
    Private Sub txtKeyWord_TextChanged(sender As Object, e As EventArgs) Handles txtKeyWord.TextChanged

        lbxSearchResult.Items.Clear()

        ' search regsiter based on keyword
        Dim regName As String
        Dim i As Integer

        'Search General Register
        For i = 0 To SierraBRegisterArray.GetUpperBound(0)
            regName = SierraBRegisterArray(i, 0)
            ' The keyword is lowered before the case-sensitive Contains check, so an uppercase
            ' letter in a register name never matches typed text.
            If regName.Contains(txtKeyWord.Text.ToLower) Then
                lbxSearchResult.Items.Add(regName)
            End If
        Next
        'Search Briveria register
        If (Board.Customer = "BRIVERIA") Or Board.UserLevel = "MOUNTAIN" Then
            For i = 0 To SierraBBriveriaRegisters.GetUpperBound(0)
                regName = SierraBBriveriaRegisters(i, 0)
                If regName.Contains(txtKeyWord.Text.ToLower) Then
                    lbxSearchResult.Items.Add(regName)
                End If
            Next
        End If
        'Search Norrano Register
        If (Board.Customer = "NORRANO") Or Board.UserLevel = "MOUNTAIN" Then
            For i = 0 To SierraBNorranoRegisters.GetUpperBound(0)
                regName = SierraBNorranoRegisters(i, 0)
                If regName.Contains(txtKeyWord.Text.ToLower) Then
                    lbxSearchResult.Items.Add(regName)
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Jumps to the register picked in the search results: changes to its page's tab, selects the
    ''' same name in that page's list, which raises the selection handler and fills the widget, then
    ''' scrolls the list so the item is at the top.
    ''' </summary>
    Private Sub lbxSearchResult_Click(sender As Object, e As EventArgs) Handles lbxSearchResult.Click
        ' Show the selected register to fill out the Register Widget
        If (lbxSearchResult.SelectedItem <> "") Then

            Dim reg As RegisterClass = SierraBRegisterDictionary(lbxSearchResult.SelectedItem.ToString)
            Dim Page As Integer = PageToIndex(reg.Page)
            tbcRegister.SelectedIndex = Page
            lbxRegisterPage(Page).SelectedItem = lbxSearchResult.SelectedItem()
            lbxRegisterPage(Page).TopIndex = lbxRegisterPage(Page).SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' Does the same as a click on a search result, but first asks for a selection when none is
    ''' made.
    ''' </summary>
    Private Sub btnGoToRegister_Click(sender As Object, e As EventArgs)
        If lbxSearchResult.SelectedItems.Count > 0 Then
            Dim reg As RegisterClass = SierraBRegisterDictionary(lbxSearchResult.SelectedItem.ToString)
            Dim Page As Integer = PageToIndex(reg.Page)
            tbcRegister.SelectedIndex = Page
            lbxRegisterPage(Page).SelectedItem = lbxSearchResult.SelectedItem
            lbxRegisterPage(Page).TopIndex = lbxRegisterPage(Page).SelectedIndex
        Else
            MsgBox("Please select a register first.")
        End If
    End Sub

    ''' <summary>
    ''' Appends the search result to the group command grid in the same four-field format as a
    ''' double-click in a page list, then renumbers the rows.
    ''' </summary>
    Private Sub lbxSearchResult_DoubleClick(sender As Object, e As EventArgs) Handles lbxSearchResult.DoubleClick
        ' Add selected register to Group Command
        If Not (lbxSearchResult.SelectedItem = Nothing) Then
            Dim newRowIndx As Integer = dgvGroupCommand.Rows.Add
            Dim newRow As DataGridViewRow = dgvGroupCommand.Rows(newRowIndx)
            Dim reg As RegisterClass = SierraBRegisterDictionary(lbxSearchResult.SelectedItem.ToString)

            newRow.Cells(0).Value = reg.Register
            newRow.Cells(1).Value = Hex(reg.Page).PadLeft(2, "0")
            newRow.Cells(2).Value = Hex(reg.Address).PadLeft(2, "0")
            newRow.Cells(3).Value = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
            dgvGroupCommand.Rows(newRowIndx).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            AddRowNumbers()
        End If
    End Sub

    ''' <summary>
    ''' Maps a page number to its tab index by position in the same ordered table that
    ''' AddRegisterToListBox uses, so the two tables must stay in step: &amp;H31 gives 4, and a page
    ''' not in the table gives -1.
    ''' </summary>
    Private Function PageToIndex(ByVal page As Byte) As Integer
        ' use the hexadecimal number for page. e.g page 10 is 0x0A, page 15 is 0x0F
        Dim Pages() As Byte = {&H20, &H21, &H22, &H30, &H31, &H32, &H40, &H50, &H60, &H61, &H62, &H70}
        Return Array.IndexOf(Pages, page)
    End Function
    ' ************************************
    ' REGISTER MAP COMMAND
    ' ************************************
    Private Sub nudRegisterValue_ValueChanged(sender As Object, e As EventArgs) Handles nudRegisterValue.ValueChanged
        ' Decodes the field value whenever it changes, whether the user edited it or a refresh set
        ' it. The "*" mark shows that the box may differ from what was last written; refreshes and
        ' writes set the text back to "Write".
        lblRegisterDecoded.Text = SierraBRegisterDecoder(SelectedRegister, CInt(nudRegisterValue.Value))
        btnWriteRegister.Text = "Write*"
    End Sub
    ''' <summary>
    ''' Reads the SelectedRegister from the device into the buffer and, on success, refreshes the
    ''' widget and the grid. A return code of 0 means success, -1 a USB problem and anything else a
    ''' bus interruption.
    ''' </summary>
    Private Sub btnReadRegister_Click(sender As Object, e As EventArgs) Handles btnReadRegister.Click
        Dim tmp As Integer

        If SelectedRegister Is Nothing Then
            MsgBox("Please select a register first.")
        End If
        ' An orange status strip marks a read in progress. A click that finds it orange does
        ' nothing, and the color is set back to white once the read has finished or failed.
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            Try
                tmp = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
                If tmp = 0 Then
                    nudRegisterValue.SetValue(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister))
                    lblRegisterDecoded.Text = SierraBRegisterDecoder(SelectedRegister, CInt(nudRegisterValue.Value))
                    RefreshRegisterMap()
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf tmp = -1 Then ' this error happens when the usb cable is disconnected
                    tssMessage.Text = "Check USB cable connections."
                    tssMessage.ForeColor = Color.Red
                Else  ' this error happens when there is interruption in the middle of I2C communication. For example, the Set Address bit is also set at the same typical register interface block
                    tssMessage.Text = "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI."
                    tssMessage.ForeColor = Color.Red
                End If
            Catch ex As Exception
                tssMessage.Text = ex.Message
                tssMessage.ForeColor = Color.Red
            End Try

            tssMessage.BackColor = Color.White

            ' Reset all Error Provider
            errWriteButton.SetError(btnWriteRegister, "")
            errWriteButton.SetError(btnWordWrite, "")
        End If
    End Sub

    ''' <summary>
    ''' Puts the value from the box into the buffer field, writes that register to the device and
    ''' reads it back only if the write succeeded. The error icon therefore reflects the first
    ''' operation that failed, and other windows are notified either way.
    ''' </summary>
    Private Sub btnWriteRegister_Click(sender As Object, e As EventArgs) Handles btnWriteRegister.Click
        ' We will first write the new register value, then read back the register to make sure it is right

        Dim tmp As Integer
        If SelectedRegister Is Nothing Then
            MsgBox("Please select a register first.")
            Exit Sub
        End If

        ' Update register value in PageBuffer
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister, CInt(nudRegisterValue.Value))

        ' Write new value back to the device
        tmp = WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
        If tmp = 0 Then
            tmp = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
        End If

        If tmp = 0 Then
            errWriteButton.SetError(btnWriteRegister, "")
        ElseIf tmp = -1 Then
            errWriteButton.SetError(btnWriteRegister, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWriteRegister, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
        btnWriteRegister.Text = "Write"
        frmMain.NotifyPropertyChanged("SierraB")
    End Sub


#Region "Group Commands"
    ''' <summary>
    ''' Parses each row's hex value ("1F" becomes "&amp;H1F", which is 31), puts every value into
    ''' the buffer first, and then writes all of the rows' registers in one list write. A row whose
    ''' name is not in the dictionary or whose value is not hex throws before anything is written.
    ''' </summary>
    Private Sub btnGroupWrite_Click(sender As Object, e As EventArgs) Handles btnGroupWrite.Click
        Dim newRegister As RegisterClass
        Dim newValue As Integer
        Dim regClassList As New List(Of RegisterClass)
        For i As Integer = 0 To dgvGroupCommand.RowCount - 1
            newRegister = SierraBRegisterDictionary(dgvGroupCommand.Rows(i).Cells(0).Value)
            newValue = CInt("&H" & dgvGroupCommand.Rows(i).Cells(3).Value)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, newRegister, newValue)
            regClassList.Add(newRegister)
        Next

        Dim tmp As Integer = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, regClassList)
        If tmp = 0 Then
            errWriteButton.SetError(btnGroupWrite, "")
        ElseIf tmp = -1 Then
            errWriteButton.SetError(btnGroupWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnGroupWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
        frmMain.NotifyPropertyChanged("SierraB")
    End Sub
    ''' <summary>
    ''' Reads all of the rows' registers in one list call. Only on success are the new values taken
    ''' from the buffer and written back into column 3 as unpadded hex; on failure the grid keeps
    ''' its old values.
    ''' </summary>
    Private Sub btnGroupRead_Click(sender As Object, e As EventArgs) Handles btnGroupRead.Click
        Dim newRegister As RegisterClass
        Dim newValue As Integer
        Dim regClassList As New List(Of RegisterClass)
        For i As Integer = 0 To dgvGroupCommand.RowCount - 1
            newRegister = SierraBRegisterDictionary(dgvGroupCommand.Rows(i).Cells(0).Value)
            regClassList.Add(newRegister)
        Next
        Dim tmp As Integer = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, regClassList)
        If tmp = 0 Then
            For i As Integer = 0 To dgvGroupCommand.RowCount - 1
                newRegister = SierraBRegisterDictionary(dgvGroupCommand.Rows(i).Cells(0).Value)
                newValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, newRegister)
                dgvGroupCommand.Rows(i).Cells(3).Value = Hex(newValue)
            Next
            tssMessage.Text = "Ready"
            tssMessage.ForeColor = Color.Black
        ElseIf tmp = -1 Then
            tssMessage.Text = "Check USB cable connections."
            tssMessage.ForeColor = Color.Red
        Else
            tssMessage.Text = "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI."
            tssMessage.ForeColor = Color.Red
        End If
    End Sub

#End Region

#Region "Register Map Command"

    ''' <summary>
    ''' Reads one raw word at the typed offset, within the page of the current tab, and updates that
    ''' one grid cell with the same highlight rule as RefreshRegisterMap. It uses the same orange
    ''' busy marker and return codes as the register read.
    ''' </summary>
    Private Sub btnWordRead_Click(sender As Object, e As EventArgs) Handles btnWordRead.Click
        Dim tmp As Integer
        Dim Page As Integer = tbcRegister.SelectedIndex
        ' The field is left-padded to four characters; characters 2 and 3 give the register address
        ' within the page of the current tab. Row and column follow from it: 0x3A is row 3, column 11.
        Dim Addr As Integer
        Try
            Addr = CInt("&H" & txtWordAddress.Text.PadLeft(4, "0").Substring(2, 2))
        Catch ex As Exception
            tssMessage.Text = ex.Message
            tssMessage.ForeColor = Color.Red
            Exit Sub
        End Try

        ' Get position on the register map
        Dim row As Integer = Addr \ 16
        Dim col As Integer = (Addr Mod 16) + 1


        If SelectedRegister Is Nothing Then
            MsgBox("Please select a register first.")
        End If
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            Try
                tmp = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, Page, Addr)
                If tmp = 0 Then
                    ' Padded to four digits so that the comparison with the grid text below uses
                    ' the format written by RefreshRegisterMap.
                    txtWordData.Text = Int2Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Page, Addr)).PadLeft(4, "0"c)


                    ' udpdate the word on however register map
                    If dgvRegisterMap(Page)(col, row).Value <> txtWordData.Text Then
                        dgvRegisterMap(Page)(col, row).Value = txtWordData.Text
                        dgvRegisterMap(Page)(col, row).Style.BackColor = Color.YellowGreen
                    Else
                        dgvRegisterMap(Page)(col, row).Style.BackColor = Color.White
                    End If
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf tmp = -1 Then ' this error happens when the usb cable is disconnected
                    tssMessage.Text = "Check USB cable connections."
                    tssMessage.ForeColor = Color.Red
                Else  ' this error happens when there is interruption in the middle of I2C communication. For example, the Set Address bit is also set at the same typical register interface block
                    tssMessage.Text = "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI."
                    tssMessage.ForeColor = Color.Red
                End If
            Catch ex As Exception
                tssMessage.Text = ex.Message
                tssMessage.ForeColor = Color.Red
            End Try

            tssMessage.BackColor = Color.White

            ' Reset all Error Provider
            errWriteButton.SetError(btnWriteRegister, "")
            errWriteButton.SetError(btnWordWrite, "")
        End If
    End Sub

    ''' <summary>
    ''' Writes one raw word: the typed data goes into the buffer at the typed offset of the current
    ''' page, is written to the device and then read back. On success the matching grid cell is
    ''' updated and highlighted if its text changed.
    ''' </summary>
    Private Sub btnWordWrite_Click(sender As Object, e As EventArgs) Handles btnWordWrite.Click
        Dim tmp As Integer
        Dim Page As Integer = tbcRegister.SelectedIndex
        Dim Addr As Integer
        Dim Data As Integer
        Try
            Addr = CInt("&H" & txtWordAddress.Text.PadLeft(4, "0").Substring(2, 2))
            ' Data is parsed as hex, so "1f" and "001F" both give 31; text that is not hex stops
            ' the write before the buffer is touched.
            Data = CInt("&H" & txtWordData.Text)
        Catch ex As Exception
            MsgBox("Please enter hex values for the address and data.")
            Exit Sub
        End Try
        ' Get position on the register map
        Dim row As Integer = Addr \ 16
        Dim col As Integer = (Addr Mod 16) + 1

        ' The typed text is shown in uppercase, four-digit form, so "1f" becomes "001F" and
        ' compares equal to the grid text, which Hex produces in uppercase.
        txtWordData.Text = (txtWordData.Text).ToUpper.PadLeft(4, "0"c)
        txtWordAddress.Text = (txtWordAddress.Text).ToUpper.PadLeft(4, "0"c)

        ' Update register value in PageBuffer
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Page, Addr, Data)

        ' Write new value back to the device
        tmp = WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, Page, Addr)
        If tmp = 0 Then
            tmp = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, Page, Addr)
        End If

        If tmp = 0 Then
            errWriteButton.SetError(btnWordWrite, "")
            ' udpdate the word on however register map
            If dgvRegisterMap(Page)(col, row).Value <> txtWordData.Text Then
                dgvRegisterMap(Page)(col, row).Value = txtWordData.Text
                dgvRegisterMap(Page)(col, row).Style.BackColor = Color.YellowGreen
            Else
                dgvRegisterMap(Page)(col, row).Style.BackColor = Color.White
            End If

        ElseIf tmp = -1 Then
            errWriteButton.SetError(btnWordWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWordWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
        frmMain.NotifyPropertyChanged("SierraB")

        btnWriteRegister.Text = "Write"
    End Sub

#End Region

#Region "Validating, Inserting, Moving, Deleting, Saving, Loading GroupCommand"


    ''' <summary>
    ''' Checks only edits to the column headed "Value" and only against the field width of the row's
    ''' register: a 4-bit field allows 0 to 2 ^ 4 - 1 = 15. Cancelling keeps the cell in edit mode
    ''' with the row's error text shown until a valid value is entered.
    ''' </summary>
    Private Sub dgvGroupCommand_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs)
        Dim headerText As String = dgvGroupCommand.Columns(e.ColumnIndex).HeaderText
        Dim row As Integer = dgvGroupCommand.CurrentCell.RowIndex
        Dim col As Integer = dgvGroupCommand.CurrentCell.ColumnIndex

        Dim reg As RegisterClass = SierraBRegisterDictionary(dgvGroupCommand.Rows(row).Cells(0).Value)
        Dim MaxValue As Integer = 2 ^ reg.Length - 1
        ' Check value of the Value column
        If headerText.Equals("Value") Then
            If String.IsNullOrEmpty(e.FormattedValue.ToString()) Then
                dgvGroupCommand.Rows(e.RowIndex).ErrorText = "Value must not be empty"
                e.Cancel = True
            ElseIf CInt(e.FormattedValue) > MaxValue Or CInt(e.FormattedValue) < 0 Then
                dgvGroupCommand.Rows(e.RowIndex).ErrorText = "Value must be >= 0 " + " and < " + MaxValue.ToString
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the row error text once an edit is accepted, so a message from a rejected attempt
    ''' does not stay after a valid entry.
    ''' </summary>
    Private Sub dgvGroupCommand_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs)
        dgvGroupCommand.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub

    ''' <summary>
    ''' Writes 1-based numbers into the row headers in the current row order, and must be called
    ''' again after any add, move, delete or load.
    ''' </summary>
    Private Sub AddRowNumbers()
        ' Add row number in Group Command
        Dim rowNumber As Integer

        For Each ROW As DataGridViewRow In dgvGroupCommand.Rows
            dgvGroupCommand.Rows(rowNumber).HeaderCell.Value = (rowNumber + 1).ToString
            rowNumber += 1
        Next
    End Sub
    Private Sub btnGroupCmdMoveUp_Click(sender As Object, e As EventArgs) Handles btnGroupCmdMoveUp.Click
        ' Move row up
        If dgvGroupCommand.CurrentCell IsNot Nothing AndAlso dgvGroupCommand.CurrentCell.RowIndex <> 0 Then
            MoveRow(-1)
            AddRowNumbers()
        End If
    End Sub

    Private Sub btnGroupCmdMoveDown_Click(sender As Object, e As EventArgs) Handles btnGroupCmdMoveDown.Click
        ' Move row down
        If dgvGroupCommand.CurrentCell IsNot Nothing AndAlso dgvGroupCommand.CurrentCell.RowIndex <> dgvGroupCommand.RowCount - 1 Then
            MoveRow(+1)
            AddRowNumbers()
        End If
    End Sub

    ''' <summary>
    ''' Removes the current row and inserts it again one place up or down; the index is taken before
    ''' removal, so the same number plus i is the target slot. The callers already stop moves past
    ''' either end. Putting the current cell back in the same column of the moved row lets repeated
    ''' clicks keep moving the same row. Exceptions are swallowed.
    ''' </summary>
    Private Sub MoveRow(ByVal i As Integer)
        ' i = - 1 move the selected row up
        ' i = + 1 move the selected row down
        Try
            If dgvGroupCommand.SelectedCells.Count > 0 Then

                Dim SelectedRowIndex As Integer = dgvGroupCommand.CurrentCell.RowIndex
                Dim SelectedColumnIndex As Integer = dgvGroupCommand.CurrentCell.ColumnIndex

                Dim SelectedRow As DataGridViewRow = dgvGroupCommand.CurrentRow
                dgvGroupCommand.Rows.Remove(SelectedRow)
                dgvGroupCommand.Rows.Insert(SelectedRowIndex + i, SelectedRow)

                dgvGroupCommand.CurrentCell = dgvGroupCommand(SelectedColumnIndex, SelectedRowIndex + i)
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnGroupDeleteSingleCommand_Click(sender As Object, e As EventArgs) Handles btnGroupDeleteSingleCommand.Click
        ' Delete single row from Group Command List

        If dgvGroupCommand.SelectedRows.Count > 0 Then
            dgvGroupCommand.Rows.Remove(dgvGroupCommand.SelectedRows(0))
            AddRowNumbers()
        Else
            MessageBox.Show("Select a row number first.")
        End If

    End Sub

    Private Sub btnGroupDeleteAllCommands_Click(sender As Object, e As EventArgs) Handles btnGroupDeleteAllCommands.Click
        ' Delete all rows from Group Command List
        If dgvGroupCommand.Rows.Count > 0 Then
            If MessageBox.Show(text:="Do you want to delete all items?",
                               caption:="Confirm", buttons:=MessageBoxButtons.YesNo) = DialogResult.Yes Then
                dgvGroupCommand.Rows.Clear()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Saves the grid as one line per row with four comma-separated fields: name, page, address and
    ''' value. The dialog starts in the "Group Commands" folder under the startup path, which is
    ''' created if missing, and the saved name is added to the command list once only.
    ''' </summary>
    Private Sub btnGroupSave_Click(sender As Object, e As EventArgs) Handles btnGroupSave.Click
        ' System command that will save register address & register value in group command list

        Dim SaveFileDialog1 As New SaveFileDialog()
        If dgvGroupCommand.Rows.Count = 0 Then
            MsgBox("There are no group register to save.")
            Exit Sub
        End If
        ' Create Folder "Group Commands" and save to that folder
        Dim folderPath As String
        folderPath = Application.StartupPath + "\" + "Group Commands"
        If Not IO.Directory.Exists(folderPath) Then
            ' if it doesn't exist, create
            IO.Directory.CreateDirectory(folderPath)
        End If
        SaveFileDialog1.InitialDirectory = folderPath
        SaveFileDialog1.DefaultExt = "cmd"
        SaveFileDialog1.Filter = "group register files (*.cmd)|*.cmd|All files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.OverwritePrompt = True
        SaveFileDialog1.Title = "Save File"

        ' Save Group to file if "OK" is clicked in SaveFileDialog1
        Dim fileText As String
        Dim sw As IO.StreamWriter
        Dim rowIndex As Integer
        Dim cellIndex As Integer
        Dim ListText As String
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            sw = New IO.StreamWriter(SaveFileDialog1.FileName)
            For rowIndex = 0 To dgvGroupCommand.RowCount - 1
                fileText = ""
                For cellIndex = 0 To 3
                    ' Convert.ToString turns an empty cell into an empty string, so every line
                    ' always has exactly four fields.
                    fileText += Convert.ToString(dgvGroupCommand.Rows(rowIndex).Cells(cellIndex).Value) + ","
                Next
                ' cut off last ",", then write that line to file
                fileText = fileText.Substring(0, fileText.LastIndexOf(","))
                sw.WriteLine(fileText)
            Next
            sw.Close()

            ' Add GroupCommand's filename to listbox
            ListText = IO.Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
            If Not lbxGroupCommand.Items.Contains(ListText) Then
                lbxGroupCommand.Items.Add(ListText)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Replaces the grid with the rows from a chosen file. Reading stops at the end of the file or
    ''' at the first blank line, because in Visual Basic a string that is Nothing compares equal to
    ''' "". A line that cannot be split shows the error, keeps the rows read so far, and the reader
    ''' is always closed.
    ''' </summary>
    Private Sub btnGroupLoad_Click(sender As Object, e As EventArgs) Handles btnGroupLoad.Click
        ' This function will load a group register from cmd file into dgvGroupCommnad
        Dim OpenFileDialog1 As New OpenFileDialog()
        Dim fileText As String
        Dim sr As IO.StreamReader
        Dim rowIndex As Integer
        Dim folderPath As String

        folderPath = Application.StartupPath + "\" + "Group Commands"
        If IO.Directory.Exists(folderPath) Then
            ' if the folder exists, load file from that folderPath
            OpenFileDialog1.InitialDirectory = folderPath
        Else
            OpenFileDialog1.InitialDirectory = Application.StartupPath
        End If
        OpenFileDialog1.DefaultExt = "cmd"
        OpenFileDialog1.Filter = "group register files (*.cmd)|*.cmd|All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.Title = "Open File"

        ' Load Group from file if "OK" is clicked in OpenFileDialog1
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            dgvGroupCommand.Rows.Clear()
            sr = New IO.StreamReader(OpenFileDialog1.FileName)
            Try
                fileText = sr.ReadLine
                While fileText <> ""

                    rowIndex = dgvGroupCommand.Rows.Add
                    With dgvGroupCommand.Rows(rowIndex)
                        ' Splits on the first three commas: name, page and address are taken in
                        ' turn, and the value is everything after the third comma.
                        .Cells(0).Value = fileText.Substring(0, fileText.IndexOf(","))
                        fileText = fileText.Substring(fileText.IndexOf(",") + 1)
                        .Cells(1).Value = fileText.Substring(0, fileText.IndexOf(","))
                        fileText = fileText.Substring(fileText.IndexOf(",") + 1)
                        .Cells(2).Value = fileText.Substring(0, fileText.IndexOf(","))
                        .Cells(3).Value = fileText.Substring(fileText.IndexOf(",") + 1)
                        dgvGroupCommand.Rows(rowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End With

                    fileText = sr.ReadLine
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
    ''' Fills the command list at load time with the names, without extension, of the files in the
    ''' "Group Commands" folder. The extension check is case-sensitive, so only ".cmd" files are
    ''' listed.
    ''' </summary>
    Private Sub AddGroupCommands()
        ' Load all lis
        Dim loadCmdPath As String                   ' Full path where all group commands are stored
        Dim di As System.IO.DirectoryInfo       ' Hold the directory that holds all group commands
        Dim fi As System.IO.FileInfo            ' hold the command file
        Dim cmdName As String                   ' hold command name

        loadCmdPath = Application.StartupPath + "\" + "Group Commands"
        If IO.Directory.Exists(loadCmdPath) Then
            ' Add all .cmd into listbox lbxGroupCommand
            di = New IO.DirectoryInfo(loadCmdPath)
            For Each fi In di.GetFiles
                If fi.Extension = ".cmd" Then
                    ' Get the file name, without filename extension
                    cmdName = IO.Path.GetFileNameWithoutExtension(fi.Name)
                    lbxGroupCommand.Items.Add(cmdName)
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Opens the context menu at the mouse position on right-click, and only when a command name is
    ''' selected.
    ''' </summary>
    Private Sub lbxGroupCommand_MouseDown(sender As Object, e As MouseEventArgs) Handles lbxGroupCommand.MouseDown
        ' Show the commands' ContextMenuStrip when right-click the mouse
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Show ContextMenuStrip when right-click mouse
            If lbxGroupCommand.SelectedItems.Count > 0 Then
                cmsGroupCommand.Show(lbxGroupCommand, New Point(e.X, e.Y))
            Else
                MsgBox("Please select a command first.")
            End If
        End If
    End Sub

    ''' <summary>
    ''' The Delete key removes only the name from the list; the file stays on disk and returns the
    ''' next time the window loads. The context menu's delete command removes the file as well.
    ''' </summary>
    Private Sub lbxGroupCommand_KeyDown(sender As Object, e As KeyEventArgs) Handles lbxGroupCommand.KeyDown
        If e.KeyCode = Keys.Delete Then
            If lbxGroupCommand.SelectedItem <> Nothing Then
                lbxGroupCommand.Items.RemoveAt(lbxGroupCommand.SelectedIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the command's file from the "Group Commands" folder and then removes its name from
    ''' the list, after an OK/Cancel confirmation.
    ''' </summary>
    Private Sub tsmDeleteCommand_Click(sender As Object, e As EventArgs) Handles tsmDeleteCommand.Click
        ' delete command file from the folder and remove from the listbox
        If lbxGroupCommand.SelectedItems.Count = 0 Then
            MsgBox("Please select a command first.")
            Exit Sub
        End If
        If MessageBox.Show(text:="Delete command : " + lbxGroupCommand.SelectedItem.ToString,
                           caption:="", buttons:=MessageBoxButtons.OKCancel) = DialogResult.Cancel Then
            Exit Sub
        End If

        Dim cmdPath As String = Application.StartupPath + "\" + "Group Commands" + "\" + lbxGroupCommand.SelectedItem.ToString + ".cmd"
        IO.File.Delete(cmdPath)
        lbxGroupCommand.Items.Remove(lbxGroupCommand.SelectedItem)
    End Sub

    ''' <summary>
    ''' Renames a saved command through a dialog. The new name is accepted only if it passes
    ''' FilenameIsOK and contains none of the listed characters, and the list item is updated only
    ''' after the file rename succeeds, so list and folder keep the same name.
    ''' </summary>
    Private Sub tsmEditName_Click(sender As Object, e As EventArgs) Handles tsmEditName.Click
        ' Show a dialog so users can change the Group Command name
        If lbxGroupCommand.SelectedItems.Count = 0 Then
            MsgBox("Please select a command first.")
            Exit Sub
        End If
        Dim cmdFolder As String = Application.StartupPath + "\" + "Group Commands"
        Dim newPath As String           ' New path after the command name is changed
        Dim cmdPath As String = cmdFolder + "\" + lbxGroupCommand.SelectedItem.ToString + ".cmd"

        Dim InputForm As New EditItemForm(lbxGroupCommand.SelectedItem.ToString)

        If InputForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Change file name and the highlight text in the listbox
            If FilenameIsOK(cmdFolder + "\" + InputForm.newText + ".cmd") AndAlso InputForm.newText.IndexOfAny("\/:*?""<>|".ToCharArray) < 0 Then
                newPath = cmdFolder + "\" + InputForm.newText + ".cmd"
                Try
                    ' The Visual Basic Rename function moves the file to the new path and throws
                    ' if that name already exists or the source is missing; the Catch shows the
                    ' message.
                    Rename(cmdPath, newPath)
                    lbxGroupCommand.Items(lbxGroupCommand.SelectedIndex) = InputForm.newText
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            Else
                MsgBox("The filename cannot contain \ / : * ? "" < > | ")
            End If
        End If
    End Sub

    Private Sub lbxGroupCommand_DoubleClick(sender As Object, e As EventArgs) Handles lbxGroupCommand.DoubleClick
        LoadGroupCommand()
    End Sub

    Private Sub tsmLoadCommand_Click(sender As Object, e As EventArgs) Handles tsmLoadCommand.Click
        LoadGroupCommand()
    End Sub

    ''' <summary>
    ''' Loads the selected command's file from the "Group Commands" folder into the grid, using the
    ''' same line format and stop rule as btnGroupLoad_Click, and then shows the first row's
    ''' description. If the file is missing, the grid keeps its rows.
    ''' </summary>
    Private Sub LoadGroupCommand()

        ' Load the command from file into dgvGroupCommand
        If lbxGroupCommand.SelectedItem Is Nothing Then
            Exit Sub
        End If
        Dim cmdFolder As String = Application.StartupPath + "\" + "Group Commands"
        Dim cmdFile As String = cmdFolder + "\" + lbxGroupCommand.SelectedItem.ToString + ".cmd"
        Dim LineText As String
        Dim sr As IO.StreamReader
        Dim rowIndex As Integer
        Dim reg As RegisterClass

        If IO.File.Exists(cmdFile) Then
            dgvGroupCommand.Rows.Clear()
            sr = New IO.StreamReader(cmdFile)
            Try
                LineText = sr.ReadLine
                While LineText <> ""

                    rowIndex = dgvGroupCommand.Rows.Add
                    With dgvGroupCommand.Rows(rowIndex)
                        .Cells(0).Value = LineText.Substring(0, LineText.IndexOf(","))
                        LineText = LineText.Substring(LineText.IndexOf(",") + 1)
                        .Cells(1).Value = LineText.Substring(0, LineText.IndexOf(","))
                        LineText = LineText.Substring(LineText.IndexOf(",") + 1)
                        .Cells(2).Value = LineText.Substring(0, LineText.IndexOf(","))
                        .Cells(3).Value = LineText.Substring(LineText.IndexOf(",") + 1)
                        dgvGroupCommand.Rows(rowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End With

                    LineText = sr.ReadLine
                End While
            Catch ex As Exception
                ' After a parse error the rows read so far are numbered and the method returns;
                ' the Finally block still closes the reader before that return.
                MsgBox(ex.Message)
                AddRowNumbers()
                Exit Sub
            Finally
                sr.Close()
            End Try
        End If

        AddRowNumbers()

        ' show the description of the first register
        If dgvGroupCommand.Rows.Count > 0 Then
            reg = SierraBRegisterDictionary(dgvGroupCommand(0, 0).Value.ToString)
            txtGroupDesription.Text = reg.Description
        End If

    End Sub
    ''' <summary>
    ''' Returns False if the file name part contains any character the platform forbids in file
    ''' names, or the directory part contains any character it forbids in paths, and True otherwise.
    ''' It checks characters only, not whether the file or folder exists.
    ''' </summary>
    Public Shared Function FilenameIsOK(ByVal fileNameAndPath As String) As Boolean

        Dim fileName As String = System.IO.Path.GetFileName(fileNameAndPath)
        Dim directoryPart As String = System.IO.Path.GetDirectoryName(fileNameAndPath)
        Dim c As Char

        For Each c In System.IO.Path.GetInvalidFileNameChars
            If fileName.Contains(c) Then
                Return False
            End If
        Next

        For Each c In System.IO.Path.GetInvalidPathChars
            If directoryPart.Contains(c) Then
                Return False
            End If
        Next

        Return True
    End Function

#End Region

#End Region

End Class
