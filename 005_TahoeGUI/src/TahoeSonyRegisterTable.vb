''' <summary>
''' Edits the registers of one device over twelve pages, each shown as a sorted list of named
''' registers and a 16 by 16 grid of word values, with a batch list of register writes beside them.
''' Picking a register in a list sets SelectedRegister, which the value box, decoder label and the
''' Read and Write buttons then act on, while the word address and data boxes act on one grid cell
''' of the page turned to. Every read and write goes through UsbCommandModule for the group and
''' device chosen in GlobalVariables, and shown values come from GetRegisterValue or the device's
''' PageBuffer. Writes end with frmMain.NotifyPropertyChanged, and the main form's PropertyChanged
''' is handled here by refreshing the value box and the visible grid. Batch rows can be saved to and
''' loaded from comma-separated .cmd files in a "Group Commands" folder under the startup path. Load
''' must run first, since it builds the tabs, lists and grids that every other handler indexes.
''' </summary>
Public Class TahoeSonyRegisterTable

    ''' <summary>
    ''' Holding the main form WithEvents is what hooks its PropertyChanged to the handler below; the
    ''' instance is read once, when this form is constructed, so the hook follows whatever
    ''' MainModule.frmMain held at that moment.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = MainModule.frmMain
    ''' <summary>
    ''' Any property change reported by the main form refreshes this form, including the ones its
    ''' own Write buttons trigger through NotifyPropertyChanged.
    ''' </summary>
    Private Sub RegisterUpdate_Event() Handles RegisterUpdate.PropertyChanged
        RefreshForm()
    End Sub

    ''' <summary>
    ''' These four arrays have twelve slots, indexes 0 to 11, one per page. The code uses
    ''' tbcRegister.SelectedIndex directly as the index into them, which matches the order in which
    ''' AddRegisterToListBox adds the tabs.
    ''' </summary>
    Private tabRegisterPage(11) As TabPage
    Private lbxRegisterPage(11) As ListBox
    Private SelectedRegister As RegisterClass
    Private dgvRegisterMap(11) As DataGridView
    ''' <summary>
    ''' Stays True until the search box is clicked once; that first click clears its placeholder
    ''' text and turns the text black.
    ''' </summary>
    Dim firstmouseclick As Boolean = True


    ''' <summary>
    ''' A close by the user is cancelled and the form only hidden, so the same instance, with its
    ''' grids, selection and batch rows, comes back when shown again. Shutdown, Application.Exit and
    ''' the owner closing are let through.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        ' If Application.Exit is called, then we should let the form be closed,
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso _
           e.CloseReason <> CloseReason.ApplicationExitCall AndAlso _
           e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub
    ''' <summary>
    ''' The grid refresh does nothing while the form is hidden, so showing the form is when changes
    ''' made in the meantime are brought in.
    ''' </summary>
    Private Sub TahoeRegisterTable_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            RefreshForm()
        End If
    End Sub
    ''' <summary>
    ''' The value box is refreshed before the grid; both read the same buffered values, so the order
    ''' does not change what is shown.
    ''' </summary>
    Private Sub RefreshForm()
        RefreshSelectedRegister()
        RefreshRegisterMap()
    End Sub

    ''' <summary>
    ''' The steps run in this order because each needs the one before it: the tabs and lists must
    ''' exist before the grids are drawn over them, and the grids must exist before
    ''' RefreshRegisterMap fills them.
    ''' </summary>
    Private Sub RegisterMap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        errWriteButton.SetIconPadding(btnGroupWrite, 2)
        errWriteButton.SetIconPadding(btnWriteRegister, 2)

        AddRegisterToListBox()
        For i = 0 To 3
            ' Styles the headers of the first four batch columns, which hold register name, page,
            ' address and value as the double-click handlers fill them.
            dgvGroupCommand.Columns(i).HeaderCell.Style.Font = New Drawing.Font("Arial", 8, FontStyle.Bold)
            dgvGroupCommand.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        ' Lists the .cmd files already saved in the Group Commands folder.
        AddGroupCommands()
        AddRegisterMap()
        RefreshRegisterMap()
        tbcRegister.SelectedIndex = 0
        ' Selecting the first item raises SelectedIndexChanged, which sets SelectedRegister. Page
        ' 0's list must hold at least one register here, because SelectedIndex 0 on an empty
        ' ListBox throws.
        lbxRegisterPage(0).SelectedIndex = 0

        ' The timer keeps enabling or disabling the controls as a device is selected or
        ' deselected, for as long as the form lives.
        tmrErrorProvider.Start()

    End Sub

    Private Sub RefreshSelectedRegister()
        ' The register picked last, which Write writes, even where the list of the page turned to
        ' shows another or none (a page turned to has no item selected until one is clicked, and
        ' "70 PWM" has none to select); none is picked until Load selects the first.
        If SelectedRegister IsNot Nothing Then
            ' SetValue may raise ValueChanged, which adds the asterisk to the Write button;
            ' setting the text afterwards removes it, since the box now matches the buffer.
            UtilityModule.SetValue(nudRegisterValue, GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SelectedRegister))
            btnWriteRegister.Text = "Write"
        End If

    End Sub
    ''' <summary>
    ''' Updates only the grid of the page turned to, comparing each cell's text with a freshly
    ''' formatted value. Cells whose text differs are rewritten and turned yellow-green, unchanged
    ''' ones are set back to white, so the colour shows exactly what moved since the last refresh.
    ''' </summary>
    Private Sub RefreshRegisterMap()
        If Not Me.Visible Then
            Exit Sub
        End If
        Dim iPage = tbcRegister.SelectedIndex
        Dim iRow As Integer
        Dim iData As Integer
        Dim sVal As String
        For UpCounter = 1 To 16
            For LowCounter = 0 To 15
                iRow = LowCounter
                ' Column 0 holds the row base address, so grid column c and row r stand for word
                ' r*16 + c-1. For example row 2, column 5 is word 36, hex 24.
                iData = LowCounter * 16 + (UpCounter - 1)
                ' Hex gives no leading zeros, so PadLeft makes every cell at least four digits: a
                ' value of 10 becomes "000A". Longer values are kept whole.
                sVal = Hex(GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, iPage, iData)).PadLeft(4, "0")

                If dgvRegisterMap(iPage)(UpCounter, iRow).Value <> sVal Then
                    dgvRegisterMap(iPage)(UpCounter, iRow).Value = sVal
                    dgvRegisterMap(iPage)(UpCounter, iRow).Style.BackColor = System.Drawing.Color.YellowGreen
                Else
                    dgvRegisterMap(iPage)(UpCounter, iRow).Style.BackColor = System.Drawing.Color.White
                End If


            Next
        Next
    End Sub
    ''' <summary>
    ''' Builds one tab per page, each holding a sorted ListBox whose Tag is its page index, then
    ''' sorts every register of the table into the list of its page.
    ''' </summary>
    Private Sub AddRegisterToListBox()
        ' The page numbers, their order and the titles below must match the table in PageToIndex,
        ' because the same index picks the tab, the list, the grid and the PageBuffer row.
        Dim page() As Integer = {&H20, &H21, &H22, _
                                 &H30, &H31, &H32, _
                                 &H40, &H50, &H60, &H61, &H62, &H70}
        Dim pagetitle() As String = {"20 L0CF", "21  L1CF", "22  GLCF", _
                                     "30 L0CT", "31 L1CT", "32 GLCT", _
                                     "40 GLTr", " 50 OTP1", "60 L0ST", "61  L1ST", "62 GLST", "70 PWM"}

        Dim i As Integer
        Dim regname As String
        Dim regpage As Integer
        Dim page_index As Integer
        Dim tp As TabPage
        Dim lb As ListBox
        Try
            For i = 0 To page.Length - 1
                tp = New TabPage
                tp.Text = pagetitle(i)
                tp.Tag = i
                lb = New ListBox
                lb.Size = New Size(216, 237)
                ' Because the list is sorted, items appear in alphabetical order rather than in
                ' table order.
                lb.Sorted = True
                lb.Tag = i
                tp.Controls.Add(lb)
                tbcRegister.Controls.Add(tp)
                tabRegisterPage(i) = tp
                lbxRegisterPage(i) = lb

                ' GotFocus runs the same handler, so moving back into a list makes its highlighted
                ' item the SelectedRegister again.
                AddHandler lbxRegisterPage(i).SelectedIndexChanged, AddressOf lbxRegisterPage_SelectedIndexChanged
                AddHandler lbxRegisterPage(i).GotFocus, AddressOf lbxRegisterPage_SelectedIndexChanged
                AddHandler lbxRegisterPage(i).DoubleClick, AddressOf lbxRegisterPage_DoubleClick

            Next
            ' Registers are added only when the board's Customer or UserLevel matches these
            ' strings; otherwise every page list stays empty. Or evaluates both sides.
            If GlobalVariables.Board.Customer = "Sony" Or GlobalVariables.Board.UserLevel = "MOUNTAIN" Then

                ' Populate list box with Sony Tahoe registers
                ' ---------------------------------------

                For i = 0 To TahoeSonyRegisters.Length / 15 - 1
                    ' The table is two-dimensional: column 0 holds the name used as the dictionary
                    ' key and column 1 the page number. The loop bound divides the total element
                    ' count by 15 to get the row count, which holds when each row has 15 columns.
                    regname = TahoeSonyRegisters(i, 0)
                    regpage = TahoeSonyRegisters(i, 1)
                    ' A page number missing from the page array gives -1, and indexing with it
                    ' throws; the Catch then shows the exception and the registers after it are
                    ' not added.
                    page_index = Array.IndexOf(page, regpage)
                    lbxRegisterPage(page_index).Items.Add(regname)
                Next
            End If


        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try


    End Sub
    ''' <summary>
    ''' Builds twelve identical grids stacked at the same spot in tabRegisterMap; changing tab
    ''' brings the matching one to the front.
    ''' </summary>
    Private Sub AddRegisterMap()

        Dim i As Integer
        Dim j As Integer
        Dim test As Integer
        Dim dgv As DataGridView
        Dim dgvColumn As DataGridViewTextBoxColumn

        For test = 0 To 11
            dgv = New DataGridView
            dgv.Size = New Size(718, 346)
            dgv.Location = New Point(3, 3)
            dgv.RowHeadersVisible = False
            dgv.AllowUserToAddRows = False
            dgv.AllowUserToDeleteRows = False
            dgv.AllowUserToOrderColumns = False
            dgv.AllowUserToResizeColumns = False
            dgv.AllowUserToResizeRows = False
            tabRegisterMap.Controls.Add(dgv)
            dgvRegisterMap(test) = dgv
            AddHandler dgvRegisterMap(test).CellClick, AddressOf dgvRegisterMap_CellClick

            'Add Row Address column
            dgvColumn = New DataGridViewTextBoxColumn
            ' Widths and heights are scaled by the global Xscale and Yscale factors so the grid
            ' fits the display.
            dgvColumn.Width = 42 * GlobalVariables.Xscale
            dgvColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvColumn.Name = "Base16"
            dgvRegisterMap(test).Columns.Add(dgvColumn)
            dgvColumn.HeaderText = ""
            'Add columns for each register
            For i = 0 To 15
                dgvColumn = New DataGridViewTextBoxColumn
                dgvColumn.SortMode = DataGridViewColumnSortMode.NotSortable
                dgvColumn.Width = 42 * GlobalVariables.Xscale
                dgvColumn.Name = "A" & i.ToString
                dgvRegisterMap(test).Columns.Add(dgvColumn)
                dgvColumn.HeaderText = Hex(i)
                dgvColumn.HeaderCell.Style.Font = New Drawing.Font("Arial", 8, FontStyle.Bold)
            Next

            'Add rows
            For i = 0 To 15
                ' Rows.Add with one value fills only column 0 with the row base address. For
                ' example row 3 gives Hex(48) = "30", padded to "0030".
                dgvRegisterMap(test).Rows.Add(Hex(i * 16).PadLeft(4, "0"))
                dgvRegisterMap(test).Rows(i).Height = 20 * GlobalVariables.Yscale
            Next

            'Align the first column of the grid view to the center
            dgvRegisterMap(test).Columns(0).DefaultCellStyle.Font = New Drawing.Font("Arial", 8, FontStyle.Bold)
            dgvRegisterMap(test).Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            'Align the rows content to the center
            For i = 0 To 15
                dgvRegisterMap(test).Rows(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                For j = 1 To 16
                    ' Every data cell starts as "0000" so that RefreshRegisterMap's first
                    ' comparison marks only words whose value is not zero.
                    dgvRegisterMap(test)(j, i).Value = "0000"
                Next
            Next



        Next

    End Sub

    Private Sub tbcRegister_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tbcRegister.SelectedIndexChanged
        Dim addr As Integer
        Dim iPage = tbcRegister.SelectedIndex
        ' Mono raises this event as AddRegisterToListBox adds the first tab, before AddRegisterMap
        ' has made the grids.
        If dgvRegisterMap(iPage) Is Nothing Then Return
        ' Each page has its own grid in the same place, so bringing one to the front is what makes
        ' it the visible one.
        dgvRegisterMap(iPage).BringToFront()

        For i = 1 To 16
            For j = 0 To 15
                addr = j * 16 + (i - 1)
                ' Each cell is filled straight from PageBuffer(page index, word) and set back to
                ' white, so no cell is highlighted right after turning a page.
                dgvRegisterMap(iPage)(i, j).Value = GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PageBuffer(iPage, addr)
                dgvRegisterMap(iPage)(i, j).Style.BackColor = System.Drawing.Color.White
            Next
        Next

    End Sub
    ''' <summary>
    ''' Fills the word address and data boxes from a clicked grid cell so that Word Read and Word
    ''' Write act on it.
    ''' </summary>
    Private Sub dgvRegisterMap_CellClick(sender As Object, e As DataGridViewCellEventArgs)
        Dim col, row As Integer
        Dim addr, page As Integer
        page = tbcRegister.SelectedIndex
        row = e.RowIndex
        col = e.ColumnIndex

        ' Row -1 is the column header and column 0 the address column, and neither stands for a
        ' word. For example row 1, column 3 gives address 18, shown as "0012".
        If row <> -1 And col <> 0 Then
            addr = row * 16 + (col - 1)
            txtWordAddress.Text = Hex(addr).PadLeft(4, "0")
            txtWordData.Text = dgvRegisterMap(page)(col, row).Value.ToString
        End If


    End Sub
    ''' <summary>
    ''' Makes the highlighted register of a page list the SelectedRegister and fills the address
    ''' label, value box, description and decoded text from it.
    ''' </summary>
    Private Sub lbxRegisterPage_SelectedIndexChanged(sender As Object, e As EventArgs)
        Dim i As Integer
        Dim r As RegisterClass
        Dim lbx As ListBox = CType(sender, ListBox)
        i = CInt(lbx.Tag)
        ' With nothing highlighted SelectedItem is Nothing, which VB compares equal to "", so the
        ' handler returns and keeps the previous SelectedRegister.
        If lbx.SelectedItem = "" Then Exit Sub
        r = TahoeRegisterDictionary(lbx.SelectedItem.ToString)
        SelectedRegister = r
        ' Shows the address in two hex digits and the bit field as high bit to low bit. For
        ' example Start 4 and Length 3 give "[6:4]".
        lblRegisterAddress.Text = "x" & Hex(r.Address).PadLeft(2, "0") & " [" & (r.Start + r.Length - 1).ToString & ":" & r.Start.ToString & "]"
        ' The top of the box is the largest value the field can hold: Length 3 gives 7. It is set
        ' before SetValue so that a value up to that limit fits.
        nudRegisterValue.Maximum = 2 ^ r.Length - 1
        UtilityModule.SetValue(nudRegisterValue, GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, r))
        txtDescription.Text = r.Description
        lblRegisterDecoded.Text = RegisterDecoder(r, nudRegisterValue.Value)

    End Sub
    ''' <summary>
    ''' Appends the double-clicked register to the batch grid with its page and address as two hex
    ''' digits and its buffered value in hex without padding.
    ''' </summary>
    Private Sub lbxRegisterPage_DoubleClick(sender As Object, e As EventArgs)
        Dim lbx As ListBox = CType(sender, ListBox)
        Dim i As Integer
        Dim r As RegisterClass
        Dim total As Integer = dgvGroupCommand.Rows.Add()
        Dim row As DataGridViewRow = dgvGroupCommand.Rows(total)
        '
        i = tbcRegister.SelectedIndex
        ' The register is looked up from the list of the page turned to, which is the list that
        ' was double-clicked.
        r = TahoeRegisterDictionary(lbxRegisterPage(i).SelectedItem.ToString)
        row.Cells(0).Value = r.Register
        row.Cells(1).Value = Hex(r.Page).PadLeft(2, "0")
        row.Cells(2).Value = Hex(r.Address).PadLeft(2, "0")
        row.Cells(3).Value = Hex(GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, r))
        dgvGroupCommand.Rows(total).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        AddRowNumbers()
    End Sub
    Private Sub txtKeyWord_MouseClick(sender As Object, e As MouseEventArgs) Handles txtKeyWord.MouseClick
        If firstmouseclick = True Then
            txtKeyWord.ForeColor = Color.Black
            txtKeyWord.Text = ""
        End If
        firstmouseclick = False
    End Sub
    ''' <summary>
    ''' Rebuilds the search result list on every change of the search text.
    ''' </summary>
    Private Sub txtKeyWord_TextChanged(sender As Object, e As EventArgs) Handles txtKeyWord.TextChanged
        Dim reg As String
        Dim NumofReg As Integer
        Dim i As Integer
        lbxSearchResult.Items.Clear()
        If GlobalVariables.Board.Customer = "Sony" Or GlobalVariables.Board.UserLevel = "MOUNTAIN" Then
            '
            'Search from Tahoe Sony Registers
            ' ---------------------------------------
            NumofReg = TahoeSonyRegisters.GetUpperBound(0)
            For i = 0 To NumofReg
                reg = TahoeSonyRegisters(i, 0)
                ' The typed text is lowercased but each name is matched as stored, so typing "PWR"
                ' searches for "pwr". Empty text matches every name, which is what is listed once
                ' the placeholder is cleared.
                If reg.Contains(txtKeyWord.Text.ToLower) Then
                    lbxSearchResult.Items.Add(reg)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Jumps to a clicked search result: turns to its page, which refreshes that page's grid, then
    ''' selects the same name in that page's list.
    ''' </summary>
    Private Sub lbxSearchResult_Click(sender As Object, e As EventArgs) Handles lbxSearchResult.Click
        Dim reg As RegisterClass
        Dim pageindex As Integer
        If lbxSearchResult.SelectedItem Is Nothing Then Exit Sub
        If TahoeRegisterDictionary.ContainsKey(lbxSearchResult.SelectedItem.ToString) Then
            reg = TahoeRegisterDictionary(lbxSearchResult.SelectedItem.ToString)
            pageindex = PageToIndex(reg.Page)
            tbcRegister.SelectedIndex = pageindex
            ' Selecting the name raises the list's SelectedIndexChanged, which makes it the
            ' SelectedRegister; TopIndex then scrolls it to the top of the list.
            lbxRegisterPage(pageindex).SelectedItem = lbxSearchResult.SelectedItem
            lbxRegisterPage(pageindex).TopIndex = lbxRegisterPage(pageindex).SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' Does the same jump as a click on a search result, but reports when no result is selected.
    ''' </summary>
    Private Sub btnGoToRegister_Click(sender As Object, e As EventArgs)
        Dim reg As RegisterClass
        Dim pageindex As Integer
        If lbxSearchResult.SelectedItems.Count > 0 Then
            reg = TahoeRegisterDictionary(lbxSearchResult.SelectedItem.ToString)
            pageindex = PageToIndex(reg.Page)
            tbcRegister.SelectedIndex = pageindex
            lbxRegisterPage(pageindex).SelectedItem = lbxSearchResult.SelectedItem
            lbxRegisterPage(pageindex).TopIndex = lbxRegisterPage(pageindex).SelectedIndex
        Else
            MsgBox("Please select a register first.")
        End If
    End Sub
    Private Sub lbxSearchResult_DoubleClick(sender As Object, e As EventArgs) Handles lbxSearchResult.DoubleClick
        Dim r As RegisterClass
        If lbxSearchResult.SelectedItem Is Nothing Then Exit Sub
        Dim total As Integer = dgvGroupCommand.Rows.Add()
        Dim row As DataGridViewRow = dgvGroupCommand.Rows(total)

        ' The cells are filled the same way as in the page list's double-click, so rows from
        ' either source are saved, loaded and written alike.
        If TahoeRegisterDictionary.ContainsKey(lbxSearchResult.SelectedItem.ToString) Then
            r = TahoeRegisterDictionary(lbxSearchResult.SelectedItem.ToString)
            row.Cells(0).Value = r.Register
            row.Cells(1).Value = Hex(r.Page).PadLeft(2, "0")
            row.Cells(2).Value = Hex(r.Address).PadLeft(2, "0")
            ' A row is added before the dictionary check.
            row.Cells(3).Value = Hex(GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, r))
            dgvGroupCommand.Rows(total).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            AddRowNumbers()

        End If
    End Sub
    ''' <summary>
    ''' Turns a page number into the index shared by the tabs, lists, grids and PageBuffer, or -1
    ''' when the page is not in the table. For example &amp;H60 gives 8.
    ''' </summary>
    Private Function PageToIndex(ByVal page As Byte) As Integer
        Dim pageaddress() As Byte = {&H20, &H21, &H22, _
                                     &H30, &H31, &H32, _
                                     &H40, &H50, &H60, &H61, &H62, &H70}
        PageToIndex = Array.IndexOf(pageaddress, page)
    End Function
    ''' <summary>
    ''' The asterisk marks the box as differing from what was last written or loaded; the refresh
    ''' and write paths set the text back to "Write".
    ''' </summary>
    Private Sub nudRegisterValue_ValueChanged(sender As Object, e As EventArgs) Handles nudRegisterValue.ValueChanged
        lblRegisterDecoded.Text = RegisterDecoder(SelectedRegister, nudRegisterValue.Value)
        btnWriteRegister.Text = "Write*"
    End Sub
    ''' <summary>
    ''' Reads the selected register from the device and, on success, shows it in the value box, the
    ''' decoder label and the grid.
    ''' </summary>
    Private Sub btnReadRegister_Click(sender As Object, e As EventArgs) Handles btnReadRegister.Click
        Dim response As Integer
        If SelectedRegister Is Nothing Then
            MsgBox("Please select a register first.")
        End If
        ' An orange status bar marks a read in progress; a second Read or Word Read started
        ' meanwhile returns at once. The colour goes back to white below whatever the outcome.
        If tssMessage.BackColor = System.Drawing.Color.Orange Then
            Exit Sub
        End If

        tssMessage.BackColor = System.Drawing.Color.Orange

        Try
            response = UsbCommandModule.ReadRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SelectedRegister)


            ' UsbCommandModule reports 0 for success and -1 for a USB failure; any other code is
            ' shown as an I2C bus interruption.
            If response = 0 Then
                UtilityModule.SetValue(nudRegisterValue, GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SelectedRegister))
                lblRegisterDecoded.Text = RegisterDecoder(SelectedRegister, nudRegisterValue.Value)
                RefreshRegisterMap()
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
            ElseIf response = -1 Then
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

        tssMessage.BackColor = System.Drawing.Color.White
        ' A completed read also clears the error icons left on both write buttons.
        errWriteButton.SetError(btnWriteRegister, "")
        errWriteButton.SetError(btnWordWrite, "")
    End Sub

    ''' <summary>
    ''' Copies the box value into the buffered bits of the selected register, writes the register,
    ''' and on success reads it back so the buffer holds what the device returned.
    ''' </summary>
    Private Sub btnWriteRegister_Click(sender As Object, e As EventArgs) Handles btnWriteRegister.Click
        Dim response As Integer
        If SelectedRegister Is Nothing Then
            MsgBox("Please select a register first.")
        End If
        UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SelectedRegister, nudRegisterValue.Value)
        response = UsbCommandModule.WriteRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SelectedRegister)

        If response = 0 Then
            response = UsbCommandModule.ReadRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, SelectedRegister)

        End If

        ' The result shows as an error icon beside the button, padded by 2 pixels in Load, rather
        ' than in the status bar.
        If response = 0 Then
            errWriteButton.SetError(btnWriteRegister, "")
        ElseIf response = -1 Then
            errWriteButton.SetError(btnWriteRegister, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWriteRegister, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
        btnWriteRegister.Text = "Write"
        ' Letting the main form know of the change leads back, through PropertyChanged, to the
        ' refresh of this form and of any other view of the device.
        frmMain.NotifyPropertyChanged("Tahoe")
    End Sub
    ''' <summary>
    ''' Writes every batch row in one list call after first storing each row's value in the buffer
    ''' of its register.
    ''' </summary>
    Private Sub btnGroupWrite_Click(sender As Object, e As EventArgs) Handles btnGroupWrite.Click
        Dim response As Integer
        Dim reg As RegisterClass
        Dim val As Integer
        Dim regList As New List(Of RegisterClass)

        'Build register list according to the command Group and update register values
        For i = 0 To dgvGroupCommand.RowCount - 1
            reg = TahoeRegisterDictionary(dgvGroupCommand.Rows(i).Cells(0).Value)
            ' The value cell is read as hex by prepending "&H" and converting to Integer: "1F"
            ' becomes 31. A value that is not hex throws here, before anything is written to the
            ' device.
            val = "&H" & dgvGroupCommand.Rows(i).Cells(3).Value
            UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, reg, val)
            regList.Add(reg)
        Next

        ' All registers go to the device in one call, in row order, and one result code covers
        ' them all.
        response = UsbCommandModule.WriteRegisterList(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, regList)

        If response = 0 Then

            errWriteButton.SetError(btnGroupWrite, "")
        ElseIf response = -1 Then
            errWriteButton.SetError(btnGroupWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnGroupWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
        frmMain.NotifyPropertyChanged("Tahoe")
    End Sub
    ''' <summary>
    ''' Reads every register in the batch in one list call, then replaces each row's value cell with
    ''' the new buffered value in hex without padding.
    ''' </summary>
    Private Sub btnGroupRead_Click(sender As Object, e As EventArgs) Handles btnGroupRead.Click
        Dim reg As RegisterClass
        Dim val As Integer
        Dim response As Integer
        Dim regList As New List(Of RegisterClass)
        'Build register list according to the command Group 
        For i = 0 To dgvGroupCommand.RowCount - 1
            reg = TahoeRegisterDictionary(dgvGroupCommand.Rows(i).Cells(0).Value)
            regList.Add(reg)
        Next
        ' Unlike the single Read, this path does not set the orange busy flag.
        response = UsbCommandModule.ReadRegisterList(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, regList)
        ' Update dgvGroupCommand register values
        If response = 0 Then
            For i = 0 To dgvGroupCommand.RowCount - 1
                reg = TahoeRegisterDictionary(dgvGroupCommand.Rows(i).Cells(0).Value)
                val = GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, reg)
                dgvGroupCommand.Rows(i).Cells(3).Value = Hex(val)
            Next
            tssMessage.Text = "Ready"
            tssMessage.ForeColor = Color.Black
        ElseIf response = -1 Then
            tssMessage.Text = "Check USB cable connections."
            tssMessage.ForeColor = Color.Red
        Else
            tssMessage.Text = "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI."
            tssMessage.ForeColor = Color.Red

        End If

    End Sub
    ''' <summary>
    ''' Reads one word, named by the address box, from the page turned to, and shows it in the data
    ''' box and its grid cell.
    ''' </summary>
    Private Sub btnWordRead_Click(sender As Object, e As EventArgs) Handles btnWordRead.Click
        Dim row As Integer
        Dim col As Integer
        Dim addr As Integer
        Dim response As Integer
        Dim page As Integer


        page = tbcRegister.SelectedIndex
        ' The box is read as hex by prepending "&H". An empty or non-hex box is reported in the
        ' status bar.
        Try
            addr = CInt("&H" & txtWordAddress.Text)
        Catch ex As Exception
            tssMessage.Text = ex.Message
            tssMessage.ForeColor = Color.Red
            Exit Sub
        End Try
        ' The address picks the grid cell as in the click handler, run backwards: &H2B, which is
        ' 43, gives row 2 and column 12.
        row = addr \ 16
        col = (addr Mod 16) + 1
        If SelectedRegister Is Nothing Then
            MsgBox("Please select a register first.")
        End If
        If tssMessage.BackColor = System.Drawing.Color.Orange Then
            Exit Sub
        End If
        tssMessage.BackColor = System.Drawing.Color.Orange

        Try

            response = UsbCommandModule.ReadRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, page, addr)

            If response = 0 Then

                ' The data box gets the word as four hex digits, and the same text goes into the
                ' grid cell so that the cell comparison below matches RefreshRegisterMap's.
                txtWordData.Text = Int2Hex(GetRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, page, addr)).PadLeft(4, "0")

                ' An address above FF still reads from the device, but its row is past the last
                ' grid row, so this lookup throws and the message lands in the status bar.
                If dgvRegisterMap(page)(col, row).Value <> txtWordData.Text Then
                    dgvRegisterMap(page)(col, row).Value = txtWordData.Text
                    dgvRegisterMap(page)(col, row).Style.BackColor = System.Drawing.Color.YellowGreen
                Else
                    dgvRegisterMap(page)(col, row).Style.BackColor = System.Drawing.Color.White
                End If

                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
            ElseIf response = -1 Then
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
        tssMessage.BackColor = System.Drawing.Color.White

        errWriteButton.SetError(btnWriteRegister, "")
        errWriteButton.SetError(btnWordWrite, "")
    End Sub

    ''' <summary>
    ''' Writes the data box to the word at the address box on the page turned to, then reads it back
    ''' on success.
    ''' </summary>
    Private Sub btnWordWrite_Click(sender As Object, e As EventArgs) Handles btnWordWrite.Click
        Dim addr As Integer
        Dim page As Integer
        Dim row As Integer
        Dim col As Integer
        Dim val As Integer
        Dim response As Integer


        Try
            addr = CInt("&H" & txtWordAddress.Text)
            ' Both boxes are read as hex; if either is empty or not hex, the message is shown and
            ' nothing is written.
            val = CInt("&H" & txtWordData.Text)
        Catch ex As Exception
            MsgBox("Please enter hex values for the address and data.")
            Exit Sub
        End Try
        page = tbcRegister.SelectedIndex
        row = addr \ 16
        col = (addr Mod 16) + 1

        ' The boxes are rewritten in upper case with four digits, so "a" becomes "000A".
        txtWordData.Text = txtWordData.Text.ToUpper.PadLeft(4, "0")
        txtWordAddress.Text = txtWordAddress.Text.ToUpper.PadLeft(4, "0")
        UsbCommandModule.UpdateRegisterValue(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, page, addr, val)
        response = UsbCommandModule.WriteRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, page, addr)

        If response = 0 Then
            response = UsbCommandModule.ReadRegister(GlobalVariables.SelectedGroupIndex, GlobalVariables.SelectedDeviceIndex, page, addr)

        End If

        If response = 0 Then
            errWriteButton.SetError(btnWordWrite, "")
        ElseIf response = -1 Then
            errWriteButton.SetError(btnWordWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWordWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
        ' The grid is not touched here; the refresh that follows the notice is what shows the
        ' written word.
        frmMain.NotifyPropertyChanged("Tahoe")
        btnWriteRegister.Text = "Write"
    End Sub

    ''' <summary>
    ''' Checks an edited Value cell against the largest number the register's field can hold, found
    ''' from the register named in column 0 of the row: Length 8 gives 255. Edits to other columns
    ''' pass unchecked.
    ''' </summary>
    Private Sub dgvGroupCommand_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs)
        Dim headerText As String = dgvGroupCommand.Columns(e.ColumnIndex).HeaderText
        Dim r As RegisterClass
        Dim i As Integer
        Dim j As Integer
        Dim maxcharge As Integer
        i = dgvGroupCommand.CurrentCell.RowIndex
        j = dgvGroupCommand.CurrentCell.ColumnIndex

        r = TahoeRegisterDictionary(dgvGroupCommand.Rows(i).Cells(0).Value)
        maxcharge = 2 ^ r.Length - 1

        If headerText.Equals("Value") Then

            If String.IsNullOrEmpty(e.FormattedValue.ToString()) Then
                dgvGroupCommand.Rows(e.RowIndex).ErrorText = _
                    "Value must not be empty"
                ' Cancelling keeps the cell in edit mode until a valid value is entered;
                ' CellEndEdit clears the row's error text afterwards.
                e.Cancel = True

                Return
            ElseIf CInt(e.FormattedValue) > maxcharge Or CInt(e.FormattedValue) < 0 Then
                dgvGroupCommand.Rows(e.RowIndex).ErrorText = _
                    "Value must be >= 0  and < " & maxcharge.ToString
                e.Cancel = True
                Return
            End If
        End If
    End Sub

    Private Sub dgvGroupCommand_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs)
        dgvGroupCommand.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub
    ''' <summary>
    ''' Numbers each batch row header from 1 in grid order, so it is called after every add, move,
    ''' delete and load.
    ''' </summary>
    Private Sub AddRowNumbers()
        Dim row As DataGridViewRow
        Dim i As Integer
        For Each row In dgvGroupCommand.Rows
            dgvGroupCommand.Rows(i).HeaderCell.Value = (i + 1).ToString
            i += 1
        Next
    End Sub
    Private Sub btnGroupCmdMoveUp_Click(sender As Object, e As EventArgs) Handles btnGroupCmdMoveUp.Click
        ' An empty grid has no current cell.
        If dgvGroupCommand.CurrentCell Is Nothing OrElse dgvGroupCommand.CurrentCell.RowIndex = 0 Then
            'Do nothing
        Else
            Call MoveRow(-1)
            Call AddRowNumbers()
        End If

    End Sub

    Private Sub btnGroupCmdMoveDown_Click(sender As Object, e As EventArgs) Handles btnGroupCmdMoveDown.Click
        If dgvGroupCommand.CurrentCell Is Nothing OrElse dgvGroupCommand.CurrentCell.RowIndex = dgvGroupCommand.RowCount - 1 Then
            'Do nothing
        Else
            Call MoveRow(1)
            Call AddRowNumbers()
        End If
    End Sub

    ''' <summary>
    ''' Moves the current batch row by i places, -1 for up or 1 for down, by removing the row object
    ''' and inserting it again, then puts the current cell on the same column of its new position.
    ''' Any exception is swallowed and the grid is left as it stands.
    ''' </summary>
    Private Sub MoveRow(ByVal i As Integer)
        Dim curRow As Integer
        Dim curCol As Integer
        Dim tRow As Integer
        Dim CurRowData As DataGridViewRow

        Try
            If dgvGroupCommand.SelectedCells.Count > 0 Then
                curRow = dgvGroupCommand.CurrentCell.RowIndex
                curCol = dgvGroupCommand.CurrentCell.ColumnIndex

                CurRowData = dgvGroupCommand.CurrentRow
                dgvGroupCommand.Rows.Remove(CurRowData)
                tRow = curRow + i
                ' For example with the current row at 3 and i = -1, the row is removed and put
                ' back at index 2.
                dgvGroupCommand.Rows.Insert(tRow, CurRowData)
                dgvGroupCommand.CurrentCell = dgvGroupCommand.Item(curCol, curRow + i)
            End If
        Catch ex As Exception
        End Try
    End Sub


    Private Sub btnGroupDeleteSingleCommand_Click(sender As Object, e As EventArgs) Handles btnGroupDeleteSingleCommand.Click
        ' SelectedRows counts only rows selected whole, as by clicking a row header, hence the
        ' request to select a row number.
        If dgvGroupCommand.SelectedRows.Count > 0 Then
            dgvGroupCommand.Rows.Remove(dgvGroupCommand.SelectedRows(0))
            AddRowNumbers()

        Else
            MessageBox.Show("Select a row number first.")
        End If
    End Sub
    Private Sub btnGroupDeleteAllCommands_Click(sender As Object, e As EventArgs) Handles btnGroupDeleteAllCommands.Click

        ' AndAlso means an empty grid is left alone without asking for confirmation.
        If dgvGroupCommand.Rows.Count > 0 AndAlso _
           MessageBox.Show("Do you want to delete all items?", "Confirm", _
           MessageBoxButtons.YesNo) = DialogResult.Yes Then
            dgvGroupCommand.Rows.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Saves the batch rows as a text file, one line per row with the four cell values joined by
    ''' commas, such as "name,20,0A,1F", and no header line.
    ''' </summary>
    Private Sub btnGroupSave_Click(sender As Object, e As EventArgs) Handles btnGroupSave.Click
        Dim row As Integer
        Dim col As Integer
        Dim commandline As String
        ' Make new Dialog to filters for text files.
        Dim sfdGroupCommand As New SaveFileDialog
        If dgvGroupCommand.Rows.Count = 0 Then
            MsgBox("There are no group register to save.")
            Exit Sub
        End If
        Dim strAppPath As String = Application.StartupPath
        Dim targetFilename As String
        ' The folder is created when missing so that the dialog can open in it.
        If Not System.IO.Directory.Exists(strAppPath & "\Group Commands") Then
            System.IO.Directory.CreateDirectory(strAppPath & "\Group Commands")
        End If
        sfdGroupCommand.InitialDirectory = strAppPath & "\Group Commands"
        sfdGroupCommand.DefaultExt = "cmd"
        sfdGroupCommand.Filter = "group register files (*.cmd)|*.cmd|All files (*.*)|*.*"
        sfdGroupCommand.FilterIndex = 1
        sfdGroupCommand.OverwritePrompt = True
        sfdGroupCommand.Title = "Save File"

        ' Launch the dialog and test the DialogResult value
        If sfdGroupCommand.ShowDialog() = DialogResult.OK Then

            ' Open specified file to write.
            Dim sw As New System.IO.StreamWriter(sfdGroupCommand.FileName)
            For row = 0 To dgvGroupCommand.RowCount - 1
                commandline = ""
                For col = 0 To 3
                    commandline = commandline & dgvGroupCommand.Rows(row).Cells(col).Value.ToString & ","
                Next
                ' Each field is followed by a comma, so cutting at the last comma leaves the four
                ' values without a trailing one.
                commandline = commandline.Substring(0, commandline.LastIndexOf(",")) 'remove the last ","

                sw.WriteLine(commandline)
            Next
            sw.Close()

            ' The list shows the file name without its .cmd extension, so "init.v2.cmd" is listed
            ' as "init.v2". Overwriting an existing file adds its name to the list again.
            targetFilename = IO.Path.GetFileName(sfdGroupCommand.FileName)
            If IO.Path.GetExtension(targetFilename) = ".cmd" Then
                lbxGroupCommand.Items.Add(IO.Path.GetFileNameWithoutExtension(targetFilename))
            End If

        End If
    End Sub

    ''' <summary>
    ''' Replaces the batch rows with the lines of a .cmd file picked in a dialog, starting in the
    ''' Group Commands folder when it exists.
    ''' </summary>
    Private Sub btnGroupLoad_Click(sender As Object, e As EventArgs) Handles btnGroupLoad.Click
        Dim row As Integer
        Dim commandline As String

        ' Make new Dialog to filters for text files.
        Dim sfd As New OpenFileDialog

        Dim strAppPath As String = Application.StartupPath
        Dim targetFolder As String

        targetFolder = strAppPath & "\Group Commands"
        If System.IO.Directory.Exists(targetFolder) Then
            sfd.InitialDirectory = targetFolder
        Else
            sfd.InitialDirectory = Application.StartupPath
        End If

        sfd.DefaultExt = "cmd"
        sfd.Filter = "group register files (*.cmd)|*.cmd|All files (*.*)|*.*"
        sfd.FilterIndex = 1
        sfd.Title = "Open File"

        ' Launch the dialog and test the DialogResult value
        If sfd.ShowDialog() = DialogResult.OK Then

            ' clear the dgvGroupCommand
            dgvGroupCommand.Rows.Clear()

            ' Open specified file to read.
            Dim sr As New System.IO.StreamReader(sfd.FileName)
            Try
                commandline = sr.ReadLine
                ' ReadLine returns Nothing at the end of the file, which compares equal to "", so
                ' reading stops at the end or at the first blank line.
                While commandline <> ""
                    row = dgvGroupCommand.Rows.Add()
                    With dgvGroupCommand.Rows(row)
                        ' Each line needs at least three commas. The first three fields end at a comma
                        ' and the value takes everything after the third, so "name,20,0A,1F" fills
                        ' four cells and a shorter line ends the load with a message.
                        .Cells(0).Value = commandline.Substring(0, commandline.IndexOf(","))
                        commandline = commandline.Substring(commandline.IndexOf(",") + 1)
                        .Cells(1).Value = commandline.Substring(0, commandline.IndexOf(","))
                        commandline = commandline.Substring(commandline.IndexOf(",") + 1)
                        .Cells(2).Value = commandline.Substring(0, commandline.IndexOf(","))
                        .Cells(3).Value = commandline.Substring(commandline.IndexOf(",") + 1)
                    End With

                    dgvGroupCommand.Rows(row).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    commandline = sr.ReadLine

                End While
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                sr.Close()
            End Try
            ' Rows are numbered even when the load stopped early, so the rows kept are numbered
            ' too.
            AddRowNumbers()

        End If
    End Sub

    ''' <summary>
    ''' Fills the list of saved batches at Load from the .cmd files in the Group Commands folder;
    ''' when the folder is missing the list stays empty.
    ''' </summary>
    Private Sub AddGroupCommands()
        Dim di As System.IO.DirectoryInfo
        Dim fi As System.IO.FileInfo
        Dim targetFolder As String
        Dim targetFilename As String
        Dim strAppPath As String = Application.StartupPath

        targetFolder = strAppPath & "\Group Commands"
        If System.IO.Directory.Exists(targetFolder) Then
            di = New System.IO.DirectoryInfo(targetFolder)
            For Each fi In di.GetFiles
                ' The extension check is case-sensitive, so ".CMD" files are not listed. Names are
                ' listed without their .cmd extension, as in btnGroupSave_Click.
                If fi.Extension = ".cmd" Then
                    targetFilename = IO.Path.GetFileNameWithoutExtension(fi.Name)
                    lbxGroupCommand.Items.Add(targetFilename)
                End If
            Next
        End If


    End Sub

    Private Sub lbxGroupCommand_MouseDown(sender As Object, e As MouseEventArgs) Handles lbxGroupCommand.MouseDown
        ' The menu opens at the cursor only when a name is already selected; a right click does
        ' not change the selection, so the menu acts on the name selected before.
        If e.Button = MouseButtons.Right Then
            If lbxGroupCommand.SelectedItems.Count > 0 Then
                cmsGroupCommand.Show(lbxGroupCommand, New Point(e.X, e.Y))
            Else
                MsgBox("Please select a command first.")
            End If
        End If
    End Sub

    Private Sub lbxGroupCommand_KeyDown(sender As Object, e As KeyEventArgs) Handles lbxGroupCommand.KeyDown
        ' The Delete key removes the name from the list only; the file stays in the folder, unlike
        ' the menu's delete command.
        If e.KeyCode = Keys.Delete Then 'Delete Command
            If lbxGroupCommand.SelectedItem <> Nothing Then
                lbxGroupCommand.Items.RemoveAt(lbxGroupCommand.SelectedIndex)
            End If
        End If
    End Sub

    Private Sub tsmDeleteCommand_Click(sender As Object, e As EventArgs) Handles tsmDeleteCommand.Click
        If lbxGroupCommand.SelectedItems.Count = 0 Then
            MsgBox("Please select a command first.")
            Exit Sub
        End If
        ' Any answer other than Cancel deletes the file, built from the folder, the listed name
        ' and ".cmd", and then removes the name from the list.
        If MessageBox.Show("Delete command : " & lbxGroupCommand.SelectedItem.ToString, "", MessageBoxButtons.OKCancel) <> Windows.Forms.DialogResult.Cancel Then
            System.IO.File.Delete(Application.StartupPath & "\Group Commands" & "\" & lbxGroupCommand.SelectedItem.ToString & ".cmd")


            lbxGroupCommand.Items.Remove(lbxGroupCommand.SelectedItem)

        End If

    End Sub

    ''' <summary>
    ''' Renames a saved batch file and its list entry to the name entered in the edit dialog.
    ''' </summary>
    Private Sub tsmEditName_Click(sender As Object, e As EventArgs) Handles tsmEditName.Click
        If lbxGroupCommand.SelectedItems.Count = 0 Then
            MsgBox("Please select a command first.")
            Exit Sub
        End If
        Dim ef As EditItemForm
        Dim strAppPath As String = Application.StartupPath & "\Group Commands"
        Dim oldFilename As String
        Dim newFilename As String
        oldFilename = strAppPath & "\" & lbxGroupCommand.SelectedItem.ToString & ".cmd"

        ef = New EditItemForm(lbxGroupCommand.SelectedItem.ToString)
        If ef.ShowDialog() = DialogResult.OK Then
            ' FilenameIsOK splits at the last separator, so a new name such as "a\b" would pass it
            ' as the file name "b.cmd"; the explicit character check rejects such names.
            If FilenameIsOK(strAppPath & "\" & ef.newText & ".cmd") AndAlso ef.newText.IndexOfAny("\/:*?""<>|".ToCharArray) < 0 Then
                newFilename = strAppPath & "\" & ef.newText & ".cmd"

                ' An existing file of the new name is never overwritten; the rename is refused
                ' instead.
                If System.IO.File.Exists(newFilename) Then
                    MsgBox("A command with this name already exists.")
                Else
                    ' Rename moves the file on disk before the list entry is changed, so the list
                    ' keeps the old name if the move throws.
                    Rename(oldFilename, newFilename)
                    lbxGroupCommand.Items(lbxGroupCommand.SelectedIndex) = ef.newText
                End If
            Else
                MsgBox("The filename cannot contain \ / : * ? " & Chr(&H22) & " < > | ")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the batch selected in the saved-command list, parsing lines as btnGroupLoad_Click
    ''' does; when the file no longer exists the grid is left as it is.
    ''' </summary>
    Private Sub LoadGroupCommands(sender As Object, e As EventArgs) Handles tsmLoadCommand.Click
        Dim row As Integer
        Dim commandline As String

        Dim strAppPath As String = Application.StartupPath
        Dim targetFilename As String

        targetFilename = strAppPath & "\Group Commands"
        ' The list holds names without extension, so the path is rebuilt from the folder, the name
        ' and ".cmd".
        targetFilename = targetFilename & "\" & lbxGroupCommand.SelectedItem.ToString & ".cmd"

        If System.IO.File.Exists(targetFilename) Then

            ' clear the dgvGroupCommand
            dgvGroupCommand.Rows.Clear()

            ' Open specified file to read.
            Dim sr As New System.IO.StreamReader(targetFilename)
            Try
                commandline = sr.ReadLine
                While commandline <> ""
                    row = dgvGroupCommand.Rows.Add()
                    With dgvGroupCommand.Rows(row)
                        .Cells(0).Value = commandline.Substring(0, commandline.IndexOf(","))
                        commandline = commandline.Substring(commandline.IndexOf(",") + 1)
                        .Cells(1).Value = commandline.Substring(0, commandline.IndexOf(","))
                        commandline = commandline.Substring(commandline.IndexOf(",") + 1)
                        .Cells(2).Value = commandline.Substring(0, commandline.IndexOf(","))
                        .Cells(3).Value = commandline.Substring(commandline.IndexOf(",") + 1)
                    End With

                    dgvGroupCommand.Rows(row).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    commandline = sr.ReadLine

                End While
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                sr.Close()
            End Try

        End If
        AddRowNumbers()
    End Sub
    ''' <summary>
    ''' Returns False when the file name part of the path holds any character the platform forbids
    ''' in file names, or the directory part any it forbids in paths, and True otherwise.
    ''' </summary>
    Public Shared Function FilenameIsOK(ByVal fileNameAndPath As String) As [Boolean]
        Dim fileName As String = System.IO.Path.GetFileName(fileNameAndPath)
        Dim fileNamePath As String = System.IO.Path.GetDirectoryName(fileNameAndPath)
        Dim badChars As Char() = System.IO.Path.GetInvalidFileNameChars()
        For Each badChar As Char In badChars
            If fileName.Contains(badChar) Then
                Return False
            End If
        Next

        Dim badPathChars = System.IO.Path.GetInvalidPathChars
        For Each badPathChar In badPathChars
            If fileNamePath.Contains(badPathChar) Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' The timer is stopped while the controls are updated and started again at the end, so ticks
    ''' do not pile up.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        tmrErrorProvider.Stop()

        ' A device index of -1 disables every control placed directly on the form; controls inside
        ' containers follow the Enabled state of their container.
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
