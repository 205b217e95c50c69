''' <summary>
''' Shows the registers of the selected group and device on twelve pages, each with a sorted list of
''' named registers and a 16-by-16 grid of hex words, and lets the user read and write one named
''' register, one word by address, or a saved list of registers in one batch. Values move between
''' the controls and shared buffers through GetRegisterValue and UpdateRegisterValue, while the Read
''' and Write helpers move buffers to and from the device and return 0 for success, -1 for the USB
''' message and any other value for the I2C message. After a write the form calls
''' frmMain.NotifyPropertyChanged("Sierra"), which returns through RegisterUpdate_Event to refresh
''' the selected value and the visible grid. The tab index is the page index for the grids, the
''' lists and the buffers, so Load must build the tabs and lists before the grids. Group command
''' lists are kept as comma-separated .cmd files in a Group Commands folder under the startup path.
''' </summary>
Public Class SierraSonyRegisterTable
    ''' <summary>
    ''' Bound to frmMain so this form gets its PropertyChanged events, including the ones its own
    ''' write handlers raise.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Only the "Sierra" property name triggers a refresh; every other name is ignored.
        If e.PropertyName = "Sierra" Then
            RefreshForm()
        End If
    End Sub


    ''' <summary>
    ''' One slot per page, indices 0 to 11, in the same order as the page table in
    ''' AddRegisterToListBox and PageToIndex.
    ''' </summary>
    Private tabRegisterPage(11) As TabPage
    Private lbxRegisterPage(11) As ListBox
    ''' <summary>
    ''' Assigned only in lbxRegisterPage_SelectedIndexChanged; the group read and write handlers
    ''' declare a local of the same name, so they never change it.
    ''' </summary>
    Private SelectedRegister As RegisterClass
    Private dgvRegisterMap(11) As DataGridView
    ''' <summary>
    ''' True until the first click in the keyword box, which clears the placeholder text and sets
    ''' the box's text colour to black.
    ''' </summary>
    Private firstmouseclick As Boolean = True


    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Closes started by the user are cancelled and the form is hidden, so the same instance
        ' keeps its grids and selection for the next time it is shown; Windows shutdown,
        ' application exit and owner closing go through.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Refreshes whenever the form is shown, because RefreshRegisterMap does nothing while the form
    ''' is hidden and values may change in the meantime.
    ''' </summary>
    Private Sub SierraRegisterTable_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then


            RefreshForm()
        End If
    End Sub

    Private Sub RefreshForm()
        ' Updates the selected register's value first, then the grid of the current page.
        RefreshSelectedRegister()
        RefreshRegisterMap()
    End Sub

    Private Sub RegisterMap_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load




        errWriteButton.SetIconPadding(btnGroupWrite, 2)
        errWriteButton.SetIconPadding(btnWriteRegister, 2)

        'Add registers to the listbox in the tab control

        AddRegisterToListBox()

        'Set the header font

        For i = 0 To 3
            ' The group command grid has four columns, which the handlers fill as register name,
            ' page in hex, address in hex and value in hex.
            Me.dgvGroupCommand.Columns(i).HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Bold)
            Me.dgvGroupCommand.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        Next


        ' Lists the saved .cmd files so they can be loaded, renamed or deleted from the context
        ' menu.
        AddGroupCommands()



        ' Builds all twelve grids; the tabs and lists already exist at this point, because
        ' AddRegisterToListBox ran earlier in Load.
        AddRegisterMap()

        ' Does nothing unless the form is already visible; otherwise VisibleChanged fills the grid
        ' when the form is shown.
        RefreshRegisterMap()


        ' When the index actually changes, tbcRegister_SelectedIndexChanged brings page 0's grid
        ' to the front.
        tbcRegister.SelectedIndex = 0

        ' Selecting the first item runs the list's selection handler, which sets SelectedRegister;
        ' if page 0's list is empty, this assignment throws.
        lbxRegisterPage(0).SelectedIndex = 0

        ' The timer enables or disables the controls depending on whether a device is selected.
        tmrErrorProvider.Start()

    End Sub


    Private Sub RefreshSelectedRegister()
        ' The register picked last, which Write writes, even where the list of the page turned to
        ' shows another; none is picked until Load selects the first.
        If SelectedRegister IsNot Nothing Then

            ' Takes the field's value from the buffer of the current group and device, so the
            ' device is not read here.
            SetValue(nudRegisterValue, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister))


            ' Any ValueChanged raised while the value is set marks the button "Write*"; setting
            ' the caption afterwards clears that mark.
            btnWriteRegister.Text = "Write"

        End If
    End Sub
    ''' <summary>
    ''' Compares each buffered word with the text already in the current page's grid and paints
    ''' changed cells yellow-green and unchanged ones white, so only words changed since the last
    ''' refresh stand out.
    ''' </summary>
    Private Sub RefreshRegisterMap()
        If Me.Visible Then
            Dim pageIndex As Integer

            pageIndex = tbcRegister.SelectedIndex


            For address16 As Integer = 1 To 16
                For l As Integer = 0 To 15
                    ' Column 0 holds the row label, so data columns run from 1 to 16: row 2,
                    ' column 3 gives 2*16 + 2 = 34, word 0x22.
                    Dim address As Integer = ((l * 16) + (address16 - 1))
                    ' Hex gives upper-case digits without leading zeros, so padding gives
                    ' fixed-width text: 0x3A becomes "003A"; a value wider than four digits stays
                    ' at full length.
                    Dim cellValue As String = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, pageIndex, address)).PadLeft(4, "0")

                    ' The comparison is on text, and AddRegisterMap starts every cell at "0000",
                    ' so nonzero words are highlighted on the first refresh.
                    If dgvRegisterMap(pageIndex)(address16, l).Value <> cellValue Then
                        dgvRegisterMap(pageIndex)(address16, l).Value = cellValue
                        dgvRegisterMap(pageIndex)(address16, l).Style.BackColor = Color.YellowGreen
                    Else
                        dgvRegisterMap(pageIndex)(address16, l).Style.BackColor = Color.White
                    End If

                Next
            Next
        End If
    End Sub


    ''' <summary>
    ''' Creates one tab and one sorted list per page, then files each named register into its page's
    ''' list by looking up column 1 of its row in the page table.
    ''' </summary>
    Private Sub AddRegisterToListBox()

        Dim pageIndex As Integer
        Dim registerName As String
        Dim registerAddress As Integer
        Dim Lbx As ListBox
        Dim pageTab As TabPage

        ' Page numbers in tab order; the position in this table is the page index used by every
        ' per-page array and by PageToIndex.
        Dim PageAddress() As Integer = {32, 33, 34, 48, 49, 50, 64, _
                                        80, 96, 97, 98, 112}


        ' Tab captions, in the same order as PageAddress.
        Dim PageName() As String = {"20 L0CF", "21  L1CF", "22  GLCF", "30 L0CT", "31 L1CT", "32 GLCT", "40 GLTr", _
                                    " 50 OTP1", "60 L0ST", "61  L1ST", "62 GLST", "70 PWM"}

        Try

            For d As Integer = 0 To PageAddress.Length - 1

                pageTab = New TabPage
                pageTab.Text = PageName(d)
                pageTab.Tag = d

                Lbx = New ListBox
                Lbx.Size = New Size(216, 237)
                ' Sorted, so names appear in alphabetical order whatever their order in the
                ' register table.
                Lbx.Sorted = True
                ' The list's Tag holds its page index so the shared handlers can tell which page
                ' raised the event.
                Lbx.Tag = d

                pageTab.Controls.Add(Lbx)
                Me.tbcRegister.Controls.Add(pageTab)

                tabRegisterPage(d) = pageTab
                lbxRegisterPage(d) = Lbx
                AddHandler lbxRegisterPage(d).SelectedIndexChanged, AddressOf lbxRegisterPage_SelectedIndexChanged
                ' Focus also runs the selection handler, so returning to a list makes its current
                ' item the SelectedRegister again without any change in selection.
                AddHandler lbxRegisterPage(d).GotFocus, AddressOf lbxRegisterPage_SelectedIndexChanged
                ' A double-click appends the register to the group command grid.
                AddHandler lbxRegisterPage(d).DoubleClick, AddressOf lbxRegisterPage_DoubleClick
            Next

            'Fill the register to the listbox

            If Board.Customer = "Sony" Or Board.UserLevel = "MOUNTAIN" Then


                ' Length counts every element of the two-dimensional table, so dividing by the 15
                ' entries per row gives the row count: 150 elements give rows 0 to 9.
                For register As Integer = 0 To (SierraSonyRegisters.Length / 15) - 1
                    registerName = SierraSonyRegisters(register, 0)
                    registerAddress = SierraSonyRegisters(register, 1)
                    ' IndexOf returns -1 for a page not in the table, which makes the next line
                    ' throw into the Catch, and the registers after it are not listed.
                    pageIndex = Array.IndexOf(PageAddress, registerAddress)
                    lbxRegisterPage(pageIndex).Items.Add(registerName)

                Next

            End If


        Catch ex As Exception
            ' Shows the full exception text, stack included.
            MsgBox(ex.ToString)
        End Try

    End Sub
    'Set specific character formats for the selected cell

    Private Sub AddRegisterMap()




        ' Builds twelve grids at the same spot on tabRegisterMap, each with a label column,
        ' sixteen data columns headed 0 to F and sixteen rows labelled with their base address, so
        ' the cell at row r and column c holds word r*16 + c - 1.
        Dim regGrid As DataGridView
        Dim DataGridTextBox As DataGridViewTextBoxColumn

        For p As Integer = 0 To 11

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
            dgvRegisterMap(p) = regGrid
            AddHandler dgvRegisterMap(p).CellClick, AddressOf dgvRegisterMap_CellClick

            '============================== Add columns

            DataGridTextBox = New DataGridViewTextBoxColumn

            ' Column widths use the shared Xscale factor and row heights use Yscale.
            DataGridTextBox.Width = 42 * Xscale
            DataGridTextBox.SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridTextBox.Name = "Base16"
            dgvRegisterMap(p).Columns.Add(DataGridTextBox)
            ' The label column gets a blank heading; each data column is headed with its low hex
            ' digit.
            DataGridTextBox.HeaderText = ""


            For col As Integer = 0 To 15
                DataGridTextBox = New DataGridViewTextBoxColumn
                DataGridTextBox.SortMode = DataGridViewColumnSortMode.NotSortable
                DataGridTextBox.Width = 42 * Xscale
                DataGridTextBox.Name = "A" & col.ToString
                dgvRegisterMap(p).Columns.Add(DataGridTextBox)
                DataGridTextBox.HeaderText = Hex(col)
                DataGridTextBox.HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Bold)
            Next

            '============================== Add rows

            For row As Integer = 0 To 15
                ' Row labels are the row's first address: row 5 gives Hex(80) = "50", shown as
                ' "0050".
                dgvRegisterMap(p).Rows.Add(Hex(row * 16).PadLeft(4, "0"))
                dgvRegisterMap(p).Rows(row).Height = 20 * Yscale
            Next


            '==============================  Add data to DGV

            dgvRegisterMap(p).Columns(0).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
            dgvRegisterMap(p).Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


            For row As Integer = 0 To 15
                dgvRegisterMap(p).Rows(row).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                For col As Integer = 1 To 16
                    ' The "0000" text is the baseline that RefreshRegisterMap compares against for
                    ' highlighting.
                    dgvRegisterMap(p).Item(col, row).Value = "0000"
                Next
            Next

        Next

    End Sub

    Private Sub tbcRegister_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbcRegister.SelectedIndexChanged

        Dim pageIndex As Integer
        Dim AddressIndex As Integer = 0

        pageIndex = tbcRegister.SelectedIndex
        ' All twelve grids sit at the same spot on tabRegisterMap, so the one in front is the one
        ' shown.
        ' Mono raises this while the tabs are added, before the grids exist.
        If dgvRegisterMap(pageIndex) Is Nothing Then Exit Sub
        dgvRegisterMap(pageIndex).BringToFront()

        ' Copies the page's buffer values into its grid exactly as stored, without the four-digit
        ' hex formatting that RefreshRegisterMap uses, and sets every cell white, so no highlight
        ' carries over from an earlier view.
        For column As Integer = 1 To 16
            For row As Integer = 0 To 15
                ' Same address formula as in RefreshRegisterMap: column 16, row 15 gives 255, word
                ' 0xFF.
                AddressIndex = (row * 16) + (column - 1)
                dgvRegisterMap(pageIndex).Item(column, row).Value = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(pageIndex, AddressIndex)
                dgvRegisterMap(pageIndex).Item(column, row).Style.BackColor = Color.White
            Next
        Next


    End Sub


    ''' <summary>
    ''' Clicking a data cell fills the word address and data boxes that the word read and write
    ''' buttons use.
    ''' </summary>
    Private Sub dgvRegisterMap_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        'show the index of that cell
        Dim pageIndex As Integer
        pageIndex = tbcRegister.SelectedIndex
        Dim row As Integer = e.RowIndex
        Dim column As Integer = e.ColumnIndex
        ' Row -1 is the header row and column 0 holds the labels, so neither one fills the boxes.
        If row <> -1 And column <> 0 Then
            ' Row 2, column 5 gives 2*16 + 4 = 36, shown as "0024".
            txtWordAddress.Text = Hex(row * 16 + (column - 1)).PadLeft(4, "0")
            txtWordData.Text = dgvRegisterMap(pageIndex)(column, row).Value.ToString
        End If

    End Sub
    ''' <summary>
    ''' Runs on selection change and on focus, through the handlers added in AddRegisterToListBox.
    ''' </summary>
    Private Sub lbxRegisterPage_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)


        Dim lbx As ListBox = sender
        Dim pageIndex As Integer
        pageIndex = CType(lbx.Tag, Integer)
        ' With no item selected, SelectedItem is Nothing, which Visual Basic treats as equal to
        ' "", so the block is skipped.
        If (lbx.SelectedItem <> "") Then
            ' The list item text is the key into SierraRegisterDictionary.
            Dim reg As RegisterClass = SierraRegisterDictionary(lbx.SelectedItem.ToString)
            SelectedRegister = reg
            ' Shows the address and the bit range as high:low: address &H0A, Start 4, Length 3
            ' gives "x0A [6:4]".
            lblRegisterAddress.Text = "x" & Hex(reg.Address).PadLeft(2, "0") & " [" & (reg.Start + reg.Length - 1).ToString & ":" & reg.Start.ToString & "]"
            ' The field's largest value is 2^Length - 1, for example 7 for a 3-bit field; it is
            ' set before the value so the value fits.
            nudRegisterValue.Maximum = (2 ^ reg.Length) - 1
            SetValue(nudRegisterValue, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))

            txtDescription.Text = reg.Description
            ' The decoded text here comes from SierraRegisterDecoder, while ValueChanged and the
            ' read handler use RegisterDecoder.
            lblRegisterDecoded.Text = SierraRegisterDecoder(reg, nudRegisterValue.Value)
        End If
    End Sub

    ''' <summary>
    ''' Takes the register from the list on the selected tab, not from the sender, and appends it
    ''' with its buffered value.
    ''' </summary>
    Private Sub lbxRegisterPage_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lbx As ListBox = sender
        Dim newrow, pageIndex As Integer
        newrow = dgvGroupCommand.Rows.Add()
        With dgvGroupCommand.Rows(newrow)
            Dim reg As RegisterClass
            pageIndex = tbcRegister.SelectedIndex
            reg = SierraRegisterDictionary(lbxRegisterPage(pageIndex).SelectedItem.ToString)
            .Cells(0).Value = reg.Register
            .Cells(1).Value = Hex(reg.Page).PadLeft(2, "0")
            .Cells(2).Value = Hex(reg.Address).PadLeft(2, "0")
            ' The value is unpadded hex, for example "1F"; btnGroupWrite adds "&H" in front to
            ' parse it back.
            .Cells(3).Value = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
            dgvGroupCommand.Rows(newrow).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        ' Renumbers every row header so numbering stays in step with the grid.
        AddRowNumbers()
    End Sub

    Private Sub txtKeyWord_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtKeyWord.MouseClick

        If firstmouseclick Then
            Me.txtKeyWord.ForeColor = Color.Black
            Me.txtKeyWord.Text = ""
        End If

        firstmouseclick = False
    End Sub

    ''' <summary>
    ''' Rebuilds the result list on every change of the keyword text.
    ''' </summary>
    Private Sub txtKeyWord_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtKeyWord.TextChanged


        lbxSearchResult.Items.Clear()

        If Board.Customer = "Sony" Or Board.UserLevel = "MOUNTAIN" Then

            ' GetUpperBound(0) is the last row index of the register table.
            For j As Integer = 0 To SierraSonyRegisters.GetUpperBound(0)

                'Search with register name
                Dim RegName As String
                RegName = SierraSonyRegisters(j, 0)

                ' The keyword is lowercased and then matched as a substring of each name exactly
                ' as stored, with a case-sensitive Contains; an empty keyword matches every name.
                If RegName.Contains(txtKeyWord.Text.ToLower) Then

                    lbxSearchResult.Items.Add(RegName)

                End If
            Next

        End If

    End Sub
    ''' <summary>
    ''' Moves to the found register: it picks the tab for its page, selects the name in that page's
    ''' list, which runs the list handler and sets SelectedRegister, and scrolls the name to the
    ''' top.
    ''' </summary>
    Private Sub lbxSearchResult_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbxSearchResult.Click

        If lbxSearchResult.SelectedItem IsNot Nothing AndAlso SierraRegisterDictionary.ContainsKey(lbxSearchResult.SelectedItem.ToString) Then
            Dim foundRegister As RegisterClass = SierraRegisterDictionary(lbxSearchResult.SelectedItem.ToString)
            Dim pageIndex As Integer = PageToIndex(foundRegister.Page)
            tbcRegister.SelectedIndex = pageIndex
            lbxRegisterPage(pageIndex).SelectedItem = lbxSearchResult.SelectedItem
            lbxRegisterPage(pageIndex).TopIndex = lbxRegisterPage(pageIndex).SelectedIndex
        End If

    End Sub

    ''' <summary>
    ''' Same steps as a click on a search result, but shows a prompt when nothing is selected.
    ''' </summary>
    Private Sub btnGoToRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If lbxSearchResult.SelectedItems.Count > 0 Then
            Dim foundRegister As RegisterClass = SierraRegisterDictionary(lbxSearchResult.SelectedItem.ToString)
            Dim pageIndex As Integer = PageToIndex(foundRegister.Page)
            tbcRegister.SelectedIndex = pageIndex
            lbxRegisterPage(pageIndex).SelectedItem = lbxSearchResult.SelectedItem
            lbxRegisterPage(pageIndex).TopIndex = lbxRegisterPage(pageIndex).SelectedIndex
        Else
            MsgBox("Please select a register first.")
        End If
    End Sub


    ''' <summary>
    ''' Adds the found register to the group command grid, with the same four columns as a
    ''' double-click in a page list.
    ''' </summary>
    Private Sub lbxSearchResult_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbxSearchResult.DoubleClick

        Dim newrow As Integer = dgvGroupCommand.Rows.Add
        With dgvGroupCommand.Rows(newrow)
            If lbxSearchResult.SelectedItem IsNot Nothing AndAlso SierraRegisterDictionary.ContainsKey(lbxSearchResult.SelectedItem.ToString) Then
                Dim foundRegister As RegisterClass = SierraRegisterDictionary(lbxSearchResult.SelectedItem.ToString)
                .Cells(0).Value = foundRegister.Register
                .Cells(1).Value = Hex(foundRegister.Page).PadLeft(2, "0")
                .Cells(2).Value = Hex(foundRegister.Address).PadLeft(2, "0")
                .Cells(3).Value = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, foundRegister))
                dgvGroupCommand.Rows(newrow).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                AddRowNumbers()
            End If
        End With

    End Sub

    ''' <summary>
    ''' Turns a page number into a page index using the same table order as AddRegisterToListBox:
    ''' page 49 gives 4, and a page not in the table gives -1.
    ''' </summary>
    Private Function PageToIndex(ByVal page As Byte) As Integer

        Dim PageAddress() As Byte = {32, 33, 34, 48, 49, 50, 64, _
                            80, 96, 97, 98, 112}

        ' The table is typed Byte, so the generic IndexOf compares values of the same type as the
        ' argument.
        Return Array.IndexOf(Of Byte)(PageAddress, page)

    End Function

    Private Sub nudRegisterValue_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRegisterValue.ValueChanged
        ' The decoded text follows the spinner, and "Write*" marks a value edited since the last
        ' write or refresh.
        lblRegisterDecoded.Text = RegisterDecoder(SelectedRegister, nudRegisterValue.Value)
        btnWriteRegister.Text = "Write*"
    End Sub

    ''' <summary>
    ''' Reads the selected register into the buffer, shows the result and refreshes the grid, using
    ''' the orange status background as a busy flag.
    ''' </summary>
    Private Sub btnReadRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadRegister.Click

        If SelectedRegister Is Nothing Then MsgBox("Please select a register first.")
        If tssMessage.BackColor <> Color.Orange Then 'prevent double click of muitiple commands waiting to send
            tssMessage.BackColor = Color.Orange
            Try
                ' ReadRegister fills the buffer from the device; GetRegisterValue then takes the
                ' field out of the buffer for display.
                Dim err As Integer = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
                If err = 0 Then
                    SetValue(nudRegisterValue, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister))
                    lblRegisterDecoded.Text = RegisterDecoder(SelectedRegister, nudRegisterValue.Value)
                    RefreshRegisterMap()
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf err = -1 Then
                    tssMessage.Text = "Check USB cable connections."
                    tssMessage.ForeColor = Color.Red
                Else ' ERROR_STATUS
                    tssMessage.Text = "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI."
                    tssMessage.ForeColor = Color.Red
                End If
            Catch ex As Exception
                tssMessage.Text = ex.Message
                tssMessage.ForeColor = Color.Red
            End Try

            ' The busy colour and the error icons are reset after success, an error code or an
            ' exception, so the next read is accepted.
            tssMessage.BackColor = Color.White
            errWriteButton.SetError(btnWriteRegister, "")
            errWriteButton.SetError(btnWordWrite, "")
        End If

    End Sub

    ''' <summary>
    ''' Copies the spinner value into the buffer, writes it to the device and reads it back, so the
    ''' buffer holds what the device returned; errors appear as an icon on the button.
    ''' </summary>
    Private Sub btnWriteRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteRegister.Click

        If SelectedRegister Is Nothing Then MsgBox("Please select a register first.")

        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister, nudRegisterValue.Value)
        Dim err As Integer = WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
        If err = 0 Then
            ' The read-back runs only after a successful write, and its result code decides the
            ' icon.
            err = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
        End If
        If err = 0 Then
            errWriteButton.SetError(btnWriteRegister, "")
        ElseIf err = -1 Then
            errWriteButton.SetError(btnWriteRegister, "Check USB cable connections.")
        Else '  ERROR_STATUS
            errWriteButton.SetError(btnWriteRegister, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
        btnWriteRegister.Text = "Write"

        ' The notification comes back through RegisterUpdate_Event, so this form redraws the value
        ' and the grid, and so does every other listener on frmMain.
        frmMain.NotifyPropertyChanged("Sierra")

    End Sub

    ''' <summary>
    ''' Parses every row's value as hex, stores it in the buffer for that row's register, and sends
    ''' the whole list to the device in one call, in grid order.
    ''' </summary>
    Private Sub btnGroupWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupWrite.Click

        Dim rowcount As Integer = dgvGroupCommand.RowCount - 1
        Dim SelectedRegister As RegisterClass
        Dim RegList As List(Of RegisterClass) = New List(Of RegisterClass)
        Dim regValue As Integer, err As Integer

        For i = 0 To rowcount
            ' The local variable hides the field of the same name, so a group write leaves the
            ' single-register selection unchanged.
            SelectedRegister = SierraRegisterDictionary(CType(dgvGroupCommand.Rows(i).Cells(0).Value, String))
            ' Implicit conversion of "&H" plus the cell text: "1F" gives 31; text that is empty or
            ' not hex throws.
            regValue = "&H" & dgvGroupCommand.Rows(i).Cells(3).Value
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister, regValue)
            RegList.Add(SelectedRegister)

        Next

        ' A single result code covers the whole batch.
        err = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegList)
        If err = 0 Then
            errWriteButton.SetError(btnGroupWrite, "")
        ElseIf err = -1 Then
            errWriteButton.SetError(btnGroupWrite, "Check USB cable connections.")
        Else '  ERROR_STATUS
            errWriteButton.SetError(btnGroupWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

        frmMain.NotifyPropertyChanged("Sierra")

    End Sub

    ''' <summary>
    ''' Reads every listed register in one call, then rewrites each row's value column from the
    ''' buffer.
    ''' </summary>
    Private Sub btnGroupRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupRead.Click
        Dim err As Integer
        Dim rowcount As Integer = dgvGroupCommand.RowCount - 1
        Dim SelectedRegister As RegisterClass
        Dim RegList As List(Of RegisterClass) = New List(Of RegisterClass)
        Dim regValue As Integer


        For i = 0 To rowcount
            SelectedRegister = SierraRegisterDictionary(CType(dgvGroupCommand.Rows(i).Cells(0).Value, String))
            RegList.Add(SelectedRegister)
        Next

        err = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegList)
        If err = 0 Then
            For j = 0 To rowcount
                SelectedRegister = SierraRegisterDictionary(CType(dgvGroupCommand.Rows(j).Cells(0).Value, String))
                regValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
                ' Written as unpadded hex, the same form used when rows are added.
                dgvGroupCommand.Rows(j).Cells(3).Value = Hex(regValue)
            Next
            tssMessage.Text = "Ready"
            tssMessage.ForeColor = Color.Black
        ElseIf err = -1 Then
            tssMessage.Text = "Check USB cable connections."
            tssMessage.ForeColor = Color.Red
        Else ' ERROR_STATUS
            tssMessage.Text = "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI."
            tssMessage.ForeColor = Color.Red
        End If

    End Sub

    Private Sub btnWordRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWordRead.Click
        Dim err As Integer
        Dim pageIndex As Integer = tbcRegister.SelectedIndex
        ' Text is parsed as hex; non-hex text is reported before the busy flag is set.
        Dim address As Integer
        Try
            address = "&H" & txtWordAddress.Text
        Catch ex As Exception
            tssMessage.Text = ex.Message
            tssMessage.ForeColor = Color.Red
            Exit Sub
        End Try
        ' Maps the word address to its grid cell: 0x37 = 55 gives row 3 and column 55 Mod 16 + 1 =
        ' 8; only addresses 0x00 to 0xFF land inside the 16-by-16 grid.
        Dim rowIndex As Integer = address \ 16
        Dim columnIndex As Integer = (address Mod 16) + 1

        If SelectedRegister Is Nothing Then MsgBox("Please select a register first.")
        If tssMessage.BackColor <> Color.Orange Then 'prevent double click of muitiple commands waiting to send
            tssMessage.BackColor = Color.Orange
            Try
                ' Reads one word on the current tab's page, then formats and highlights it like
                ' RefreshRegisterMap does.
                err = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, pageIndex, address)
                If err = 0 Then
                    ' Padded to four digits so the text comparison below matches the grid's
                    ' format.
                    txtWordData.Text = Int2Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, pageIndex, address)).PadLeft(4, "0")
                    If dgvRegisterMap(pageIndex)(columnIndex, rowIndex).Value <> txtWordData.Text Then
                        dgvRegisterMap(pageIndex)(columnIndex, rowIndex).Value = txtWordData.Text
                        dgvRegisterMap(pageIndex)(columnIndex, rowIndex).Style.BackColor = Color.YellowGreen
                    Else
                        dgvRegisterMap(pageIndex)(columnIndex, rowIndex).Style.BackColor = Color.White
                    End If
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf err = -1 Then
                    tssMessage.Text = "Check USB cable connections."
                    tssMessage.ForeColor = Color.Red
                Else ' ERROR_STATUS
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
    ''' Both boxes are parsed as hex before anything else, so bad input stops here with a prompt.
    ''' </summary>
    Private Sub btnWordWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWordWrite.Click
        Dim wordAddress As Integer
        Dim wordData As Integer
        Try
            wordAddress = "&H" & txtWordAddress.Text
            wordData = "&H" & txtWordData.Text
        Catch ex As Exception
            MsgBox("Please enter hex values for the address and data.")
            Exit Sub
        End Try
        Dim pageIndex As Integer = tbcRegister.SelectedIndex
        Dim rowIndex As Integer = wordAddress \ 16
        Dim columnIndex As Integer = (wordAddress Mod 16) + 1
        Dim err As Integer
        ' Normalises the typed text to the grid's format: "3a" becomes "003A".
        txtWordData.Text = txtWordData.Text.ToUpper().PadLeft(4, "0")
        txtWordAddress.Text = txtWordAddress.Text.ToUpper().PadLeft(4, "0")

        ' Writes to the page of the current tab, then reads the word back only if the write
        ' succeeded.
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, pageIndex, wordAddress, wordData)
        err = WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, pageIndex, wordAddress)
        If err = 0 Then
            err = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, pageIndex, wordAddress)
        End If
        If err = 0 Then
            errWriteButton.SetError(btnWordWrite, "")
        ElseIf err = -1 Then
            errWriteButton.SetError(btnWordWrite, "Check USB cable connections.")
        Else '  ERROR_STATUS
            errWriteButton.SetError(btnWordWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

        ' The refresh that follows highlights the written word in the grid if its value changed.
        frmMain.NotifyPropertyChanged("Sierra")

        btnWriteRegister.Text = "Write"

    End Sub


    ' =========== Validate Register/Group Command Map ========== 

    Private Sub dgvGroupCommand_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs)

        ' Checks only the "Value" column; the allowed range depends on the register named in
        ' column 0 of the row being edited.
        Dim colindex As Integer, rowindex As Integer
        Dim headerText As String = dgvGroupCommand.Columns(e.ColumnIndex).HeaderText
        Dim invalidValue As Integer
        Dim rowRegister As RegisterClass

        'Get the column index and row index of the cell
        rowindex = dgvGroupCommand.CurrentCell.RowIndex
        colindex = dgvGroupCommand.CurrentCell.ColumnIndex

        rowRegister = SierraRegisterDictionary(CType(dgvGroupCommand.Rows(rowindex).Cells(0).Value, String))

        ' The largest allowed value is 2^Length - 1, for example 15 for a 4-bit field.
        invalidValue = (2 ^ rowRegister.Length) - 1


        'For GroupRegister table

        If headerText.Equals("Value") Then
            ' An empty value, or one outside 0 to that largest value, cancels the edit and shows
            ' error text on the row until the edit ends.
            If String.IsNullOrEmpty(e.FormattedValue.ToString()) Then
                dgvGroupCommand.Rows(e.RowIndex).ErrorText = "Value must not be empty"
                e.Cancel = True
            ElseIf CType(e.FormattedValue, Integer) > invalidValue Or CType(e.FormattedValue, Integer) < 0 Then
                dgvGroupCommand.Rows(e.RowIndex).ErrorText = "Value must be >= 0  and < " & invalidValue.ToString
                e.Cancel = True
            End If
        End If

    End Sub


    Private Sub dgvGroupCommand_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        ' Clears the row error text once editing of the cell ends.
        dgvGroupCommand.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub

    ''' <summary>
    ''' Numbers the row headers 1 to n in their current order; i starts at 0 by default.
    ''' </summary>
    Private Sub AddRowNumbers()
        Dim i As Integer
        For Each row As DataGridViewRow In Me.dgvGroupCommand.Rows
            dgvGroupCommand.Rows(i).HeaderCell.Value = (i + 1).ToString()
            i += 1
        Next
    End Sub

    Private Sub btnGroupCmdMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupCmdMoveUp.Click

        ' The first row cannot move up, and nothing happens without a current cell.
        If dgvGroupCommand.CurrentCell Is Nothing OrElse dgvGroupCommand.CurrentCell.RowIndex = 0 Then Exit Sub
        MoveRow(-1)
        AddRowNumbers()

    End Sub

    Private Sub btnGroupCmdMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupCmdMoveDown.Click


        ' The last row cannot move down.
        If dgvGroupCommand.CurrentCell Is Nothing OrElse dgvGroupCommand.CurrentCell.RowIndex = dgvGroupCommand.RowCount - 1 Then Exit Sub

        MoveRow(+1)

        AddRowNumbers()

    End Sub
    'Subroutine to move the row
    Private Sub MoveRow(ByVal i As Integer)
        ' Removes the current row and inserts it again i places away, then moves the current cell
        ' with it so repeated presses keep moving the same row; any exception is caught and
        ' ignored.
        Try
            Dim selectedRowIndex As Integer
            Dim selectedColIndex As Integer
            Dim selectedDataGridViewRow As DataGridViewRow

            If dgvGroupCommand.SelectedCells.Count > 0 Then
                ' The indices are read before the removal, which shifts the rows below.
                selectedRowIndex = dgvGroupCommand.CurrentCell.RowIndex
                selectedColIndex = dgvGroupCommand.CurrentCell.ColumnIndex
                selectedDataGridViewRow = dgvGroupCommand.CurrentRow

                dgvGroupCommand.Rows.Remove(selectedDataGridViewRow)
                dgvGroupCommand.Rows.Insert(selectedRowIndex + i, selectedDataGridViewRow)

                dgvGroupCommand.CurrentCell = dgvGroupCommand(selectedColIndex, selectedRowIndex + i)
            End If
        Catch ex As Exception

        End Try


    End Sub


    Private Sub btnGroupDeleteSingleCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupDeleteSingleCommand.Click
        ' SelectedRows counts only whole selected rows, as when a row header is clicked; with only
        ' a cell selected, the prompt is shown instead.
        If dgvGroupCommand.SelectedRows.Count > 0 Then

            dgvGroupCommand.Rows.Remove(dgvGroupCommand.SelectedRows(0))
            AddRowNumbers()
        Else
            MessageBox.Show("Select a row number first.")
        End If
    End Sub

    Private Sub btnGroupDeleteAllCommands_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupDeleteAllCommands.Click
        ' The confirmation is asked only when there are rows to delete.
        If Me.dgvGroupCommand.Rows.Count > 0 AndAlso _
            MessageBox.Show("Do you want to delete all items?", "Confirm", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            dgvGroupCommand.Rows.Clear()

        End If
    End Sub

    ''' <summary>
    ''' Saves the grid as one line per row with the four cell values joined by commas, for example
    ''' "NAME,20,0A,1F", creating the Group Commands folder first if it is missing.
    ''' </summary>
    Private Sub btnGroupSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupSave.Click
        Dim saveFileDialog1 As New SaveFileDialog()
        Dim rowI, colI As Integer

        If Me.dgvGroupCommand.Rows.Count = 0 Then
            MsgBox("There are no group register to save.")
            Exit Sub
        End If

        Dim path As String = Application.StartupPath & "\Group Commands"
        'Check whether the path is existed  
        If Not System.IO.Directory.Exists(path) Then
            'Create directory
            System.IO.Directory.CreateDirectory(path)
        End If

        'Set the initial selected folder of the saveFileDialog1
        saveFileDialog1.InitialDirectory = path

        saveFileDialog1.DefaultExt = "cmd"

        saveFileDialog1.Filter = "group register files (*.cmd)|*.cmd|All files (*.*)|*.*"

        saveFileDialog1.FilterIndex = 1

        saveFileDialog1.OverwritePrompt = True 'if file exists, prompt user


        saveFileDialog1.Title = "Save File"

        Dim groupcolumnName, formsName As String

        If (saveFileDialog1.ShowDialog() = DialogResult.OK) Then
            Dim sw As New IO.StreamWriter(saveFileDialog1.FileName)

            For rowI = 0 To dgvGroupCommand.RowCount - 1

                groupcolumnName = ""

                'Write the command to the file
                For colI = 0 To 3
                    groupcolumnName = groupcolumnName & dgvGroupCommand.Rows(rowI).Cells(colI).Value.ToString & ","
                Next
                ' Removes the trailing comma left after the fourth value.
                groupcolumnName = groupcolumnName.Substring(0, groupcolumnName.LastIndexOf(","))
                sw.WriteLine(groupcolumnName)
            Next

            sw.Close()

            ' List name is the file name without its .cmd extension; "a.b.cmd" shows as "a.b".
            formsName = IO.Path.GetFileName(saveFileDialog1.FileName)

            ' The extension check is case-sensitive, so a name ending in ".CMD" is saved but not
            ' listed.
            If IO.Path.GetExtension(formsName) = ".cmd" Then
                lbxGroupCommand.Items.Add(IO.Path.GetFileNameWithoutExtension(formsName))
            End If

        End If

    End Sub

    ''' <summary>
    ''' Replaces the grid with the rows of the chosen file, splitting each line at its first three
    ''' commas into name, page and address, with the rest as the value.
    ''' </summary>
    Private Sub btnGroupLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupLoad.Click
        Dim ofd As New OpenFileDialog()
        ' set template file directory as initial directory
        Dim pathFile As String = Application.StartupPath & "\Group Commands"

        If System.IO.Directory.Exists(pathFile) Then
            ofd.InitialDirectory = pathFile
        Else
            ofd.InitialDirectory = Application.StartupPath
        End If

        ofd.DefaultExt = "cmd"

        ofd.Filter = "group register files (*.cmd)|*.cmd|All files (*.*)|*.*"

        ofd.FilterIndex = 1

        ofd.Title = "Open File"

        If (ofd.ShowDialog() = DialogResult.OK) Then
            Dim newrow As Integer
            Dim groupcolumnName As String

            dgvGroupCommand.Rows.Clear()

            Dim sr As New IO.StreamReader(ofd.FileName)

            Try
                groupcolumnName = sr.ReadLine()

                ' Stops at the first empty line or at the end of the file, where ReadLine returns
                ' Nothing, which Visual Basic treats as equal to "".
                Do While groupcolumnName <> ""

                    newrow = dgvGroupCommand.Rows.Add()

                    With dgvGroupCommand.Rows(newrow)
                        ' "REG,20,0A,1F" gives "REG", "20", "0A" and "1F"; a line with fewer than
                        ' three commas throws, and the rows read before it stay in the grid.
                        .Cells(0).Value = groupcolumnName.Substring(0, groupcolumnName.IndexOf(","))
                        groupcolumnName = groupcolumnName.Substring(groupcolumnName.IndexOf(",") + 1)
                        .Cells(1).Value = groupcolumnName.Substring(0, groupcolumnName.IndexOf(","))
                        groupcolumnName = groupcolumnName.Substring(groupcolumnName.IndexOf(",") + 1)
                        .Cells(2).Value = groupcolumnName.Substring(0, groupcolumnName.IndexOf(","))
                        .Cells(3).Value = groupcolumnName.Substring(groupcolumnName.IndexOf(",") + 1)
                        dgvGroupCommand.Rows(newrow).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End With

                    groupcolumnName = sr.ReadLine()
                Loop
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                ' Closes the file whether reading finished or failed.
                sr.Close()
            End Try
            AddRowNumbers()

        End If

    End Sub


    ''' <summary>
    ''' Only files whose extension is exactly ".cmd" are listed, by name without that extension.
    ''' </summary>
    Private Sub AddGroupCommands()
        ' If the folder does not exist, the list stays empty.
        Dim path As String = Application.StartupPath & "\Group Commands"
        Dim s As String

        If System.IO.Directory.Exists(path) Then
            Dim myInfo As System.IO.DirectoryInfo = _
               New System.IO.DirectoryInfo(path)

            ' Loop through each command file in the directory and add to the list box
            For Each fi As System.IO.FileInfo In myInfo.GetFiles()
                ' FileInfo.Extension keeps the case of the name, so only names ending in
                ' lower-case ".cmd" are listed.
                If fi.Extension = ".cmd" Then
                    s = IO.Path.GetFileNameWithoutExtension(fi.Name)

                    lbxGroupCommand.Items.Add(s)
                End If

            Next
        End If
    End Sub


    Private Sub lbxGroupCommand_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbxGroupCommand.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            If lbxGroupCommand.SelectedItems.Count > 0 Then
                ' The context menu opens at the click point, and only when an item is already
                ' selected.
                cmsGroupCommand.Show(lbxGroupCommand, New Point(e.X, e.Y))
            Else
                MsgBox("Please select a command first.")
            End If
        End If

    End Sub

    Private Sub lbxGroupCommand_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lbxGroupCommand.KeyDown
        ' The Delete key removes the name from the list only; the file on disk is left in place.
        If e.KeyCode = Keys.Delete Then
            If lbxGroupCommand.SelectedItem <> Nothing Then
                lbxGroupCommand.Items.RemoveAt(lbxGroupCommand.SelectedIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, deletes the file built from the selected name plus ".cmd" in the Group
    ''' Commands folder, then removes the name from the list.
    ''' </summary>
    Private Sub tsmDeleteCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDeleteCommand.Click

        If lbxGroupCommand.SelectedItems.Count = 0 Then
            MsgBox("Please select a command first.")
            Exit Sub
        End If

        If MessageBox.Show("Delete command : " & lbxGroupCommand.SelectedItem.ToString, _
                           "", MessageBoxButtons.OKCancel) <> DialogResult.Cancel Then
            IO.File.Delete(Application.StartupPath & "\Group Commands" & "\" & _
                           lbxGroupCommand.SelectedItem.ToString & ".cmd")
            lbxGroupCommand.Items.Remove(lbxGroupCommand.SelectedItem)
        End If
    End Sub

    ''' <summary>
    ''' Renames a saved list on disk and in the list box, after checking the new name for invalid
    ''' characters and for an existing file.
    ''' </summary>
    Private Sub tsmEditName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEditName.Click

        If lbxGroupCommand.SelectedItems.Count = 0 Then
            MsgBox("Please select a command first.")
            Exit Sub
        End If

        Dim OpenPath As String = Application.StartupPath & "\Group Commands"
        Dim existingFile As String = OpenPath & "\" & lbxGroupCommand.SelectedItem.ToString & ".cmd"

        Dim frm As EditItemForm = New EditItemForm(lbxGroupCommand.SelectedItem.ToString)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' FilenameIsOK checks the platform's invalid characters, and IndexOfAny also rejects
            ' the listed reserved characters.
            If FilenameIsOK(OpenPath & "\" & frm.newText & ".cmd") AndAlso frm.newText.IndexOfAny("\/:*?""<>|".ToCharArray) < 0 Then
                Dim RenamedFile As String = OpenPath & "\" & frm.newText & ".cmd"

                If IO.File.Exists(RenamedFile) Then
                    MsgBox("A command with this name already exists.")
                Else
                    ' The Visual Basic Rename function moves the file to its new name.
                    Rename(existingFile, RenamedFile)
                    lbxGroupCommand.Items(lbxGroupCommand.SelectedIndex) = frm.newText
                End If
            Else
                MsgBox("The filename cannot contain \ / : * ? "" < > | ")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the selected saved list by name, with the same line parsing as btnGroupLoad; if the
    ''' file is missing, the grid keeps its rows and only renumbers them.
    ''' </summary>
    Private Sub LoadGroupCommands(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmLoadCommand.Click

        Dim groupcolumnName As String
        Dim path As String = Application.StartupPath & "\Group Commands"
        path = path & "\" & Me.lbxGroupCommand.SelectedItem.ToString & ".cmd"

        If IO.File.Exists(path) Then

            dgvGroupCommand.Rows.Clear()
            Dim sr As New IO.StreamReader(path)

            Try
                groupcolumnName = sr.ReadLine()
                Dim newrow As Integer

                Do While groupcolumnName <> ""

                    newrow = dgvGroupCommand.Rows.Add()

                    With dgvGroupCommand.Rows(newrow)
                        .Cells(0).Value = groupcolumnName.Substring(0, groupcolumnName.IndexOf(","))
                        groupcolumnName = groupcolumnName.Substring(groupcolumnName.IndexOf(",") + 1)
                        .Cells(1).Value = groupcolumnName.Substring(0, groupcolumnName.IndexOf(","))
                        groupcolumnName = groupcolumnName.Substring(groupcolumnName.IndexOf(",") + 1)
                        .Cells(2).Value = groupcolumnName.Substring(0, groupcolumnName.IndexOf(","))
                        .Cells(3).Value = groupcolumnName.Substring(groupcolumnName.IndexOf(",") + 1)

                        dgvGroupCommand.Rows(newrow).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End With

                    groupcolumnName = sr.ReadLine()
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
    ''' Returns False when the name part contains any character that is invalid in file names or the
    ''' folder part contains any character that is invalid in paths, and True otherwise.
    ''' </summary>
    Public Shared Function FilenameIsOK(ByVal fileNameAndPath As String) As Boolean
        Dim filename As String = IO.Path.GetFileName(fileNameAndPath)
        Dim dirName As String = IO.Path.GetDirectoryName(fileNameAndPath)
        ' Check for invalid filename characters
        For Each badChar As Char In IO.Path.GetInvalidFileNameChars
            If filename.Contains(badChar) Then
                Return False
            End If
        Next
        ' Check for invalid path characters
        For Each badChar As Char In IO.Path.GetInvalidPathChars
            If dirName.Contains(badChar) Then
                Return False
            End If
        Next
        Return True
    End Function

    Private Sub tmrErrorProvider_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        ' The timer is stopped while the controls are updated and started again afterwards, so
        ' ticks do not overlap.
        tmrErrorProvider.Stop()
        ' An index of -1 means no device is selected, so every top-level control is disabled;
        ' child controls follow their parent's Enabled state.
        If SelectedDeviceIndex = -1 Then
            For Each o As Control In Me.Controls
                o.Enabled = False
            Next
        Else
            For Each o As Control In Me.Controls
                o.Enabled = True
            Next
        End If

        tmrErrorProvider.Start()
    End Sub
End Class
