' Provides a register window for the selected device with twelve page tabs of register lists, a 16
' by 16 hex map per page, a field editor, a raw word read and write box, and a group command grid
' that can be written, read, saved to and loaded from .cmd files. Load builds the tabs, list boxes
' and grids once. A user close only hides the form, so these controls keep their state and are
' refreshed when the form is shown again or when the main form raises PropertyChanged. Device
' access uses SelectedGroupIndex and SelectedDeviceIndex with a per-device buffer:
' UpdateRegisterValue fills the buffer, WriteRegister sends it, ReadRegister reloads it and
' GetRegisterValue reads it for display. The tab index is also the page index into that buffer, so
' the page tables in AddRegisterToListBox and PageToIndex must follow the tab order.
Imports System.IO

Public Class TahoeRegisterTable

#Region "Variables" '---------------------------------------- Variables ----------------------------------------- 
    ''' <summary>
    ''' Bound to the main form's default instance, so every PropertyChanged it raises, including the
    ''' ones the write handlers here trigger, reaches RegisterUpdate_Event and refreshes this form.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain     '- event
    ''' <summary>
    ''' Indexed by tab position 0 to 11, filled by AddRegisterToListBox; each list box's Tag holds
    ''' the same index.
    ''' </summary>
    Dim tabRegisterPage(11) As TabPage
    Dim lbxRegisterPage(11) As ListBox
    Private SelectedRegister As RegisterClass
    ''' <summary>
    ''' One grid per page, all placed at the same spot on tabRegisterMap; the grid for the selected
    ''' tab is brought to the front when the tab changes.
    ''' </summary>
    Dim dgvRegisterMap(11) As DataGridView    ' need index 0 to 11
    ''' <summary>
    ''' True until the search box is clicked once, so only that first click clears its placeholder
    ''' text.
    ''' </summary>
    Dim firstmouseclick As Boolean = True

#End Region

#Region " Events & Actions - Form - Refresh Table " '------------------ events - Form install

    ''' <summary>
    ''' Any property change on the main form redraws the title, the field editor and the visible map
    ''' page from the device buffer.
    ''' </summary>
    Private Sub RegisterUpdate_Event() Handles RegisterUpdate.PropertyChanged
        RefreshForm()
    End Sub

    ''' <summary>
    ''' A close by the user is cancelled and the form is only hidden, so its dynamically built tabs
    ''' and grids survive and are reused the next time it is shown.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If (e.CloseReason <> CloseReason.WindowsShutDown) AndAlso _
             (e.CloseReason <> CloseReason.ApplicationExitCall) AndAlso _
             (e.CloseReason <> CloseReason.FormOwnerClosing) Then
            e.Cancel = True     'ignore the cancel and exit if the close is from Windows, the application or owner
        End If
        MyBase.OnFormClosing(e)
        ' Runs whether or not the close was cancelled; VisibleChanged then reloads the form when
        ' it is shown again.
        Me.Hide()       ' hide by the close
    End Sub

    ''' <summary>
    ''' Only the change to visible triggers a reload; hiding does nothing.
    ''' </summary>
    Private Sub TahoeRegisterTable_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then RefreshForm()
    End Sub

    ''' <summary>
    ''' Puts the selected device's I2C address in the title, then reloads the field editor and the
    ''' map from the buffer.
    ''' </summary>
    Private Sub RefreshForm()
        If Use8BitAddress Then
            ' In 8-bit mode the 7-bit address is doubled, so an address of 0x3A is shown as
            ' "0x74"; the hex text is padded to two digits.
            Me.Text = "Register Table - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c) & " - "
        Else
            Me.Text = "Register Table - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c) & " - "
        End If
        ' Both calls read only the buffer through GetRegisterValue and do not access the device.
        RefreshSelectedRegister()
        RefreshRegisterMap()
    End Sub

    ''' <summary>
    ''' Polls the device selection and enables or disables every top-level control on the form, so
    ''' nothing can be used while no device is selected.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrErrorProvider.Tick
        ' Stopping and restarting makes the next tick count a full interval from the end of this
        ' one.
        tmrErrorProvider.Stop()
        ' A SelectedDeviceIndex of -1 means no device is selected.
        If SelectedDeviceIndex = -1 Then
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = False
            Next
        Else
            For Each ctrl As Control In Me.Controls
                ctrl.Enabled = True
            Next
        End If
        tmrErrorProvider.Start()
    End Sub

#End Region

#Region " Events & Actions - Register Table - Init " '------------------ Register Table - Init       

    ''' <summary>
    ''' Build order matters: the tabs and lists are created first, then the saved group commands are
    ''' listed, then the map grids are built and filled, and only then is the first register
    ''' selected.
    ''' </summary>
    Private Sub RegisterMap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' error provider
        errWriteButton.SetIconPadding(btnGroupWrite, 2)
        ' The padding keeps the error icon a little away from each button it flags.
        errWriteButton.SetIconPadding(btnWriteRegister, 2)

        ' Creates the twelve tabs with their list boxes and fills them from the register arrays.
        AddRegisterToListBox()

        ' register group command
        Dim i As Integer
        ' Styles the headers of the first four group-command columns: register, page, address and
        ' value, the cells that the add, save and load code fills.
        For i = 0 To 3
            dgvGroupCommand.Columns.Item(i).HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Bold)
            dgvGroupCommand.Columns.Item(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i
        ' Lists the .cmd files already saved in the Group Commands folder.
        AddGroupCommands()

        ' register map
        AddRegisterMap()
        ' Fills the page 0 grid from the buffer, marking cells that differ from the initial "0000"
        ' text; it does nothing while the form is not visible.
        RefreshRegisterMap()

        tbcRegister.SelectedIndex = 0
        ' Selecting the first item raises SelectedIndexChanged on that list, which sets
        ' SelectedRegister; before this the read and write buttons have no register.
        lbxRegisterPage(0).SelectedIndex = 0
        ' Use custom drawing mode of tabcontrol
        tbcRegister.DrawMode = TabDrawMode.OwnerDrawFixed

        ' start the error prvider
        tmrErrorProvider.Start()
    End Sub

#End Region

#Region " Events & Actions - Register Table Refresh " '------------------ Register Table - Refresh Actions 
    ''' <summary>
    ''' Reloads the field editor from the buffer for the last chosen register.
    ''' </summary>
    Private Sub RefreshSelectedRegister()
        ' The register picked last, which Write writes, even where the list of the page turned to
        ' shows another; none is picked until Load selects the first.
        If SelectedRegister IsNot Nothing Then
            SetValue(nudRegisterValue, CSng(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)))
            ' The text is set after SetValue, so a refresh leaves "Write" even when the value
            ' change marks it "Write*".
            btnWriteRegister.Text = "Write"
        End If
    End Sub

    ''' <summary>
    ''' Copies one page of the buffer into the grid of the selected tab as four-digit hex, colouring
    ''' changed cells YellowGreen and unchanged ones White.
    ''' </summary>
    Private Sub RefreshRegisterMap()
        If Me.Visible Then
            Dim index As Integer = tbcRegister.SelectedIndex
            ' The outer variable runs over grid columns 1 to 16 (hex digit 0 to F) and the inner
            ' one over grid rows 0 to 15, because Item takes the column first.
            For row As Integer = 1 To 16
                For col As Integer = 0 To 15
                    ' For example, grid row 2 under column header "4" (column 5) gives 2 * 16 + 4
                    ' = 0x24, matching the row label "0020" plus the column digit.
                    Dim selectedByte As Integer = col * 16 + (row - 1)
                    Dim hexVal As String = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, index, selectedByte)).PadLeft(4, "0"c)
                    ' A highlight lasts only until the next refresh in which that cell's value is
                    ' unchanged.
                    If dgvRegisterMap(index).Item(row, col).Value <> hexVal Then
                        dgvRegisterMap(index).Item(row, col).Value = hexVal
                        dgvRegisterMap(index).Item(row, col).Style.BackColor = Color.YellowGreen
                    Else
                        dgvRegisterMap(index).Item(row, col).Style.BackColor = Color.White
                    End If
                Next
            Next
        End If
    End Sub

#End Region

#Region " Events & Actions - Build tabs and listboxes " '------------------ Register Table - Build tabs and listboxes         
    ''' <summary>
    ''' Builds one tab and list box per page and adds each register name to the list of its page.
    ''' </summary>
    Private Sub AddRegisterToListBox()
        ' Tab order is defined by this table: page 0x20 is tab 0, and so on up to page 0x70 at tab
        ' 11.
        Dim RegPages() As Integer = New Integer(11) {&H20, &H21, &H22, &H30, &H31, &H32, &H40, &H50, &H60, &H61, &H62, &H70}
        Dim RegPageNames(11) As String
        RegPageNames = New String(11) {"20 L0CF", "21  L1CF", "22  GLCF", "30 L0CT", "31 L1CT", "32 GLCT", "40 GLTr", " 50 OTP1", "60 L0ST", "61  L1ST", "62 GLST", "70 PWM"}
        Dim intIndex As Integer
        Dim tmpPageIndex As Integer
        Dim tmpListBox As ListBox
        Dim tmpTabPage As TabPage
        Dim tmpRegPage As Integer
        Dim tmpRegName As String

        Try

            ' Each tab and its list box get the same Tag, the tab index that the handlers use to
            ' find the page.
            For intIndex = 0 To RegPages.Length - 1
                tmpTabPage = New TabPage()
                tmpTabPage.Text = RegPageNames(intIndex)
                tmpTabPage.Tag = intIndex
                tmpListBox = New ListBox()
                tmpListBox.Size = New System.Drawing.Size(216, 237)
                ' Sorted lists show names alphabetically, not in array order.
                tmpListBox.Sorted = True
                tmpListBox.Tag = intIndex
                tmpTabPage.Controls.Add(tmpListBox)
                tbcRegister.Controls.Add(tmpTabPage)
                tabRegisterPage(intIndex) = tmpTabPage
                lbxRegisterPage(intIndex) = tmpListBox
                ' Every list box shares the same three handlers; the sender's Tag tells them which
                ' page raised the event.
                AddHandler lbxRegisterPage(intIndex).SelectedIndexChanged, AddressOf lbxRegisterPage_SelectedIndexChanged
                ' GotFocus reuses the selection handler, so moving focus back to a list makes its
                ' selected item the current register again.
                AddHandler lbxRegisterPage(intIndex).GotFocus, AddressOf lbxRegisterPage_SelectedIndexChanged
                AddHandler lbxRegisterPage(intIndex).DoubleClick, AddressOf lbxRegisterPage_DoubleClick
            Next

            'Insert Registers
            For intIndex = 0 To TahoeRegisterArray.Length / 15 - 1
                ' Length counts every element of the two-dimensional array, so dividing by 15
                ' gives the row count for rows of 15 columns; column 0 is the name and column 1
                ' the page.
                tmpRegName = TahoeRegisterArray(intIndex, 0)
                tmpRegPage = CType(TahoeRegisterArray(intIndex, 1), Integer)
                ' A page missing from RegPages gives -1, and indexing with it throws, which ends
                ' the loading in the Catch below.
                tmpPageIndex = Array.IndexOf(RegPages, tmpRegPage)
                lbxRegisterPage(tmpPageIndex).Items.Add(tmpRegName)
            Next

            ' The two extra register sets are added only for matching customer or user-level
            ' strings; the "MOUNTAIN" level gets both.
            If Board.Customer = "BRIVERIA" Or Board.UserLevel = "MOUNTAIN" Then
                For intIndex = 0 To TahoeBriveriaRegisters.Length / 15 - 1
                    tmpRegName = TahoeBriveriaRegisters(intIndex, 0)
                    tmpRegPage = CType(TahoeBriveriaRegisters(intIndex, 1), Integer)
                    tmpPageIndex = Array.IndexOf(RegPages, tmpRegPage)
                    lbxRegisterPage(tmpPageIndex).Items.Add(tmpRegName)
                Next
            End If

            If Board.Customer = "NORRANO" Or Board.UserLevel = "MOUNTAIN" Then
                For intIndex = 0 To TahoeNorranoRegisters.Length / 15 - 1
                    tmpRegName = TahoeNorranoRegisters(intIndex, 0)
                    tmpRegPage = CType(TahoeNorranoRegisters(intIndex, 1), Integer)
                    tmpPageIndex = Array.IndexOf(RegPages, tmpRegPage)
                    lbxRegisterPage(tmpPageIndex).Items.Add(tmpRegName)
                Next
            End If

        Catch ex As Exception
            ' Any exception stops the loading where it occurred, so the lists keep only the names
            ' added so far.
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Creates twelve identical 17-column by 16-row grids, one per page, all on tabRegisterMap.
    ''' </summary>
    Private Sub AddRegisterMap()

        For intPage As Integer = 0 To 11
            'Create New DataGridView
            Dim dgv As New DataGridView
            With dgv
                ' Same size and location for every grid, so only the front one is visible.
                .Size = New System.Drawing.Size(718, 346)
                .Location = New System.Drawing.Point(3, 3)
                .RowHeadersVisible = False
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .AllowUserToOrderColumns = False
                .AllowUserToResizeColumns = False
                .AllowUserToResizeRows = False
                tabRegisterMap.Controls.Add(dgv)
            End With
            dgvRegisterMap(intPage) = dgv
            ' All grids share one click handler, which uses the selected tab index to know the
            ' page.
            AddHandler dgvRegisterMap(intPage).CellClick, AddressOf dgvRegisterMap_CellClick

            Dim MapColumn As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            ' Column widths and row heights are multiplied by Xscale and Yscale.
            MapColumn.Width = 42 * Xscale
            MapColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            MapColumn.Name = "Base16"
            dgvRegisterMap(intPage).Columns.Add(MapColumn)
            MapColumn.HeaderText = ""

            ' Columns 1 to 16 have headers 0 to F, the low hex digit of the byte address.
            For intIndex As Integer = 0 To 15
                MapColumn = New DataGridViewTextBoxColumn()
                MapColumn.SortMode = DataGridViewColumnSortMode.NotSortable
                MapColumn.Width = 42 * Xscale
                MapColumn.Name = "A" & intIndex.ToString()
                dgvRegisterMap(intPage).Columns.Add(MapColumn)
                MapColumn.HeaderText = Hex(intIndex)
                MapColumn.HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Bold)
            Next
            For intIndex As Integer = 0 To 15
                ' Column 0 holds the row label, the address of the row's first byte: "0000",
                ' "0010", up to "00F0".
                dgvRegisterMap(intPage).Rows.Add(Hex(intIndex * 16).PadLeft(4, "0"c))
                dgvRegisterMap(intPage).Rows(intIndex).Height = 20 * Yscale
            Next

            dgvRegisterMap(intPage).Columns(0).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
            dgvRegisterMap(intPage).Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            For intIndex As Integer = 0 To 15
                dgvRegisterMap(intPage).Rows(intIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                For col As Integer = 1 To 16
                    ' Starting every data cell at "0000" gives the first RefreshRegisterMap
                    ' something to compare against, so only nonzero bytes come up highlighted.
                    dgvRegisterMap(intPage).Item(col, intIndex).Value = "0000"
                Next
            Next

        Next
    End Sub

#End Region

#Region " Events & Actions - tabRegister & Register Map " '------------------ Register Table - Tab control and Register Map

    ''' <summary>
    ''' Owner draw of the tab headers: the selected tab is drawn bold in blue, the others regular in
    ''' black, centred in the tab rectangle.
    ''' </summary>
    Private Sub tbcRegister_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcRegister.DrawItem
        Dim tabC As TabControl = CType(sender, TabControl)
        Dim g As Graphics = e.Graphics
        Dim tabFont As Font = tabC.Font
        Dim tabBrush As New SolidBrush(Color.Black)
        Dim tabRectangle As RectangleF = CType(tabC.GetTabRect(e.Index), RectangleF)

        If tabC.SelectedIndex = e.Index Then
            ' A new Font is built for each call, so disposing it below does not touch the tab
            ' control's own font.
            tabFont = New Font(tabFont, FontStyle.Bold)
            tabBrush.Color = Color.Blue
        Else
            tabFont = New Font(tabFont, FontStyle.Regular)
        End If

        Dim strFormat As New StringFormat()
        strFormat.Alignment = StringAlignment.Center
        strFormat.LineAlignment = StringAlignment.Center
        g.DrawString(tabC.TabPages(e.Index).Text, tabFont, tabBrush, tabRectangle, strFormat)    'use format and rectangle to draw text centered
        ' The format, brush and font are created in this handler and disposed after drawing.
        strFormat.Dispose()
        tabBrush.Dispose()
        tabFont.Dispose()
    End Sub

    ''' <summary>
    ''' Shows the grid of the newly selected page and reloads it straight from the device's
    ''' PageBuffer, clearing all highlights.
    ''' </summary>
    Private Sub tbcRegister_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbcRegister.SelectedIndexChanged
        Dim index As Integer = Me.tbcRegister.SelectedIndex
        Dim selectedByte As Integer = 0
        ' Mono raises this event as AddRegisterToListBox adds the first tab, before AddRegisterMap
        ' has made the grids.
        If dgvRegisterMap(index) Is Nothing Then Return
        ' Brings this page's grid in front of the other eleven stacked grids.
        Me.dgvRegisterMap(index).BringToFront()
        For row As Integer = 1 To 16
            For col As Integer = 0 To 15
                'map - each tab visible and refreshed by selection
                selectedByte = col * 16 + (row - 1)
                ' Same row and column mapping as RefreshRegisterMap: the loop variable named row
                ' is the grid column.
                dgvRegisterMap(index).Item(row, col).Value = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(index, selectedByte)
                dgvRegisterMap(index).Item(row, col).Style.BackColor = Color.White
            Next
        Next

    End Sub

    ''' <summary>
    ''' Clicking a map cell fills the word address and data boxes for use with Word Read or Word
    ''' Write.
    ''' </summary>
    Private Sub dgvRegisterMap_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        Dim PageIndex As Integer = Me.tbcRegister.SelectedIndex
        Dim intRow As Integer = e.RowIndex
        Dim intCol As Integer = e.ColumnIndex

        ' Skips the header row (-1) and the row-label column 0.
        If intRow <> -1 And intCol <> 0 Then
            ' Address text is two hex digits of page index then two of byte address: tab 3, row 2,
            ' column 5 gives "03" and "24", so "0324".
            txtWordAddress.Text = Hex(PageIndex).PadLeft(2, "0"c) & Hex(intRow * 16 + (intCol - 1)).PadLeft(2, "0"c)
            txtWordData.Text = dgvRegisterMap(PageIndex).Item(intCol, intRow).Value.ToString
        End If
    End Sub

#End Region

#Region " Events & Actions - lbxRegisterPage - listboxes " '--------------- events - Register Listboxes, Single Click, Double Click etc

    ''' <summary>
    ''' Makes the clicked register the current one and shows its address, bit range, value,
    ''' description and decoded meaning.
    ''' </summary>
    Private Sub lbxRegisterPage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) 

        Dim lbx As ListBox = CType(sender, ListBox)
        Dim index As Integer = CType(lbx.Tag, Integer)

        ' With no selection, SelectedItem is Nothing, which compares as an empty string, so
        ' nothing is changed.
        If lbx.SelectedItem <> "" Then
            Dim reg As RegisterClass = TahoeRegisterDictionary(lbx.SelectedItem.ToString())
            ' The field read and write buttons and the value box all act on this register.
            SelectedRegister = reg

            ' The bit range is shown most significant bit first: Start 4 and Length 3 give
            ' "[6:4]".
            lblRegisterAddress.Text = "x" & Hex(reg.Address).PadLeft(2, "0"c) & " [" & (reg.Start + reg.Length - 1).ToString & ":" & reg.Start.ToString & "]"
            ' The maximum is set before the value so a wide value fits; Length 3 gives 2^3 - 1 =
            ' 7.
            nudRegisterValue.Maximum = CDec(2 ^ reg.Length - 1)
            SetValue(nudRegisterValue, CSng(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)))
            txtDescription.Text = reg.Description
            lblRegisterDecoded.Text = RegisterDecoder(reg, CInt(nudRegisterValue.Value))
        End If

    End Sub

    ''' <summary>
    ''' Appends the double-clicked register to the group command grid with its buffered value.
    ''' </summary>
    Private Sub lbxRegisterPage_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim lbx As ListBox = CType(sender, ListBox)
        Dim i As Integer = dgvGroupCommand.Rows.Add
        Dim row As DataGridViewRow = Me.dgvGroupCommand.Rows.Item(i)
        With row
            Dim selectedIndex As Integer = tbcRegister.SelectedIndex
            ' Looks the register up through the list on the selected tab, which is the list that
            ' was double-clicked, since only it is visible.
            Dim selectedReg As RegisterClass = TahoeRegisterDictionary(lbxRegisterPage(selectedIndex).SelectedItem.ToString())
            .Cells(0).Value = selectedReg.Register
            .Cells(1).Value = Hex(selectedReg.Page).PadLeft(2, "0"c)
            .Cells(2).Value = Hex(selectedReg.Address).PadLeft(2, "0"c)
            ' Page and address are padded to two hex digits; the value is unpadded hex, which
            ' Group Write parses back as hex.
            .Cells(3).Value = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, selectedReg))
            Me.dgvGroupCommand.Rows.Item(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        ' Renumbers the row headers after the new row.
        AddRowNumbers()
    End Sub

    ''' <summary>
    ''' Clears the placeholder text on the first click only; clearing the text also raises
    ''' TextChanged, which lists every name.
    ''' </summary>
    Private Sub txtKeyWord_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtKeyWord.MouseClick

        If firstmouseclick = True Then
            txtKeyWord.ForeColor = Color.Black
            txtKeyWord.Text = ""
        End If
        firstmouseclick = False
    End Sub

    ''' <summary>
    ''' Relists every name in TahoeRegisterArray that contains the typed text; the other register
    ''' arrays are not searched.
    ''' </summary>
    Private Sub txtKeyWord_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKeyWord.TextChanged

        Dim r As Integer
        Dim regname As String
        lbxSearchResult.Items.Clear()

        For r = 0 To TahoeRegisterArray.GetUpperBound(0)
            regname = TahoeRegisterArray(r, 0)
            ' The keyword is lowercased but Contains is case-sensitive, so only names holding that
            ' text in lowercase match; an empty keyword matches every name.
            If regname.Contains(txtKeyWord.Text.ToLower) Then
                lbxSearchResult.Items.Add(regname)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Jumps to the clicked search result: switches to its page tab, selects it in that list and
    ''' scrolls it to the top.
    ''' </summary>
    Private Sub lbxSearchResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxSearchResult.Click

        ' This local shadows the SelectedRegister field; the field is set by the list's own
        ' SelectedIndexChanged handler.
        Dim SelectedRegister As RegisterClass
        Dim index As Integer
        Dim lbx As ListBox

        If lbxSearchResult.SelectedItem <> "" Then
            SelectedRegister = TahoeRegisterDictionary(lbxSearchResult.SelectedItem.ToString())
            index = PageToIndex(SelectedRegister.Page)
            ' Changing the tab raises tbcRegister_SelectedIndexChanged, which shows and reloads
            ' that page's map.
            tbcRegister.SelectedIndex = index
            lbx = lbxRegisterPage(index)
            ' Setting SelectedItem raises the list's SelectedIndexChanged, which updates the field
            ' editor.
            lbx.SelectedItem = lbxSearchResult.SelectedItem
            ' Scrolls the list so the selected name is the top visible item.
            lbx.TopIndex = lbx.SelectedIndex
        End If

    End Sub

    ''' <summary>
    ''' Same jump as a click on a search result, but it shows a message when no result is selected.
    ''' </summary>
    Private Sub btnGoToRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim SelectedRegister As RegisterClass
        Dim index As Integer
        Dim lbx As ListBox

        If lbxSearchResult.SelectedItems.Count > 0 Then
            SelectedRegister = TahoeRegisterDictionary(lbxSearchResult.SelectedItem.ToString())
            index = PageToIndex(SelectedRegister.Page)
            tbcRegister.SelectedIndex = index
            lbx = lbxRegisterPage(index)
            lbx.SelectedItem = lbxSearchResult.SelectedItem
            lbx.TopIndex = lbx.SelectedIndex
        Else
            MsgBox("Please select a register first.")
        End If

    End Sub

    ''' <summary>
    ''' Adds the double-clicked search result to the group command grid, in the same format as a
    ''' double-click in a page list.
    ''' </summary>
    Private Sub lbxSearchResult_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxSearchResult.DoubleClick

        If lbxSearchResult.SelectedItem <> Nothing Then
            Dim i As Integer = dgvGroupCommand.Rows.Add
            Dim row As DataGridViewRow = Me.dgvGroupCommand.Rows.Item(i)
            With row
                Dim selectedReg As RegisterClass = TahoeRegisterDictionary(lbxSearchResult.SelectedItem.ToString())
                .Cells(0).Value = selectedReg.Register
                .Cells(1).Value = Hex(selectedReg.Page).PadLeft(2, "0"c)
                .Cells(2).Value = Hex(selectedReg.Address).PadLeft(2, "0"c)
                .Cells(3).Value = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, selectedReg))
                Me.dgvGroupCommand.Rows.Item(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            AddRowNumbers()
        End If

    End Sub

#End Region

#Region " Events & Actions - Register Table - Write, Read, Validate " '------------------ Register Table - Write, Read, Validate

    ''' <summary>
    ''' Maps a page byte to its tab index using the same order as RegPages; a page not in the table
    ''' gives -1.
    ''' </summary>
    Private Function PageToIndex(ByVal page As Byte) As Integer
        Dim Pages() As Byte = New Byte(11) {&H20, &H21, &H22, &H30, &H31, &H32, &H40, &H50, &H60, &H61, &H62, &H70}
        PageToIndex = Array.IndexOf(Pages, page)
    End Function

    ''' <summary>
    ''' Any change to the value box redecodes it and marks the button "Write*" to show an unwritten
    ''' value.
    ''' </summary>
    Private Sub nudRegisterValue_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRegisterValue.ValueChanged
        lblRegisterDecoded.Text = RegisterDecoder(SelectedRegister, CInt(nudRegisterValue.Value))
        btnWriteRegister.Text = "Write*"
    End Sub

    ''' <summary>
    ''' Reads the current register from the device into the buffer, then updates the value box, the
    ''' decoded text and the visible map page.
    ''' </summary>
    Private Sub btnReadRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadRegister.Click
        If SelectedRegister Is Nothing Then MsgBox("Please select a register first.")
        ' An orange status strip marks a read in progress; a click that arrives while it is orange
        ' is ignored.
        If tssMessage.BackColor <> Color.Orange Then
            'Read the register
            tssMessage.BackColor = Color.Orange
            Try
                ' Result codes are handled as 0 for success, -1 for a USB connection problem and
                ' anything else for an I2C interruption.
                Dim result As Integer = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
                If result = 0 Then
                    SetValue(nudRegisterValue, CSng(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)))
                    lblRegisterDecoded.Text = RegisterDecoder(SelectedRegister, CInt(nudRegisterValue.Value))
                    RefreshRegisterMap()

                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black

                ElseIf result = -1 Then
                    ' On failure the value box and map keep their old contents.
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
            'Reset the color of the status strip
            tssMessage.BackColor = Color.White
            ' Reset error provider string?
            errWriteButton.SetError(btnWriteRegister, "")
            ' Clears the icons beside both the field and word Write buttons, whatever the read
            ' result.
            errWriteButton.SetError(btnWordWrite, "")
        Else : 'if the button has already been clicked, ignore the second press
        End If
    End Sub

    ''' <summary>
    ''' Stores the value box in the buffer, writes the register and reads it back, showing any
    ''' failure as an error icon beside the button.
    ''' </summary>
    Private Sub btnWriteRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteRegister.Click

        If SelectedRegister Is Nothing Then MsgBox("Please select a register first.")

        'Update the register value in the GUI
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister, CInt(nudRegisterValue.Value))

        'Write the register
        Dim result As Integer = WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
        'Read back the register
        If result = 0 Then
            ' The read back runs only when the write succeeded, so the buffer then holds what the
            ' device returned.
            result = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
        End If
        ' Clearing the error text removes the icon; any other text shows the icon with that text
        ' as its tooltip.
        If result = 0 Then
            errWriteButton.SetError(btnWriteRegister, "")
        ElseIf result = -1 Then
            errWriteButton.SetError(btnWriteRegister, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWriteRegister, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
        btnWriteRegister.Text = "Write"
        ' Raises PropertyChanged on the main form, which comes back here through
        ' RegisterUpdate_Event and refreshes this form from the buffer.
        frmMain.NotifyPropertyChanged("Tahoe")

    End Sub

    ''' <summary>
    ''' Puts every row's value into the buffer, then writes all listed registers in one
    ''' WriteRegisterList call, in grid order.
    ''' </summary>
    Private Sub btnGroupWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupWrite.Click
        Dim result As Integer
        Dim RegisterList As New List(Of RegisterClass)
        Dim reg As RegisterClass
        Dim Value As Integer

        'Write values of the register to TahoeRegisterDictionary

        For rowIndex As Integer = 0 To dgvGroupCommand.RowCount - 1
            ' Rows are matched to registers by the name in column 0; a name missing from the
            ' dictionary throws.
            reg = TahoeRegisterDictionary(CStr(dgvGroupCommand.Rows(rowIndex).Cells(0).Value))
            ' The value cell is read as hex: "1F" becomes 31.
            Value = CInt("&H" & dgvGroupCommand.Rows(rowIndex).Cells(3).Value)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Value)
            RegisterList.Add(reg)
        Next
        ' An empty grid passes an empty list.
        result = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegisterList)

        If result = 0 Then
            errWriteButton.SetError(btnGroupWrite, "")
        ElseIf result = -1 Then
            errWriteButton.SetError(btnGroupWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnGroupWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
        frmMain.NotifyPropertyChanged("Tahoe")

    End Sub

    ''' <summary>
    ''' Reads every listed register in one call and, on success, writes the returned buffer values
    ''' back into the grid as hex.
    ''' </summary>
    Private Sub btnGroupRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupRead.Click
        Dim result As Integer
        Dim RegisterList As New List(Of RegisterClass)
        Dim reg As RegisterClass
        Dim Value As Integer

        For rowIndex As Integer = 0 To dgvGroupCommand.RowCount - 1
            reg = TahoeRegisterDictionary(CStr(dgvGroupCommand.Rows(rowIndex).Cells(0).Value))
            RegisterList.Add(reg)
        Next

        'Read from the Device connections.......
        result = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegisterList)
        ' On failure the grid keeps its old values and only the status message changes.
        If result = 0 Then
            For rowIndex As Integer = 0 To dgvGroupCommand.RowCount - 1
                reg = TahoeRegisterDictionary(CStr(dgvGroupCommand.Rows(rowIndex).Cells(0).Value))
                Value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                ' Unpadded hex, the same format the double-click adds use.
                dgvGroupCommand.Rows(rowIndex).Cells(3).Value = Hex(Value)
            Next
            tssMessage.Text = "Ready"
            tssMessage.ForeColor = Color.Black
        ElseIf result = -1 Then
            tssMessage.Text = "Check USB cable connections."
            tssMessage.ForeColor = Color.Red
        Else
            tssMessage.Text = "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI."
            tssMessage.ForeColor = Color.Red
        End If

    End Sub

    ''' <summary>
    ''' Reads one raw byte address named by the address box and updates that cell of the page's map.
    ''' </summary>
    Private Sub btnWordRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWordRead.Click

        Dim PageIndex As Integer
        Dim Result As Integer
        Dim RegAddress As Integer
        Dim RegPage As Integer

        ' Take 1st and 2nd charactor from Text box for 8 bit Page address
        ' Take 3rd and 4th charactor from Text box for 8 bit register address
        Try
            ' The page comes from the address box here, not from the selected tab.
            PageIndex = CInt("&H" & txtWordAddress.Text.PadLeft(4, "0"c).Substring(0, 2))
            ' Expects four hex digits, left-padded with zeros: page index, then register. For example,
            ' "0324" or "324" gives page index 3 and register 0x24.
            RegAddress = CInt("&H" & txtWordAddress.Text.PadLeft(4, "0"c).Substring(2, 2))
        Catch ex As Exception
            tssMessage.Text = ex.Message
            tssMessage.ForeColor = Color.Red
            Exit Sub
        End Try

        ' Covert register address to table row index
        Dim RowNum As Integer = RegAddress \ 16   ' x\y is integer divide
        ' Column 0 holds labels, so the column is one past the low digit: 0x24 gives row 2 and
        ' column 5.
        Dim ColNum As Integer = RegAddress Mod 16 + 1

        If SelectedRegister Is Nothing Then MsgBox("Please select a register first.")
        ' The same orange busy flag as btnReadRegister_Click guards against a second press.
        If tssMessage.BackColor <> Color.Orange Then
            'Read the register
            tssMessage.BackColor = Color.Orange
            Try
                ' Uses the page and address overload, which reads one byte address rather than a
                ' named register.
                Result = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, PageIndex, RegAddress)
                If Result = 0 Then
                    ' read the register value
                    txtWordData.Text = Int2Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, PageIndex, RegAddress)).PadLeft(4, "0"c)
                    ' update message display on GUI
                    If dgvRegisterMap(PageIndex).Item(ColNum, RowNum).Value <> txtWordData.Text Then
                        ' The new value is highlighted only when it differs from what the map
                        ' showed.
                        dgvRegisterMap(PageIndex).Item(ColNum, RowNum).Value = txtWordData.Text
                        dgvRegisterMap(PageIndex).Item(ColNum, RowNum).Style.BackColor = Color.YellowGreen
                    Else
                        dgvRegisterMap(PageIndex).Item(ColNum, RowNum).Style.BackColor = Color.White
                    End If
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf Result = -1 Then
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
            'Reset the color of the status strip
            tssMessage.BackColor = Color.White
            'Reset error provider string?
            errWriteButton.SetError(btnWriteRegister, "")
            errWriteButton.SetError(btnWordWrite, "")
        Else : 'if the button has already been clicked, ignore the second press
        End If

    End Sub

    ''' <summary>
    ''' Writes the data box to one byte address on the selected tab's page, reads it back and
    ''' updates that map cell.
    ''' </summary>
    Private Sub btnWordWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWordWrite.Click

        Dim PageIndex As Integer
        Dim Result As Integer
        Dim RegAddress As Integer
        Dim RegValue As Integer

        ' page from the selected register tab
        PageIndex = tbcRegister.SelectedIndex
        ' Only the last two digits of the address box are used; the page digits are ignored in
        ' favour of the selected tab.
        Try
            ' 3rd and 4rd charactor from Text box
            RegAddress = CInt("&H" & txtWordAddress.Text.PadLeft(4, "0"c).Substring(2, 2))
            ' data from the data Text box
            RegValue = CInt("&H" & txtWordData.Text)
        Catch ex As Exception
            ' Nothing is written when either box is not valid hex.
            MsgBox("Please enter hex values for the address and data.")
            Exit Sub
        End Try

        ' Covert register address to table row index
        Dim RowNum As Integer = RegAddress \ 16   ' x\y is integer divide
        ' Same address-to-cell mapping as btnWordRead_Click.
        Dim ColNum As Integer = RegAddress Mod 16 + 1

        'Update the value in the register
        txtWordData.Text = txtWordData.Text.ToUpper.PadLeft(4, "0"c)
        ' Both boxes are uppercased and padded to four digits so the data text has the same form
        ' as the map cells it is compared with.
        txtWordAddress.Text = txtWordAddress.Text.ToUpper.PadLeft(4, "0"c) ' just to make sure it looks nice
        ' The value goes into the buffer first because WriteRegister sends what the buffer holds.
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, PageIndex, RegAddress, RegValue)

        'Write the register value to the device
        Result = WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, PageIndex, RegAddress)

        'Read back the register
        If Result = 0 Then
            ' Read back only after a successful write.
            Result = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, PageIndex, RegAddress)
        End If
        If Result = 0 Then
            errWriteButton.SetError(btnWordWrite, "")
            'update the table
            If dgvRegisterMap(PageIndex).Item(ColNum, RowNum).Value <> txtWordData.Text Then
                ' The cell shows the typed value, highlighted if it changed.
                dgvRegisterMap(PageIndex).Item(ColNum, RowNum).Value = txtWordData.Text
                dgvRegisterMap(PageIndex).Item(ColNum, RowNum).Style.BackColor = Color.YellowGreen
            Else
                dgvRegisterMap(PageIndex).Item(ColNum, RowNum).Style.BackColor = Color.White
            End If
        ElseIf Result = -1 Then
            errWriteButton.SetError(btnWordWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWordWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
        ' Refreshes this form and any other listeners through the main form's PropertyChanged.
        frmMain.NotifyPropertyChanged("Tahoe")  ' raise propertychange
        btnWriteRegister.Text = "Write"

    End Sub

    ''' <summary>
    ''' Rejects an empty value or one outside 0 to 2^Length - 1 for the row's register, keeping the
    ''' cell in edit mode.
    ''' </summary>
    Private Sub dgvGroupCommand_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
        Dim headerText As String = dgvGroupCommand.Columns(e.ColumnIndex).HeaderText
        Dim colIndex As Integer
        Dim rowIndex As Integer

        rowIndex = dgvGroupCommand.CurrentCell.RowIndex
        colIndex = dgvGroupCommand.CurrentCell.ColumnIndex
        ' The register is found from the name in column 0 of the current row.
        Dim regClass As RegisterClass = TahoeRegisterDictionary(CStr(dgvGroupCommand.Rows(rowIndex).Cells(0).Value))
        ' A 4-bit register gives 2^4 - 1 = 15.
        Dim regValueMax As Integer = CInt(2 ^ regClass.Length - 1)


        ' Value Cell
        If headerText.Equals("Value") Then
            ' value not empty
            If String.IsNullOrEmpty(e.FormattedValue.ToString()) Then
                dgvGroupCommand.Rows(e.RowIndex).ErrorText = "Value must not be empty"
                e.Cancel = True
                ' value in acceptable range
            ElseIf CInt(e.FormattedValue) > regValueMax Or CInt(e.FormattedValue) < 0 Then
                ' The row's error text shows the error icon in the row header until CellEndEdit
                ' clears it.
                dgvGroupCommand.Rows(e.RowIndex).ErrorText = "Value must be >= 0  and < " & regValueMax.ToString
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub dgvGroupCommand_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        ' Ending the edit clears any validation error on the row.
        dgvGroupCommand.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub

    ''' <summary>
    ''' Writes 1-based numbers into the row headers in grid order; it must run after any add, move
    ''' or load.
    ''' </summary>
    Private Sub AddRowNumbers()
        Dim rowIndex As Integer
        For Each row As DataGridViewRow In dgvGroupCommand.Rows
            dgvGroupCommand.Rows(rowIndex).HeaderCell.Value = (rowIndex + 1).ToString
            rowIndex += 1
        Next
    End Sub

    ''' <summary>
    ''' The top row cannot move up; otherwise the current row swaps one place upward.
    ''' </summary>
    Private Sub btnGroupCmdMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupCmdMoveUp.Click
        If dgvGroupCommand.CurrentCell Is Nothing Then Exit Sub
        If dgvGroupCommand.CurrentCell.RowIndex = 0 Then Exit Sub
        MoveRow(-1)
        AddRowNumbers()
    End Sub

    ''' <summary>
    ''' The last row cannot move down.
    ''' </summary>
    Private Sub btnGroupCmdMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupCmdMoveDown.Click
        If dgvGroupCommand.CurrentCell Is Nothing Then Exit Sub
        If dgvGroupCommand.CurrentCell.RowIndex = dgvGroupCommand.RowCount - 1 Then Exit Sub
        MoveRow(1)
        AddRowNumbers()
    End Sub

    ''' <summary>
    ''' Moves the current row by i places, -1 up or 1 down, and keeps the same column current;
    ''' exceptions are ignored.
    ''' </summary>
    Private Sub MoveRow(ByVal i As Integer)
        Try
            If dgvGroupCommand.SelectedCells.Count > 0 Then
                Dim selectedRow As Integer = dgvGroupCommand.CurrentCell.RowIndex
                Dim selectedCol As Integer = dgvGroupCommand.CurrentCell.ColumnIndex
                Dim row As DataGridViewRow = dgvGroupCommand.CurrentRow
                ' The row object is removed and reinserted, so its cell values move with it.
                dgvGroupCommand.Rows.Remove(row)
                dgvGroupCommand.Rows.Insert(selectedRow + i, row)
                ' Resetting the current cell keeps the moved row selected for repeated moves.
                dgvGroupCommand.CurrentCell = dgvGroupCommand.Item(selectedCol, selectedRow + i)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Needs a fully selected row, for example by clicking its header; a single selected cell does
    ''' not count.
    ''' </summary>
    Private Sub btnGroupDeleteSingleCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupDeleteSingleCommand.Click
        If dgvGroupCommand.SelectedRows.Count > 0 Then
            dgvGroupCommand.Rows.Remove(Me.dgvGroupCommand.SelectedRows.Item(0))
            AddRowNumbers()
        Else
            MessageBox.Show("Select a row number first.")
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then clears every row.
    ''' </summary>
    Private Sub btnGroupDeleteAllCommands_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupDeleteAllCommands.Click
        If dgvGroupCommand.Rows.Count > 0 Then
            Dim answer As DialogResult = MessageBox.Show("Do you want to delete all items?", "Confirm", MessageBoxButtons.YesNo)
            If (answer = Windows.Forms.DialogResult.Yes) Then
                Me.dgvGroupCommand.Rows.Clear()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the grid as comma-separated lines into a .cmd file, by default in the Group Commands
    ''' folder under the startup path.
    ''' </summary>
    Private Sub btnGroupSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupSave.Click
        Dim saveFileDialog As SaveFileDialog = New SaveFileDialog()
        Dim streamWriter As StreamWriter
        Dim row As Integer
        Dim col As Integer
        Dim line As String
        Dim fileFolder As String
        Dim fileName As String

        If dgvGroupCommand.Rows.Count = 0 Then
            MsgBox("There are no group register to save.")
            Exit Sub
        End If

        fileFolder = Application.StartupPath & "\Group Commands"
        ' The folder is created on first save so the dialog can open in it.
        If Not Directory.Exists(fileFolder) Then Directory.CreateDirectory(fileFolder)
        saveFileDialog.InitialDirectory = fileFolder
        saveFileDialog.DefaultExt = "cmd"
        saveFileDialog.Filter = "group register files (*.cmd)|*.cmd|All files (*.*)|*.*"
        saveFileDialog.FilterIndex = 1
        ' Saving over an existing file asks for confirmation first.
        saveFileDialog.OverwritePrompt = True
        saveFileDialog.Title = "Save File"
        If saveFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            streamWriter = New StreamWriter(saveFileDialog.FileName)
            For row = 0 To dgvGroupCommand.RowCount - 1
                ' save to file
                line = ""
                For col = 0 To 3
                    ' Each line is name, page, address and value, for example "name,20,24,1F"; the
                    ' trailing comma is removed below.
                    line += dgvGroupCommand.Rows(row).Cells(col).Value.ToString & ","
                Next
                ' Cuts the line at its last comma, dropping the one added after the fourth cell.
                line = line.Substring(0, line.LastIndexOf(","))
                streamWriter.WriteLine(line)
            Next
            streamWriter.Close()

            fileName = saveFileDialog.FileName
            fileName = Path.GetFileName(fileName)
            ' The listed name is the name without its .cmd extension. Later load, rename and delete
            ' rebuild the path as that name & ".cmd" inside the Group Commands folder.
            If Path.GetExtension(fileName) = ".cmd" Then
                lbxGroupCommand.Items.Add(Path.GetFileNameWithoutExtension(fileName))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces the grid with the rows of a chosen .cmd file.
    ''' </summary>
    Private Sub btnGroupLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupLoad.Click
        Dim row As Integer
        Dim dgvRow As DataGridViewRow
        Dim openFileDialog As OpenFileDialog = New OpenFileDialog()
        Dim streamReader As StreamReader
        Dim line As String
        Dim fileFolder As String

        fileFolder = Application.StartupPath & "\Group Commands"
        If Directory.Exists(fileFolder) Then
            openFileDialog.InitialDirectory = fileFolder
        Else
            openFileDialog.InitialDirectory = Application.StartupPath
        End If
        openFileDialog.DefaultExt = "cmd"
        openFileDialog.Filter = "group register files (*.cmd)|*.cmd|All files (*.*)|*.*"
        openFileDialog.FilterIndex = 1
        openFileDialog.Title = "Open File"
        If openFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The grid is cleared before reading, so a file that fails part way leaves only the
            ' rows read so far.
            dgvGroupCommand.Rows.Clear()
            streamReader = New StreamReader(openFileDialog.FileName)
            Try
                line = streamReader.ReadLine
                ' Reading stops at the first empty line or at the end of file, since ReadLine's
                ' Nothing compares equal to "".
                Do Until line = ""
                    row = Me.dgvGroupCommand.Rows.Add
                    dgvRow = Me.dgvGroupCommand.Rows.Item(row)
                    With dgvRow
                        ' The first three fields end at a comma; the value takes the rest of the
                        ' line, so "name,20,24,1F" fills name, 20, 24 and 1F.
                        .Cells(0).Value = line.Substring(0, line.IndexOf(","))
                        line = line.Substring(line.IndexOf(",") + 1)
                        .Cells(1).Value = line.Substring(0, line.IndexOf(","))
                        line = line.Substring(line.IndexOf(",") + 1)
                        .Cells(2).Value = line.Substring(0, line.IndexOf(","))
                        .Cells(3).Value = line.Substring(line.IndexOf(",") + 1)
                        Me.dgvGroupCommand.Rows.Item(row).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End With
                    line = streamReader.ReadLine
                Loop
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                ' The reader is closed even when a malformed line throws.
                streamReader.Close()
            End Try
            AddRowNumbers()
        End If
    End Sub

    ''' <summary>
    ''' Lists the name without extension of each .cmd file in the Group Commands folder.
    ''' </summary>
    Private Sub AddGroupCommands()
        Dim fileFolder As String
        Dim filename As String

        fileFolder = Application.StartupPath & "\Group Commands"
        If Directory.Exists(fileFolder) Then
            Dim di As DirectoryInfo = New DirectoryInfo(fileFolder)
            For Each fi As FileInfo In di.GetFiles
                ' The comparison is case-sensitive, so a file ending in ".CMD" is not listed.
                If fi.Extension = ".cmd" Then
                    filename = Path.GetFileNameWithoutExtension(fi.Name)
                    lbxGroupCommand.Items.Add(filename)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' A right click opens the command menu at the click point for the item already selected.
    ''' </summary>
    Private Sub lbxGroupCommand_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbxGroupCommand.MouseDown
        If e.Button = MouseButtons.Right Then
            If lbxGroupCommand.SelectedItems.Count > 0 Then
                cmsGroupCommand.Show(lbxGroupCommand, New System.Drawing.Point(e.X, e.Y))
            Else
                MsgBox("Please select a command first.")
            End If
        End If
    End Sub

    ''' <summary>
    ''' The Delete key removes the entry from the list only; the file stays on disk.
    ''' </summary>
    Private Sub lbxGroupCommand_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lbxGroupCommand.KeyDown
        If e.KeyCode = Keys.Delete Then
            If lbxGroupCommand.SelectedItem <> Nothing Then
                lbxGroupCommand.Items.RemoveAt(lbxGroupCommand.SelectedIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, deletes the selected command's file and removes its list entry.
    ''' </summary>
    Private Sub tsmDeleteCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDeleteCommand.Click
        Dim lbx As ListBox = lbxGroupCommand
        Dim fileFolder As String
        Dim filename As String

        If lbxGroupCommand.SelectedItems.Count = 0 Then
            MsgBox("Please select a command first.")
            Exit Sub
        End If

        If MessageBox.Show("Delete command : " & lbxGroupCommand.SelectedItem.ToString, "", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        fileFolder = Application.StartupPath & "\Group Commands"
        filename = fileFolder & "\" & lbxGroupCommand.SelectedItem.ToString & ".cmd"
        ' The path is rebuilt from the listed name, as the save, load and rename code also do.
        File.Delete(filename)
        lbxGroupCommand.Items.Remove(lbxGroupCommand.SelectedItem)
    End Sub

    ''' <summary>
    ''' Renames the selected command's file and list entry to a name typed in EditItemForm.
    ''' </summary>
    Private Sub tsmEditName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEditName.Click

        Dim frmEditItem As EditItemForm
        Dim fileFolder As String
        Dim cmdFile As String
        Dim newfileName As String

        If lbxGroupCommand.SelectedItems.Count = 0 Then
            MsgBox("Please select a command first.")
            Exit Sub
        End If

        fileFolder = Application.StartupPath & "\Group Commands"
        cmdFile = fileFolder & "\" & lbxGroupCommand.SelectedItem.ToString & ".cmd"

        frmEditItem = New EditItemForm(lbxGroupCommand.SelectedItem.ToString)
        If frmEditItem.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The new name is checked before the file and then the list entry are renamed.
            If FilenameIsOK(fileFolder & "\" & frmEditItem.newText & ".cmd") AndAlso frmEditItem.newText.IndexOfAny("\/:*?""<>|".ToCharArray()) < 0 Then
                ' A name such as "a/b" fails the check above and only shows the message.
                newfileName = fileFolder & "\" & frmEditItem.newText & ".cmd"
                If File.Exists(newfileName) Then
                    MsgBox("A command with this name already exists.")
                Else
                    ' Uses the Visual Basic Rename function to move the file to the new name in
                    ' the same folder.
                    Rename(cmdFile, newfileName)
                    ' The list entry is updated only when the file was renamed.
                    lbxGroupCommand.Items.Item(lbxGroupCommand.SelectedIndex) = frmEditItem.newText
                End If
            Else
                MsgBox("The filename cannot contain \ / : * ? "" < > | ")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Loads the command chosen in the list from the menu, using the same line format as
    ''' btnGroupLoad_Click.
    ''' </summary>
    Private Sub LoadGroupCommands(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmLoadCommand.Click
        Dim row As Integer
        Dim dgvRow As DataGridViewRow
        Dim streamReader As StreamReader
        Dim line As String
        Dim fileFolder As String
        Dim fileName As String

        fileFolder = Application.StartupPath & "\Group Commands"
        fileName = fileFolder & "\" & lbxGroupCommand.SelectedItem.ToString & ".cmd"

        ' If the file is gone, the grid is left unchanged.
        If File.Exists(fileName) Then
            dgvGroupCommand.Rows.Clear()
            streamReader = New StreamReader(fileName)
            Try
                line = streamReader.ReadLine
                Do Until line = ""
                    row = Me.dgvGroupCommand.Rows.Add
                    dgvRow = Me.dgvGroupCommand.Rows.Item(row)
                    With dgvRow
                        .Cells(0).Value = line.Substring(0, line.IndexOf(","))
                        line = line.Substring(line.IndexOf(",") + 1)
                        .Cells(1).Value = line.Substring(0, line.IndexOf(","))
                        line = line.Substring(line.IndexOf(",") + 1)
                        .Cells(2).Value = line.Substring(0, line.IndexOf(","))
                        .Cells(3).Value = line.Substring(line.IndexOf(",") + 1)
                        Me.dgvGroupCommand.Rows.Item(row).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End With
                    line = streamReader.ReadLine
                Loop
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                streamReader.Close()
            End Try
        End If
        ' Renumbers the row headers whether or not a file was loaded.
        AddRowNumbers()
    End Sub

    ''' <summary>
    ''' Returns False if the file name part holds an invalid file-name character or the folder part
    ''' holds an invalid path character.
    ''' </summary>
    Public Shared Function FilenameIsOK(ByVal fileNameAndPath As String) As Boolean

        Dim fname As String = Path.GetFileName(fileNameAndPath)
        Dim fdir As String = Path.GetDirectoryName(fileNameAndPath)

        ' The file name is checked against the stricter invalid-file-name set.
        For Each ch As Char In Path.GetInvalidFileNameChars()
            If fname.Contains(ch) Then
                Return False
            End If
        Next

        ' The folder part is checked only against the invalid path characters.
        For Each ch As Char In Path.GetInvalidPathChars()
            If fdir.Contains(ch) Then
                Return False
            End If
        Next

        Return True

    End Function

#End Region

End Class
