' Shows a device's register fields and raw register words, and lets the user read, write and batch
' them through UsbCommandModule, which holds cached values per selected group and device. Load
' must run first. It builds twelve page tabs, each with a sorted name list, and twelve overlapping
' 16×16 word grids. Every later handler indexes these by tbcRegister.SelectedIndex. A single field
' is picked in a list, edited in nudRegisterValue, then written and read back. The group grid
' collects field writes that can be saved to and loaded from .cmd files under "Group Commands"
' beside the executable. After each write the form raises "Sequoia" on frmMain, and the
' RegisterUpdate handler turns that back into a refresh of this form.
Partial Class SequoiaBriveriaRegisterTable

#Region "Properties"
    ''' <summary>
    ''' Holding frmMain WithEvents makes its PropertyChanged event reach RegisterUpdate_Event, so
    ''' writes made here or on frmMain refresh this form.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    ''' <summary>
    ''' Only the "Sequoia" property name triggers a refresh; changes reported under any other name
    ''' are ignored here.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "Sequoia" Then
            RefreshForm()
        End If
    End Sub

#End Region

#Region "Form Events"
    ''' <summary>
    ''' When the user closes the form, the close is cancelled and the form is hidden, so the
    ''' selected register, the group grid and the built tabs survive the next Show. Windows
    ''' shutdown, Application.Exit and owner closing are let through.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Hide form instead of closing
        Select Case e.CloseReason
            ' These reasons have an empty branch, so e.Cancel keeps the value it arrived with and
            ' the form really closes.
            Case CloseReason.WindowsShutDown, CloseReason.ApplicationExitCall, CloseReason.FormOwnerClosing
            Case Else : e.Cancel = True
        End Select

        MyBase.OnFormClosing(e)
        ' Hide runs for every close reason, including the ones let through.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' The cache may have changed while the form was hidden, so each time it becomes visible the
    ''' field and the map are reread.
    ''' </summary>
    Private Sub SequoiaRegisterTable_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' The field is refreshed first, then the map; the map refresh does nothing while the form is
    ''' hidden.
    ''' </summary>
    Private Sub RefreshForm()
        RefreshSelectedRegister()
        RefreshRegisterMap()
    End Sub

#Region "Register Map"

    ''' <summary>
    ''' Load builds everything the handlers depend on, in this order: the page tabs and lists, the
    ''' group-grid header style, the saved command names, the word grids, and a first map fill. It
    ''' then selects tab 0 and item 0 of its list, which raises the list's SelectedIndexChanged
    ''' handler and sets SelectedRegister. The error-provider timer starts last.
    ''' </summary>
    Private Sub RegisterMap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        errWriteButton.SetIconPadding(btnGroupWrite, 2)
        errWriteButton.SetIconPadding(btnWriteRegister, 2)

        Call AddRegisterToListBox()
        ' The group grid's four columns hold register name, page, address and value, in the order
        ' the double-click handlers fill them.
        For i As Integer = 0 To 3
            dgvGroupCommand.Columns(i).HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Bold)
            dgvGroupCommand.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        Call AddGroupCommands()
        Call AddRegisterMap()
        ' RefreshRegisterMap skips all work unless the form is already visible.
        Call RefreshRegisterMap()

        tbcRegister.SelectedIndex = 0
        ' Setting index 0 requires the first page list to hold at least one name. The change event
        ' it raises is what makes the first register the selected one.
        lbxRegisterPage(0).SelectedIndex = 0

        'Error provider
        tmrErrorProvider.Start()

    End Sub

    Private Sub RefreshSelectedRegister()
        ' The register picked last, which Write writes, even where the list of the page turned to
        ' shows another; none is picked until Load selects the first.
        If SelectedRegister IsNot Nothing Then
            ' This overload takes the RegisterClass, so it gives the field's own value, not the
            ' whole word shown in the map.
            SetValue(nudRegisterValue, UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SelectedRegister))
            ' The plain caption is set after SetValue, so any ValueChanged it raises, which
            ' switches the caption to "Write*", is undone and the button shows no pending edit.
            btnWriteRegister.Text = "Write"
        End If
    End Sub

    ''' <summary>
    ''' Refreshes only the grid of the current tab from the cache. A cell whose text changed since
    ''' the last refresh turns YellowGreen and an unchanged cell turns White, so a highlight lasts
    ''' exactly until the next refresh.
    ''' </summary>
    Private Sub RefreshRegisterMap()
        Dim regValue As String
        Dim regIndex As Integer
        Dim pageIndex As Integer

        If Me.Visible = True Then
            pageIndex = tbcRegister.SelectedIndex
            For colIndex As Integer = 1 To 16 Step 1
                For rowIndex As Integer = 0 To 15 Step 1
                    ' Column 0 holds row labels, so grid column c maps to low nibble c−1. For
                    ' example, row 2, column 5 gives 2*16+4 = 36, hex 0024, which matches row
                    ' label 0020 and column header 4.
                    regIndex = rowIndex * 16 + (colIndex - 1)
                    ' The value is shown as hex padded to four digits, so 255 becomes "00FF". A
                    ' value longer than four hex digits keeps its full length.
                    regValue = Hex(UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, pageIndex, regIndex)).PadLeft(4, "0")
                    If (dgvRegisterMap(pageIndex).Item(colIndex, rowIndex).Value <> regValue) Then
                        dgvRegisterMap(pageIndex).Item(colIndex, rowIndex).Value = regValue
                        dgvRegisterMap(pageIndex).Item(colIndex, rowIndex).Style.BackColor = Color.YellowGreen
                    Else
                        dgvRegisterMap(pageIndex).Item(colIndex, rowIndex).Style.BackColor = Color.White
                    End If
                Next
            Next
        End If
    End Sub
    ''' <summary>
    ''' Both arrays are indexed by tab position 0 to 11, in the same order as the pages array in
    ''' AddRegisterToListBox.
    ''' </summary>
    Private tabRegisterPage(11) As TabPage
    Private lbxRegisterPage(11) As ListBox
    ''' <summary>
    ''' Set only by a page list selection and used by Read, Write and the value editor.
    ''' </summary>
    Private SelectedRegister As RegisterClass
    Private Sub AddRegisterToListBox()
        ' Tab position i shows page pages(i). Each tab caption starts with that page in hex, so 32
        ' is hex 20 and the caption is "20 L0CF". PageToIndex keeps its own copy of this list, and
        ' the two must stay in the same order.
        Dim pages() As Integer = {32, 33, 34, 48, 49, 50, 64, 80, 96, 97, 98, 112}
        Dim tabNames() As String = {"20 L0CF", "21  L1CF", "22  GLCF", "30 L0CT", "31 L1CT", "32 GLCT", "40 GLTr", " 50 OTP1", "60 L0ST", "61  L1ST", "62 GLST", "70 PWM"}
        Dim RegisterName As String
        Dim RegisterPage As Integer
        Dim pageIndex As Integer
        Try
            'Add register page
            For i As Integer = 0 To pages.Length - 1
                Dim newPage As New TabPage
                newPage.Text = tabNames(i)
                ' Tag holds the tab position so that the shared list handlers can recover which
                ' page a list belongs to.
                newPage.Tag = i
                Dim newListBox As New ListBox
                newListBox.Size = New Size(216, 237)
                ' Sorted lists names alphabetically, not in array order, so list positions do not
                ' match array rows.
                newListBox.Sorted = True
                newListBox.Tag = i
                newPage.Controls.Add(newListBox)
                tbcRegister.Controls.Add(newPage)
                tabRegisterPage(i) = newPage
                lbxRegisterPage(i) = newListBox

                AddHandler lbxRegisterPage(i).SelectedIndexChanged, AddressOf lbxRegisterPage_SelectedIndexChanged
                ' GotFocus is routed to the selection handler too. Clicking into a tab's list
                ' makes its already selected name the SelectedRegister again, even when the index
                ' does not change.
                AddHandler lbxRegisterPage(i).GotFocus, AddressOf lbxRegisterPage_SelectedIndexChanged
                AddHandler lbxRegisterPage(i).DoubleClick, AddressOf lbxRegisterPage_DoubleClick
            Next

            'Add register name
            For i As Integer = 0 To SequoiaRegisterArray.Length / 16 - 1
                RegisterName = SequoiaRegisterArray(i, 0)
                RegisterPage = CInt(SequoiaRegisterArray(i, 1))
                pageIndex = Array.IndexOf(pages, RegisterPage)
                ' Of the main array, only rows for pages 32 to 34 (the first three tabs) are
                ' listed. IndexOf is still computed for other pages but never used, so pages
                ' missing from the table cause no error here.
                If ((RegisterPage >= 32) And (RegisterPage <= 34)) Then
                    lbxRegisterPage(pageIndex).Items.Add(RegisterName)
                End If
            Next

            ' The second array is added only for the matching customer value or user level.
            ' Without it, the tabs that only it fills stay empty. Or evaluates both sides.
            If GlobalVariables.Board.Customer = "BRIVERIA" Or GlobalVariables.Board.UserLevel = "MOUNTAIN" Then
                For i As Integer = 0 To SequoiaBriveriaRegisters.Length / 16 - 1
                    RegisterName = SequoiaBriveriaRegisters(i, 0)
                    RegisterPage = CInt(SequoiaBriveriaRegisters(i, 1))
                    pageIndex = Array.IndexOf(pages, RegisterPage)
                    ' Every page in SequoiaBriveriaRegisters must appear in pages. Otherwise
                    ' IndexOf returns -1, the Add throws, and the Catch shows the exception.
                    lbxRegisterPage(pageIndex).Items.Add(RegisterName)
                Next
            End If

        Catch ex As Exception
            ' An exception stops the filling of the remaining names, but tabs and names already
            ' added stay in place.
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' All twelve grids sit at the same spot on tabRegisterMap; tbcRegister_SelectedIndexChanged
    ''' brings the matching one to the front.
    ''' </summary>
    Private dgvRegisterMap(11) As DataGridView
    ''' <summary>
    ''' Each grid has 17 columns and 16 rows: a label column plus one column per low nibble, giving
    ''' 256 words per page.
    ''' </summary>
    Private Sub AddRegisterMap()
        Dim col As DataGridViewTextBoxColumn
        'Add register map
        For tabIndex As Integer = 0 To 11
            Dim Dgv As New DataGridView
            'Define dgv size and appearance
            Dgv.Size = New Size(718, 346)
            Dgv.Location = New Point(3, 3)
            Dgv.RowHeadersVisible = False
            Dgv.AllowUserToAddRows = False
            Dgv.AllowUserToDeleteRows = False
            Dgv.AllowUserToOrderColumns = False
            Dgv.AllowUserToResizeColumns = False
            Dgv.AllowUserToResizeRows = False
            tabRegisterMap.Controls.Add(Dgv)
            dgvRegisterMap(tabIndex) = Dgv
            AddHandler dgvRegisterMap(tabIndex).CellClick, AddressOf dgvRegisterMap_CellClick

            'Add column for base 16
            col = New DataGridViewTextBoxColumn
            ' Column widths and row heights are scaled by GlobalVariables.Xscale and Yscale.
            col.Width = 42 * GlobalVariables.Xscale
            col.SortMode = DataGridViewColumnSortMode.NotSortable
            col.Name = "Base16"
            dgvRegisterMap(tabIndex).Columns.Add(col)
            col.HeaderText = ""

            'Add columns
            For colIndex As Integer = 0 To 15
                col = New DataGridViewTextBoxColumn
                col.SortMode = DataGridViewColumnSortMode.NotSortable
                col.Width = 42 * GlobalVariables.Xscale
                col.Name = "A" & colIndex.ToString
                dgvRegisterMap(tabIndex).Columns.Add(col)
                col.HeaderText = Hex(colIndex)
                col.HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Bold)
            Next

            'Add rows
            For rowIndex As Integer = 0 To 15
                ' Rows.Add with one value fills only the label column, holding the row's base word
                ' address. For example, row 3 gives 48, shown as "0030".
                Dgv.Rows.Add(Hex(rowIndex * 16).PadLeft(4, "0"))
                dgvRegisterMap(tabIndex).Rows(rowIndex).Height = 20 * GlobalVariables.Yscale
            Next

            'Set formatting
            dgvRegisterMap(tabIndex).Columns(0).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
            dgvRegisterMap(tabIndex).Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            'Add values
            For rowIndex As Integer = 0 To 15
                dgvRegisterMap(tabIndex).Rows(rowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                For colIndex As Integer = 1 To 16
                    ' The "0000" starting text gives RefreshRegisterMap something to compare with.
                    ' On the first refresh, any word that is not zero is highlighted.
                    dgvRegisterMap(tabIndex).Item(colIndex, rowIndex).Value = "0000"

                Next
            Next

        Next

    End Sub

    ''' <summary>
    ''' On a tab change, the matching grid is shown and reloaded from the device's PageBuffer, and
    ''' all highlights are cleared.
    ''' </summary>
    Private Sub tbcRegister_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbcRegister.SelectedIndexChanged
        Dim pageIndex As Integer
        Dim regIndex As Integer = 0
        pageIndex = tbcRegister.SelectedIndex
        ' Mono raises this while the tabs are added, before the grids exist.
        If dgvRegisterMap(pageIndex) Is Nothing Then Exit Sub
        ' The grids overlap, so only the one brought to the front is visible.
        dgvRegisterMap(pageIndex).BringToFront()

        For colIndex As Integer = 1 To 16 Step 1
            For rowIndex As Integer = 0 To 15
                regIndex = rowIndex * 16 + (colIndex - 1)
                ' PageBuffer entries are copied into the cells as they are, without the Hex
                ' padding that RefreshRegisterMap applies.
                dgvRegisterMap(pageIndex).Item(colIndex, rowIndex).Value = GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PageBuffer(pageIndex, regIndex)
                dgvRegisterMap(pageIndex).Item(colIndex, rowIndex).Style.BackColor = Color.White
            Next
        Next

    End Sub

    ''' <summary>
    ''' A click on a word copies its address and text into the word read and write boxes. Header
    ''' clicks (row −1) and the label column are ignored. For example, row 1, column 16 gives
    ''' 1*16+15 = 31, shown as "001F".
    ''' </summary>
    Private Sub dgvRegisterMap_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Dim pageIndex As Integer
        Dim regIndex As Integer
        Dim rowIndex As Integer
        Dim colIndex As Integer
        pageIndex = tbcRegister.SelectedIndex
        rowIndex = e.RowIndex
        colIndex = e.ColumnIndex
        If rowIndex <> -1 And colIndex <> 0 Then
            regIndex = rowIndex * 16 + (colIndex - 1)
            txtWordAddress.Text = Hex(regIndex).PadLeft(4, "0")
            txtWordData.Text = dgvRegisterMap(pageIndex).Item(colIndex, rowIndex).Value.ToString
        End If
    End Sub

#End Region

#Region "Single Register"
    ''' <summary>
    ''' Both SelectedIndexChanged and GotFocus of every page list land here. The listed name is
    ''' looked up in SequoiaRegisterDictionary, so each listed name must be a key there. The result
    ''' becomes SelectedRegister and fills the address label, the value range, the value, the
    ''' description and the decoded text.
    ''' </summary>
    Private Sub lbxRegisterPage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim I As ListBox = CType(sender, ListBox)
        Dim pageIndex As Integer = CInt(I.Tag)
        If I.SelectedItem <> "" Then
            Dim reg As RegisterClass = SequoiaRegisterDictionary(I.SelectedItem.ToString)
            SelectedRegister = reg
            ' The label shows the address and the bit span from high to low. For example, Address
            ' 5, Start 3 and Length 4 give "x05 [6:3]".
            lblRegisterAddress.Text = "x" & Hex(reg.Address).PadLeft(2, "0") & " [" & (reg.Start + reg.Length - 1).ToString & ":" & reg.Start.ToString & "]"
            ' The maximum is set before the value so that the value fits. A field of Length 4
            ' allows 0 to 15.
            nudRegisterValue.Maximum = (2 ^ reg.Length) - 1
            SetValue(nudRegisterValue, UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, reg))
            txtDescription.Text = reg.Description
            lblRegisterDecoded.Text = RegisterDecoder(reg, nudRegisterValue.Value)
        End If
    End Sub

    ''' <summary>
    ''' Adds a group-grid row for the name selected in the current tab's list. It uses the list of
    ''' the selected tab, not the sender.
    ''' </summary>
    Private Sub lbxRegisterPage_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim lbx As ListBox
        Dim row As DataGridViewRow
        Dim pageIndex As Integer
        Dim newRow As Integer
        lbx = CType(sender, ListBox)
        If lbxRegisterPage(tbcRegister.SelectedIndex).SelectedItem Is Nothing Then Exit Sub
        newRow = dgvGroupCommand.Rows.Add()
        row = dgvGroupCommand.Rows(newRow)
        pageIndex = tbcRegister.SelectedIndex
        Dim reg As RegisterClass = SequoiaRegisterDictionary(lbxRegisterPage(pageIndex).SelectedItem.ToString)
        row.Cells(0).Value = reg.Register
        ' Page and address are stored as two-digit hex, so page 48 becomes "30". The value is
        ' unpadded hex, which btnGroupWrite_Click parses with a "&H" prefix.
        row.Cells(1).Value = Hex(reg.Page).PadLeft(2, "0")
        row.Cells(2).Value = Hex(reg.Address).PadLeft(2, "0")
        row.Cells(3).Value = Hex(UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, reg))
        dgvGroupCommand.Rows(newRow).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Row numbers in the headers are rewritten after every change to the rows.
        Call AddRowNumbers()
    End Sub

#End Region

#Region "Register Search"
    ''' <summary>
    ''' True until the first click in the search box, which clears its prompt text.
    ''' </summary>
    Private firstmouseclick As Boolean = True
    Private Sub txtKeyWord_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtKeyWord.MouseClick
        'only the first mouse click will change the content of this textbox
        If firstmouseclick Then
            txtKeyWord.ForeColor = Color.Black
            txtKeyWord.Text = ""
        End If
        firstmouseclick = False
    End Sub

    ''' <summary>
    ''' Rebuilds the result list on every keystroke, searching the main array over all pages, not
    ''' only the three listed tabs. Names are matched against the keyword in lower case,
    ''' case-sensitively, so capital letters in a name are never matched. An empty keyword lists
    ''' every name.
    ''' </summary>
    Private Sub txtKeyWord_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKeyWord.TextChanged
        Dim RegisterName As String
        lbxSearchResult.Items.Clear()
        For i As Integer = 0 To SequoiaRegisterArray.GetUpperBound(0)
            RegisterName = SequoiaRegisterArray(i, 0)
            If RegisterName.Contains(txtKeyWord.Text.ToLower) Then
                lbxSearchResult.Items.Add(RegisterName)
            End If
        Next

        ' The second array is searched under the same condition that decides whether its names
        ' appear in the tabs.
        If GlobalVariables.Board.Customer = "BRIVERIA" Or GlobalVariables.Board.UserLevel = "MOUNTAIN" Then
            For i As Integer = 0 To SequoiaBriveriaRegisters.GetUpperBound(0)
                RegisterName = SequoiaBriveriaRegisters(i, 0)
                If RegisterName.Contains(txtKeyWord.Text.ToLower) Then
                    lbxSearchResult.Items.Add(RegisterName)
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Jumps to the tab of the clicked register and selects the name there. That selection raises
    ''' the list handler, which makes it the SelectedRegister. TopIndex scrolls the name to the top
    ''' of the list.
    ''' </summary>
    Private Sub lbxSearchResult_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbxSearchResult.Click
        Dim pageIndex As Integer
        Dim tabIndex As Integer
        If lbxSearchResult.SelectedItem IsNot Nothing AndAlso SequoiaRegisterDictionary.ContainsKey(lbxSearchResult.SelectedItem.ToString) Then
            Dim reg As RegisterClass = SequoiaRegisterDictionary(lbxSearchResult.SelectedItem.ToString)
            pageIndex = reg.Page
            tabIndex = PageToIndex(pageIndex)
            tbcRegister.SelectedIndex = tabIndex
            lbxRegisterPage(tabIndex).SelectedItem = lbxSearchResult.SelectedItem
            lbxRegisterPage(tabIndex).TopIndex = lbxRegisterPage(tabIndex).SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' Does the same jump as a click on a result, but shows a message when nothing is selected.
    ''' </summary>
    Private Sub btnGoToRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim pageIndex As Integer
        Dim tabIndex As Integer
        If lbxSearchResult.SelectedItems.Count > 0 Then
            Dim reg As RegisterClass = SequoiaRegisterDictionary(lbxSearchResult.SelectedItem.ToString)
            pageIndex = reg.Page
            tabIndex = PageToIndex(pageIndex)
            tbcRegister.SelectedIndex = tabIndex
            lbxRegisterPage(tabIndex).SelectedItem = lbxSearchResult.SelectedItem
            lbxRegisterPage(tabIndex).TopIndex = lbxRegisterPage(tabIndex).SelectedIndex
        Else
            MsgBox("Please select a register first.")
        End If
    End Sub

    ''' <summary>
    ''' Adds the double-clicked search result to the group grid in the same format as a double-click
    ''' in a page list.
    ''' </summary>
    Private Sub lbxSearchResult_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lbxSearchResult.DoubleClick
        Dim row As DataGridViewRow
        Dim newRow As Integer
        If lbxSearchResult.SelectedItem IsNot Nothing AndAlso SequoiaRegisterDictionary.ContainsKey(lbxSearchResult.SelectedItem.ToString) Then
            newRow = dgvGroupCommand.Rows.Add
            row = dgvGroupCommand.Rows(newRow)
            Dim reg As RegisterClass = SequoiaRegisterDictionary(lbxSearchResult.SelectedItem.ToString)
            row.Cells(0).Value = reg.Register
            row.Cells(1).Value = Hex(reg.Page).PadLeft(2, "0")
            row.Cells(2).Value = Hex(reg.Address).PadLeft(2, "0")
            row.Cells(3).Value = Hex(UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, reg))
            dgvGroupCommand.Rows(newRow).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            Call AddRowNumbers()
        End If

    End Sub
    ''' <summary>
    ''' Maps a page number to its tab position; for example, page 80 gives 7. A page missing from
    ''' the table gives −1.
    ''' </summary>
    Private Function PageToIndex(ByVal page As Byte) As Integer
        Dim tabPages() As Byte = {32, 33, 34, 48, 49, 50, 64, 80, 96, 97, 98, 112}
        PageToIndex = Array.IndexOf(tabPages, page)
    End Function
#End Region

#Region "Access Register"
    ''' <summary>
    ''' Each change of the value decodes it for the selected register and marks the button "Write*"
    ''' until a write or refresh.
    ''' </summary>
    Private Sub nudRegisterValue_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRegisterValue.ValueChanged
        lblRegisterDecoded.Text = RegisterDecoder(SelectedRegister, nudRegisterValue.Value)
        btnWriteRegister.Text = "Write*"
    End Sub

    ''' <summary>
    ''' Reads the selected register from the device into the cache, then shows its value, decoded
    ''' text and the refreshed map. Error code 0 means success, −1 a USB problem, and any other
    ''' value an I2C problem.
    ''' </summary>
    Private Sub btnReadRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadRegister.Click
        Dim error_code As Integer

        If SelectedRegister Is Nothing Then
            MsgBox("Please select a register first.")
        End If

        ' An orange status background acts as a busy flag: a click that arrives while it is orange
        ' does nothing.
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange

            Try
                error_code = UsbCommandModule.ReadRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SelectedRegister)
                If error_code = 0 Then
                    SetValue(nudRegisterValue, UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SelectedRegister))
                    lblRegisterDecoded.Text = RegisterDecoder(SelectedRegister, nudRegisterValue.Value)
                    RefreshRegisterMap()
                    'showing ready status instantly results! minor problem: the 'Ready' message lasts only for a fraction of a second
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf error_code = -1 Then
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

            ' The Catch absorbs failures, so this line always clears the busy flag.
            tssMessage.BackColor = Color.White

            'Clear write button: temporary method used to prevent a bug of write error message
            errWriteButton.SetError(btnWriteRegister, "")
            errWriteButton.SetError(btnWordWrite, "")
        End If
    End Sub

    ''' <summary>
    ''' Copies the edited value into the cache, writes the register, then reads it back so that the
    ''' cache reflects the device. The outcome is shown as an error icon beside the button, not in
    ''' the status line.
    ''' </summary>
    Private Sub btnWriteRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteRegister.Click
        Dim error_code As Integer

        If SelectedRegister Is Nothing Then
            MsgBox("Please select a register first.")
        End If

        Call UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SelectedRegister, nudRegisterValue.Value)
        error_code = UsbCommandModule.WriteRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SelectedRegister)
        If error_code = 0 Then
            ' The read-back runs only after a successful write, and its own error code is the one
            ' reported.
            error_code = UsbCommandModule.ReadRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SelectedRegister)
        End If

        If error_code = 0 Then
            errWriteButton.SetError(btnWriteRegister, "")
        ElseIf error_code = -1 Then
            errWriteButton.SetError(btnWriteRegister, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWriteRegister, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

        btnWriteRegister.Text = "Write"
        ' Raising "Sequoia" on frmMain comes back through RegisterUpdate_Event and rereads the
        ' field and the map from the cache.
        frmMain.NotifyPropertyChanged("Sequoia")
    End Sub

#End Region

#Region "Group Command"
    ''' <summary>
    ''' Sets every row's value into the cache, then writes all those registers in one
    ''' WriteRegisterList call, in grid order. There is no read-back; the result is shown as an icon
    ''' beside the button.
    ''' </summary>
    Private Sub btnGroupWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupWrite.Click
        Dim error_code As Integer
        Dim reg As RegisterClass
        Dim val As Integer
        Dim regList As New List(Of RegisterClass)
        Dim iRow As Integer

        For iRow = 0 To dgvGroupCommand.RowCount - 1
            ' Each row's first cell must be a key in SequoiaRegisterDictionary.
            reg = SequoiaRegisterDictionary(CStr(dgvGroupCommand.Rows(iRow).Cells(0).Value))
            ' The value cell is read as hex, so "1F" becomes 31.
            val = CInt("&H" & dgvGroupCommand.Rows(iRow).Cells(3).Value)
            Call UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, reg, val)
            regList.Add(reg)
        Next

        error_code = UsbCommandModule.WriteRegisterList(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, regList)

        If error_code = 0 Then
            errWriteButton.SetError(btnGroupWrite, "")
        ElseIf error_code = -1 Then
            errWriteButton.SetError(btnGroupWrite, "Check USB cable connections.")

        Else
            errWriteButton.SetError(btnGroupWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")

        End If
        frmMain.NotifyPropertyChanged("Sequoia")
    End Sub

    ''' <summary>
    ''' Reads every register in the grid in one ReadRegisterList call. Only on success is each row's
    ''' value column replaced with the cached value in unpadded hex. The outcome goes to the status
    ''' line.
    ''' </summary>
    Private Sub btnGroupRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupRead.Click
        Dim error_code As Integer
        Dim reg As RegisterClass
        Dim regList As New List(Of RegisterClass)
        Dim iRow As Integer
        Dim regValue As Integer

        For iRow = 0 To dgvGroupCommand.RowCount - 1
            reg = SequoiaRegisterDictionary(CStr(dgvGroupCommand.Rows(iRow).Cells(0).Value))
            regList.Add(reg)
        Next
        error_code = UsbCommandModule.ReadRegisterList(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, regList)
        If error_code = 0 Then
            For iRow = 0 To dgvGroupCommand.RowCount - 1
                reg = SequoiaRegisterDictionary(CStr(dgvGroupCommand.Rows(iRow).Cells(0).Value))
                regValue = UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, reg)
                dgvGroupCommand.Rows(iRow).Cells(3).Value = Hex(regValue)
            Next
            tssMessage.Text = "Ready"
            tssMessage.ForeColor = Color.Black
        ElseIf error_code = -1 Then
            tssMessage.Text = "Check USB cable connections."
            tssMessage.ForeColor = Color.Red
        Else
            tssMessage.Text = "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI."
            tssMessage.ForeColor = Color.Red
        End If

    End Sub

#End Region

#Region "Word Read Write"
    ''' <summary>
    ''' Reads one word, addressed in hex by txtWordAddress, from the page of the current tab. The
    ''' word goes into txtWordData, and the matching map cell is highlighted if it changed. An
    ''' unparsable address is reported in the status line and nothing is read.
    ''' </summary>
    Private Sub btnWordRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWordRead.Click
        Dim pageIndex As Integer = tbcRegister.SelectedIndex
        Dim regIndex As Integer
        Try
            regIndex = CInt("&H" & txtWordAddress.Text)
        Catch ex As Exception
            tssMessage.Text = ex.Message
            tssMessage.ForeColor = Color.Red
            Exit Sub
        End Try
        ' This inverts the cell-click formula. Address hex 24, which is 36, gives row 2 and column
        ' 5, because column 0 holds the labels.
        Dim rowIndex As Integer = regIndex \ 16
        Dim colIndex As Integer = regIndex Mod 16 + 1
        Dim error_code As Integer

        If SelectedRegister Is Nothing Then
            MsgBox("Please select a register first.")
        End If

        ' The same orange busy flag as btnReadRegister_Click guards this read.
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange

            Try
                ' This overload takes the tab position 0 to 11, not the page number, matching how
                ' RefreshRegisterMap addresses the cache.
                error_code = UsbCommandModule.ReadRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, pageIndex, regIndex)
                If error_code = 0 Then
                    txtWordData.Text = Int2Hex(UsbCommandModule.GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, pageIndex, regIndex)).PadLeft(4, "0")
                    If (dgvRegisterMap(pageIndex).Item(colIndex, rowIndex).Value <> txtWordData.Text) Then
                        dgvRegisterMap(pageIndex).Item(colIndex, rowIndex).Value = txtWordData.Text
                        dgvRegisterMap(pageIndex).Item(colIndex, rowIndex).Style.BackColor = Color.YellowGreen
                    Else
                        dgvRegisterMap(pageIndex).Item(colIndex, rowIndex).Style.BackColor = Color.White
                    End If

                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf error_code = -1 Then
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

            'Clear write button: temporary method used to prevent a bug of write error message
            errWriteButton.SetError(btnWriteRegister, "")
            errWriteButton.SetError(btnWordWrite, "")
        End If
    End Sub

    ''' <summary>
    ''' Writes the word in txtWordData to the hex address in txtWordAddress on the current tab's
    ''' page, then reads it back. A parse failure is shown as an icon beside the button, and nothing
    ''' is written.
    ''' </summary>
    Private Sub btnWordWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWordWrite.Click
        Dim regIndex As Integer
        Dim regValue As Integer
        Try
            regIndex = CInt("&H" & txtWordAddress.Text)
            regValue = CInt("&H" & txtWordData.Text)
        Catch ex As Exception
            errWriteButton.SetError(btnWordWrite, ex.Message)
            Exit Sub
        End Try
        Dim pageIndex As Integer = tbcRegister.SelectedIndex
        Dim rowIndex As Integer = regIndex \ 16
        Dim colIndex As Integer = regIndex Mod 16 + 1
        Dim error_code As Integer

        ' Both boxes are normalised to upper-case four-digit hex after parsing, so "1f" becomes
        ' "001F".
        txtWordData.Text = txtWordData.Text.ToUpper.PadLeft(4, "0")
        txtWordAddress.Text = txtWordAddress.Text.ToUpper.PadLeft(4, "0")

        Call UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, pageIndex, regIndex, regValue)

        error_code = UsbCommandModule.WriteRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, pageIndex, regIndex)
        If error_code = 0 Then
            error_code = UsbCommandModule.ReadRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, pageIndex, regIndex)
        End If

        If error_code = 0 Then
            errWriteButton.SetError(btnWordWrite, "")
        ElseIf error_code = -1 Then
            errWriteButton.SetError(btnWordWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWordWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

        ' The notification refreshes this form, so the map shows the written word highlighted if
        ' it changed.
        frmMain.NotifyPropertyChanged("Sequoia")
        btnWriteRegister.Text = "Write"
    End Sub
#End Region

    ''' <summary>
    ''' Applies only to the column whose header text is "Value". It rejects an empty value or one
    ''' outside 0 to 2^Length−1 for the row's register; a Length of 3 allows 0 to 7. Cancelling
    ''' keeps the cell in edit mode.
    ''' </summary>
    Private Sub dgvGroupCommand_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
        Dim headerText As String = Me.dgvGroupCommand.Columns(e.ColumnIndex).HeaderText
        Dim SelectedRow As Integer = dgvGroupCommand.CurrentCell.RowIndex
        Dim SelectedColumn As Integer = dgvGroupCommand.CurrentCell.ColumnIndex
        Dim InputRegister As RegisterClass = SequoiaRegisterDictionary(CStr(dgvGroupCommand.Rows(SelectedRow).Cells(0).Value))
        Dim Threshold As Integer = 2 ^ InputRegister.Length - 1
        If headerText.Equals("Value") Then
            If String.IsNullOrEmpty(e.FormattedValue.ToString()) Then
                dgvGroupCommand.Rows(e.RowIndex).ErrorText = "Value must not be empty"
                e.Cancel = True
            ElseIf (CInt(e.FormattedValue) > Threshold) Or (CInt(e.FormattedValue) < 0) Then
                dgvGroupCommand.Rows(e.RowIndex).ErrorText = "Value must be >= 0  and < " & Threshold.ToString
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Clears the row's error text once editing ends.
    ''' </summary>
    Private Sub dgvGroupCommand_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        dgvGroupCommand.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub

    ''' <summary>
    ''' Numbers the row headers from 1 in display order.
    ''' </summary>
    Private Sub AddRowNumbers()
        Dim rowCount As Integer
        For Each row As DataGridViewRow In dgvGroupCommand.Rows
            dgvGroupCommand.Rows(rowCount).HeaderCell.Value = (rowCount + 1).ToString
            rowCount = rowCount + 1
        Next
    End Sub

    ''' <summary>
    ''' The top row cannot move up.
    ''' </summary>
    Private Sub btnGroupCmdMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupCmdMoveUp.Click
        ' An empty grid has no current cell.
        If dgvGroupCommand.CurrentCell Is Nothing Then Exit Sub
        Dim iRow As Integer = dgvGroupCommand.CurrentCell.RowIndex

        If iRow = 0 Then Exit Sub

        Call MoveRow(-1)
        Call AddRowNumbers()

    End Sub

    Private Sub btnGroupCmdMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupCmdMoveDown.Click
        If dgvGroupCommand.CurrentCell Is Nothing Then Exit Sub
        Dim iRow As Integer = dgvGroupCommand.CurrentCell.RowIndex

        ' The bottom row cannot move down.
        If iRow = dgvGroupCommand.RowCount - 1 Then Exit Sub

        Call MoveRow(1)
        Call AddRowNumbers()

    End Sub

    ''' <summary>
    ''' Moves the current row by i places, −1 for up and +1 for down, by removing it and inserting
    ''' it again. The current cell is then set to the same column at the new position, so repeated
    ''' clicks keep moving the same row. Exceptions are swallowed.
    ''' </summary>
    Private Sub MoveRow(ByVal i As Integer)
        Dim row As DataGridViewRow
        Dim rowIndex As Integer
        Dim colIndex As Integer

        Try
            If dgvGroupCommand.SelectedCells.Count > 0 Then
                rowIndex = dgvGroupCommand.CurrentCell.RowIndex
                colIndex = dgvGroupCommand.CurrentCell.ColumnIndex
                row = dgvGroupCommand.CurrentRow
                dgvGroupCommand.Rows.Remove(row)
                dgvGroupCommand.Rows.Insert(rowIndex + i, row)
                dgvGroupCommand.CurrentCell = dgvGroupCommand.Item(colIndex, rowIndex + i)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Removes only the first selected row, and only whole-row selections count.
    ''' </summary>
    Private Sub btnGroupDeleteSingleCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupDeleteSingleCommand.Click
        If dgvGroupCommand.SelectedRows.Count > 0 Then
            dgvGroupCommand.Rows.Remove(dgvGroupCommand.SelectedRows(0))
            Call AddRowNumbers()
        Else
            MessageBox.Show("Select a row number first.")

        End If
    End Sub

    ''' <summary>
    ''' Asks before clearing. With no rows there is nothing to ask about.
    ''' </summary>
    Private Sub btnGroupDeleteAllCommands_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupDeleteAllCommands.Click
        If dgvGroupCommand.Rows.Count > 0 Then
            If MessageBox.Show("Do you want to delete all items?", "Confirm", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                dgvGroupCommand.Rows.Clear()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Saves each grid row as one line of its four cells joined by commas. The Group Commands
    ''' folder is created if needed. A file saved with the .cmd extension is added to the command
    ''' list.
    ''' </summary>
    Private Sub btnGroupSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupSave.Click
        Dim i As Integer
        Dim j As Integer
        Dim strTemp As String
        Dim dlg As New SaveFileDialog()

        If dgvGroupCommand.Rows.Count = 0 Then
            MsgBox("There are no group register to save.")
            Exit Sub
        End If

        Dim path As String = Application.StartupPath & "\Group Commands"
        If System.IO.Directory.Exists(path) = False Then
            System.IO.Directory.CreateDirectory(path)
        End If

        dlg.InitialDirectory = path
        dlg.DefaultExt = "cmd"
        dlg.Filter = "group register files (*.cmd)|*.cmd|All files (*.*)|*.*"
        dlg.FilterIndex = 1
        dlg.OverwritePrompt = True
        dlg.Title = "Save File"

        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim sw As New System.IO.StreamWriter(dlg.FileName)
            Try

                For i = 0 To dgvGroupCommand.RowCount - 1
                    strTemp = ""
                    For j = 0 To 3
                        strTemp = strTemp & dgvGroupCommand.Rows(i).Cells(j).Value.ToString & ","
                    Next
                    ' Removes the trailing comma, so "name,30,05,1F," becomes "name,30,05,1F".
                    strTemp = strTemp.Substring(0, strTemp.LastIndexOf(","))
                    sw.WriteLine(strTemp)
                Next
            Finally
                ' The writer is closed even if building a line throws; the exception still leaves
                ' the handler.
                sw.Close()
            End Try

            Dim fileName As String
            ' The list name is the file name without its .cmd extension. For example, "boost.v2.cmd"
            ' lists as "boost.v2". Saving over an existing file adds the name to the list a second
            ' time.
            fileName = IO.Path.GetFileName(dlg.FileName)
            If IO.Path.GetExtension(fileName) = ".cmd" Then
                lbxGroupCommand.Items.Add(IO.Path.GetFileNameWithoutExtension(fileName))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Replaces the grid with the rows of any chosen file, in the format btnGroupSave_Click writes.
    ''' Reading stops at end of file, where ReadLine gives Nothing, which VB compares equal to "",
    ''' or at the first empty line. A parse error is shown in a message box, and the rows read
    ''' before it stay in the grid.
    ''' </summary>
    Private Sub btnGroupLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupLoad.Click
        Dim dlg As New OpenFileDialog()
        Dim row As DataGridViewRow
        Dim rowIndex As Integer

        Dim path As String = Application.StartupPath & "\Group Commands"
        If System.IO.Directory.Exists(path) Then
            dlg.InitialDirectory = path
        Else
            dlg.InitialDirectory = Application.StartupPath
        End If
        dlg.DefaultExt = "cmd"
        dlg.Filter = "group register files (*.cmd)|*.cmd|All files (*.*)|*.*"
        dlg.FilterIndex = 1
        dlg.Title = "Open File"

        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            dgvGroupCommand.Rows.Clear()

            Dim sr As New System.IO.StreamReader(dlg.FileName)
            Try
                Dim strTemp As String

                strTemp = sr.ReadLine
                Do Until strTemp = ""
                    rowIndex = dgvGroupCommand.Rows.Add
                    row = dgvGroupCommand.Rows(rowIndex)
                    ' The first three commas split off name, page and address, and the rest of the
                    ' line is the value. For example, "name,30,05,1F" fills "name", "30", "05" and
                    ' "1F".
                    row.Cells(0).Value = strTemp.Substring(0, strTemp.IndexOf(","))
                    strTemp = strTemp.Substring(strTemp.IndexOf(",") + 1)
                    row.Cells(1).Value = strTemp.Substring(0, strTemp.IndexOf(","))
                    strTemp = strTemp.Substring(strTemp.IndexOf(",") + 1)
                    row.Cells(2).Value = strTemp.Substring(0, strTemp.IndexOf(","))
                    row.Cells(3).Value = strTemp.Substring(strTemp.IndexOf(",") + 1)
                    dgvGroupCommand.Rows(rowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                    strTemp = sr.ReadLine
                Loop
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                sr.Close()
            End Try

            Call AddRowNumbers()
        End If
    End Sub

    ''' <summary>
    ''' At load, lists the .cmd files found in the Group Commands folder. With no folder, the list
    ''' stays empty.
    ''' </summary>
    Private Sub AddGroupCommands()
        Dim dir As System.IO.DirectoryInfo
        Dim fileName As String
        Dim path As String

        path = Application.StartupPath & "\Group Commands"
        If System.IO.Directory.Exists(path) = False Then
            Exit Sub
        Else
            dir = New System.IO.DirectoryInfo(path)
            For Each f As System.IO.FileInfo In dir.GetFiles
                If f.Extension = ".cmd" Then
                    ' The name is listed without its .cmd extension, the same rule used when saving.
                    fileName = IO.Path.GetFileNameWithoutExtension(f.Name)

                    lbxGroupCommand.Items.Add(fileName)
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' A right-click opens the context menu only when a command is selected.
    ''' </summary>
    Private Sub lbxGroupCommand_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbxGroupCommand.MouseDown
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Right
                If lbxGroupCommand.SelectedItems.Count > 0 Then
                    cmsGroupCommand.Show(lbxGroupCommand, New Point(e.X, e.Y))
                Else
                    MsgBox("Please select a command first.")
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The Delete key removes the entry from the list only; the file stays on disk until the menu's
    ''' delete is used.
    ''' </summary>
    Private Sub lbxGroupCommand_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lbxGroupCommand.KeyDown
        If e.KeyCode = Keys.Delete Then
            If lbxGroupCommand.SelectedItem <> Nothing Then
                lbxGroupCommand.Items.RemoveAt(lbxGroupCommand.SelectedIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any answer other than Cancel deletes the file first, then the list entry.
    ''' </summary>
    Private Sub tsmDeleteCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDeleteCommand.Click
        If lbxGroupCommand.SelectedItems.Count = 0 Then
            MsgBox("Please select a command first.")
        Else
            If MessageBox.Show("Delete command : " & lbxGroupCommand.SelectedItem.ToString, "", MessageBoxButtons.OKCancel) <> Windows.Forms.DialogResult.Cancel Then
                ' The file path is rebuilt from the list text plus ".cmd".
                System.IO.File.Delete(Application.StartupPath & "\Group Commands" & "\" & lbxGroupCommand.SelectedItem.ToString & ".cmd")
                lbxGroupCommand.Items.Remove(lbxGroupCommand.SelectedItem)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Renames the selected command file to the name typed in EditItemForm. The name must pass
    ''' FilenameIsOK and contain none of the listed characters.
    ''' </summary>
    Private Sub tsmEditName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEditName.Click
        If lbxGroupCommand.SelectedItems.Count = 0 Then
            MsgBox("Please select a command first.")
        Else
            Dim path As String = Application.StartupPath & "\Group Commands"
            Dim fileNameAndPath As String = path & "\" & lbxGroupCommand.SelectedItem.ToString & ".cmd"
            Dim itemToEdit As New EditItemForm(lbxGroupCommand.SelectedItem.ToString)

            If itemToEdit.ShowDialog() = Windows.Forms.DialogResult.OK Then
                'Check for invalid characters in file name.
                If FilenameIsOK(path & "\" & itemToEdit.newText & ".cmd") AndAlso itemToEdit.newText.IndexOfAny("\/:*?""<>|".ToCharArray) < 0 Then
                    Dim newFileNameAndPath As String
                    ' The file is renamed before the list entry, and a name already taken is
                    ' refused. Rename here is the VB file rename.
                    newFileNameAndPath = path & "\" & itemToEdit.newText & ".cmd"
                    If System.IO.File.Exists(newFileNameAndPath) Then
                        MsgBox("A command with this name already exists.")
                    Else
                        Rename(fileNameAndPath, newFileNameAndPath)
                        lbxGroupCommand.Items(lbxGroupCommand.SelectedIndex) = itemToEdit.newText
                    End If
                Else
                    MsgBox("The filename cannot contain \ / : * ? "" < > | ")
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Loads the selected list entry's file into the grid, parsed as btnGroupLoad_Click does. If
    ''' the file is missing, the grid is left as it was, but the row numbers are still rewritten.
    ''' </summary>
    Private Sub LoadGroupCommands(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmLoadCommand.Click
        Dim path As String = Application.StartupPath & "\Group Commands"
        ' A command must be selected; the context menu that leads here opens only when one is.
        path = path & "\" & lbxGroupCommand.SelectedItem.ToString & ".cmd"
        If System.IO.File.Exists(path) Then
            dgvGroupCommand.Rows.Clear()
            Dim row As DataGridViewRow
            Dim rowIndex As Integer
            Dim sr As New System.IO.StreamReader(path)
            Try
                Dim strTemp As String

                strTemp = sr.ReadLine
                Do Until strTemp = ""
                    rowIndex = dgvGroupCommand.Rows.Add
                    row = dgvGroupCommand.Rows(rowIndex)
                    row.Cells(0).Value = strTemp.Substring(0, strTemp.IndexOf(","))
                    strTemp = strTemp.Substring(strTemp.IndexOf(",") + 1)
                    row.Cells(1).Value = strTemp.Substring(0, strTemp.IndexOf(","))
                    strTemp = strTemp.Substring(strTemp.IndexOf(",") + 1)
                    row.Cells(2).Value = strTemp.Substring(0, strTemp.IndexOf(","))
                    row.Cells(3).Value = strTemp.Substring(strTemp.IndexOf(",") + 1)
                    dgvGroupCommand.Rows(rowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    strTemp = sr.ReadLine
                Loop
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                sr.Close()
            End Try

        End If
        AddRowNumbers()
    End Sub

    ''' <summary>
    ''' Returns False when the name part contains a character from GetInvalidFileNameChars or the
    ''' directory part contains one from GetInvalidPathChars, and True otherwise.
    ''' </summary>
    Public Shared Function FilenameIsOK(ByVal fileNameAndPath As String) As Boolean
        'Invalid characters for path and filename
        '\/:*?"<>|
        Dim filename As String = System.IO.Path.GetFileName(fileNameAndPath)
        Dim pathOnly As String = System.IO.Path.GetDirectoryName(fileNameAndPath)

        For Each illegalChar As Char In System.IO.Path.GetInvalidFileNameChars
            If filename.Contains(illegalChar) Then
                Return False
            End If
        Next
        For Each illegalChar As Char In System.IO.Path.GetInvalidPathChars
            If pathOnly.Contains(illegalChar) Then
                Return False
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Disables every top-level control while GlobalVariables.SelectedDeviceIndex is −1, meaning no
    ''' device is selected, and enables them otherwise. Their child controls follow their
    ''' containers. Stopping and starting again restarts the interval from the end of each tick, for
    ''' as long as the form exists.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(sender As Object, e As EventArgs) Handles tmrErrorProvider.Tick
        tmrErrorProvider.Stop()
        If GlobalVariables.SelectedDeviceIndex = -1 Then
            For Each item As Control In Me.Controls
                item.Enabled = False
            Next
        Else
            For Each item As Control In Me.Controls
                item.Enabled = True
            Next
        End If
        tmrErrorProvider.Start()

    End Sub

#End Region

End Class
