''' <summary>
''' A tool window that shows and edits the registers of one selected device, working through shared
''' helpers such as GetRegisterValue, ReadRegister, WriteRegister and UpdateRegisterValue, with
''' SelectedGroupIndex and SelectedDeviceIndex as the target. Load builds twelve page tabs, each
''' with a sorted list of register names, and twelve 16x16 word grids; one position in the page
''' table links a tab, its list, its grid and the page index passed to the helpers. Picking a list
''' item sets SelectedRegister, which the field editor reads and writes. Separately, a group command
''' grid of register name, page, address and hex value can be built, reordered, read, written, and
''' saved to or loaded from .cmd files in a "Group Commands" folder under the startup path. Writes
''' raise the "Sequoia" property on frmMain, and the PropertyChanged handler here refreshes the
''' editor and the visible grid.
''' </summary>
Public Class SequoiaSonyRegisterTable
    ''' <summary>
    ''' Bound to frmMain so its PropertyChanged event reaches RegisterUpdate_Event; the write
    ''' handlers below call frmMain.NotifyPropertyChanged with the same "Sequoia" name.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    ''' <summary>
    ''' Only the "Sequoia" property name refreshes this form; every other name is ignored.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        Select Case (e.PropertyName)
            Case "Sequoia"
                RefreshForm()
        End Select
    End Sub

    ''' <summary>
    ''' A user close is cancelled and the form is hidden in every case, so its tabs, grids, group
    ''' command rows and selected register survive until it is shown again.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' The form can only be closed when shutting down the system or application.
        If (e.CloseReason <> CloseReason.WindowsShutDown) AndAlso (e.CloseReason <> CloseReason.ApplicationExitCall) AndAlso (e.CloseReason <> CloseReason.FormOwnerClosing) Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    ''' <summary>
    ''' The map refreshes only while visible, so on each show the form catches up with values that
    ''' changed while it was hidden.
    ''' </summary>
    Private Sub SequoiaRegisterTable_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' The selected register's field value is refreshed first, then the grid of the current page
    ''' tab.
    ''' </summary>
    Private Sub RefreshForm()
        RefreshSelectedRegister()
        RefreshRegisterMap()
    End Sub

    ''' <summary>
    ''' Each of these arrays has twelve slots, indexed by the position of a page in
    ''' RegisterPageValue; slot i of the tabs, lists and grids all belong to the same page.
    ''' </summary>
    Private tabRegisterPage(11) As TabPage
    Private lbxRegisterPage(11) As ListBox
    Private SelectedRegister As RegisterClass
    Private dgvRegisterMap(11) As DataGridView
    ''' <summary>
    ''' True until the keyword box is first clicked, so its starting text is cleared only once.
    ''' </summary>
    Private firstmouseclick As Boolean = True

    ''' <summary>
    ''' Order matters: tabs and lists must exist before the grids are filled and before item 0 is
    ''' selected, and that selection raises SelectedIndexChanged, which is what sets
    ''' SelectedRegister.
    ''' </summary>
    Private Sub RegisterMap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Leaves two pixels between each write button and the error icon that errWriteButton shows
        ' after a failed transfer.
        errWriteButton.SetIconPadding(Me.btnGroupWrite, 2)
        errWriteButton.SetIconPadding(Me.btnWriteRegister, 2)

        AddRegisterToListBox()

        ' The group command grid has four columns: register name, page in hex, address in hex and
        ' value in hex, as filled by the double-click handlers.
        For i = 0 To 3
            dgvGroupCommand.Columns(i).HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Bold)
            dgvGroupCommand.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        AddGroupCommands()
        AddRegisterMap()

        RefreshRegisterMap()

        tbcRegister.SelectedIndex = 0
        ' With no names loaded the first list is empty, so nothing is selected and
        ' SelectedRegister stays Nothing.
        If lbxRegisterPage(0).Items.Count > 0 Then lbxRegisterPage(0).SelectedIndex = 0

        ' Starts the tick that enables or disables the form's controls based on whether a device
        ' is selected.
        tmrErrorProvider.Start()
    End Sub

    Private Sub RefreshSelectedRegister()
        ' The register picked last, which Write writes, even where the list of the page turned to
        ' shows another; none is picked until Load selects the first.
        If SelectedRegister IsNot Nothing Then
            ' SetValue may raise ValueChanged, which sets the button text to "Write*"; resetting
            ' the text afterwards marks the shown value as matching the stored one.
            Call SetValue(nudRegisterValue, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister))
            btnWriteRegister.Text = "Write"
        End If
    End Sub

    ''' <summary>
    ''' Fills only the grid of the current tab from the stored values. Word k sits in row k \ 16 and
    ''' column (k Mod 16) + 1; for example, row 3, column 5 gives k = 3*16 + 4 = 52, shown in hex
    ''' padded to four digits, such as 26 as "001A". A cell whose text changes turns YellowGreen and
    ''' an unchanged one turns White, so the highlight marks only what changed since the last
    ''' refresh.
    ''' </summary>
    Private Sub RefreshRegisterMap()
        Dim j, i, k As Integer
        Dim thisRegister As Integer
        Dim valueHex As String

        If Me.Visible = True Then
            thisRegister = tbcRegister.SelectedIndex

            For j = 1 To 16
                For i = 0 To 15
                    k = i * 16 + (j - 1)
                    valueHex = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, k)).PadLeft(4, "0")
                    ' The first comparison after AddRegisterMap is against the "0000" placeholder,
                    ' so any nonzero word is highlighted on that pass.
                    If dgvRegisterMap(thisRegister).Item(j, i).Value <> valueHex Then
                        dgvRegisterMap(thisRegister).Item(j, i).Value = valueHex
                        dgvRegisterMap(thisRegister).Item(j, i).Style.BackColor = Color.YellowGreen
                    Else
                        dgvRegisterMap(thisRegister).Item(j, i).Style.BackColor = Color.White
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Creates one tab and one list per page, then fills the lists from the register name table.
    ''' Tag on both holds the page position. The lists are sorted, so names appear alphabetically,
    ''' not in table order.
    ''' </summary>
    Private Sub AddRegisterToListBox()
        Dim RegisterName As String
        Dim RegisterpageHex As Integer
        Dim RegisterPageValue(11) As Integer
        Dim RegisterPageText(11) As String

        Dim thisListBox As ListBox
        Dim thisTabpage As TabPage
        Dim pageIndex, i As Integer

        ' These twelve page values must stay in the same order as those in PageToIndex, because
        ' both map a page value to the same tab position.
        RegisterPageValue = New Integer() {&H20, &H21, &H22, &H30, &H31, &H32, &H40, &H50, &H60, &H61, &H62, &H70}
        ' Tab captions, each starting with its page value in hex, in the same order as
        ' RegisterPageValue.
        RegisterPageText = New String() {"20 L0CF", "21  L1CF", "22  GLCF", "30 L0CT", "31 L1CT", "32 GLCT", "40 GLTr", " 50 OTP1", "60 L0ST", "61  L1ST", "62 GLST", "70 PWM"}
        Try
            For i = 0 To RegisterPageValue.Length - 1
                thisTabpage = New TabPage
                thisTabpage.Text = RegisterPageText(i)
                thisTabpage.Tag = i
                thisListBox = New ListBox
                thisListBox.Size = New Size(216, 237)
                thisListBox.Sorted = True
                thisListBox.Tag = i
                thisTabpage.Controls.Add(thisListBox)
                tbcRegister.Controls.Add(thisTabpage)

                tabRegisterPage(i) = thisTabpage
                lbxRegisterPage(i) = thisListBox

                AddHandler lbxRegisterPage(i).SelectedIndexChanged, AddressOf lbxRegisterPage_SelectedIndexChanged
                ' GotFocus is routed to the selection handler, so returning to a list makes its
                ' highlighted item the SelectedRegister again, even if another page's list set it
                ' last.
                AddHandler lbxRegisterPage(i).GotFocus, AddressOf lbxRegisterPage_SelectedIndexChanged
                AddHandler lbxRegisterPage(i).DoubleClick, AddressOf lbxRegisterPage_DoubleClick
            Next

            ' Names are loaded only when one of the two fixed Board values matches; otherwise
            ' every list stays empty.
            If (Board.Customer = "Sony") Or (Board.UserLevel = "MOUNTAIN") Then
                ' Length of a two-dimensional array counts every element, so dividing by 16 gives
                ' the row count when each row has 16 columns. Column 0 holds the name and column 1
                ' the page value.
                For i = 0 To (SequoiaSonyRegisters.Length / 16) - 1
                    RegisterName = SequoiaSonyRegisters(i, 0)
                    RegisterpageHex = SequoiaSonyRegisters(i, 1)
                    ' A page value that is not among the twelve gives -1, so indexing the list
                    ' throws, the Catch shows the exception, and the remaining rows are not added.
                    pageIndex = Array.IndexOf(RegisterPageValue, RegisterpageHex)
                    lbxRegisterPage(pageIndex).Items.Add(RegisterName)
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Builds twelve identical grids at the same spot on tabRegisterMap; the tab handler brings the
    ''' current page's grid to the front. Column 0 holds row labels and columns 1 to 16 hold words 0
    ''' to F of that row.
    ''' </summary>
    Private Sub AddRegisterMap()
        Dim i, j, k As Integer
        Dim dgvRegisterMapColumn As DataGridViewTextBoxColumn
        Dim thisDataGridView As DataGridView

        For k = 0 To 11
            thisDataGridView = New DataGridView
            thisDataGridView.Size = New Size(718, 346)
            thisDataGridView.Location = New Point(3, 3)
            thisDataGridView.RowHeadersVisible = False
            thisDataGridView.AllowUserToAddRows = False
            thisDataGridView.AllowUserToDeleteRows = False
            thisDataGridView.AllowUserToOrderColumns = False
            thisDataGridView.AllowUserToResizeColumns = False
            thisDataGridView.AllowUserToResizeRows = False
            tabRegisterMap.Controls.Add(thisDataGridView)
            dgvRegisterMap(k) = thisDataGridView
            AddHandler dgvRegisterMap(k).CellClick, AddressOf dgvRegisterMap_CellClick

            dgvRegisterMapColumn = New DataGridViewTextBoxColumn
            ' Widths and heights are multiplied by Xscale and Yscale so the grid follows the
            ' display scaling used elsewhere.
            dgvRegisterMapColumn.Width = 42 * Xscale
            dgvRegisterMapColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            dgvRegisterMapColumn.Name = "Base16"
            dgvRegisterMap(k).Columns.Add(dgvRegisterMapColumn)

            ' This still refers to the first column, already added, so the row label column gets
            ' an empty header.
            dgvRegisterMapColumn.HeaderText = ""
            For j = 0 To 15
                dgvRegisterMapColumn = New DataGridViewTextBoxColumn
                dgvRegisterMapColumn.SortMode = DataGridViewColumnSortMode.NotSortable
                dgvRegisterMapColumn.Width = 42 * Xscale
                dgvRegisterMapColumn.Name = "A" + j.ToString()
                dgvRegisterMap(k).Columns.Add(dgvRegisterMapColumn)
                dgvRegisterMapColumn.HeaderText = Hex(j)
                dgvRegisterMapColumn.HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Bold)
            Next

            For j = 0 To 15
                ' The row label is the first word address of that row in hex; for example, row 2
                ' is labelled "0020".
                dgvRegisterMap(k).Rows.Add(Hex(j * 16).PadLeft(4, "0"))
                dgvRegisterMap(k).Rows(j).Height = 20 * Yscale
            Next

            dgvRegisterMap(k).Columns(0).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
            dgvRegisterMap(k).Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            For i = 0 To 15
                dgvRegisterMap(k).Rows(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                For j = 1 To 16
                    ' Every data cell starts as "0000" so the first RefreshRegisterMap has text to
                    ' compare with.
                    dgvRegisterMap(k).Item(j, i).Value = "0000"
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Shows the new page's grid and copies each word straight from PageBuffer of the selected
    ''' device, using the same row/column mapping as RefreshRegisterMap. Every highlight is reset to
    ''' White, so highlights after a tab change mark only later changes.
    ''' </summary>
    Private Sub tbcRegister_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbcRegister.SelectedIndexChanged
        Dim j, i, k As Integer
        Dim thisRegister As Integer

        thisRegister = tbcRegister.SelectedIndex
        k = 0
        ' Mono raises this while the tabs are added, before the grids exist.
        If dgvRegisterMap(thisRegister) Is Nothing Then Exit Sub
        dgvRegisterMap(thisRegister).BringToFront()
        For j = 1 To 16
            For i = 0 To 15
                k = i * 16 + (j - 1)
                dgvRegisterMap(thisRegister).Item(j, i).Value = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(thisRegister, k)
                dgvRegisterMap(thisRegister).Item(j, i).Style.BackColor = Color.White
            Next
        Next
    End Sub

    ''' <summary>
    ''' A click on a data cell loads its address and text into the word read/write boxes. The header
    ''' row (-1) and the label column (0) are ignored. For example, row 2, column 11 gives 2*16 + 10
    ''' = 42, shown as "002A". The variable row holds the tab index, not a grid row.
    ''' </summary>
    Private Sub dgvRegisterMap_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim row As Integer
        Dim col As Integer
        Dim k As Integer

        row = tbcRegister.SelectedIndex
        k = e.RowIndex
        col = e.ColumnIndex
        If ((k <> -1) And (col <> 0)) Then
            txtWordAddress.Text = Hex(k * 16 + (col - 1)).PadLeft(4, "0")
            txtWordData.Text = dgvRegisterMap(row).Item(col, k).Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' Shared by the SelectedIndexChanged and GotFocus events of every page list; the sender is the
    ''' list. With no item selected, the late-bound comparison treats Nothing as an empty string, so
    ''' nothing changes.
    ''' </summary>
    Private Sub lbxRegisterPage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim thisListBox As ListBox
        Dim thisTag As Integer

        thisListBox = sender
        thisTag = thisListBox.Tag
        If thisListBox.SelectedItem <> "" Then
            Dim k As RegisterClass = SequoiaRegisterDictionary(thisListBox.SelectedItem.ToString())
            SelectedRegister = k
            ' The label shows the address and bit field; for example, Address 5, Start 4 and
            ' Length 3 give "x05 [6:4]".
            lblRegisterAddress.Text = "x" + (Hex(k.Address).PadLeft(2, "0") + " [" + (k.Start + k.Length - 1).ToString + ":" + k.Start.ToString + "]")

            ' Maximum is set before the value so that the stored field value fits in range; for
            ' example, a 3-bit field allows 0 to 7.
            nudRegisterValue.Maximum = (2 ^ k.Length) - 1
            Call SetValue(nudRegisterValue, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, k))
            txtDescription.Text = k.Description
            lblRegisterDecoded.Text = SequoiaRegisterDecoder(k, nudRegisterValue.Value)
        End If
    End Sub

    ''' <summary>
    ''' Appends a group command row for the double-clicked register, filled with its stored value as
    ''' returned by GetRegisterValue. No device read takes place. The register is looked up through
    ''' the current tab's list.
    ''' </summary>
    Private Sub lbxRegisterPage_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim thisListBox As ListBox
        Dim rowIndex, selectedTabIndex As Integer
        Dim thisDataGridViewRow As DataGridViewRow
        Dim thisRegister As RegisterClass

        thisListBox = sender
        If thisListBox.SelectedItem Is Nothing Then Return

        rowIndex = dgvGroupCommand.Rows.Add()
        thisDataGridViewRow = dgvGroupCommand.Rows(rowIndex)

        selectedTabIndex = tbcRegister.SelectedIndex
        thisRegister = SequoiaRegisterDictionary(lbxRegisterPage(selectedTabIndex).SelectedItem.ToString)

        thisDataGridViewRow.Cells(0).Value = thisRegister.Register
        thisDataGridViewRow.Cells(1).Value = Hex(thisRegister.Page).PadLeft(2, "0")
        thisDataGridViewRow.Cells(2).Value = Hex(thisRegister.Address).PadLeft(2, "0")
        thisDataGridViewRow.Cells(3).Value = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister))

        dgvGroupCommand.Rows(rowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Call AddRowNumbers()
    End Sub

    ''' <summary>
    ''' Clears the starting text and sets the text colour to black on the first click only.
    ''' </summary>
    Private Sub txtKeyWord_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtKeyWord.MouseClick
        If (firstmouseclick = True) Then
            txtKeyWord.ForeColor = Color.Black
            txtKeyWord.Text = ""
        End If
        firstmouseclick = False
    End Sub

    ''' <summary>
    ''' Rebuilds the results on every keystroke. The keyword is lowercased and matched
    ''' case-sensitively, so "CTRL" and "ctrl" both search for "ctrl". An empty keyword matches
    ''' every name. The same Board check as the list loading applies.
    ''' </summary>
    Private Sub txtKeyWord_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKeyWord.TextChanged
        lbxSearchResult.Items.Clear()
        If (Board.Customer = "Sony") Or (Board.UserLevel = "MOUNTAIN") Then
            Dim i As Integer
            Dim Reg As String
            For i = 0 To SequoiaSonyRegisters.GetUpperBound(0)
                Reg = SequoiaSonyRegisters(i, 0)
                If (Reg.Contains(txtKeyWord.Text.ToLower) = True) Then
                    lbxSearchResult.Items.Add(Reg)
                End If
            Next
        End If
    End Sub

    Private Sub lbxSearchResult_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbxSearchResult.Click
        Dim thisRegister As RegisterClass
        Dim pageIndex As Integer

        ' Switches to the register's page tab and selects the same name in its list. That
        ' selection raises SelectedIndexChanged, which makes it the SelectedRegister. The list is
        ' then scrolled so the name is at the top.
        If lbxSearchResult.SelectedItem IsNot Nothing AndAlso SequoiaRegisterDictionary.ContainsKey(lbxSearchResult.SelectedItem.ToString()) Then
            thisRegister = SequoiaRegisterDictionary(lbxSearchResult.SelectedItem.ToString)
            pageIndex = PageToIndex(thisRegister.Page)
            tbcRegister.SelectedIndex = pageIndex
            lbxRegisterPage(pageIndex).SelectedItem = lbxSearchResult.SelectedItem
            lbxRegisterPage(pageIndex).TopIndex = lbxRegisterPage(pageIndex).SelectedIndex
        End If
    End Sub

    Private Sub btnGoToRegister_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim thisRegister As RegisterClass
        Dim pageIndex As Integer

        ' The same jump as a click on a search result, but with a message when nothing is
        ' selected.
        If lbxSearchResult.SelectedItems.Count > 0 Then
            thisRegister = SequoiaRegisterDictionary(lbxSearchResult.SelectedItem.ToString)
            pageIndex = PageToIndex(thisRegister.Page)
            tbcRegister.SelectedIndex = pageIndex
            lbxRegisterPage(pageIndex).SelectedItem = lbxSearchResult.SelectedItem
            lbxRegisterPage(pageIndex).TopIndex = lbxRegisterPage(pageIndex).SelectedIndex
        Else
            MsgBox("Please select a register first.")
        End If
    End Sub

    ''' <summary>
    ''' Adds the searched register to the group command grid, like a double-click in a page list.
    ''' Names missing from the dictionary are skipped.
    ''' </summary>
    Private Sub lbxSearchResult_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbxSearchResult.DoubleClick
        Dim rowIndex As Integer
        Dim thisDataGridViewRow As DataGridViewRow
        Dim thisRegister As RegisterClass

        If lbxSearchResult.SelectedItem Is Nothing Then
            Return
        End If

        If SequoiaRegisterDictionary.ContainsKey(lbxSearchResult.SelectedItem.ToString()) Then
            rowIndex = dgvGroupCommand.Rows.Add()
            thisDataGridViewRow = dgvGroupCommand.Rows(rowIndex)
            thisRegister = SequoiaRegisterDictionary(lbxSearchResult.SelectedItem.ToString)

            thisDataGridViewRow.Cells(0).Value = thisRegister.Register
            thisDataGridViewRow.Cells(1).Value = Hex(thisRegister.Page).PadLeft(2, "0")
            thisDataGridViewRow.Cells(2).Value = Hex(thisRegister.Address).PadLeft(2, "0")
            thisDataGridViewRow.Cells(3).Value = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister))

            dgvGroupCommand.Rows(rowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            Call AddRowNumbers()
        End If
    End Sub

    ''' <summary>
    ''' Maps a page value to its tab position; for example, &amp;H31 gives 4. A value not in the
    ''' table gives -1.
    ''' </summary>
    Private Function PageToIndex(ByVal page As Byte) As Integer
        Dim RegisterPageValue(11) As Byte
        RegisterPageValue = New Byte() {&H20, &H21, &H22, &H30, &H31, &H32, &H40, &H50, &H60, &H61, &H62, &H70}
        Return Array.IndexOf(RegisterPageValue, page)
    End Function

    ''' <summary>
    ''' Runs on every change, including SetValue calls, so "Write*" marks a value not yet written
    ''' until a refresh or a write resets the text.
    ''' </summary>
    Private Sub nudRegisterValue_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRegisterValue.ValueChanged
        lblRegisterDecoded.Text = RegisterDecoder(SelectedRegister, nudRegisterValue.Value)
        btnWriteRegister.Text = "Write*"
    End Sub

    ''' <summary>
    ''' An orange status strip acts as a busy marker: while it is orange a second read does nothing.
    ''' A status of 0 means success, -1 gives the USB message, and any other value gives the I2C
    ''' message. Either way the strip returns to white and the error icons on both write buttons are
    ''' cleared.
    ''' </summary>
    Private Sub btnReadRegister_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReadRegister.Click
        If SelectedRegister Is Nothing Then
            MsgBox("Please select a register first.")
        End If

        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange

            Try
                Dim status As Integer
                status = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
                If status = 0 Then
                    ' Only after a successful read are the field, its decoded text and the page
                    ' grid updated from the stored value.
                    Call SetValue(nudRegisterValue, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister))
                    lblRegisterDecoded.Text = RegisterDecoder(SelectedRegister, nudRegisterValue.Value)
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
            errWriteButton.SetError(btnWriteRegister, "")
            errWriteButton.SetError(btnWordWrite, "")
        End If
    End Sub

    ''' <summary>
    ''' The spinner value is stored first because WriteRegister sends what is stored. The read-back
    ''' runs only after a successful write, so the stored value shows what the device holds. The
    ''' result appears as an error icon on the button, not in the status strip.
    ''' </summary>
    Private Sub btnWriteRegister_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWriteRegister.Click

        Dim status As Integer

        If SelectedRegister Is Nothing Then
            MsgBox("Please select a register first.")
            Exit Sub
        End If

        Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister, nudRegisterValue.Value)
        status = WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
        If status = 0 Then
            status = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
        End If

        If status = 0 Then
            errWriteButton.SetError(btnWriteRegister, "")
        ElseIf status = -1 Then
            errWriteButton.SetError(btnWriteRegister, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWriteRegister, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
        btnWriteRegister.Text = "Write"
        ' Raises "Sequoia" on frmMain, which reaches RegisterUpdate_Event and refreshes this form.
        frmMain.NotifyPropertyChanged("Sequoia")
    End Sub

    ''' <summary>
    ''' Stores every row's value, then sends them all in one WriteRegisterList call, in grid order.
    ''' Column 3 is read as hex text; for example, "1F" becomes &amp;H1F, which is 31. Unlike the
    ''' single write, this does not read the values back.
    ''' </summary>
    Private Sub btnGroupWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGroupWrite.Click
        Dim i As Integer
        Dim thisRegister As RegisterClass
        Dim RegistersToWrite As New List(Of RegisterClass)
        Dim Value As Integer
        Dim status As Integer

        For i = 0 To dgvGroupCommand.RowCount - 1
            ' Rows are matched to registers by the name in column 0, so a name missing from the
            ' dictionary throws here.
            thisRegister = SequoiaRegisterDictionary(dgvGroupCommand.Rows(i).Cells(0).Value)
            Value = "&H" & dgvGroupCommand.Rows(i).Cells(3).Value
            Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, Value)
            RegistersToWrite.Add(thisRegister)
        Next

        status = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegistersToWrite)
        If status = 0 Then
            errWriteButton.SetError(btnGroupWrite, "")
        ElseIf status = -1 Then
            errWriteButton.SetError(btnGroupWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnGroupWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
        frmMain.NotifyPropertyChanged("Sequoia")
    End Sub

    ''' <summary>
    ''' Reads all listed registers in one call. Only on success is each row's value column refreshed
    ''' with unpadded hex from the stored values; on failure the rows keep their old text.
    ''' </summary>
    Private Sub btnGroupRead_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGroupRead.Click
        Dim i As Integer
        Dim thisRegister As RegisterClass
        Dim RegistersToWrite As New List(Of RegisterClass)
        Dim status As Integer
        Dim Value As Integer

        For i = 0 To dgvGroupCommand.RowCount - 1
            thisRegister = SequoiaRegisterDictionary(dgvGroupCommand.Rows(i).Cells(0).Value)
            RegistersToWrite.Add(thisRegister)
        Next

        status = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegistersToWrite)
        If status = 0 Then
            For i = 0 To dgvGroupCommand.RowCount - 1
                thisRegister = SequoiaRegisterDictionary(dgvGroupCommand.Rows(i).Cells(0).Value)
                Value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister)
                dgvGroupCommand.Rows(i).Cells(3).Value = Hex(Value)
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

    ''' <summary>
    ''' Reads a single word of the current tab's page. The address box is parsed as hex, and text
    ''' that is not hex stops here with the error in the status strip. The row and column are the
    ''' inverse of the mapping in dgvRegisterMap_CellClick; for example, "2A" is 42, giving row 2,
    ''' column 11. This uses the same orange busy marker as the register read.
    ''' </summary>
    Private Sub btnWordRead_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWordRead.Click
        Dim thisTab As Integer
        Dim thisAddress As Integer
        Dim row As Integer
        Dim col As Integer
        Dim status As Integer

        thisTab = tbcRegister.SelectedIndex
        Try
            thisAddress = "&H" & txtWordAddress.Text
        Catch ex As Exception
            tssMessage.Text = ex.Message
            tssMessage.ForeColor = Color.Red
            Exit Sub
        End Try
        row = thisAddress \ 16
        col = (thisAddress Mod 16) + 1

        If SelectedRegister Is Nothing Then
            MsgBox("Please select a register first.")
        End If

        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange

            Try
                status = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, thisTab, thisAddress)
                If status = 0 Then
                    ' The read word is padded to four digits so it compares equal to the grid
                    ' text, and only a changed cell is highlighted.
                    txtWordData.Text = Int2Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisTab, thisAddress)).PadLeft(4, "0")
                    If dgvRegisterMap(thisTab).Item(col, row).Value <> txtWordData.Text Then
                        dgvRegisterMap(thisTab).Item(col, row).Value = txtWordData.Text
                        dgvRegisterMap(thisTab).Item(col, row).Style.BackColor = Color.YellowGreen
                    Else
                        dgvRegisterMap(thisTab).Item(col, row).Style.BackColor = Color.White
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

    ''' <summary>
    ''' Writes a single word to the current tab's page. Both boxes must parse as hex; for example,
    ''' "2a" and "ff" become 42 and 255. Both boxes are then rewritten in upper case, padded to four
    ''' digits.
    ''' </summary>
    Private Sub btnWordWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWordWrite.Click
        Dim thisAddress As Integer
        Dim thisValue As Integer
        Dim thisTab As Integer
        Dim row As Integer
        Dim col As Integer
        Dim status As Integer

        Try
            thisAddress = "&H" & txtWordAddress.Text
            thisValue = "&H" & txtWordData.Text
        Catch ex As Exception
            MsgBox("Please enter hex values for the address and data.")
            Exit Sub
        End Try
        thisTab = tbcRegister.SelectedIndex
        row = thisAddress \ 16
        col = (thisAddress Mod 16) + 1
        txtWordData.Text = txtWordData.Text.ToUpper.PadLeft(4, "0")
        txtWordAddress.Text = txtWordAddress.Text.ToUpper.PadLeft(4, "0")
        ' Same sequence as the field write: store, send, then read back only on success. The grid
        ' is updated through the "Sequoia" refresh below.
        Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisTab, thisAddress, thisValue)
        status = WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, thisTab, thisAddress)
        If status = 0 Then
            status = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, thisTab, thisAddress)
        End If

        If status = 0 Then
            errWriteButton.SetError(btnWordWrite, "")
        ElseIf status = -1 Then
            errWriteButton.SetError(btnWordWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWordWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
        frmMain.NotifyPropertyChanged("Sequoia")
        btnWriteRegister.Text = "Write"
    End Sub

    ''' <summary>
    ''' Checks only the "Value" column. The register named in column 0 of the current row sets the
    ''' limit 2 ^ Length - 1; for example, a 4-bit field allows up to 15. An empty or out-of-range
    ''' entry keeps the cell in edit mode with an error on the row.
    ''' </summary>
    Private Sub dgvGroupCommand_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
        Dim headerText As String
        Dim CurrentCellRowIndex As Integer
        Dim CurrentCellColumnIndex As Integer
        Dim thisRegister As RegisterClass
        Dim index As Integer = -1

        headerText = dgvGroupCommand.Columns(e.ColumnIndex).HeaderText
        CurrentCellRowIndex = dgvGroupCommand.CurrentCell.RowIndex
        CurrentCellColumnIndex = dgvGroupCommand.CurrentCell.ColumnIndex
        thisRegister = SequoiaRegisterDictionary(dgvGroupCommand.Rows(CurrentCellRowIndex).Cells(0).Value)
        index = (2 ^ thisRegister.Length) - 1
        If (headerText.Equals("Value")) Then
            If String.IsNullOrEmpty(e.FormattedValue.ToString()) Then
                dgvGroupCommand.Rows(e.RowIndex).ErrorText = "Value must not be empty"
                e.Cancel = True
            ElseIf CInt(e.FormattedValue) > index Or CInt(e.FormattedValue) < 0 Then
                dgvGroupCommand.Rows(e.RowIndex).ErrorText = "Value must be >= 0  and < " + index.ToString()
                e.Cancel = True

            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears any error text left on the row by the validation.
    ''' </summary>
    Private Sub dgvGroupCommand_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        dgvGroupCommand.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub

    ''' <summary>
    ''' Numbers the row headers 1 to n in their current order; called after each add, move, delete
    ''' or load because the grid does not renumber by itself.
    ''' </summary>
    Private Sub AddRowNumbers()
        Dim i As Integer
        Dim dgv As DataGridViewRow
        For Each dgv In dgvGroupCommand.Rows
            dgvGroupCommand.Rows(i).HeaderCell.Value = (i + 1).ToString()
            i += 1
        Next
    End Sub

    ''' <summary>
    ''' The first row cannot move up.
    ''' </summary>
    Private Sub btnGroupCmdMoveUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGroupCmdMoveUp.Click
        If (dgvGroupCommand.CurrentCell IsNot Nothing AndAlso dgvGroupCommand.CurrentCell.RowIndex <> 0) Then
            MoveRow(-1)
            AddRowNumbers()
        End If
    End Sub

    ''' <summary>
    ''' The last row cannot move down.
    ''' </summary>
    Private Sub btnGroupCmdMoveDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGroupCmdMoveDown.Click
        If (dgvGroupCommand.CurrentCell IsNot Nothing AndAlso dgvGroupCommand.CurrentCell.RowIndex <> dgvGroupCommand.RowCount - 1) Then
            MoveRow(1)
            AddRowNumbers()
        End If
    End Sub

    ''' <summary>
    ''' Removes the current row and reinserts the same row object at the offset position. The
    ''' current cell is then put on the same column of the moved row, so repeated clicks keep moving
    ''' that row. Any exception is swallowed and the grid is left as it is.
    ''' </summary>
    Private Sub MoveRow(ByVal i As Integer)
        Try
            If (dgvGroupCommand.SelectedCells.Count > 0) Then
                Dim selectedRowIndex As Integer = dgvGroupCommand.CurrentCell.RowIndex
                Dim selectedColIndex As Integer = dgvGroupCommand.CurrentCell.ColumnIndex
                Dim selectedRow As DataGridViewRow = dgvGroupCommand.CurrentRow

                dgvGroupCommand.Rows.Remove(selectedRow)
                dgvGroupCommand.Rows.Insert(selectedRowIndex + i, selectedRow)
                dgvGroupCommand.CurrentCell = dgvGroupCommand(selectedColIndex, selectedRowIndex + i)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Removes only the first selected row, which requires a whole row to be selected; a selected
    ''' cell alone gives the message.
    ''' </summary>
    Private Sub btnGroupDeleteSingleCommand_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGroupDeleteSingleCommand.Click
        If (dgvGroupCommand.SelectedRows.Count > 0) Then
            dgvGroupCommand.Rows.Remove(dgvGroupCommand.SelectedRows(0))
            AddRowNumbers()
        Else
            MessageBox.Show("Select a row number first.")
        End If
    End Sub

    ''' <summary>
    ''' Asks before clearing; an empty grid needs no renumbering.
    ''' </summary>
    Private Sub btnGroupDeleteAllCommands_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGroupDeleteAllCommands.Click
        If (dgvGroupCommand.Rows.Count > 0) Then
            If MessageBox.Show("Do you want to delete all items?", "Confirm", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                dgvGroupCommand.Rows.Clear()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes one line per row with the four cell texts joined by commas, such as "name,20,05,1F".
    ''' The trailing comma is cut off before each line is written. The "Group Commands" folder is
    ''' created if missing so the dialog can open in it.
    ''' </summary>
    Private Sub btnGroupSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGroupSave.Click
        Dim saveFilename As SaveFileDialog = New SaveFileDialog()
        Dim StartUpPath As String = Application.StartupPath & "\Group Commands"
        Dim i, j As Integer
        Dim Line As String
        Dim sw As System.IO.StreamWriter
        Dim filename As String

        If (dgvGroupCommand.Rows.Count = 0) Then
            MsgBox("There are no group register to save.")
            Return
        End If

        If (System.IO.Directory.Exists(StartUpPath) = False) Then
            System.IO.Directory.CreateDirectory(StartUpPath)
        End If

        saveFilename.InitialDirectory = StartUpPath
        saveFilename.DefaultExt = ("cmd")
        saveFilename.Filter = "group register files (*.cmd)|*.cmd|All files (*.*)|*.*"
        saveFilename.FilterIndex = 1
        saveFilename.OverwritePrompt = True
        saveFilename.Title = "Save File"
        If saveFilename.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            sw = New System.IO.StreamWriter(saveFilename.FileName)

            For i = 0 To dgvGroupCommand.RowCount - 1
                Line = ""
                For j = 0 To 3
                    Line = Line + Convert.ToString(dgvGroupCommand.Rows(i).Cells(j).Value) + ","
                Next
                Line = Line.Substring(0, Line.LastIndexOf(","))
                sw.WriteLine(Line)
            Next
            sw.Close()
            ' The listed name is the file name without its extension. For example, "a.b.cmd" is
            ' listed as "a.b", and once only.
            filename = IO.Path.GetFileNameWithoutExtension(saveFilename.FileName)
            If Not lbxGroupCommand.Items.Contains(filename) Then
                lbxGroupCommand.Items.Add(filename)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces the grid with the rows of the chosen file. Reading stops at the first empty line or
    ''' at end of file, because ReadLine returns Nothing and the comparison treats it as "". The
    ''' first three commas split off name, page and address, and the rest becomes the value. A line
    ''' with fewer commas throws, leaving the rows read so far plus one empty row, and the message
    ''' is shown.
    ''' </summary>
    Private Sub btnGroupLoad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGroupLoad.Click
        Dim openFilename As OpenFileDialog = New OpenFileDialog()
        Dim line As String
        Dim rowsIndex As Integer
        Dim StartUpPath As String = Application.StartupPath & "\Group Commands"
        Dim sr As System.IO.StreamReader
        Dim thisDataGridViewRow As DataGridViewRow

        If (System.IO.Directory.Exists(StartUpPath) = True) Then
            openFilename.InitialDirectory = StartUpPath
        Else
            openFilename.InitialDirectory = Application.StartupPath
        End If
        openFilename.DefaultExt = ("cmd")
        openFilename.Filter = "group register files (*.cmd)|*.cmd|All files (*.*)|*.*"
        openFilename.FilterIndex = 1
        openFilename.Title = "Open File"
        If openFilename.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            dgvGroupCommand.Rows.Clear()
            sr = New System.IO.StreamReader(openFilename.FileName)
            Try
                line = sr.ReadLine
                While (line <> "")
                    rowsIndex = dgvGroupCommand.Rows.Add()
                    thisDataGridViewRow = dgvGroupCommand.Rows(rowsIndex)

                    thisDataGridViewRow.Cells(0).Value = line.Substring(0, line.IndexOf(","))
                    line = line.Substring(line.IndexOf(",") + 1)
                    thisDataGridViewRow.Cells(1).Value = line.Substring(0, line.IndexOf(","))
                    line = line.Substring(line.IndexOf(",") + 1)
                    thisDataGridViewRow.Cells(2).Value = line.Substring(0, line.IndexOf(","))
                    thisDataGridViewRow.Cells(3).Value = line.Substring(line.IndexOf(",") + 1)

                    dgvGroupCommand.Rows(rowsIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                    line = sr.ReadLine
                End While
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                sr.Close()
            End Try

            Call AddRowNumbers()
        End If
    End Sub

    ''' <summary>
    ''' Lists the name, without extension, of each file in the folder whose extension is exactly
    ''' ".cmd"; a missing folder leaves the list empty.
    ''' </summary>
    Private Sub AddGroupCommands()
        Dim StartupPath As String = Application.StartupPath & "\Group Commands"
        Dim fileInfo As System.IO.FileInfo
        Dim directory As System.IO.DirectoryInfo
        Dim FilenameSansExtension As String

        If (System.IO.Directory.Exists(StartupPath) = True) Then
            directory = New System.IO.DirectoryInfo(StartupPath)
            For Each fileInfo In directory.GetFiles()
                If (fileInfo.Extension = ".cmd") Then
                    FilenameSansExtension = IO.Path.GetFileNameWithoutExtension(fileInfo.Name)
                    lbxGroupCommand.Items.Add(FilenameSansExtension)
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' A right-click opens the context menu only when a name is selected.
    ''' </summary>
    Private Sub lbxGroupCommand_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbxGroupCommand.MouseDown
        If (e.Button = MouseButtons.Right) Then

            If (lbxGroupCommand.SelectedItems.Count > 0) Then
                Me.cmsGroupCommand.Show(Me.lbxGroupCommand, New Point(e.X, e.Y))
            Else
                MsgBox("Please select a command first.")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Delete removes the name from the list only; the file on disk stays and is listed again on
    ''' the next Load.
    ''' </summary>
    Private Sub lbxGroupCommand_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lbxGroupCommand.KeyDown
        If (e.KeyCode = Keys.Delete) Then
            If (lbxGroupCommand.SelectedItem <> Nothing) Then
                lbxGroupCommand.Items.RemoveAt(lbxGroupCommand.SelectedIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' After OK, this deletes the .cmd file and its list entry. File.Delete does not throw for a
    ''' file that does not exist.
    ''' </summary>
    Private Sub tsmDeleteCommand_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmDeleteCommand.Click
        If (lbxGroupCommand.SelectedItems.Count = 0) Then
            MsgBox("Please select a command first.")
        Else
            If (MessageBox.Show("Delete command : " + lbxGroupCommand.SelectedItem.ToString(), "", MessageBoxButtons.OKCancel) <> Windows.Forms.DialogResult.Cancel) Then
                Dim FilePath As String
                FilePath = Application.StartupPath & "\Group Commands"
                FilePath = FilePath & "\" & lbxGroupCommand.SelectedItem.ToString & ".cmd"
                System.IO.File.Delete(FilePath)
                lbxGroupCommand.Items.Remove(lbxGroupCommand.SelectedItem)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Renames the selected command's file to the name typed in EditItemForm. The new name must
    ''' pass FilenameIsOK and contain none of the listed characters. The list entry changes only if
    ''' Rename succeeds; any exception is shown instead.
    ''' </summary>
    Private Sub tsmEditName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEditName.Click
        If (lbxGroupCommand.SelectedItems.Count = 0) Then
            MsgBox("Please select a command first.")
        Else
            Dim StartupPath As String = Application.StartupPath & "\Group Commands"
            Dim oldfilename As String = StartupPath + "\" + lbxGroupCommand.SelectedItem.ToString() + ".cmd"
            Dim editfilename As New EditItemForm(lbxGroupCommand.SelectedItem.ToString)
            Dim newfilename As String

            If editfilename.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If FilenameIsOK(StartupPath + "\" + editfilename.newText + ".cmd") AndAlso editfilename.newText.IndexOfAny("\/:*?""<>|".ToCharArray) < 0 Then
                    newfilename = StartupPath + "\" + editfilename.newText + ".cmd"
                    Try
                        Rename(oldfilename, newfilename)
                        lbxGroupCommand.Items(lbxGroupCommand.SelectedIndex) = editfilename.newText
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
    ''' Loads the selected name's .cmd file into the grid with the same parsing as btnGroupLoad. If
    ''' the file is missing, the grid is left as it is but still renumbered.
    ''' </summary>
    Private Sub LoadGroupCommands(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmLoadCommand.Click
        Dim Filename As String = Application.StartupPath & "\Group Commands"
        Dim line As String
        Dim rowsIndex As Integer
        Dim sr As System.IO.StreamReader
        Dim thisDataGridViewRow As DataGridViewRow

        Filename = Filename + "\" + lbxGroupCommand.SelectedItem.ToString & ".cmd"
        If (System.IO.File.Exists(Filename) = True) Then
            dgvGroupCommand.Rows.Clear()
            sr = New System.IO.StreamReader(Filename)
            Try
                line = sr.ReadLine
                While (line <> "")
                    rowsIndex = dgvGroupCommand.Rows.Add()
                    thisDataGridViewRow = dgvGroupCommand.Rows(rowsIndex)
                    thisDataGridViewRow.Cells(0).Value = line.Substring(0, line.IndexOf(","))
                    line = line.Substring(line.IndexOf(",") + 1)
                    thisDataGridViewRow.Cells(1).Value = line.Substring(0, line.IndexOf(","))
                    line = line.Substring(line.IndexOf(",") + 1)
                    thisDataGridViewRow.Cells(2).Value = line.Substring(0, line.IndexOf(","))
                    thisDataGridViewRow.Cells(3).Value = line.Substring(line.IndexOf(",") + 1)
                    dgvGroupCommand.Rows(rowsIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                    line = sr.ReadLine
                End While
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                sr.Close()
            End Try
        End If
        Call AddRowNumbers()
    End Sub

    ''' <summary>
    ''' Splits the path into file name and folder and returns False as soon as either contains a
    ''' character that the platform rejects for that part; it uses no instance state.
    ''' </summary>
    Public Shared Function FilenameIsOK(ByVal fileNameAndPath As String) As Boolean
        Dim seperatedFilename As String = IO.Path.GetFileName(fileNameAndPath)
        Dim seperateDirectory As String = IO.Path.GetDirectoryName(fileNameAndPath)

        'Check file name
        For Each character As Char In IO.Path.GetInvalidFileNameChars
            If seperatedFilename.Contains(character) Then
                Return False
            End If
        Next

        'Check folders
        For Each character As Char In IO.Path.GetInvalidPathChars
            If seperateDirectory.Contains(character) Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' The timer stops itself while working and restarts afterwards. With no device selected (index
    ''' -1), every top-level control of the form is disabled, and their children follow; otherwise
    ''' all of them are enabled.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        tmrErrorProvider.Stop()

        If (SelectedDeviceIndex = -1) Then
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
