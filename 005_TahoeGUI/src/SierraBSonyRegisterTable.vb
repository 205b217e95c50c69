''' <summary>
''' Shows the SierraB register set of the selected group and device in two views and reads and
''' writes it through shared register helpers. Twelve tabs each list the named registers of one
''' page, and a stack of twelve 16-by-16 grids shows every word of the matching page. The tab index
''' doubles as the page index for lists, grids and PageBuffer, so the tab order, the regPage table
''' in AddRegisterToListBox and the table in PageToIndex must stay aligned. Picking a register by
''' list or search sets SelectedRegister, which the single-register Read and Write buttons act on,
''' while a word address and value can be read or written directly. A group command grid collects
''' register rows that are written or read as one list and saved to or loaded from comma-separated
''' .cmd files in a Group Commands folder under the startup path.
''' </summary>
Public Class SierraBSonyRegisterTable
    ''' <summary>
    ''' WithEvents on the object named frmMain routes its PropertyChanged event to
    ''' RegisterUpdate_Event; the write handlers call NotifyPropertyChanged on that same object with
    ''' the name "SierraB".
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    ''' <summary>
    ''' Only the "SierraB" property name causes a refresh; any other name raised on the main form is
    ''' ignored.
    ''' </summary>
    Private Sub RegisterUpdate_Event(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "SierraB" Then RefreshForm()
    End Sub

    ''' <summary>
    ''' Index i of the tab, list and grid arrays belongs to the same page, regPage(i) in
    ''' AddRegisterToListBox. The twelve slots 0 to 11 match the twelve page values in that table
    ''' and in PageToIndex.
    ''' </summary>
    Private tabRegisterPage(11) As TabPage 'Array of tabpages containing register listboxes
    Private lbxRegisterPage(11) As ListBox 'Array of listboxes containing register names
    ''' <summary>
    ''' Set only by lbxRegisterPage_SelectedIndexChanged; the Read, Write and decode paths and
    ''' RefreshSelectedRegister all work on it.
    ''' </summary>
    Private SelectedRegister As RegisterClass ' Currently selected register on the listbox or on the register map 
    ''' <summary>
    ''' All grids sit at the same spot inside tabRegisterMap; tbcRegister_SelectedIndexChanged
    ''' brings the grid of the chosen page to the front.
    ''' </summary>
    Private dgvRegisterMap(11) As DataGridView ' Array of DataGridView containing register map values

    ''' <summary>
    ''' Lets the placeholder text be wiped only once; later clicks keep what the user typed.
    ''' </summary>
    Private firstmouseclick As Boolean = True ' Flag to indicate first mouse click in the txtKeyWord textbox control

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' A close by the user, or by any reason not listed, is cancelled and the form is only
        ' hidden, so the instance keeps its tabs, grids and group rows for the next show.
        ' Shutdown, application exit and owner closing go through, and Me.Hide() runs in every
        ' case.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso _
           e.CloseReason <> CloseReason.ApplicationExitCall AndAlso _
           e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Becoming visible triggers a full refresh, which makes up for RefreshRegisterMap doing
    ''' nothing while the form is hidden.
    ''' </summary>
    Private Sub SierraBRegisterTable_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            RefreshForm()
        End If
    End Sub
    ''' <summary>
    ''' Refreshes the selected register's value first, then the grid of the active page.
    ''' </summary>
    Private Sub RefreshForm()
        RefreshSelectedRegister()
        RefreshRegisterMap()
    End Sub
    ''' <summary>
    ''' Pads the ErrorProvider icons of the two write buttons by 2 pixels; the write handlers set or
    ''' clear the error texts that show these icons.
    ''' </summary>
    Private Sub RegisterMap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        errWriteButton.SetIconPadding(btnGroupWrite, 2)
        errWriteButton.SetIconPadding(btnWriteRegister, 2)

        ' Tabs are created before the grids, so tab-change events raised while tabs are added meet
        ' an empty dgvRegisterMap slot, which tbcRegister_SelectedIndexChanged checks for.
        AddRegisterToListBox()
        ' Bold, centred headers for the four group command columns, which hold the register name,
        ' page, address and value in the order the double-click handlers fill them.
        For col = 0 To 3
            dgvGroupCommand.Columns(col).HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Bold)
            dgvGroupCommand.Columns(col).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        ' Fills lbxGroupCommand with the .cmd files already in the Group Commands folder.
        AddGroupCommands()

        ' Builds the twelve grids, then fills the active page's grid from the stored values.
        AddRegisterMap()
        RefreshRegisterMap()

        ' Selecting page 0 and its first name raises the list's SelectedIndexChanged, which sets
        ' SelectedRegister; an empty first list leaves it Nothing.
        tbcRegister.SelectedIndex = 0
        If lbxRegisterPage(0).Items.Count > 0 Then lbxRegisterPage(0).SelectedIndex = 0
        tmrErrorProvider.Start() ' Check every 0.5 sec to see if the HW is still connected; enable/disable controls accordingly
    End Sub
    Private Sub RefreshSelectedRegister()
        ' Refresh the currently selected register 
        ' The register picked last, which Write writes, even where the list of the page turned to
        ' shows another; none is picked until Load selects the first.
        If SelectedRegister IsNot Nothing Then
            ' SetValue puts the stored value into the up-down box. The button text is set after it
            ' so that it ends as "Write" even if the ValueChanged handler marked it "Write*"
            ' meanwhile.
            SetValue(nudRegisterValue, GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SelectedRegister))
            btnWriteRegister.Text = "Write"
        End If

    End Sub
    ''' <summary>
    ''' Does nothing while hidden; VisibleChanged calls RefreshForm again once the form is shown, so
    ''' no refresh is lost.
    ''' </summary>
    Private Sub RefreshRegisterMap()
        If Not Me.Visible Then Exit Sub
        'Only update register map if there is change in readback register value 
        Dim _activepage = tbcRegister.SelectedIndex
        Dim hexstring As String, index As Integer
        ' Item takes column then row, so r walks the 16 value columns (1 to 16, column 0 holds the
        ' row label) and c the 16 rows. The word index is row * 16 + column - 1; column 3 of row 2
        ' gives 2 * 16 + 2 = 34, hex 22, matching row label "0020" plus column header "2".
        For r = 1 To 16
            For c = 0 To 15
                index = c * 16 + (r - 1)
                ' Values are shown as at least four upper-case hex digits, e.g. 31 becomes "001F",
                ' the text form the comparison below expects.
                hexstring = Hex(GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, _activepage, index)).PadLeft(4, "0"c)
                ' A changed cell is rewritten and marked YellowGreen, an unchanged one set White,
                ' so a highlight marks only change since the previous refresh and clears on the
                ' next one.
                If dgvRegisterMap(_activepage).Item(r, c).Value <> hexstring Then
                    dgvRegisterMap(_activepage).Item(r, c).Value = hexstring
                    dgvRegisterMap(_activepage).Item(r, c).Style.BackColor = System.Drawing.Color.YellowGreen
                Else
                    dgvRegisterMap(_activepage).Item(r, c).Style.BackColor = System.Drawing.Color.White
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Builds one tab holding one sorted list for each register page and files each name of
    ''' SierraBSonyRegisters into the list of its page. Names are filed only when Board.Customer or
    ''' Board.UserLevel match the two strings tested below; otherwise the tabs stay empty.
    ''' </summary>
    Private Sub AddRegisterToListBox()
        ' Add register names to each of the ListBox placed in a TabPage, according to register page

        ' Array of page values 
        Dim regPage() As Integer = New Integer() {&H20, &H21, &H22, &H30, &H31, &H32, _
                                                  &H40, &H50, &H60, &H61, &H62, &H70}
        ' Array of tab names
        Dim tabName() As String = New String() {"20 L0CF", "21  L1CF", "22  GLCF", _
                                                "30 L0CT", "31 L1CT", "32 GLCT", _
                                                "40 GLTr", " 50 OTP1", "60 L0ST", _
                                                "61  L1ST", "62 GLST", "70 PWM"}

        ' regPage(i) is the page value of tab i; PageToIndex keeps its own copy of the same table,
        ' which must stay in the same order.
        Dim i As Integer, j As Integer
        Dim regname As String, pagevalue As Integer ' Register name 

        ' Any failure, including a register whose page is missing from regPage, shows the
        ' exception text and stops filing names at that register; tabs already built stay.
        Try

            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ' Create 12 instances of a tab page and add to the TabControl
            ' Create an instance of a ListBox in each TabPage
            For i = 0 To regPage.Length - 1
                Dim registerTabPage As New TabPage
                registerTabPage.Text = tabName(i)
                ' Both Tag values hold the tab's position, which the selection handler reads back
                ' from its sender.
                registerTabPage.Tag = i
                Dim registerlistBox As New ListBox
                registerlistBox.Size = New Drawing.Size(216, 237)
                ' Sorted shows the names alphabetically, whatever the order of
                ' SierraBSonyRegisters.
                registerlistBox.Sorted = True
                registerlistBox.Tag = i

                registerTabPage.Controls.Add(registerlistBox)
                ' Tabs are added in regPage order, so tbcRegister.SelectedIndex i means page
                ' regPage(i) everywhere in this form.
                tbcRegister.Controls.Add(registerTabPage)

                tabRegisterPage(i) = registerTabPage
                lbxRegisterPage(i) = registerlistBox

                ' GotFocus reuses the selection handler, so returning to a list makes its current
                ' item SelectedRegister again.
                AddHandler lbxRegisterPage(i).SelectedIndexChanged, AddressOf lbxRegisterPage_SelectedIndexChanged
                AddHandler lbxRegisterPage(i).GotFocus, AddressOf lbxRegisterPage_SelectedIndexChanged ' for handling Up/Down arrow key
                ' Double-clicking a name appends that register as a row of the group command grid.
                AddHandler lbxRegisterPage(i).DoubleClick, AddressOf lbxRegisterPage_DoubleClick

            Next

            ' Add SONY registers to each of the listbox
            If GlobalVariables.Board.Customer = "Sony" Or GlobalVariables.Board.UserLevel = "MOUNTAIN" Then
                ' Length counts every element of the two-dimensional table, so Length / 16 is its
                ' row count when each row has 16 columns; column 0 holds the name and column 1 the
                ' page value.
                For i = 0 To (SierraBSonyRegisters.Length / 16 - 1)
                    regname = SierraBSonyRegisters(i, 0)
                    pagevalue = SierraBSonyRegisters(i, 1)
                    ' Maps the page value to its tab; e.g. page &H31 is at position 4 of regPage.
                    ' A page not in the table gives -1, and the indexing below then throws into
                    ' the Catch.
                    j = Array.IndexOf(regPage, pagevalue)
                    lbxRegisterPage(j).Items.Add(regname)
                Next
            End If
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Creates one grid of 17 columns and 16 rows per page. Column 0 holds each row's base address
    ''' and columns 1 to 16 the words at offsets 0 to F of that row.
    ''' </summary>
    Private Sub AddRegisterMap()
        Dim c As DataGridViewTextBoxColumn
        For tabMap = 0 To 11
            Dim dgv As New DataGridView
            dgv.Size = New Drawing.Size(718, 346)
            dgv.Location = New Drawing.Point(3, 3)
            dgv.RowHeadersVisible = False
            dgv.AllowUserToAddRows = False
            dgv.AllowUserToDeleteRows = False 'disable Delete key
            dgv.AllowUserToOrderColumns = False
            dgv.AllowUserToResizeColumns = False
            dgv.AllowUserToResizeRows = False

            tabRegisterMap.Controls.Add(dgv)
            dgvRegisterMap(tabMap) = dgv
            ' All grids share one CellClick handler, which reads the active tab to know which grid
            ' was clicked.
            AddHandler dgvRegisterMap(tabMap).CellClick, AddressOf dgvRegisterMap_CellClick


            '''''''''''''''''''''''''''''''''''''''''''''
            ' Column index 0 
            c = New DataGridViewTextBoxColumn
            ' Widths and heights are multiplied by GlobalVariables.Xscale and Yscale, so a scale
            ' of 1.5 makes each 42-pixel column 63 pixels wide.
            c.Width = 42 * GlobalVariables.Xscale
            c.SortMode = DataGridViewColumnSortMode.NotSortable
            c.Name = "Base16"
            dgvRegisterMap(tabMap).Columns.Add(c)
            c.HeaderText = "" ' Individual column header may be given unique name 
            ' Add column 1 - 16
            For i = 0 To 15
                c = New DataGridViewTextBoxColumn
                c.SortMode = DataGridViewColumnSortMode.NotSortable
                c.Width = 42 * GlobalVariables.Xscale
                ' Columns are named A0 to A15 and headed 0 to F, the low hex digit of the word
                ' offset.
                c.Name = "A" & i.ToString
                dgvRegisterMap(tabMap).Columns.Add(c)
                c.HeaderText = Hex(i)
                c.HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Bold)
            Next
            ''''''''''''''''''''''''''''''''''''''''''''''


            '''''''''''''''''''''''''''''''''''''''''''''
            ' Add rows 0 - 15
            For j = 0 To 15
                ' Row j's first cell holds its base offset j * 16 in four hex digits, e.g. row 2
                ' gives "0020".
                dgvRegisterMap(tabMap).Rows.Add(Hex(j * 16).PadLeft(4, "0"c))
                dgvRegisterMap(tabMap).Rows(j).Height = 20 * GlobalVariables.Yscale
            Next
            '''''''''''''''''''''''''''''''''''''''''''''

            ' Center the column headers
            dgvRegisterMap(tabMap).Columns(0).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
            dgvRegisterMap(tabMap).Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            For i = 0 To 15
                dgvRegisterMap(tabMap).Rows(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                For j = 1 To 16
                    ' Every value cell starts as "0000", so the first refresh marks each nonzero
                    ' stored word as changed.
                    dgvRegisterMap(tabMap).Item(j, i).Value = "0000"
                Next
            Next
        Next
    End Sub
    ''' <summary>
    ''' Switching tabs shows the grid of the new page and reloads all 256 of its cells; the tab
    ''' index serves directly as the grid index and the first PageBuffer index.
    ''' </summary>
    Private Sub tbcRegister_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbcRegister.SelectedIndexChanged
        Dim pageindex As Integer = tbcRegister.SelectedIndex
        Dim index As Integer = 0

        ' Cells are filled straight from PageBuffer as stored and every highlight is cleared, so a
        ' page switch never shows changes.
        ' Mono raises this while the tabs are added, before the grids exist.
        If dgvRegisterMap(pageindex) Is Nothing Then Exit Sub
        ' All grids share one location, so bringing this one to the front is what makes the page's
        ' grid visible.
        dgvRegisterMap(pageindex).BringToFront()
        For i = 1 To 16 ' Column 1 - 16
            For j = 0 To 15 ' Row 0 - 15
                ' Same word index as in RefreshRegisterMap: row j, column i gives j * 16 + i - 1.
                index = j * 16 + (i - 1)
                dgvRegisterMap(pageindex)(i, j).Value = GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PageBuffer(pageindex, index)
                dgvRegisterMap(pageindex)(i, j).Style.BackColor = System.Drawing.Color.White
            Next
        Next
    End Sub

    Private Sub dgvRegisterMap_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        ' Clicking on desired cell on the register map, will display the address and data value in the 
        ' Word Address and Data textboxes, respectively.
        Dim pageindex As Integer = tbcRegister.SelectedIndex
        Dim r As Integer = e.RowIndex
        Dim c As Integer = e.ColumnIndex
        ' A click on a column header gives row -1 and a click in column 0 hits the row label; both
        ' are ignored.
        If r <> -1 And c <> 0 Then
            ' Row 2, column 3 gives 2 * 16 + 2 = 34, shown as "0022", the text btnWordRead and
            ' btnWordWrite later parse back as hex.
            txtWordAddress.Text = Hex(r * 16 + (c - 1)).PadLeft(4, "0"c)
            txtWordData.Text = (dgvRegisterMap(pageindex)(c, r).Value).ToString
        End If
    End Sub

    ''' <summary>
    ''' Runs on selection changes and on focus of any page list; the sender tells which list it was.
    ''' </summary>
    Private Sub lbxRegisterPage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Check which ListBox the event was triggered by
        Dim lbx As ListBox = CType(sender, ListBox)
        Dim lbxindex As Integer = CInt(lbx.Tag)
        ' With nothing selected SelectedItem is Nothing, which VB compares equal to "", so the
        ' block is skipped.
        If lbx.SelectedItem <> "" Then
            ' Looks the name up in SierraBRegisterDictionary; every name in the lists must also be
            ' a key there, or the lookup throws.
            Dim _register = SierraBRegisterDictionary(lbx.SelectedItem.ToString)
            SelectedRegister = _register
            ' Shows the address in two hex digits and the bit range as high:low; Address 5, Start
            ' 4 and Length 3 give "x05 [6:4]".
            lblRegisterAddress.Text = "x" & Hex(_register.Address).PadLeft(2, "0"c) & " [" & (_register.Start + _register.Length - 1).ToString & ":" & _register.Start.ToString & "]"

            ' Limits the up-down box to the field's width, so Length 3 allows 0 to 7; it is set
            ' before the new value is put in.
            nudRegisterValue.Maximum = (2 ^ _register.Length) - 1
            SetValue(nudRegisterValue, GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, _register))
            txtDescription.Text = _register.Description

            ' decode register item 
            lblRegisterDecoded.Text = SierraBRegisterDecoder(_register, CInt(nudRegisterValue.Value))
        End If
    End Sub
    ''' <summary>
    ''' Adds the register selected in the visible tab's list, the one just double-clicked, as a new
    ''' group row. The row holds its name, page and address in two hex digits, and its stored value
    ''' in unpadded hex, the layout that Save, Load and btnGroupWrite_Click read.
    ''' </summary>
    Private Sub lbxRegisterPage_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim lbx As ListBox = CType(sender, ListBox)
        Dim RowNumber As Integer = dgvGroupCommand.Rows.Add()
        Dim row As DataGridViewRow = dgvGroupCommand.Rows(RowNumber)
        Dim page As Integer = tbcRegister.SelectedIndex
        Dim _register = SierraBRegisterDictionary(lbxRegisterPage(page).SelectedItem.ToString)
        row.Cells(0).Value = _register.Register
        row.Cells(1).Value = Hex(_register.Page).PadLeft(2, "0"c)
        row.Cells(2).Value = Hex(_register.Address).PadLeft(2, "0"c)
        row.Cells(3).Value = Hex(GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, _register))
        dgvGroupCommand.Rows(RowNumber).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Renumbers the row headers after the append.
        AddRowNumbers()
    End Sub

    Private Sub txtKeyWord_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles txtKeyWord.MouseClick
        ' The first click empties the placeholder text and switches to black; emptying the text
        ' also raises TextChanged, which then lists every register name.
        If firstmouseclick = True Then
            txtKeyWord.ForeColor = Color.Black
            txtKeyWord.Text = ""
        End If
        firstmouseclick = False
    End Sub
    Private Sub txtKeyWord_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtKeyWord.TextChanged
        Dim regname As String
        ' The result list is rebuilt from scratch on each change of the text.
        lbxSearchResult.Items.Clear()

        ' Same condition as in AddRegisterToListBox, so the search covers only registers that also
        ' appear in the page lists.
        If GlobalVariables.Board.Customer = "Sony" Or GlobalVariables.Board.UserLevel = "MOUNTAIN" Then
            ' GetUpperBound(0) is the last row index of the table, the same rows that
            ' AddRegisterToListBox visits.
            For i = 0 To (SierraBSonyRegisters.GetUpperBound(0))
                regname = SierraBSonyRegisters(i, 0)
                ' The typed text is lowered before the match, so "Abc" and "abc" both look for
                ' "abc" inside the stored name, and empty text matches every name.
                If regname.Contains(txtKeyWord.Text.ToLower) Then
                    lbxSearchResult.Items.Add(regname)
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Jumps to a search hit; the ContainsKey check makes a name missing from the dictionary do
    ''' nothing.
    ''' </summary>
    Private Sub lbxSearchResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxSearchResult.Click
        If lbxSearchResult.SelectedItem IsNot Nothing AndAlso SierraBRegisterDictionary.ContainsKey(lbxSearchResult.SelectedItem.ToString) Then
            Dim regdata = SierraBRegisterDictionary(lbxSearchResult.SelectedItem.ToString)
            ' PageToIndex maps the page to its tab; setting SelectedIndex opens that tab, and the
            ' tab change reloads the page's grid.
            Dim regpageindex As Integer = PageToIndex(regdata.Page)
            tbcRegister.SelectedIndex = regpageindex
            ' Setting SelectedItem raises the list's SelectedIndexChanged, which makes this
            ' register SelectedRegister.
            lbxRegisterPage(regpageindex).SelectedItem = lbxSearchResult.SelectedItem
            ' Scrolls the list so the chosen name is the top visible line.
            lbxRegisterPage(regpageindex).TopIndex = lbxRegisterPage(regpageindex).SelectedIndex
        End If
    End Sub


    ''' <summary>
    ''' Same jump as lbxSearchResult_Click, but it reports an empty selection and does no
    ''' ContainsKey check before the lookup.
    ''' </summary>
    Private Sub btnGoToRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If lbxSearchResult.SelectedItems.Count > 0 Then

            Dim regdata = SierraBRegisterDictionary(lbxSearchResult.SelectedItem.ToString)
            Dim regpageindex As Integer = PageToIndex(regdata.Page)
            tbcRegister.SelectedIndex = regpageindex
            lbxRegisterPage(regpageindex).SelectedItem = lbxSearchResult.SelectedItem
            lbxRegisterPage(regpageindex).TopIndex = lbxRegisterPage(regpageindex).SelectedIndex
        Else
            MsgBox("Please select a register first.")
        End If
    End Sub

    Private Sub lbxSearchResult_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lbxSearchResult.DoubleClick
        If lbxSearchResult.SelectedItem IsNot Nothing AndAlso SierraBRegisterDictionary.ContainsKey(lbxSearchResult.SelectedItem.ToString) Then
            Dim RowNumber As Integer = dgvGroupCommand.Rows.Add()
            Dim row As DataGridViewRow = dgvGroupCommand.Rows(RowNumber)
            Dim _register = SierraBRegisterDictionary(lbxSearchResult.SelectedItem.ToString)
            row.Cells(0).Value = _register.Register
            row.Cells(1).Value = Hex(_register.Page).PadLeft(2, "0"c)
            row.Cells(2).Value = Hex(_register.Address).PadLeft(2, "0"c)
            row.Cells(3).Value = Hex(GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, _register))
            dgvGroupCommand.Rows(RowNumber).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            AddRowNumbers()
        End If
    End Sub
    ''' <summary>
    ''' Returns the tab position of a page value, e.g. &amp;H31 gives 4 and &amp;H70 gives 11; a
    ''' page not in the table gives -1. The table must keep the order of regPage in
    ''' AddRegisterToListBox.
    ''' </summary>
    Private Function PageToIndex(ByVal page As Byte) As Integer
        Dim regPage() As Byte = New Byte() {&H20, &H21, &H22, &H30, &H31, &H32, _
                                            &H40, &H50, &H60, &H61, &H62, &H70}
        Dim i As Integer = Array.IndexOf(regPage, page)
        Return i
    End Function
    Private Sub nudRegisterValue_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRegisterValue.ValueChanged
        ' Decodes the box value for SelectedRegister while the user edits, so the label shows the
        ' value before it is written.
        lblRegisterDecoded.Text = RegisterDecoder(SelectedRegister, CInt(nudRegisterValue.Value))
        ' Immediately change the button text to alert user that the new value haven't been written
        btnWriteRegister.Text = "Write*"
    End Sub
    ''' <summary>
    ''' Reads SelectedRegister from the device, and on success shows its stored value, decodes it
    ''' and refreshes the active page's grid, where changed cells turn YellowGreen.
    ''' </summary>
    Private Sub btnReadRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadRegister.Click
        Dim status As Integer
        If SelectedRegister Is Nothing Then MsgBox("Please select a register first.")

        ' An orange status label marks an access in progress; a click arriving meanwhile is
        ' ignored. The colour is put back to White after the Try, even when an exception was
        ' caught.
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            Try
                status = ReadRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SelectedRegister)
                ' Status 0 means success, -1 is reported as a USB connection problem and any other
                ' value as an I2C bus interruption; every device handler in this form splits the
                ' status this way.
                If status = 0 Then
                    SetValue(nudRegisterValue, GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SelectedRegister))
                    lblRegisterDecoded.Text = RegisterDecoder(SelectedRegister, CInt(nudRegisterValue.Value))
                    RefreshRegisterMap()
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf status = -1 Then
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
            ' A finished read clears any error icon left on the register and word write buttons.
            errWriteButton.SetError(btnWriteRegister, "")
            errWriteButton.SetError(btnWordWrite, "")
        End If
    End Sub
    Private Sub btnWriteRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteRegister.Click
        Dim status As Integer
        If SelectedRegister Is Nothing Then MsgBox("Please select a register first.") : Exit Sub
        ' The value is first stored with UpdateRegisterValue, then WriteRegister sends the
        ' register, and only a successful write is followed by a read-back, whose status then
        ' decides the message.
        UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SelectedRegister, CInt(nudRegisterValue.Value))
        status = WriteRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SelectedRegister)
        If status = 0 Then
            status = ReadRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SelectedRegister)
        End If

        ' Errors appear as the ErrorProvider icon beside the button rather than in the status
        ' strip; an empty text removes the icon.
        If status = 0 Then
            errWriteButton.SetError(btnWriteRegister, "")
        ElseIf status = -1 Then
            errWriteButton.SetError(btnWriteRegister, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWriteRegister, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

        ' The text is reset even after a failure, so "Write*" no longer marks the value as
        ' unwritten.
        btnWriteRegister.Text = "Write"
        ' Announces the change under "SierraB", the property name RegisterUpdate_Event listens
        ' for.
        frmMain.NotifyPropertyChanged("SierraB")
    End Sub
    Private Sub btnGroupWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupWrite.Click
        Dim status As Integer
        Dim _register As RegisterClass ' register to be loaded on to GUI
        Dim valueHex As Integer ' hex value
        Dim cmdList As New List(Of RegisterClass)

        ' Update the register value in the GUI first
        For i = 0 To dgvGroupCommand.RowCount - 1
            _register = SierraBRegisterDictionary.Item(dgvGroupCommand.Rows(i).Cells(0).Value)
            ' Prefixing "&H" lets VB convert the cell text as hex when assigning to Integer, e.g.
            ' "1F" becomes 31.
            valueHex = "&H" & dgvGroupCommand.Rows(i).Cells(3).Value
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, _register, valueHex)
            cmdList.Add(_register)
        Next
        ' Write register
        status = WriteRegisterList(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, cmdList)
        If status = 0 Then
            errWriteButton.SetError(btnGroupWrite, "")
        ElseIf status = -1 Then
            errWriteButton.SetError(btnGroupWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnGroupWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
        ' Announces the group write under "SierraB" as the single write does.
        frmMain.NotifyPropertyChanged("SierraB")
    End Sub
    Private Sub btnGroupRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupRead.Click
        Dim status As Integer
        Dim _register As RegisterClass ' register to be loaded on to GUI
        Dim cmdList As New List(Of RegisterClass)
        ' Collects the registers named in cell 0 of every row and reads them in one call; on
        ' success each row's cell 3 gets the freshly stored value in unpadded hex.
        For i = 0 To dgvGroupCommand.RowCount - 1
            _register = SierraBRegisterDictionary.Item(dgvGroupCommand.Rows(i).Cells(0).Value)
            cmdList.Add(_register)
        Next

        status = ReadRegisterList(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, cmdList)

        If status = 0 Then
            Dim value As Integer
            For i = 0 To dgvGroupCommand.RowCount - 1
                _register = SierraBRegisterDictionary.Item(dgvGroupCommand.Rows(i).Cells(0).Value)
                value = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, _register)
                dgvGroupCommand.Rows(i).Cells(3).Value = Hex(value)
            Next
            tssMessage.Text = "Ready"
            tssMessage.ForeColor = Color.Black
        ElseIf status = -1 Then
            tssMessage.Text = "Check USB cable connections."
            tssMessage.ForeColor = Color.Red
        Else
            tssMessage.Text = "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI."
            tssMessage.ForeColor = Color.Red
        End If
    End Sub

    Private Sub btnWordRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWordRead.Click
        ' The active tab decides which page the word address refers to.
        Dim pageindex As Integer = tbcRegister.SelectedIndex
        Dim wordaddress As Integer
        ' The address text is read as hex, e.g. "0022" is 34; text that is not hex shows the
        ' exception message and stops the handler.
        Try
            wordaddress = "&H" & txtWordAddress.Text
        Catch ex As Exception
            tssMessage.Text = ex.Message
            tssMessage.ForeColor = Color.Red
            Exit Sub
        End Try
        ' Splits the address into grid row and column: 34 gives row 2 and column 2 + 1 = 3, the
        ' cell a click at that spot would fill from.
        Dim r As Integer = (wordaddress \ 16)
        Dim c As Integer = (wordaddress Mod 16) + 1
        Dim status As Integer
        If SelectedRegister Is Nothing Then MsgBox("Please select a register first.")
        ' Same Orange busy guard as btnReadRegister_Click.
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            Try
                status = ReadRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, pageindex, wordaddress)
                If status = 0 Then
                    ' The Int2Hex text is padded to four digits so it compares with the grid's
                    ' cell text.
                    txtWordData.Text = Int2Hex(GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, pageindex, wordaddress)).PadLeft(4, "0"c)
                    ' Only this one cell is updated and highlighted, by the same YellowGreen/White
                    ' rule as RefreshRegisterMap.
                    If dgvRegisterMap(pageindex).Item(c, r).Value <> txtWordData.Text Then
                        dgvRegisterMap(pageindex).Item(c, r).Value = txtWordData.Text
                        dgvRegisterMap(pageindex).Item(c, r).Style.BackColor = System.Drawing.Color.YellowGreen
                    Else
                        dgvRegisterMap(pageindex).Item(c, r).Style.BackColor = System.Drawing.Color.White
                    End If
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf status = -1 Then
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
    Private Sub btnWordWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWordWrite.Click
        Dim wordaddress As Integer
        Dim wordvalue As Integer
        ' Both texts must parse as hex; either failure ends the handler with one message before
        ' anything is stored.
        Try
            wordaddress = "&H" & txtWordAddress.Text
            wordvalue = "&H" & txtWordData.Text
        Catch ex As Exception
            MsgBox("Please enter hex values for the address and data.")
            Exit Sub
        End Try
        Dim pageindex As Integer = tbcRegister.SelectedIndex
        Dim r As Integer = (wordaddress \ 16)
        Dim c As Integer = (wordaddress Mod 16) + 1
        Dim status As Integer

        ' The texts are rewritten in upper case and padded to four digits, e.g. "1f" becomes
        ' "001F", the form the grid shows.
        txtWordData.Text = txtWordData.Text.ToUpper.PadLeft(4, "0"c)
        txtWordAddress.Text = txtWordAddress.Text.ToUpper.PadLeft(4, "0"c)
        ' Stores the word at page pageindex, writes it and reads it back only if the write
        ' succeeded; this handler does not set the grid cell.
        UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, pageindex, wordaddress, wordvalue)
        status = WriteRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, pageindex, wordaddress)
        If status = 0 Then
            status = ReadRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, pageindex, wordaddress)
        End If

        If status = 0 Then
            errWriteButton.SetError(btnWordWrite, "")
        ElseIf status = -1 Then
            errWriteButton.SetError(btnWordWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWordWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

        frmMain.NotifyPropertyChanged("SierraB")
        ' Resets the register Write button text, although a word rather than SelectedRegister was
        ' written.
        btnWriteRegister.Text = "Write"
    End Sub

    ''' <summary>
    ''' Checks an edited cell of the column headed "Value" against the row register's width. Empty
    ''' text, or a number outside 0 to 2^Length - 1, sets the row's ErrorText and cancels, which
    ''' keeps the edit open. The register is looked up from cell 0 of the current row for every
    ''' column, before the header is checked.
    ''' </summary>
    Private Sub dgvGroupCommand_CellValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
        Dim headername As String = dgvGroupCommand.Columns(e.ColumnIndex).HeaderText
        Dim row As Integer = dgvGroupCommand.CurrentCell.RowIndex
        Dim column As Integer = dgvGroupCommand.CurrentCell.ColumnIndex
        Dim _register As RegisterClass = SierraBRegisterDictionary.Item(dgvGroupCommand.Rows(row).Cells(0).Value)
        ' Length 4 gives valueMax 15.
        Dim valueMax As Integer = (2 ^ _register.Length) - 1
        If headername.Equals("Value") Then
            If String.IsNullOrEmpty(e.FormattedValue.ToString) Then
                Me.dgvGroupCommand.Rows(e.RowIndex).ErrorText = "Value must not be empty"
                e.Cancel = True
            ElseIf CInt(e.FormattedValue) > valueMax Or CInt(e.FormattedValue) < 0 Then
                Me.dgvGroupCommand.Rows(e.RowIndex).ErrorText = "Value must be >= 0  and < " & valueMax.ToString
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs after an edit is accepted, so the row's error text from CellValidating disappears.
    ''' </summary>
    Private Sub dgvGroupCommand_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        ' Clear the row error message
        dgvGroupCommand.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub
    ''' <summary>
    ''' Writes 1, 2, 3 and so on into the row headers in their current order; called after adds,
    ''' moves, single deletes and loads.
    ''' </summary>
    Private Sub AddRowNumbers()
        Dim i As Integer
        Dim myRow As DataGridViewRow
        For Each myRow In dgvGroupCommand.Rows
            dgvGroupCommand.Rows(i).HeaderCell.Value = (i + 1).ToString
            i = i + 1
        Next
    End Sub
    Private Sub btnGroupCmdMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupCmdMoveUp.Click
        ' An empty grid has no current cell. The first row cannot move up, and the last row
        ' cannot move down (see below).
        If dgvGroupCommand.CurrentCell IsNot Nothing AndAlso dgvGroupCommand.CurrentCell.RowIndex <> 0 Then
            MoveRow(-1)
            AddRowNumbers()
        End If
    End Sub
    Private Sub btnGroupCmdMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupCmdMoveDown.Click
        If dgvGroupCommand.CurrentCell IsNot Nothing AndAlso dgvGroupCommand.CurrentCell.RowIndex <> dgvGroupCommand.RowCount - 1 Then
            MoveRow(1)
            AddRowNumbers()
        End If
    End Sub
    ''' <summary>
    ''' Moves the current row by i positions, -1 up or 1 down, by removing it and inserting it
    ''' again. After removal the rows below shift up one, so inserting at the old index + 1 puts it
    ''' just after its former next row; moving row 2 down lands it at index 3.
    ''' </summary>
    Private Sub MoveRow(ByVal i As Integer)
        Try
            If dgvGroupCommand.SelectedCells.Count > 0 Then
                ' Despite the names, col holds the row index and row the column index.
                Dim col As Integer = dgvGroupCommand.CurrentCell.RowIndex
                Dim row As Integer = dgvGroupCommand.CurrentCell.ColumnIndex
                Dim _row As DataGridViewRow = dgvGroupCommand.CurrentRow
                dgvGroupCommand.Rows.Remove(_row)
                dgvGroupCommand.Rows.Insert(col + i, _row)
                ' Restores the current cell to the same column in the moved row, so repeated
                ' clicks keep moving the same row.
                dgvGroupCommand.CurrentCell = dgvGroupCommand(row, col + i)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnGroupDeleteSingleCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupDeleteSingleCommand.Click
        ' SelectedRows counts only rows selected as a whole, such as by clicking a row header;
        ' only the first of them is removed.
        If dgvGroupCommand.SelectedRows.Count > 0 Then
            dgvGroupCommand.Rows.Remove(dgvGroupCommand.SelectedRows(0))
            AddRowNumbers()
        Else
            MessageBox.Show("Select a row number first.")
        End If
    End Sub
    ''' <summary>
    ''' Asks before clearing; an empty grid needs no renumbering.
    ''' </summary>
    Private Sub btnGroupDeleteAllCommands_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupDeleteAllCommands.Click
        If dgvGroupCommand.Rows.Count > 0 Then
            Dim response As DialogResult = MessageBox.Show("Do you want to delete all items?", "Confirm", MessageBoxButtons.YesNo)
            If response = Windows.Forms.DialogResult.Yes Then
                dgvGroupCommand.Rows.Clear()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes each group row as one comma-separated line of its four cells, e.g. a row REG_A, 31,
    ''' 05, 1F becomes "REG_A,31,05,1F", the layout both load handlers split.
    ''' </summary>
    Private Sub btnGroupSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupSave.Click
        Dim sfdSaveDialog As New SaveFileDialog
        Dim linestr As String

        If dgvGroupCommand.Rows.Count = 0 Then
            MsgBox("There are no group register to save.")
            Exit Sub
        End If

        ' Check to see if the BASE_DIR exists; if not, create it 
        Dim cmdPath As String = Application.StartupPath & "\" & "Group Commands"
        If Not IO.Directory.Exists(cmdPath) Then
            IO.Directory.CreateDirectory(cmdPath)
        End If

        ' Prompt the user a file location to save the register settings 
        sfdSaveDialog.InitialDirectory = cmdPath
        sfdSaveDialog.DefaultExt = "cmd"
        sfdSaveDialog.Filter = "group register files (*.cmd)|*.cmd|All files (*.*)|*.*"
        sfdSaveDialog.FilterIndex = 1
        sfdSaveDialog.OverwritePrompt = True
        sfdSaveDialog.Title = "Save File"

        ' If the user press the Cancel button on the dialog, do nothing 
        If sfdSaveDialog.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' Write all the group writes to a comma-separated text file
        Dim row As Integer, column As Integer
        Using sw As New IO.StreamWriter(sfdSaveDialog.FileName)
            For row = 0 To dgvGroupCommand.RowCount - 1
                linestr = ""
                For column = 0 To 3
                    ' Each cell is followed by a comma, and the last comma is cut off again below.
                    linestr = linestr & dgvGroupCommand.Rows(row).Cells(column).Value.ToString & ","
                Next
                linestr = linestr.Substring(0, linestr.LastIndexOf(","))
                sw.WriteLine(linestr)
            Next
            sw.Close()
        End Using

        Dim cmdname As String = IO.Path.GetFileName(sfdSaveDialog.FileName)
        ' The list name is the file name up to its last dot, so "boot.v2.cmd" is listed as
        ' "boot.v2". Later load, delete and rename look for that name in the Group Commands folder.
        cmdname = cmdname.Substring(0, cmdname.LastIndexOf("."))
        ' Saving over a name already listed does not list it twice.
        If Not lbxGroupCommand.Items.Contains(cmdname) Then
            lbxGroupCommand.Items.Add(cmdname)
        End If

    End Sub
    ''' <summary>
    ''' Lets the user pick any .cmd file and replaces the group grid with its rows; cancelling the
    ''' dialog leaves the grid alone, since it is cleared only after OK.
    ''' </summary>
    Private Sub btnGroupLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupLoad.Click
        Dim ofdOpenDialog As New OpenFileDialog
        Dim linestr As String
        Dim RowNumber As Integer
        Dim DefaultDir As String

        DefaultDir = Application.StartupPath & "\" & "Group Commands"
        ' Starts in the Group Commands folder when it exists, else in the startup folder.
        If IO.Directory.Exists(DefaultDir) Then
            ofdOpenDialog.InitialDirectory = DefaultDir
        Else
            ofdOpenDialog.InitialDirectory = Application.StartupPath
        End If

        ofdOpenDialog.DefaultExt = "cmd"
        ofdOpenDialog.Filter = "group register files (*.cmd)|*.cmd|All files (*.*)|*.*"
        ofdOpenDialog.FilterIndex = 1
        ofdOpenDialog.Title = "Open File"
        ' If the user presses Cancel button on the dialog, do nothing
        If ofdOpenDialog.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        ' If user wishes to proceed, clear the dataGridView and then load the saved registers into the GUI.
        dgvGroupCommand.Rows.Clear()

        Using sr As New IO.StreamReader(ofdOpenDialog.FileName)
            Try
                linestr = sr.ReadLine()
                ' Reading stops at the first empty line or at end of file, since ReadLine returns Nothing
                ' there and Nothing equals "". A line with fewer than three commas ends the load with a
                ' message. The fourth field takes everything after the third comma.
                While linestr <> ""
                    RowNumber = dgvGroupCommand.Rows.Add()
                    Dim row As DataGridViewRow = dgvGroupCommand.Rows(RowNumber)
                    ' The first three commas split the line, so "REG_A,31,05,1F" fills REG_A, 31,
                    ' 05 and 1F.
                    row.Cells(0).Value = linestr.Substring(0, linestr.IndexOf(","))
                    linestr = linestr.Substring(linestr.IndexOf(",") + 1)
                    row.Cells(1).Value = linestr.Substring(0, linestr.IndexOf(","))
                    linestr = linestr.Substring(linestr.IndexOf(",") + 1)
                    row.Cells(2).Value = linestr.Substring(0, linestr.IndexOf(","))
                    row.Cells(3).Value = linestr.Substring(linestr.IndexOf(",") + 1)
                    dgvGroupCommand.Rows(RowNumber).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    linestr = sr.ReadLine()
                End While
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            sr.Close()
        End Using
        ' Renumbers whatever rows were loaded, also after an error.
        AddRowNumbers()
    End Sub

    ''' <summary>
    ''' Lists, at form load, the name of every file with the extension ".cmd" in the Group Commands
    ''' folder. GetFileNameWithoutExtension drops only the last extension, so "a.b.cmd" is listed as
    ''' "a.b", the same name btnGroupSave_Click gives it.
    ''' </summary>
    Private Sub AddGroupCommands()
        Dim cmdPath As String = Application.StartupPath & "\" & "Group Commands"
        If IO.Directory.Exists(cmdPath) Then
            Dim dir As IO.DirectoryInfo = New IO.DirectoryInfo(cmdPath) ' Relative path to ".\Group Commands"
            For Each fi As IO.FileInfo In dir.GetFiles
                If fi.Extension = ".cmd" Then
                    Dim cmdname As String = IO.Path.GetFileNameWithoutExtension(fi.Name)
                    lbxGroupCommand.Items.Add(cmdname)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Opens the context menu at the mouse position only on a right click with an item selected,
    ''' because its entries act on SelectedItem.
    ''' </summary>
    Private Sub lbxGroupCommand_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbxGroupCommand.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If lbxGroupCommand.SelectedItems.Count > 0 Then
                cmsGroupCommand.Show(lbxGroupCommand, New Drawing.Point(e.X, e.Y))
            Else
                MsgBox("Please select a command first.")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Delete removes the name from the list only; the .cmd file stays and is listed again the next
    ''' time the form loads, unlike tsmDeleteCommand_Click, which deletes the file.
    ''' </summary>
    Private Sub lbxGroupCommand_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lbxGroupCommand.KeyDown
        If e.KeyCode = Keys.Delete Then
            If lbxGroupCommand.SelectedItem <> Nothing Then
                lbxGroupCommand.Items.RemoveAt(lbxGroupCommand.SelectedIndex)
            End If
        End If
    End Sub
    Private Sub tsmDeleteCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDeleteCommand.Click
        If lbxGroupCommand.SelectedItems.Count = 0 Then
            MsgBox("Please select a command first.")
        Else
            ' Any answer but Cancel counts as confirmation; the path is rebuilt from the list name
            ' inside the Group Commands folder.
            If MessageBox.Show("Delete command : " & lbxGroupCommand.SelectedItem.ToString, "", MessageBoxButtons.OKCancel) <> Windows.Forms.DialogResult.Cancel Then
                Dim file As String = Application.StartupPath & "\" & "Group Commands" & "\" & lbxGroupCommand.SelectedItem.ToString & ".cmd"
                IO.File.Delete(file)
                lbxGroupCommand.Items.Remove(lbxGroupCommand.SelectedItem)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Renames the selected command's file and list entry to the text from EditItemForm. The new
    ''' name must pass FilenameIsOK and contain none of the characters listed below; the list item
    ''' changes only if Rename succeeds, and a failure shows its message.
    ''' </summary>
    Private Sub tsmEditName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEditName.Click
        If lbxGroupCommand.SelectedItems.Count = 0 Then
            MsgBox("Please select a command first.")
        Else
            Dim myDir As String = Application.StartupPath & "\" & "Group Commands"
            Dim myFile As String = myDir & "\" & lbxGroupCommand.SelectedItem.ToString & ".cmd"
            Dim dlgEditItem As New EditItemForm(lbxGroupCommand.SelectedItem.ToString)
            If dlgEditItem.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If FilenameIsOK(myDir & "\" & dlgEditItem.newText & ".cmd") AndAlso dlgEditItem.newText.IndexOfAny("\/:*?""<>|".ToCharArray) < 0 Then
                    'Change the item text in the listbox *Only* if Ok button was clicked on the dialog
                    Dim myRename As String = myDir & "\" & dlgEditItem.newText & ".cmd"
                    Try
                        Rename(myFile, myRename)
                        lbxGroupCommand.Items.Item(lbxGroupCommand.SelectedIndex) = dlgEditItem.newText
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                Else
                    MsgBox("The filename cannot contain \ / : * ? "" < > | ")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs from the context menu's load entry and loads the selected command's file from the Group
    ''' Commands folder with the same parsing as btnGroupLoad_Click. A missing file leaves the grid
    ''' as it was.
    ''' </summary>
    Private Sub LoadGroupCommands(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmLoadCommand.Click
        Dim linestr As String
        Dim RowNumber As Integer

        ' Check to see if the selected file exists
        Dim CmdFile As String = Application.StartupPath & "\" & "Group Commands"
        CmdFile = CmdFile & "\" & lbxGroupCommand.SelectedItem.ToString & ".cmd"

        If IO.File.Exists(CmdFile) Then
            ' If user wishes to proceed, clear the dataGridView and then load the saved registers into the GUI.
            dgvGroupCommand.Rows.Clear()

            Using sr As New IO.StreamReader(CmdFile)
                Try
                    linestr = sr.ReadLine()
                    While linestr <> ""
                        RowNumber = dgvGroupCommand.Rows.Add()
                        Dim row As DataGridViewRow = dgvGroupCommand.Rows(RowNumber)
                        row.Cells(0).Value = linestr.Substring(0, linestr.IndexOf(","))
                        linestr = linestr.Substring(linestr.IndexOf(",") + 1)
                        row.Cells(1).Value = linestr.Substring(0, linestr.IndexOf(","))
                        linestr = linestr.Substring(linestr.IndexOf(",") + 1)
                        row.Cells(2).Value = linestr.Substring(0, linestr.IndexOf(","))
                        row.Cells(3).Value = linestr.Substring(linestr.IndexOf(",") + 1)
                        dgvGroupCommand.Rows(RowNumber).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        linestr = sr.ReadLine()
                    End While
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
                sr.Close()
            End Using
        End If
        AddRowNumbers()
    End Sub
    ''' <summary>
    ''' Checks both parts of the path: False if the file name holds any character from
    ''' GetInvalidFileNameChars or the directory any from GetInvalidPathChars, True otherwise.
    ''' "cmds\a?b.cmd" fails on the "?" in the name.
    ''' </summary>
    Public Shared Function FilenameIsOK(ByVal fileNameAndPath As String) As Boolean
        'Returns false is the file name contain invalid characters. Only checks File Name part, not the directory. 
        Dim nameValue As String = IO.Path.GetFileName(fileNameAndPath)
        Dim pathValue As String = IO.Path.GetDirectoryName(fileNameAndPath)

        For Each c As Char In System.IO.Path.GetInvalidFileNameChars()
            If nameValue.Contains(CStr(c)) Then
                Return False
            End If
        Next

        For Each d As Char In System.IO.Path.GetInvalidPathChars
            If pathValue.Contains(CStr(d)) Then
                Return False
            End If
        Next
        Return True
    End Function


    ' Check every 0.5 second to see if the HW is connected
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' Stopped during the tick and started again at its end, so the next interval counts from
        ' the end of this pass.
        tmrErrorProvider.Stop()

        ' When no device is selected, disable the controls on the GUI
        If GlobalVariables.SelectedDeviceIndex = -1 Then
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

End Class
