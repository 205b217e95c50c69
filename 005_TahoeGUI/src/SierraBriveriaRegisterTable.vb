' Shows a device's registers in three ways: named registers grouped on twelve page tabs, a 16 by
' 16 word map for each page, and an ordered table of group commands that can be saved to and
' loaded from .cmd files. Every read and write goes through shared helpers (ReadRegister,
' WriteRegister, their list forms, UpdateRegisterValue and GetRegisterValue) for the selected
' group and device. A write first stores the value with UpdateRegisterValue, then sends it, then
' reads it back on success. Afterwards it raises the main form's "Sierra" property change, which
' brings this form back through RefreshForm. SelectedRegister, the current tab index and the three
' control arrays built at load time are shared by most handlers, so Load must create the lists and
' grids before any page or register is selected.
Imports System.ComponentModel

Public Class SierraBriveriaRegisterTable

    ''' <summary>
    ''' Declared WithEvents so the Handles clause below subscribes to the main form's
    ''' PropertyChanged; this form hears its own "Sierra" notifications too, so each write here ends
    ''' in a refresh here.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    Private Sub RegisterUpdate_Event(sender As Object, e As PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Other property names are ignored, so only changes announced under "Sierra" repaint this
        ' form.
        If e.PropertyName = "Sierra" Then RefreshForm()
    End Sub

    ''' <summary>
    ''' A user close is turned into a hide, so the form instance and its state (group table,
    ''' selected register, grids) survive until it is shown again.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        If e.CloseReason <> CloseReason.WindowsShutDown _
            AndAlso e.CloseReason <> CloseReason.ApplicationExitCall _
            AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            ' Cancelling only for user-driven reasons lets Windows shutdown, Application.Exit and
            ' owner closing still close the form.
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)

        ' Hide runs for every close reason, including the ones that are not cancelled.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' The map is only refreshed while visible, so this catches up on changes made while the form
    ''' was hidden.
    ''' </summary>
    Private Sub SierraRegisterTable_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then RefreshForm()
    End Sub

    ''' <summary>
    ''' The selected register is refreshed before the map; both read from the same GetRegisterValue
    ''' data.
    ''' </summary>
    Private Sub RefreshForm()
        RefreshSelectedRegister()
        RefreshRegisterMap()
    End Sub

    ''' <summary>
    ''' The order matters: the page list boxes and the register map grids must exist before the tab
    ''' and list selections below fire their change handlers.
    ''' </summary>
    Private Sub RegisterMap_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' A two-pixel gap keeps the error icons from touching the write buttons.
        errWriteButton.SetIconPadding(btnGroupWrite, 2)
        errWriteButton.SetIconPadding(btnWriteRegister, 2)

        AddRegisterToListBox()
        ' Styles the header of the group table's first four columns (name, page, address, value);
        ' the loop needs at least four columns in dgvGroupCommand.
        For i As Integer = 0 To 3
            dgvGroupCommand.Columns(i).HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Bold)
            dgvGroupCommand.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        ' Fills the saved command list from the .cmd files already on disk.
        AddGroupCommands()

        AddRegisterMap()
        ' Runs only if the form is already visible here; otherwise VisibleChanged does the
        ' refresh.
        RefreshRegisterMap()

        tbcRegister.SelectedIndex = 0
        ' Selecting the first entry raises SelectedIndexChanged, which sets SelectedRegister; page
        ' 0 must therefore hold at least one register, or this throws.
        lbxRegisterPage(0).SelectedIndex = 0

        ' Starts the polling that enables or disables the controls depending on whether a device
        ' is selected.
        tmrErrorProvider.Start()
    End Sub

    Private Sub RefreshSelectedRegister()
        ' The register picked last, which Write writes, even where the list of the page turned to
        ' shows another; none is picked until Load selects the first.
        If SelectedRegister IsNot Nothing Then
            ' Reloads the value from the cache so the spin box matches the device after a write or
            ' a read-back.
            SetValue(nudRegisterValue, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister))
            btnWriteRegister.Text = "Write"
        End If
    End Sub

    ''' <summary>
    ''' Only the page on the current tab is compared. A cell whose hex text differs from what the
    ''' grid showed is turned yellow-green, and an unchanged cell is reset to white, so the colours
    ''' mark what changed since the last refresh.
    ''' </summary>
    Private Sub RefreshRegisterMap()
        If Me.Visible = True Then
            Dim page As Integer = tbcRegister.SelectedIndex
            ' j is the grid column (1 to 16, after the address column) and i the row; word index =
            ' i*16 + j - 1, so row 2, column 5 is word 36 (&H24).
            For j As Integer = 1 To 16
                For i As Integer = 0 To 15
                    Dim index As Integer = i * 16 + j - 1
                    ' The page argument is the tab index 0 to 11, not the hex page number; the
                    ' value is padded to four hex digits, e.g. 31 becomes "001F".
                    Dim value As String = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, page, index)).PadLeft(4, "0")
                    If dgvRegisterMap(page)(j, i).Value <> value Then
                        dgvRegisterMap(page)(j, i).Value = value
                        dgvRegisterMap(page)(j, i).Style.BackColor = Color.YellowGreen
                    Else
                        dgvRegisterMap(page)(j, i).Style.BackColor = Color.White
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Index i in this array and in the next two arrays is the same page position in pagearray and
    ''' PageToIndex.
    ''' </summary>
    Dim tabRegisterPage(11) As TabPage
    Dim lbxRegisterPage(11) As ListBox

    Private Sub AddRegisterToListBox()
        Dim pagenum As Integer
        ' The decimal page numbers equal the hex pages &H20, &H21, &H22, &H30 and so on; the order
        ' sets the tab order, and it must match PageToIndex and the names below.
        Dim pagearray() As Integer = {32, 33, 34, 48, 49, 50, 64, 80, 96, 97, 98, 112}
        Dim pagename() As String = {"20 L0CF", "21  L1CF", "22  GLCF", _
                                    "30 L0CT", "31 L1CT", "32 GLCT", _
                                    "40 GLTr", " 50 OTP1", "60 L0ST", _
                                    "61  L1ST", "62 GLST", "70 PWM"}
        Try
            ' Create register tab pages and listboxes
            For i As Integer = 0 To pagearray.Length - 1
                Dim tabPage As New TabPage
                tabPage.Text = pagename(i)
                ' Tag holds the page position; the list box keeps the same value so a handler can
                ' find its page from the sender.
                tabPage.Tag = i

                Dim lbxRegister As New ListBox
                lbxRegister.Size = New Size(216, 237)
                ' Sorted lists the names alphabetically, whatever order the register tables use.
                lbxRegister.Sorted = True
                lbxRegister.Tag = i

                tabPage.Controls.Add(lbxRegister)
                tbcRegister.Controls.Add(tabPage)

                tabRegisterPage(i) = tabPage
                lbxRegisterPage(i) = lbxRegister

                ' All twelve lists share one handler, so whichever list was changed or last
                ' focused decides SelectedRegister.
                AddHandler lbxRegisterPage(i).SelectedIndexChanged, AddressOf lbxRegisterPage_SelectedIndexChanged
                ' Bringing focus back to a page list makes that page's highlighted register the
                ' selected one again without a new click.
                AddHandler lbxRegisterPage(i).GotFocus, AddressOf lbxRegisterPage_SelectedIndexChanged
                AddHandler lbxRegisterPage(i).DoubleClick, AddressOf lbxRegisterPage_DoubleClick

            Next

            ' Add standard registers to the listboxes
            For i As Integer = 0 To SierraRegisterArray.Length / 15 - 1
                Dim registername As String = SierraRegisterArray(i, 0)
                Dim regpage As Integer = SierraRegisterArray(i, 1)
                ' A page that is not in pagearray gives -1, and indexing the list array with it
                ' throws; the Try below catches that and shows the message.
                pagenum = Array.IndexOf(pagearray, regpage)
                If (regpage = &H20 Or regpage = &H21) Then
                    ' Only add the pre GDI calibration registers
                    lbxRegisterPage(pagenum).Items.Add(registername)
                End If
            Next

            ' Add Briveria registers to the listboxes
            If (Board.Customer = "BRIVERIA" Or Board.UserLevel = "MOUNTAIN") Then
                For i As Integer = 0 To SierraBriveriaRegisters.Length / 15 - 1
                    Dim registername As String = SierraBriveriaRegisters(i, 0)
                    Dim regpage As Integer = SierraBriveriaRegisters(i, 1)
                    pagenum = Array.IndexOf(pagearray, regpage)
                    lbxRegisterPage(pagenum).Items.Add(registername)
                Next
            End If


        Catch myException As Exception
            ' Any failure, such as an unknown page, stops filling the lists and is shown in full,
            ' but Load carries on.
            MsgBox(myException.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' All twelve grids sit at the same spot in tabRegisterMap; BringToFront in the tab handler
    ''' decides which one is seen.
    ''' </summary>
    Dim dgvRegisterMap(11) As DataGridView

    Private Sub AddRegisterMap()

        For pagenum As Integer = 0 To 11
            Dim tempdgv As New DataGridView
            ' Each grid is 16 rows by 17 columns: an address column plus one column per low hex
            ' digit.
            tempdgv.Size = New Size(718, 346)
            tempdgv.Location = New Point(3, 3)
            tempdgv.RowHeadersVisible = False
            tempdgv.AllowUserToAddRows = False
            tempdgv.AllowUserToDeleteRows = False
            tempdgv.AllowUserToOrderColumns = False
            tempdgv.AllowUserToResizeColumns = False
            tempdgv.AllowUserToResizeRows = False
            tabRegisterMap.Controls.Add(tempdgv)
            dgvRegisterMap(pagenum) = tempdgv

            AddHandler dgvRegisterMap(pagenum).CellClick, AddressOf dgvRegisterMap_CellClick

            ' Create Columns for RegisterMap
            Dim temp As DataGridViewTextBoxColumn
            'add first column for the row addresses
            temp = New DataGridViewTextBoxColumn
            ' Xscale and Yscale scale the fixed pixel sizes to the display.
            temp.Width = 42 * Xscale
            temp.SortMode = DataGridViewColumnSortMode.NotSortable
            temp.Name = "Base16"
            dgvRegisterMap(pagenum).Columns.Add(temp)
            ' The header text is set after the column is added to the grid.
            temp.HeaderText = ""
            For i As Integer = 0 To 15
                temp = New DataGridViewTextBoxColumn
                temp.SortMode = DataGridViewColumnSortMode.NotSortable
                temp.Width = 42 * Xscale
                temp.Name = "A" + i.ToString
                dgvRegisterMap(pagenum).Columns.Add(temp)
                ' Column headers read 0 to F, the low digit of the word address.
                temp.HeaderText = Hex(i)
                temp.HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Bold)
            Next

            ' Create Rows for RegisterMap
            For i As Integer = 0 To 15
                Dim temp1 As Integer = i * 16
                ' Row labels are the base address of the row, e.g. row 5 shows "0050"; they go
                ' into the "Base16" column.
                dgvRegisterMap(pagenum).Rows.Add(Hex(temp1).PadLeft(4, "0"))
                dgvRegisterMap(pagenum).Rows(i).Height = 20 * Yscale
            Next

            dgvRegisterMap(pagenum).Columns(0).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
            dgvRegisterMap(pagenum).Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            For row As Integer = 0 To 15
                dgvRegisterMap(pagenum).Rows(row).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                For col As Integer = 1 To 16
                    ' Starting at "0000" means the first RefreshRegisterMap highlights every word
                    ' that is not zero.
                    dgvRegisterMap(pagenum)(col, row).Value = "0000"
                Next
            Next

        Next
    End Sub

    ''' <summary>
    ''' Switching tabs shows that page's grid and fills it from PageBuffer with every cell white, so
    ''' no changes are highlighted right after a page switch.
    ''' </summary>
    Private Sub tbcRegister_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tbcRegister.SelectedIndexChanged
        Dim Page As Integer = tbcRegister.SelectedIndex
        Dim Index As Integer = 0
        ' Mono raises this while the tabs are added, before the grids exist.
        If dgvRegisterMap(Page) Is Nothing Then Exit Sub
        ' Brings the grid for the new page on top of the other eleven stacked grids.
        dgvRegisterMap(tbcRegister.SelectedIndex).BringToFront()

        ' Initialize Register Map
        For col As Integer = 1 To 16
            For row As Integer = 0 To 15
                ' The same row*16 + col - 1 word index as RefreshRegisterMap, so both fill the
                ' same cells.
                Index = row * 16 + col - 1
                dgvRegisterMap(Page)(col, row).Value = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(Page, Index)
                dgvRegisterMap(Page)(col, row).Style.BackColor = Color.White
            Next
        Next

    End Sub

    ''' <summary>
    ''' Copies a clicked cell's word address and displayed value into the word read/write fields.
    ''' </summary>
    Private Sub dgvRegisterMap_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim Page As Integer = tbcRegister.SelectedIndex
        Dim row As Integer = e.RowIndex
        Dim col As Integer = e.ColumnIndex
        ' Row -1 is the column header and column 0 is the address label, so neither gives a word.
        If (row <> -1) And (col <> 0) Then
            ' Row 3, column 11 gives 3*16 + 10 = 58, shown as "003A".
            txtWordAddress.Text = Hex(row * 16 + col - 1).PadLeft(4, "0")
            txtWordData.Text = dgvRegisterMap(Page)(col, row).Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' Makes the picked name the selected register and fills the address label, value, description
    ''' and decoded text for it.
    ''' </summary>
    Private Sub lbxRegisterPage_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)

        Dim lbxRegister As ListBox = DirectCast(sender, ListBox)
        Dim regIndex As Integer = lbxRegister.Tag

        ' Update the selected register and the GUI
        If lbxRegister.SelectedItem <> "" Then
            Dim regname As String = lbxRegister.SelectedItem.ToString
            ' Every listed name must be a key in SierraRegisterDictionary, or this lookup throws.
            Dim reg As RegisterClass = SierraRegisterDictionary(regname)
            SelectedRegister = reg

            ' Update lblRegisterAddress.Text
            lblRegisterAddress.Text = "x" & Hex(reg.Address).PadLeft(2, "0") & " [" & (reg.Start + reg.Length - 1).ToString & ":" & reg.Start.ToString & "]"
            ' A field of n bits holds 0 to 2^n - 1, e.g. 3 bits allow up to 7; the maximum is set
            ' before the value so a wider register's value fits.
            nudRegisterValue.Maximum = 2 ^ reg.Length - 1

            ' Update nudRegisterValue value
            SetValue(nudRegisterValue, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))

            ' Update the description textbox
            txtDescription.Text = reg.Description

            ' Update lblRegisterDecode.text
            lblRegisterDecoded.Text = RegisterDecoder(reg, nudRegisterValue.Value)
        End If

    End Sub

    ''' <summary>
    ''' Appends the register picked on the current tab to the group table with its current cached
    ''' value.
    ''' </summary>
    Private Sub lbxRegisterPage_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim lbxRegister As ListBox = DirectCast(sender, ListBox)
        Dim i As Integer = dgvGroupCommand.Rows.Add

        With dgvGroupCommand.Rows(i)
            Dim tabIndex As Integer = tbcRegister.SelectedIndex
            ' The name comes from the current tab's list rather than the sender; normally these
            ' are the same list, because a list can only be double-clicked on its own tab.
            Dim regname As String = lbxRegisterPage(tabIndex).SelectedItem.ToString
            Dim reg As RegisterClass = SierraRegisterDictionary(regname)
            .Cells(0).Value = reg.Register
            ' Page and address are stored as two hex digits, the same form the saved .cmd files
            ' use.
            .Cells(1).Value = Hex(reg.Page).PadLeft(2, "0")
            .Cells(2).Value = Hex(reg.Address).PadLeft(2, "0")
            ' The value is unpadded hex.
            .Cells(3).Value = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
        End With
        dgvGroupCommand.Rows(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' Renumbers the row headers so the new row gets its position number.
        AddRowNumbers()

    End Sub

    ''' <summary>
    ''' Marks the search box as still showing its placeholder; only the first click clears it.
    ''' </summary>
    Dim firstmouseclick As Boolean = True

    Private Sub txtKeyWord_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtKeyWord.MouseClick
        If firstmouseclick = True Then
            txtKeyWord.ForeColor = Color.Black
            ' Clearing the placeholder runs TextChanged with an empty keyword, which lists every
            ' Briveria register.
            txtKeyWord.Text = ""
        End If
        firstmouseclick = False
    End Sub

    Private Sub txtKeyWord_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKeyWord.TextChanged
        ' The results are rebuilt from nothing on every keystroke.
        lbxSearchResult.Items.Clear()
        If (Board.Customer = "BRIVERIA" Or Board.UserLevel = "MOUNTAIN") Then
            ' GetUpperBound(0) is the last row index of the two-dimensional table, so every
            ' register row is checked.
            For i As Integer = 0 To SierraBriveriaRegisters.GetUpperBound(0)
                Dim searchKey As String
                searchKey = SierraBriveriaRegisters(i, 0)
                ' The keyword is lowercased but the names are not, so only lowercase text in a
                ' name can match. An empty keyword matches every Briveria register.
                If searchKey.Contains(txtKeyWord.Text.ToLower) Then
                    lbxSearchResult.Items.Add(searchKey)
                End If
            Next
        End If



    End Sub

    ''' <summary>
    ''' Jumps to the page tab of the clicked result and selects the same name there, which makes it
    ''' the selected register through that list's handler.
    ''' </summary>
    Private Sub lbxSearchResult_Click(sender As Object, e As EventArgs) Handles lbxSearchResult.Click
        If lbxSearchResult.SelectedItem Is Nothing Then Exit Sub
        ' Look up register in dictionary
        If SierraRegisterDictionary.ContainsKey(lbxSearchResult.SelectedItem.ToString) Then
            Dim reg As RegisterClass = SierraRegisterDictionary(lbxSearchResult.SelectedItem.ToString)
            Dim index As Integer = PageToIndex(reg.Page)
            ' Changing the tab also reloads that page's grid through
            ' tbcRegister_SelectedIndexChanged.
            tbcRegister.SelectedIndex = index
            lbxRegisterPage(index).SelectedItem = lbxSearchResult.SelectedItem
            ' Scrolls the page list so the selected name is the top visible line.
            lbxRegisterPage(index).TopIndex = lbxRegisterPage(index).SelectedIndex

        End If
    End Sub
    ''' <summary>
    ''' The same jump as a click on a search result, but it asks for a selection first; it does not
    ''' check the dictionary before the lookup.
    ''' </summary>
    Private Sub btnGoToRegister_Click(ByVal sender As Object, ByVal e As EventArgs)
        If lbxSearchResult.SelectedItems.Count > 0 Then
            Dim reg As RegisterClass = SierraRegisterDictionary(lbxSearchResult.SelectedItem.ToString)
            Dim index As Integer = PageToIndex(reg.Page)
            tbcRegister.SelectedIndex = index
            lbxRegisterPage(index).SelectedItem = lbxSearchResult.SelectedItem
            lbxRegisterPage(index).TopIndex = lbxRegisterPage(index).SelectedIndex
        Else
            MsgBox("Please select a register first.")
        End If
    End Sub

    ''' <summary>
    ''' Appends the double-clicked result to the group table; the empty row is added first and only
    ''' filled if the name is in the dictionary.
    ''' </summary>
    Private Sub lbxSearchResult_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lbxSearchResult.DoubleClick
        If lbxSearchResult.SelectedItem Is Nothing Then Exit Sub
        ' Add a new table row
        Dim i As Integer = dgvGroupCommand.Rows.Add

        With dgvGroupCommand.Rows(i)
            If SierraRegisterDictionary.ContainsKey(lbxSearchResult.SelectedItem.ToString) Then
                Dim reg As RegisterClass = SierraRegisterDictionary(lbxSearchResult.SelectedItem.ToString)
                .Cells(0).Value = reg.Register
                .Cells(1).Value = Hex(reg.Page).PadLeft(2, "0")
                .Cells(2).Value = Hex(reg.Address).PadLeft(2, "0")
                .Cells(3).Value = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
                dgvGroupCommand.Rows(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                AddRowNumbers()

            End If
        End With

    End Sub

    ''' <summary>
    ''' Maps a hex page number to its tab position, e.g. &amp;H31 gives 4; a page that is not in the
    ''' list gives -1.
    ''' </summary>
    Private Function PageToIndex(ByVal page As Byte) As Integer
        Dim pagearray() As Byte = {&H20, &H21, &H22, &H30, &H31, &H32, &H40, &H50, &H60, &H61, &H62, &H70}
        Return Array.IndexOf(pagearray, page)
    End Function

    ''' <summary>
    ''' Set only by the page lists' selection handler; read and write use it for the single-register
    ''' controls.
    ''' </summary>
    Private SelectedRegister As RegisterClass

    Private Sub nudRegisterValue_ValueChanged(sender As Object, e As EventArgs) Handles nudRegisterValue.ValueChanged
        lblRegisterDecoded.Text = RegisterDecoder(SelectedRegister, nudRegisterValue.Value)
        ' "Write*" marks a value that has been edited but not yet written; a refresh or a write
        ' puts back "Write".
        btnWriteRegister.Text = "Write*"
    End Sub

    Private Sub btnReadRegister_Click(sender As Object, e As EventArgs) Handles btnReadRegister.Click
        ' The message does not stop the handler; the read below still runs.
        If SelectedRegister Is Nothing Then MsgBox("Please select a register first.")
        ' An orange status strip works as a busy flag, so a second click during a read does
        ' nothing until the strip turns white again.
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            Try
                ' Result codes: I2CResult.ACK means success, -1 means no USB connection, and
                ' anything else is a bus error.
                Dim result As Integer = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
                If result = I2CResult.ACK Then
                    ' Read passed
                    SetValue(nudRegisterValue, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister))
                    lblRegisterDecoded.Text = RegisterDecoder(SelectedRegister, nudRegisterValue.Value)
                    ' Repaints the map so any word changed by the read is highlighted.
                    RefreshRegisterMap()
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf result = -1 Then
                    tssMessage.Text = "Check USB cable connections."
                    tssMessage.ForeColor = Color.Red
                Else
                    tssMessage.Text = "There was an interruption on the I2C bus during communication. " + _
                                "Please make sure that the I2C communication has no interruption, " + _
                                "then click the Refresh button to update the GUI."
                    tssMessage.ForeColor = Color.Red
                End If
            Catch ex As Exception
                tssMessage.Text = ex.Message
                tssMessage.ForeColor = Color.Red
            End Try

            ' Clears the busy flag whether the read succeeded, failed or threw, and also clears
            ' the write error icons.
            tssMessage.BackColor = Color.White
            errWriteButton.SetError(btnWriteRegister, "")
            errWriteButton.SetError(btnWordWrite, "")
        End If
    End Sub

    Private Sub btnWriteRegister_Click(sender As Object, e As EventArgs) Handles btnWriteRegister.Click

        If SelectedRegister Is Nothing Then MsgBox("Please select a register first.")

        ' The edited value goes into the cache first, because WriteRegister sends the register's
        ' cached value.
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister, nudRegisterValue.Value)
        Dim result As Integer = WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
        If result = I2CResult.ACK Then
            ' Reading back only after an acknowledged write leaves the cache holding what the
            ' device actually stores.
            result = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
        End If

        If result = I2CResult.ACK Then
            errWriteButton.SetError(btnWriteRegister, "")
        ElseIf result = -1 Then
            errWriteButton.SetError(btnWriteRegister, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWriteRegister, "There was an interruption on the I2C bus during communication. " + _
                                "Please make sure that the I2C communication has no interruption, " + _
                                "then click the Refresh button to update the GUI.")
        End If

        btnWriteRegister.Text = "Write"
        ' Raises the shared change notification; this form's own handler then refreshes the value
        ' and the map, turning changed words yellow-green.
        frmMain.NotifyPropertyChanged("Sierra")

    End Sub

    ''' <summary>
    ''' Writes every row of the group table in one batch, in table order, which the move buttons
    ''' control.
    ''' </summary>
    Private Sub btnGroupWrite_Click(sender As Object, e As EventArgs) Handles btnGroupWrite.Click
        Dim regValue As Integer
        Dim regList As New List(Of RegisterClass)

        Dim reg As RegisterClass
        For i As Integer = 0 To dgvGroupCommand.RowCount - 1
            reg = SierraRegisterDictionary(dgvGroupCommand.Rows(i).Cells(0).Value)
            ' The Value column holds hex without a prefix; adding "&H" makes the conversion read
            ' it as hex, e.g. "1F" becomes 31.
            regValue = "&H" & dgvGroupCommand.Rows(i).Cells(3).Value
            ' Each row's value is put into the cache first; WriteRegisterList then sends the
            ' cached values of the listed registers.
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, regValue)
            regList.Add(reg)
        Next

        Dim result As Integer = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, regList)
        If result = I2CResult.ACK Then
            errWriteButton.SetError(btnGroupWrite, "")
        ElseIf result = -1 Then
            errWriteButton.SetError(btnGroupWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnGroupWrite, "There was an interruption on the I2C bus during communication. " + _
                                "Please make sure that the I2C communication has no interruption, " + _
                                "then click the Refresh button to update the GUI.")
        End If
        frmMain.NotifyPropertyChanged("Sierra")

    End Sub

    ''' <summary>
    ''' Reads every register in the group table in one batch and, on success, replaces the Value
    ''' column with the values just read.
    ''' </summary>
    Private Sub btnGroupRead_Click(sender As Object, e As EventArgs) Handles btnGroupRead.Click
        Dim regList As New List(Of RegisterClass)

        ' Create the register list
        Dim reg As RegisterClass
        For i As Integer = 0 To dgvGroupCommand.RowCount - 1
            reg = SierraRegisterDictionary(dgvGroupCommand.Rows(i).Cells(0).Value)
            regList.Add(reg)
        Next

        Dim result As Integer = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, regList)
        If result = I2CResult.ACK Then
            Dim value As Integer
            For i As Integer = 0 To dgvGroupCommand.RowCount - 1
                reg = SierraRegisterDictionary(dgvGroupCommand.Rows(i).Cells(0).Value)
                value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                ' Values are written back as unpadded hex, the same form the double-click rows
                ' use.
                dgvGroupCommand.Rows(i).Cells(3).Value = Hex(value)
            Next

            ' Read passed
            tssMessage.Text = "Ready"
            tssMessage.ForeColor = Color.Black
        ElseIf result = -1 Then
            tssMessage.Text = "Check USB cable connections."
            tssMessage.ForeColor = Color.Red
        Else
            tssMessage.Text = "There was an interruption on the I2C bus during communication. " + _
                                "Please make sure that the I2C communication has no interruption, " + _
                                "then click the Refresh button to update the GUI."
            tssMessage.ForeColor = Color.Red
        End If

    End Sub

    ''' <summary>
    ''' Reads one word at the typed hex address on the current tab's page and updates its cell in
    ''' the map.
    ''' </summary>
    Private Sub btnWordRead_Click(sender As Object, e As EventArgs) Handles btnWordRead.Click
        Dim result As Integer
        Dim page As Integer = tbcRegister.SelectedIndex
        Dim addr As Integer
        Try
            ' The address is typed as hex without a prefix; text that does not parse is reported
            ' and nothing is read.
            addr = CInt("&H" + txtWordAddress.Text)
        Catch ex As Exception
            tssMessage.Text = ex.Message
            tssMessage.ForeColor = Color.Red
            Exit Sub
        End Try
        ' Row and column follow from word = row*16 + col - 1, e.g. &H3A = 58 gives row 3, column
        ' 11.
        Dim row As Integer = addr \ 16
        Dim col As Integer = addr Mod 16 + 1

        ' This word read does not use SelectedRegister; the message does not stop the handler.
        If SelectedRegister Is Nothing Then MsgBox("Please select a register first.")
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            Try
                ' Here page is the tab position 0 to 11, the same value RefreshRegisterMap passes.
                result = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, page, addr)
                If result = I2CResult.ACK Then
                    ' Read passed
                    txtWordData.Text = Int2Hex((GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, page, addr))).PadLeft(4, "0")
                    If dgvRegisterMap(page)(col, row).Value <> txtWordData.Text Then
                        dgvRegisterMap(page)(col, row).Value = txtWordData.Text
                        dgvRegisterMap(page)(col, row).Style.BackColor = Color.YellowGreen
                    Else
                        dgvRegisterMap(page)(col, row).Style.BackColor = Color.White
                    End If
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf result = -1 Then
                    tssMessage.Text = "Check USB cable connections."
                    tssMessage.ForeColor = Color.Red
                Else
                    tssMessage.Text = "There was an interruption on the I2C bus during communication. " + _
                                "Please make sure that the I2C communication has no interruption, " + _
                                "then click the Refresh button to update the GUI."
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
    ''' Writes one word at the typed hex address on the current tab's page, then reads it back.
    ''' </summary>
    Private Sub btnWordWrite_Click(sender As Object, e As EventArgs) Handles btnWordWrite.Click
        Dim result As Integer
        Dim addr As Integer
        Dim value As Integer
        Try
            addr = CInt("&H" + txtWordAddress.Text)
            ' Both fields are parsed before anything changes, so bad text in either one leaves the
            ' cache and the device untouched.
            value = CInt("&H" + txtWordData.Text)
        Catch ex As Exception
            errWriteButton.SetError(btnWordWrite, ex.Message)
            Exit Sub
        End Try
        Dim page As Integer = tbcRegister.SelectedIndex
        Dim row As Integer = addr \ 16
        Dim col As Integer = addr Mod 16 + 1

        ' Normalises the fields to the map's form, e.g. "3a" becomes "003A".
        txtWordData.Text = txtWordData.Text.ToUpper.PadLeft(4, "0")
        txtWordAddress.Text = txtWordAddress.Text.ToUpper.PadLeft(4, "0")

        ' Writes into the cache first because WriteRegister sends the cached word; the map cell is
        ' updated later by the "Sierra" refresh.
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, page, addr, value)
        result = WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, page, addr)
        If result = I2CResult.ACK Then
            result = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, page, addr)
        End If

        If result = I2CResult.ACK Then
            errWriteButton.SetError(btnWordWrite, "")
        ElseIf result = -1 Then
            errWriteButton.SetError(btnWordWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWordWrite, "There was an interruption on the I2C bus during communication. " + _
                                "Please make sure that the I2C communication has no interruption, " + _
                                "then click the Refresh button to update the GUI.")
        End If
        ' The notification runs before the button text is reset, so the refresh handler can run in
        ' between.
        frmMain.NotifyPropertyChanged("Sierra")

        btnWriteRegister.Text = "Write"

    End Sub

    ''' <summary>
    ''' Rejects an empty or out-of-range value in the group table's Value column, keeping the cell
    ''' in edit mode by setting e.Cancel.
    ''' </summary>
    Private Sub dgvGroupCommand_CellValidating(ByVal sender As Object, _
ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs)

        ' Validate the Value entries in the new row before adding it. 
        Dim headerText As String = dgvGroupCommand.Columns(e.ColumnIndex).HeaderText
        Dim row As Integer = dgvGroupCommand.CurrentCell.RowIndex
        Dim col As Integer = dgvGroupCommand.CurrentCell.ColumnIndex

        ' The allowed range comes from the row's register, which is found by the name in column 0.
        Dim reg As RegisterClass = SierraRegisterDictionary(dgvGroupCommand.Rows(row).Cells(0).Value)

        ' An n-bit field allows values 0 to 2^n - 1, e.g. a 4-bit register allows 0 to 15.
        Dim max As Integer = 2 ^ reg.Length - 1

        ' Check Value columns
        If (headerText.Equals("Value")) Then

            If String.IsNullOrEmpty(e.FormattedValue.ToString()) Then
                dgvGroupCommand.Rows(e.RowIndex).ErrorText = "Value must not be empty"
                e.Cancel = True
            ElseIf (CInt(e.FormattedValue) > max) Or (CInt(e.FormattedValue) < 0) Then

                dgvGroupCommand.Rows(e.RowIndex).ErrorText = "Value must be >= 0  and < " & max.ToString
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Clears the error text the validator left on the row, including after an edit cancelled with
    ''' ESC.
    ''' </summary>
    Private Sub dgvGroupCommand_CellEndEdit(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        ' Clear the row error in case the user presses ESC.    
        dgvGroupCommand.Rows(e.RowIndex).ErrorText = String.Empty

    End Sub

    ''' <summary>
    ''' Numbers the row headers from 1 in display order; it is called after every add, load, move or
    ''' delete so the numbers follow the order.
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
        ' The first row cannot move up, and MoveRow relies on this check for the lower bound.
        If dgvGroupCommand.CurrentCell IsNot Nothing AndAlso dgvGroupCommand.CurrentCell.RowIndex <> 0 Then
            MoveRow(-1)
            AddRowNumbers()
        End If
    End Sub

    Private Sub btnGroupCmdMoveDown_Click(sender As Object, e As EventArgs) Handles btnGroupCmdMoveDown.Click
        ' The last row cannot move down, which keeps RowIndex + 1 inside the table.
        If dgvGroupCommand.CurrentCell IsNot Nothing AndAlso dgvGroupCommand.CurrentCell.RowIndex <> dgvGroupCommand.RowCount - 1 Then
            MoveRow(1)
            AddRowNumbers()
        End If
    End Sub

    ''' <summary>
    ''' i is -1 to move the current row up or +1 to move it down.
    ''' </summary>
    Private Sub MoveRow(ByVal i As Integer)
        Try
            If dgvGroupCommand.SelectedCells.Count > 0 Then
                Dim RowIndex As Integer = dgvGroupCommand.CurrentCell.RowIndex
                Dim ColumnIndex As Integer = dgvGroupCommand.CurrentCell.ColumnIndex

                Dim row As DataGridViewRow = dgvGroupCommand.CurrentRow()

                ' The same row object is removed and inserted again, so its cell values and style
                ' travel with it.
                dgvGroupCommand.Rows.Remove(row)
                dgvGroupCommand.Rows.Insert(RowIndex + i, row)
                ' Moves the current cell to the moved row in the same column, so the next click
                ' moves the same row again.
                dgvGroupCommand.CurrentCell = dgvGroupCommand(ColumnIndex, RowIndex + i)
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnGroupDeleteSingleCommand_Click(sender As Object, e As EventArgs) Handles btnGroupDeleteSingleCommand.Click
        ' A whole row must be selected through its header; a selected cell alone does not count.
        If dgvGroupCommand.SelectedRows.Count > 0 Then
            dgvGroupCommand.Rows.Remove(dgvGroupCommand.SelectedRows(0))
            AddRowNumbers()
        Else
            MessageBox.Show("Select a row number first.")
        End If
    End Sub

    Private Sub btnGroupDeleteAllCommands_Click(sender As Object, e As EventArgs) Handles btnGroupDeleteAllCommands.Click
        If dgvGroupCommand.Rows.Count > 0 Then
            If MessageBox.Show("Do you want to delete all items?", "Confirm", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' No renumbering is needed because no rows are left.
                dgvGroupCommand.Rows.Clear()
            End If
        End If
    End Sub

    Private Sub btnGroupSave_Click(sender As Object, e As EventArgs) Handles btnGroupSave.Click

        Dim sfd As New SaveFileDialog

        If dgvGroupCommand.Rows.Count = 0 Then
            MsgBox("There are no group register to save.")
            Exit Sub
        End If

        ' Saved commands live in a "Group Commands" folder under the application folder, created
        ' on first save.
        Dim CmdDir As String = Application.StartupPath + "\Group Commands"

        If Not IO.Directory.Exists(CmdDir) Then
            IO.Directory.CreateDirectory(CmdDir)
        End If

        sfd.InitialDirectory = CmdDir

        sfd.DefaultExt = "cmd"
        sfd.Filter = "group register files (*.cmd)|*.cmd|All files (*.*)|*.*"
        sfd.FilterIndex = 1
        sfd.OverwritePrompt = True
        sfd.Title = "Save File"

        If sfd.ShowDialog() = DialogResult.OK Then
            Dim sw As New System.IO.StreamWriter(sfd.FileName)
            Dim s As String
            For i As Integer = 0 To dgvGroupCommand.RowCount - 1
                s = ""
                For j As Integer = 0 To 3
                    ' Writes each row as its four cell values joined by commas, e.g.
                    ' "NAME,20,05,1F"; a cell with no value throws here.
                    s &= dgvGroupCommand.Rows(i).Cells(j).Value.ToString + ","
                Next
                ' Removes the trailing comma added after the fourth value.
                s = s.Substring(0, s.LastIndexOf(","))
                sw.WriteLine(s)
            Next
            sw.Close()

            Dim filename As String
            filename = IO.Path.GetFileName(sfd.FileName)
            ' The name is listed without its .cmd extension, so "a.b.cmd" is listed as "a.b".
            ' Overwriting an existing file adds a second entry.
            If IO.Path.GetExtension(filename) = ".cmd" Then
                lbxGroupCommand.Items.Add(IO.Path.GetFileNameWithoutExtension(filename))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Replaces the group table with the rows of a chosen .cmd file; the table is cleared even if
    ''' the file later fails to parse.
    ''' </summary>
    Private Sub btnGroupLoad_Click(sender As Object, e As EventArgs) Handles btnGroupLoad.Click

        Dim ofd As New OpenFileDialog
        Dim CmdDir As String = Application.StartupPath + "\Group Commands"

        If IO.Directory.Exists(CmdDir) Then
            ofd.InitialDirectory = CmdDir
        Else
            ofd.InitialDirectory = Application.StartupPath
        End If

        ofd.DefaultExt = "cmd"
        ofd.Filter = "group register files (*.cmd)|*.cmd|All files (*.*)|*.*"
        ofd.FilterIndex = 1
        ofd.Title = "Open File"

        If ofd.ShowDialog() = DialogResult.OK Then
            dgvGroupCommand.Rows.Clear()

            Dim sr As New System.IO.StreamReader(ofd.FileName)
            Try
                Dim s As String
                Dim i As Integer
                s = sr.ReadLine
                ' Stops at the end of the file (ReadLine returns Nothing) or at the first empty
                ' line; lines after an empty line are ignored.
                Do While s <> ""
                    i = dgvGroupCommand.Rows.Add
                    With dgvGroupCommand.Rows(i)
                        ' Cuts the line at its first three commas; everything after the third
                        ' comma, including any further commas, becomes the value.
                        .Cells(0).Value = s.Substring(0, s.IndexOf(","))
                        s = s.Substring(s.IndexOf(",") + 1)
                        .Cells(1).Value = s.Substring(0, s.IndexOf(","))
                        s = s.Substring(s.IndexOf(",") + 1)
                        .Cells(2).Value = s.Substring(0, s.IndexOf(","))
                        .Cells(3).Value = s.Substring(s.IndexOf(",") + 1)
                        dgvGroupCommand.Rows(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End With
                    s = sr.ReadLine
                Loop
            Catch ex As Exception
                ' A line with fewer than three commas makes Substring throw; rows already read are
                ' kept and the message is shown.
                MsgBox(ex.Message)
            Finally
                sr.Close()
            End Try
            AddRowNumbers()

        End If
    End Sub

    ''' <summary>
    ''' Lists the .cmd files already in the command folder by name without extension; runs once from
    ''' Load.
    ''' </summary>
    Private Sub AddGroupCommands()
        Dim CmdDir As String = Application.StartupPath + "\Group Commands"

        If IO.Directory.Exists(CmdDir) Then

            Dim di As New System.IO.DirectoryInfo(CmdDir)
            Dim fi As IO.FileInfo
            Dim CmdName As String

            For Each fi In di.GetFiles
                ' Files with other extensions in the folder are skipped.
                If fi.Extension = ".cmd" Then
                    CmdName = IO.Path.GetFileNameWithoutExtension(fi.Name)
                    lbxGroupCommand.Items.Add(CmdName)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' A right click opens the rename/delete/load menu only when an entry is already selected.
    ''' </summary>
    Private Sub lbxGroupCommand_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbxGroupCommand.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If lbxGroupCommand.SelectedItems.Count > 0 Then
                cmsGroupCommand.Show(lbxGroupCommand, New Point(e.X, e.Y))
            Else
                MsgBox("Please select a command first.")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Delete removes the entry from the list only; the file stays on disk and is listed again the
    ''' next time the form loads.
    ''' </summary>
    Private Sub lbxGroupCommand_KeyDown(sender As Object, e As KeyEventArgs) Handles lbxGroupCommand.KeyDown
        If e.KeyCode = Keys.Delete Then
            If lbxGroupCommand.SelectedItem <> Nothing Then
                lbxGroupCommand.Items.RemoveAt(lbxGroupCommand.SelectedIndex)
            End If
        End If
    End Sub

    Private Sub tsmDeleteCommand_Click(sender As Object, e As EventArgs) Handles tsmDeleteCommand.Click
        If lbxGroupCommand.SelectedItems.Count = 0 Then
            MsgBox("Please select a command first.")
        Else
            Dim result As DialogResult = MessageBox.Show("Delete command : " + lbxGroupCommand.SelectedItem.ToString, "", MessageBoxButtons.OKCancel)
            If result = Windows.Forms.DialogResult.Cancel Then
            Else
                Dim cmdDir As String = Application.StartupPath + "\Group Commands"
                ' The path is rebuilt from the displayed name, so it only matches when the list
                ' entry equals the file name without ".cmd".
                Dim cmdFilenName As String = cmdDir & "\" & lbxGroupCommand.SelectedItem.ToString & ".cmd"
                IO.File.Delete(cmdFilenName)
                lbxGroupCommand.Items.Remove(lbxGroupCommand.SelectedItem)
            End If
        End If
    End Sub

    Private Sub tsmEditName_Click(sender As Object, e As EventArgs) Handles tsmEditName.Click
        If lbxGroupCommand.SelectedItems.Count = 0 Then
            MsgBox("Please select a command first.")
        Else
            Dim cmdDir As String = Application.StartupPath + "\Group Commands"
            Dim cmdOldName As String = cmdDir & "\" & lbxGroupCommand.SelectedItem.ToString & ".cmd"
            Dim editform As New EditItemForm(lbxGroupCommand.SelectedItem.ToString)
            Dim result As DialogResult = editform.ShowDialog

            If result = Windows.Forms.DialogResult.OK Then
                ' FilenameIsOK covers characters the system rejects; the explicit set adds the
                ' path separators and wildcard characters.
                If FilenameIsOK(cmdDir & "\" & editform.newText & ".cmd") AndAlso editform.newText.IndexOfAny("\/:*?""<>|".ToCharArray) < 0 Then
                    Dim cmdNewName As String = cmdDir & "\" & editform.newText & ".cmd"
                    ' An existing name is refused so a rename never replaces another command file.
                    If IO.File.Exists(cmdNewName) Then
                        MsgBox("A command with this name already exists.")
                    Else
                        Rename(cmdOldName, cmdNewName)
                        ' Replaces the entry in place so its position in the list is kept.
                        lbxGroupCommand.Items.Item(lbxGroupCommand.SelectedIndex) = editform.newText
                    End If
                Else
                    MsgBox("The filename cannot contain \ / : * ? "" < > | ")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the command selected in the list through the context menu, parsing lines the same way
    ''' as btnGroupLoad_Click.
    ''' </summary>
    Private Sub LoadGroupCommands(sender As Object, e As EventArgs) Handles tsmLoadCommand.Click
        Dim cmdDir As String = Application.StartupPath + "\Group Commands"
        ' The path is built from the selected name; the menu only opens when an entry is selected.
        cmdDir = cmdDir & "\" + lbxGroupCommand.SelectedItem.ToString + ".cmd"

        If IO.File.Exists(cmdDir) Then
            dgvGroupCommand.Rows.Clear()

            Dim sr As New System.IO.StreamReader(cmdDir)
            Try
                Dim s As String
                Dim i As Integer
                s = sr.ReadLine
                Do While s <> ""
                    i = dgvGroupCommand.Rows.Add
                    With dgvGroupCommand.Rows(i)
                        .Cells(0).Value = s.Substring(0, s.IndexOf(","))
                        s = s.Substring(s.IndexOf(",") + 1)
                        .Cells(1).Value = s.Substring(0, s.IndexOf(","))
                        s = s.Substring(s.IndexOf(",") + 1)
                        .Cells(2).Value = s.Substring(0, s.IndexOf(","))
                        .Cells(3).Value = s.Substring(s.IndexOf(",") + 1)
                        dgvGroupCommand.Rows(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End With
                    s = sr.ReadLine
                Loop
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                sr.Close()
            End Try
        End If
        ' Renumbers even when the file was missing and the table was left unchanged.
        AddRowNumbers()
    End Sub

    ''' <summary>
    ''' Returns False if the file name part has a character that is invalid for file names, or the
    ''' folder part has a character that is invalid for paths.
    ''' </summary>
    Public Shared Function FilenameIsOK(ByVal fileNameAndPath As String) As Boolean
        Dim thisFileName As String = System.IO.Path.GetFileName(fileNameAndPath)
        Dim thisPath As String = System.IO.Path.GetDirectoryName(fileNameAndPath)
        Dim invalidChars As Char() = System.IO.Path.GetInvalidFileNameChars
        For Each character As Char In invalidChars
            If thisFileName.Contains(character) Then
                Return False
            End If
        Next

        invalidChars = System.IO.Path.GetInvalidPathChars
        For Each character As Char In invalidChars
            If thisPath.Contains(character) Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Polls whether a device is selected: -1 disables every control on the form and any other
    ''' value enables them again.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(sender As Object, e As EventArgs) Handles tmrErrorProvider.Tick
        ' The timer is stopped while the controls are changed and started again afterwards.
        tmrErrorProvider.Stop()
        If SelectedDeviceIndex = -1 Then
            ' Only the form's direct child controls are changed; controls inside them follow their
            ' container's Enabled state.
            For Each cnt As Control In Me.Controls
                cnt.Enabled = False
            Next
        Else
            For Each cnt As Control In Me.Controls
                cnt.Enabled = True
            Next
        End If
        tmrErrorProvider.Start()
    End Sub

End Class
