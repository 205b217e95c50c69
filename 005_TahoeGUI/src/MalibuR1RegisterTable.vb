' Shows and edits the registers of the device picked by SelectedGroupIndex and
' SelectedDeviceIndex. It offers a 64-row grid of 16-bit words built from that device's Buffer,
' one tabbed list of register names per page, single-register and raw-word read and write, and a
' group-command grid. That grid's rows of register, address and value can be read, written, saved
' to .cmd files in a Group Commands folder under the startup path and loaded from them. Load must
' run first, since it builds the tabs, list boxes and grid cells that every other handler indexes.
' Selecting a list item sets SelectedRegister, which the read, write and value controls then act
' on. After each write the form passes RegisterSetName to frmMain.NotifyPropertyChanged, and a
' PropertyChanged carrying that name makes it re-read and redraw.
Option Explicit On

Imports MalibuModule
Imports MalibuR1RegisterModule
Imports MalibuR1AdcModule
Imports UsbCommandModule
Imports UsbReportModule
Imports UtilityModule
Imports GlobalVariables
Imports System.ComponentModel
Imports System.IO

''' <summary>
''' The form reads SelectedGroupIndex and SelectedDeviceIndex afresh in every handler rather than
''' keeping them, so a device change elsewhere sends the next read, write or redraw to the new
''' device.
''' </summary>
Public Class MalibuR1RegisterTable
    ''' <summary>
    ''' One tab page and one list box per register page, at indexes 0 to 5, matching the six page
    ''' names in AddRegisterToListBox. Both arrays are filled during Load, so nothing may index them
    ''' before then.
    ''' </summary>
    Private tabRegisterPage(5) As TabPage
    Private lbxRegisterPage(5) As ListBox
    ''' <summary>
    ''' The register the page lists last selected. The read and write buttons act on it, and
    ''' nudRegisterValue_ValueChanged decodes with it.
    ''' </summary>
    Dim SelectedRegister As MalibuRegisterClass
    ''' <summary>
    ''' The register set the table shows, MalibuR1's here; MalibuRegisterTable and
    ''' MalibuR2RegisterTable show their family's set through the same form.
    ''' </summary>
    Friend RegisterDictionary As Dictionary(Of String, MalibuRegisterClass) = MalibuR1RegisterDictionary
    ''' <summary>
    ''' Rows of register data: column 0 is the key used in RegisterDictionary and in the list boxes,
    ''' and column 3 is the page index. The keyword search scans column 0 of every row.
    ''' </summary>
    Friend RegisterArray(,) As String = MalibuR1RegisterArray
    ''' <summary>
    ''' Held as Object, so ColorRegmap reads ComCnfgEnd, ComTrimStart and the other boundary members
    ''' by late binding at run time. A set lacking one of them fails only when the grid is coloured.
    ''' </summary>
    Friend RegisterSet As Object = MalibuR1
    ''' <summary>
    ''' The property name matched in RegisterUpdate_Event and passed to
    ''' frmMain.NotifyPropertyChanged after every write, so only notifications for this register set
    ''' refresh this form.
    ''' </summary>
    Friend RegisterSetName As String = "MalibuR1"

    ' Declare and initialize the event handler
    Public WithEvents RegisterUpdate As MainForm = frmMain

    ' Create the INotifyPropertyChanged.PropertyChanged event handler
    Private Sub RegisterUpdate_Event(ByVal sender As Object, _
        ByVal e As System.ComponentModel.PropertyChangedEventArgs) _
        Handles RegisterUpdate.PropertyChanged

        ' Refresh the form when the register data of this device changes.
        If e.PropertyName = RegisterSetName Then
            ' RefreshForm works through btnReadRegister.PerformClick, so a matching notification
            ' leads to a device read of SelectedRegister rather than only a redraw of cached data.
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Cancels a close the user starts, for example with the X button or Alt+F4, while shutdown,
    ''' Application.Exit and an owner closing may proceed. Me.Hide runs in every case, so a user
    ''' close leaves the instance alive with its lists and group commands intact.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        'Check the CloseReason to see if the user pressed the X or Used ALT+F4.
        'to close the form.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso
            e.CloseReason <> CloseReason.ApplicationExitCall AndAlso
            e.CloseReason <> CloseReason.FormOwnerClosing Then

            'Cancel the closing event
            e.Cancel = True

        End If
        ' The base call raises FormClosing with Cancel already set, so handlers of that event see
        ' the decision and can still change it.
        MyBase.OnFormClosing(e)
        'If the user is not shutting windows down or not some other code
        'calling the Forms.Close() method then hide the form and do not 
        'close it.
        Me.Hide()
    End Sub

    Private Sub MalibuR1RegisterTable_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Only becoming visible refreshes; hiding does nothing. The form therefore re-reads the
        ' device each time it is shown again.
        If Me.Visible Then
            RefreshForm()
        End If

    End Sub

    ''' <summary>
    ''' Puts the device's I2C address in the title, then reads and redraws, so the caption follows
    ''' whichever device is selected when the form is shown or notified.
    ''' </summary>
    Private Sub RefreshForm()
        If Use8BitAddress Then
            ' With Use8BitAddress the 7-bit address is shown shifted left one bit: an i2cAddress
            ' of &H40 gives 0x80, against 0x40 without it. PadLeft makes 5 show as 0x05.
            Me.Text = "Register Table - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0") & " - "
        Else
            Me.Text = "Register Table - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0") & " - "
        End If

        ' The read handler redraws the grid only on success, so RefreshRegisterTable is called
        ' again here to redraw from Buffer whatever the read left there.
        btnReadRegister.PerformClick()
        RefreshRegisterTable()
    End Sub

    ''' <summary>
    ''' Polls whether a device is selected and enables or disables every control placed directly on
    ''' the form; nested controls follow their container. The timer is stopped during the pass and
    ''' restarted after it, so it keeps ticking from Load onward.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(sender As Object, e As EventArgs) Handles tmrErrorProvider.Tick
        tmrErrorProvider.Stop()
        ' -1 marks that no device is selected.
        If SelectedDeviceIndex = -1 Then
            'Disable all control when no device is selected.
            For Each ctrl As Control In Controls
                ctrl.Enabled = False
            Next
        Else
            For Each ctrl As Control In Controls
                ctrl.Enabled = True
            Next
        End If
        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Builds the form in dependency order: list boxes, then the grid's columns and 64 rows, then
    ''' colours. Only after that does it select page 0's first register, because the later steps
    ''' index controls the earlier ones create. Page 0 must hold at least one register, or setting
    ''' its SelectedIndex to 0 throws.
    ''' </summary>
    Private Sub RegisterTable_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Leaves room between the write buttons and the error icons the write handlers set on
        ' failure.
        errWriteButton.SetIconPadding(Me.btnGroupWrite, 2)
        errWriteButton.SetIconPadding(Me.btnWriteRegister, 2)
        AddRegisterToListBox()

        ' The three group columns hold the register name, its hex address and its hex value, the
        ' order that saving and loading .cmd files use.
        For i = 0 To 2
            dgvGroupCommand.Columns(i).HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Bold)
            dgvGroupCommand.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        ' Lists the saved .cmd files once; a later save adds its own entry.
        AddGroupCommands()
        AddRegisterTable()

        'Refresh register table.
        RefreshRegisterTable()
        ColorRegmap()

        tbcRegister.SelectedIndex = 0
        ' Selecting the first item raises SelectedIndexChanged, which sets SelectedRegister and
        ' loads its value, so the read and write buttons have a register from the start. The list
        ' is sorted, so this is the first key in sorted order.
        lbxRegisterPage(0).SelectedIndex = 0

        ' Owner drawing hands each tab caption to tbcRegister_DrawItem, which bolds the selected
        ' one.
        tbcRegister.DrawMode = TabDrawMode.OwnerDrawFixed
        tmrErrorProvider.Start()
    End Sub

    Private Sub RefreshSelectedRegister()
        ' The register picked last, which Write writes, even where the list of the page turned to
        ' shows another; none is picked until Load selects the first.
        If SelectedRegister IsNot Nothing Then
            ' Assigning Value can raise ValueChanged, which marks the button "Write*". The text
            ' reset must therefore come after it for the value to show as unchanged.
            nudRegisterValue.Value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
            btnWriteRegister.Text = "Write"
        End If
    End Sub

    ''' <summary>
    ''' Fills the 64 by 8 grid from 1024 Buffer entries. Each cell is the high byte text at the odd
    ''' index followed by the low byte text at the even one. For row 2, column 3 the byte index is 2
    ''' * 16 + 2 * 2 = 36, so the cell shows Buffer(37) &amp; Buffer(36), the word at 0x24. It does
    ''' nothing while the form is hidden.
    ''' </summary>
    Private Sub RefreshRegisterTable()
        If Me.Visible Then
            For i = 0 To 63
                dgvRegisterTable.Rows(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                For j = 1 To 8
                    dgvRegisterTable(j, i).Value = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(i * 16 + (j - 1) * 2 + 1) & _
                                           Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(i * 16 + (j - 1) * 2)
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Creates one tab and one sorted list box per page name, tagging both with the page index,
    ''' then files every register key into the list box of its page. A page value outside 0 to 5, or
    ''' one that isn't a number, throws and is reported in a message box, leaving later rows
    ''' unlisted.
    ''' </summary>
    Private Sub AddRegisterToListBox()
        Try
            ' The order of these names is the page index. It is stored in Tag and matches column 3
            ' of RegisterArray.
            Dim PageName() As String = {"CNFG", "Trim", "User", "Read Only", "Read Write", "User RO"}

            For i = 0 To PageName.Length - 1
                Dim newTab As New TabPage
                newTab.Text = PageName(i)
                newTab.Tag = i
                Dim newListBox As New ListBox
                newListBox.Size = New Size(216, 237)
                ' Sorted lists show keys in sorted order whatever their order in RegisterArray, so
                ' list positions don't match array rows.
                newListBox.Sorted = True
                ' The selection handler reads this Tag to learn which page a list box belongs to.
                newListBox.Tag = i
                newTab.Controls.Add(newListBox)
                tbcRegister.Controls.Add(newTab)
                tabRegisterPage(i) = newTab
                lbxRegisterPage(i) = newListBox

                ' Add the event handlers to the listbox.
                AddHandler lbxRegisterPage(i).SelectedIndexChanged, AddressOf lbxRegisterPage_SelectedIndexChanged
                ' Focus also runs the selection handler, so returning to a page's list makes its
                ' highlighted item SelectedRegister again, and the Write button then targets it.
                AddHandler lbxRegisterPage(i).GotFocus, AddressOf lbxRegisterPage_SelectedIndexChanged
                ' Double-clicking an item appends that register to the group-command grid.
                AddHandler lbxRegisterPage(i).DoubleClick, AddressOf lbxRegisterPage_DoubleClick
            Next

            ' RegisterArray is two-dimensional with ten columns, so Length / 10 is the row
            ' count. For example, 1200 elements give rows 0 to 119. Column 0 holds the register
            ' key and column 3 its page index (0 to 5), which picks the list box.
            For r = 0 To CInt(RegisterArray.Length / 10 - 1)
                Dim curRegister As String = RegisterArray(r, 0)
                Dim curPage As Integer = RegisterArray(r, 3)
                lbxRegisterPage(curPage).Items.Add(curRegister)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the row-label column and eight word columns, then 64 rows for base addresses 0000 to
    ''' 03F0 in steps of 16, and fills them from Buffer. Unlike RefreshRegisterTable it fills cells
    ''' whether or not the form is visible, so the grid holds data when Load ends. It still needs a
    ''' valid selected device to index Board.
    ''' </summary>
    Private Sub AddRegisterTable()
        Dim column As DataGridViewTextBoxColumn
        column = New DataGridViewTextBoxColumn()
        column.Width = 42 * Xscale
        column.SortMode = DataGridViewColumnSortMode.NotSortable
        column.Name = "Base16"
        dgvRegisterTable.Columns.Add(column)
        column.HeaderText = ""

        For i = 0 To 7
            column = New DataGridViewTextBoxColumn()
            column.SortMode = DataGridViewColumnSortMode.NotSortable
            column.Width = 42 * Xscale
            column.Name = "A" & i.ToString()
            dgvRegisterTable.Columns.Add(column)
            ' Headers are each word's byte offset within its row: i = 0 to 7 gives 0, 2, 4, and so
            ' on up to E.
            column.HeaderText = Hex(i * 2)
            column.HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Bold)
        Next

        For i = 0 To 63
            ' Row labels are the row's base byte address in four hex digits: row 63 gives
            ' Hex(1008) = 3F0, shown as 03F0.
            dgvRegisterTable.Rows.Add(Hex(i * 16).PadLeft(4, "0"))
            dgvRegisterTable.Rows(i).Height = 20 * Yscale
        Next

        dgvRegisterTable.Columns(0).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        dgvRegisterTable.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        For i = 0 To 63
            dgvRegisterTable.Rows(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            For j = 1 To 8
                dgvRegisterTable(j, i).Value = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(i * 16 + (j - 1) * 2 + 1) & _
                                           Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(i * 16 + (j - 1) * 2)
            Next
        Next
        ColorRegmap()
    End Sub

    ''' <summary>
    ''' Colours each word cell by the address range it falls in, taking the bounds from RegisterSet.
    ''' The ElseIf chain tests ranges in ascending order, so it assumes each bound is no less than
    ''' the one before. Gaps between blocks are WhiteSmoke with no tooltip. Running it again resets
    ''' the YellowGreen and White highlights the write handlers leave on cells.
    ''' </summary>
    Private Sub ColorRegmap()
        Dim i, j, temp As Integer
        For i = 0 To 63
            For j = 1 To 8
                ' temp is the byte address of the cell's word, equal to i * 16 + (j - 1) * 2 as
                ' used elsewhere: row 1, column 8 gives 16 + 16 - 2 = 30, address 0x1E.
                temp = i * 16 + j * 2 - 2

                ' The configuration block is taken to start at address 0, since only its end is
                ' tested.
                If temp <= RegisterSet.ComCnfgEnd Then
                    dgvRegisterTable(j, i).Style.BackColor = Color.Aquamarine
                    dgvRegisterTable(j, i).ToolTipText = "Configuration Registers"
                ElseIf temp < RegisterSet.ComTrimStart Then
                    dgvRegisterTable(j, i).Style.BackColor = Color.WhiteSmoke
                ElseIf temp <= RegisterSet.ComTrimEnd Then
                    dgvRegisterTable(j, i).Style.BackColor = Color.Khaki
                    dgvRegisterTable(j, i).ToolTipText = "Trim Registers"
                ElseIf temp < RegisterSet.ComUserStart Then
                    dgvRegisterTable(j, i).Style.BackColor = Color.WhiteSmoke
                ElseIf temp <= RegisterSet.ComUserEnd Then
                    dgvRegisterTable(j, i).Style.BackColor = Color.PeachPuff
                    dgvRegisterTable(j, i).ToolTipText = "User Registers"
                ElseIf temp < RegisterSet.ComROStart Then
                    dgvRegisterTable(j, i).Style.BackColor = Color.WhiteSmoke
                ElseIf temp <= RegisterSet.ComROEnd Then
                    dgvRegisterTable(j, i).Style.BackColor = Color.BurlyWood
                    dgvRegisterTable(j, i).ToolTipText = "Read Only Registers"
                ElseIf temp < RegisterSet.ComRWStart Then
                    dgvRegisterTable(j, i).Style.BackColor = Color.WhiteSmoke
                ElseIf temp <= RegisterSet.ComRWEnd Then
                    dgvRegisterTable(j, i).Style.BackColor = Color.LightSteelBlue
                    dgvRegisterTable(j, i).ToolTipText = "Read/Write Registers"
                ElseIf temp < RegisterSet.ComUserROStart Then
                    dgvRegisterTable(j, i).Style.BackColor = Color.WhiteSmoke
                ElseIf temp <= RegisterSet.ComUserROEnd Then
                    dgvRegisterTable(j, i).Style.BackColor = Color.BurlyWood
                    dgvRegisterTable(j, i).ToolTipText = "User Read Only Registers"
                ElseIf temp <= &HFF Then
                    dgvRegisterTable(j, i).Style.BackColor = Color.WhiteSmoke
                Else
                    dgvRegisterTable(j, i).Style.BackColor = Color.White
                    dgvRegisterTable(j, i).ToolTipText = "PMBus Registers"
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Draws each tab caption centred in its rectangle, bold blue for the selected tab and regular
    ''' black for the others.
    ''' </summary>
    Private Sub tbcRegister_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles tbcRegister.DrawItem
        Dim tc As TabControl = DirectCast(sender, TabControl)

        Dim g As Graphics = e.Graphics

        Dim tf As Font = tc.Font
        Dim cf As SolidBrush = New SolidBrush(Color.Black)

        Dim tr As RectangleF = CType(tc.GetTabRect(e.Index), RectangleF)

        If (tc.SelectedIndex = e.Index) Then
            ' Both branches replace tf with a new Font, so the Dispose at the end releases that
            ' copy and never the TabControl's own Font.
            tf = New Font(tf, FontStyle.Bold)
            cf.Color = Color.Blue
        Else
            tf = New Font(tf, FontStyle.Regular)
        End If

        Dim format As New StringFormat()
        format.Alignment = StringAlignment.Center
        format.LineAlignment = StringAlignment.Center

        g.DrawString(tc.TabPages(e.Index).Text, tf, cf, tr, format)
        format.Dispose()
        cf.Dispose()
        tf.Dispose()
    End Sub

    ''' <summary>
    ''' Copies the clicked word's address and text into the word read and write boxes, ignoring
    ''' header-row and row-label clicks. Row 3, column 5 gives 3 * 16 + 4 * 2 = 56, shown as 0038.
    ''' </summary>
    Private Sub dgvRegisterTable_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRegisterTable.CellClick
        Dim selectedPageIndex As Integer = tbcRegister.SelectedIndex
        Dim rowIndex As Integer = e.RowIndex
        Dim colIndex As Integer = e.ColumnIndex

        If (rowIndex <> -1) And (colIndex <> 0) Then
            txtWordAddress.Text = Hex(rowIndex * 16 + (colIndex - 1) * 2).PadLeft(4, "0")
            ' The cell text is the high byte followed by the low byte, the same order
            ' btnWordWrite_Click expects in txtWordData.
            txtWordData.Text = dgvRegisterTable(colIndex, rowIndex).Value.ToString()
        End If
    End Sub

    ''' <summary>
    ''' Shared by SelectedIndexChanged and GotFocus of every page list. It makes the selected key
    ''' SelectedRegister and loads its address, bit range, value limit, description and decoded
    ''' value into the edit controls.
    ''' </summary>
    Private Sub lbxRegisterPage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim curListBox As ListBox = CType(sender, ListBox)
        Dim curRegisterPage As Integer = curListBox.Tag
        ' With nothing selected SelectedItem is Nothing, which VB compares as equal to an empty
        ' string, so the block is skipped.
        If curListBox.SelectedItem <> "" Then
            Dim selectedRegisterKey As String = curListBox.SelectedItem.ToString
            Dim curRegister As MalibuRegisterClass = RegisterDictionary(selectedRegisterKey)

            SelectedRegister = curRegister

            ' Shows the address in hex and the bit range as top:bottom. A register at address 5
            ' starting at bit 4 with length 3 shows x05 [6:4].
            lblRegisterAddress.Text = "x" & Hex(curRegister.Address).PadLeft(2, "0") & " [" & (curRegister.Start + curRegister.Length - 1).ToString & _
                                       ":" & curRegister.Start.ToString & "]"
            ' Maximum is set before the value so the new register's value fits: a length of 3
            ' allows 0 to 7, and a length of 16 allows 0 to 65535.
            nudRegisterValue.Maximum = 2 ^ curRegister.Length - 1
            SetValue(nudRegisterValue, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, curRegister))
            txtDescription.Text = curRegister.Description

            lblRegisterDecoded.Text = MalibuR1RegisterDecoder(curRegister, nudRegisterValue.Value)
        End If
    End Sub

    ''' <summary>
    ''' Appends the register selected in the visible page's list to the group-command grid; the same
    ''' register can be added more than once.
    ''' </summary>
    Private Sub lbxRegisterPage_DoubleClick(sender As Object, e As EventArgs)
        Dim curListBox As ListBox = CType(sender, ListBox)
        Dim newRowIndex As Integer = dgvGroupCommand.Rows.Add()
        Dim curRow As DataGridViewRow = dgvGroupCommand.Rows(newRowIndex)

        Dim selectedPageIndex As Integer = tbcRegister.SelectedIndex
        ' The key comes from the list on the shown tab, which is the one double-clicked, since
        ' only the selected tab's list is visible.
        Dim selectedRegisterKey As String = lbxRegisterPage(selectedPageIndex).SelectedItem.ToString
        Dim curRegister As MalibuRegisterClass = RegisterDictionary(selectedRegisterKey)

        ' The group read, write and click handlers later use cell 0 as a RegisterDictionary key,
        ' so this relies on Register matching the register's dictionary key.
        curRow.Cells(0).Value = curRegister.Register
        curRow.Cells(1).Value = Hex(curRegister.Address).PadLeft(2, "0")
        ' The value is written as unpadded hex, so 10 appears as A. btnGroupWrite_Click reads it
        ' back by prefixing &H.
        curRow.Cells(2).Value = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, curRegister))

        dgvGroupCommand.Rows(newRowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        AddRowNumbers()
    End Sub

    ''' <summary>
    ''' Shows the clicked row's register description. The EventArgs overload near the end of the
    ''' class handles the same event, so both run on each click.
    ''' </summary>
    Private Sub dgvGroupCommand_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvGroupCommand.CellClick
        Dim selectedRowIndex As Integer = e.RowIndex
        If selectedRowIndex <> -1 Then
            Dim selectedRegisterKey As String = dgvGroupCommand(0, selectedRowIndex).Value.ToString
            Dim curRegister As MalibuRegisterClass = RegisterDictionary(selectedRegisterKey)
            txtGroupDesription.Text = curRegister.Description
        End If
    End Sub

    ''' <summary>
    ''' True until the keyword box is first clicked. That click clears the placeholder and sets
    ''' black text; later clicks keep what was typed.
    ''' </summary>
    Private firstmouseclick As Boolean = True
    Private Sub txtKeyWord_MouseClick(sender As Object, e As MouseEventArgs) Handles txtKeyWord.MouseClick
        If firstmouseclick Then
            txtKeyWord.ForeColor = Color.Black
            ' Clearing the text raises TextChanged with an empty keyword, which every key
            ' contains, so the search list fills with all registers.
            txtKeyWord.Text = ""
        End If
        firstmouseclick = False
    End Sub

    ''' <summary>
    ''' Rebuilds the search results from every row of RegisterArray. Only the typed text is lowered,
    ''' and String.Contains is case-sensitive, so a key matches only where it holds the lowercase
    ''' form of what was typed: typing "VOUT" looks for "vout".
    ''' </summary>
    Private Sub txtKeyWord_TextChanged(sender As Object, e As EventArgs) Handles txtKeyWord.TextChanged
        Dim key As String, i As Integer
        lbxSearchResult.Items.Clear()
        For i = 0 To RegisterArray.GetUpperBound(0)
            key = RegisterArray(i, 0)
            If key.Contains(txtKeyWord.Text.ToLower) Then
                lbxSearchResult.Items.Add(key)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Switches to the page given by the result's TabIndex, selects the key in that page's list and
    ''' scrolls it to the top. The selection raises SelectedIndexChanged, making it
    ''' SelectedRegister. This relies on TabIndex equalling the page in column 3 of RegisterArray,
    ''' where AddRegisterToListBox placed the key.
    ''' </summary>
    Private Sub lbxSearchResult_Click(sender As Object, e As EventArgs) Handles lbxSearchResult.Click
        If lbxSearchResult.SelectedItem <> "" Then
            Dim newPageIndex As Integer = RegisterDictionary(lbxSearchResult.SelectedItem.ToString).TabIndex
            tbcRegister.SelectedIndex = newPageIndex
            lbxRegisterPage(newPageIndex).SelectedItem = lbxSearchResult.SelectedItem
            lbxRegisterPage(newPageIndex).TopIndex = lbxRegisterPage(newPageIndex).SelectedIndex
        End If

    End Sub

    ''' <summary>
    ''' Makes the same jump as a click on a search result, but prompts when no result is selected.
    ''' </summary>
    Private Sub btnGoToRegister_Click(sender As Object, e As EventArgs)
        If lbxSearchResult.SelectedItems.Count > 0 Then
            Dim newPageIndex As Integer = RegisterDictionary(lbxSearchResult.SelectedItem.ToString).TabIndex
            tbcRegister.SelectedIndex = newPageIndex
            lbxRegisterPage(newPageIndex).SelectedItem = lbxSearchResult.SelectedItem
            lbxRegisterPage(newPageIndex).TopIndex = lbxRegisterPage(newPageIndex).SelectedIndex
        Else
            MsgBox("Please select a register first.")
        End If
    End Sub

    ''' <summary>
    ''' Appends the double-clicked result to the group grid as the page-list double-click does. The
    ''' Click that precedes a double-click has already moved the page list to it.
    ''' </summary>
    Private Sub lbxSearchResult_DoubleClick(sender As Object, e As EventArgs) Handles lbxSearchResult.DoubleClick
        If lbxSearchResult.SelectedItem <> Nothing Then
            Dim newRowIndex As Integer = dgvGroupCommand.Rows.Add()
            Dim curRow As DataGridViewRow = dgvGroupCommand.Rows(newRowIndex)
            Dim selectedRegisterKey As String = lbxSearchResult.SelectedItem.ToString
            Dim curRegister As MalibuRegisterClass = RegisterDictionary(selectedRegisterKey)

            curRow.Cells(0).Value = curRegister.Register
            curRow.Cells(1).Value = Hex(curRegister.Address).PadLeft(2, "0")
            curRow.Cells(2).Value = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, curRegister))

            dgvGroupCommand.Rows(newRowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            AddRowNumbers()
        End If
    End Sub

    ''' <summary>
    ''' Decodes the new value and marks the Write button with an asterisk. It runs for changes made
    ''' by code as well as by the user.
    ''' </summary>
    Private Sub nudRegisterValue_ValueChanged(sender As Object, e As EventArgs) Handles nudRegisterValue.ValueChanged
        lblRegisterDecoded.Text = MalibuR1RegisterDecoder(SelectedRegister, nudRegisterValue.Value)
        btnWriteRegister.Text = "Write*"
    End Sub

    ''' <summary>
    ''' Reads SelectedRegister from the device. On success it shows the value and its decoding,
    ''' redraws the grid from Buffer and recolours it, which clears write highlights. Failures and
    ''' exceptions go to the status strip.
    ''' </summary>
    Private Sub btnReadRegister_Click(sender As Object, e As EventArgs) Handles btnReadRegister.Click
        Dim rtnrqt As ReturnInfo
        If SelectedRegister Is Nothing Then MsgBox("Please select a register first.")

        Try
            ' No read is made unless the device's i2cOK equals 2; otherwise rtnrqt keeps its
            ' default value and the branches below act on that.
            If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 Then
                rtnrqt = MalibuReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
            End If

            If rtnrqt = ReturnInfo.AllOK Then
                SetValue(nudRegisterValue, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister))
                lblRegisterDecoded.Text = MalibuR1RegisterDecoder(SelectedRegister, nudRegisterValue.Value)
                RefreshRegisterTable()
                ColorRegmap()
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
            ElseIf rtnrqt = ReturnInfo.USBnot_init Then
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
        ' Error icons on both write buttons are cleared after every read, whatever its result.
        errWriteButton.SetError(btnWriteRegister, "")
        errWriteButton.SetError(btnWordWrite, "")
    End Sub

    ''' <summary>
    ''' Writes the nudRegisterValue value to SelectedRegister. UpdateRegisterValue runs first so the
    ''' Buffer entries read next hold the word to send: the high byte text at Address + 1, then the
    ''' low byte text at Address. On success only the affected grid cell changes; failures show as
    ''' an error icon on the button.
    ''' </summary>
    Private Sub btnWriteRegister_Click(sender As Object, e As EventArgs) Handles btnWriteRegister.Click
        Dim rtnrqt As ReturnInfo
        Dim targetAddr As Byte = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress
        If SelectedRegister Is Nothing Then MsgBox("Please select a register first.")
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister, nudRegisterValue.Value)
        Dim regValInStr As String = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(SelectedRegister.Address + 1) & _
                     Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(SelectedRegister.Address)
        If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 Then
            ' Page byte 0 is passed with the register address, whereas btnWordWrite_Click sends
            ' the typed address's high byte as the page.
            rtnrqt = MalibuWriteRegister(targetAddr, 0, SelectedRegister.Address, regValInStr)
        End If

        If rtnrqt = ReturnInfo.AllOK Then
            ' Maps the byte address to its grid cell: &H26 = 38 gives row 38 \ 16 = 2 and column
            ' (38 Mod 16) \ 2 + 1 = 4, the column headed 6.
            Dim bfrIndx As Integer = SelectedRegister.Address
            Dim pageind As Integer = bfrIndx \ 16
            Dim regind As Integer = (bfrIndx Mod 16) \ 2 + 1
            ' A changed cell turns YellowGreen; an unchanged one turns White, overriding its range
            ' colour until ColorRegmap runs again.
            If dgvRegisterTable(regind, pageind).Value <> regValInStr Then
                dgvRegisterTable(regind, pageind).Value = regValInStr
                dgvRegisterTable(regind, pageind).Style.BackColor = Color.YellowGreen
            Else
                dgvRegisterTable(regind, pageind).Style.BackColor = Color.White
            End If

            errWriteButton.SetError(btnWriteRegister, "")
        ElseIf rtnrqt = ReturnInfo.USBnot_init Then
            errWriteButton.SetError(btnWriteRegister, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWriteRegister, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
        ' The text reset and the notification happen whatever the result, so a failed write still
        ' triggers the refresh in RegisterUpdate_Event.
        btnWriteRegister.Text = "Write"
        frmMain.NotifyPropertyChanged(RegisterSetName)
    End Sub

    ''' <summary>
    ''' Passes every row's value to UpdateRegisterValue, then writes all rows' registers in one
    ''' WriteRegisterList call. Each value cell is read as hex by prefixing &amp;H, so "1F" gives
    ''' 31. A cell that isn't hex text throws before WriteRegisterList, after earlier rows have
    ''' already gone to UpdateRegisterValue.
    ''' </summary>
    Private Sub btnGroupWrite_Click(sender As Object, e As EventArgs) Handles btnGroupWrite.Click
        Dim rtnrqt As ReturnInfo
        Dim curRegister As MalibuRegisterClass
        Dim curValue As Integer
        Dim curRegisterList As New List(Of MalibuRegisterClass)

        For i = 0 To dgvGroupCommand.RowCount - 1
            curRegister = RegisterDictionary(dgvGroupCommand.Rows(i).Cells(0).Value)
            curValue = "&H" & dgvGroupCommand.Rows(i).Cells(2).Value
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, curRegister, curValue)
            curRegisterList.Add(curRegister)
        Next
        rtnrqt = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, curRegisterList)

        If rtnrqt = ReturnInfo.AllOK Then
            errWriteButton.SetError(btnGroupWrite, "")
        ElseIf rtnrqt = ReturnInfo.USBnot_init Then
            errWriteButton.SetError(btnGroupWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnGroupWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
        frmMain.NotifyPropertyChanged(RegisterSetName)
    End Sub

    ''' <summary>
    ''' Reads every row's register in one ReadRegisterList call, then on success replaces each value
    ''' cell with the register's value in unpadded hex. Nothing is sent to frmMain and the register
    ''' grid isn't redrawn.
    ''' </summary>
    Private Sub btnGroupRead_Click(sender As Object, e As EventArgs) Handles btnGroupRead.Click
        Dim rtnrqt As ReturnInfo
        Dim curRegister As MalibuRegisterClass
        Dim curValue As Integer
        Dim curRegisterList As New List(Of MalibuRegisterClass)

        For i = 0 To dgvGroupCommand.RowCount - 1
            curRegister = RegisterDictionary(dgvGroupCommand.Rows(i).Cells(0).Value)
            curRegisterList.Add(curRegister)
        Next
        rtnrqt = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, curRegisterList)

        If rtnrqt = ReturnInfo.AllOK Then
            For i = 0 To dgvGroupCommand.RowCount - 1
                curRegister = RegisterDictionary(dgvGroupCommand.Rows(i).Cells(0).Value)
                curValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, curRegister)
                dgvGroupCommand.Rows(i).Cells(2).Value = Hex(curValue)
            Next
            tssMessage.Text = "Ready"
            tssMessage.ForeColor = Color.Black
        ElseIf rtnrqt = ReturnInfo.USBnot_init Then
            tssMessage.Text = "Check USB cable connections."
            tssMessage.ForeColor = Color.Red
        Else
            tssMessage.Text = "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI."
            tssMessage.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Reads one 16-bit word at the hex address in txtWordAddress. The text gives both the grid
    ''' cell and the bytes sent: "38" pads to "0038", so page &amp;H00 and register &amp;H38 go to
    ''' the device, while 56 selects row 3, column 5.
    ''' </summary>
    Private Sub btnWordRead_Click(sender As Object, e As EventArgs) Handles btnWordRead.Click
        Dim rtnrqt As ReturnInfo
        Dim ustr As String = ""
        Dim targetAddr As Byte = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress
        Dim totalvalue As Integer
        Try
            ' Text that isn't hex makes this conversion throw, which is reported in the status
            ' strip before anything is sent.
            totalvalue = "&H" & txtWordAddress.Text
        Catch ex As Exception
            tssMessage.Text = ex.Message
            tssMessage.ForeColor = Color.Red
            Exit Sub
        End Try
        Dim pageind As Integer = totalvalue \ 16
        Dim regind As Integer = (totalvalue Mod 16) \ 2 + 1
        If SelectedRegister Is Nothing Then MsgBox("Please select a register first.")
        txtWordAddress.Text = txtWordAddress.Text.ToUpper().PadLeft(4, "0")
        ' Only the first four characters are used, so the page and register bytes each come from
        ' two hex digits and fit a Byte.
        Dim pgadrr As Byte = "&H" & txtWordAddress.Text.Substring(0, 2)
        Dim regaddr As Byte = "&H" & txtWordAddress.Text.Substring(2, 2)
        Try
            rtnrqt = MalibuReadRegister(targetAddr, pgadrr, regaddr, ustr, 2)
            If rtnrqt = ReturnInfo.AllOK Then
                txtWordData.Text = ustr
                ' A returned "12AB" stores "AB" at Buffer(totalvalue) and "12" at
                ' Buffer(totalvalue + 1), keeping Buffer's low-byte-first order.
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(totalvalue) = ustr.Substring(2, 2)
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(totalvalue + 1) = ustr.Substring(0, 2)
                ' Only a changed cell is highlighted. An address past the grid's 64 rows throws
                ' here and is shown in the status strip.
                If dgvRegisterTable(regind, pageind).Value <> txtWordData.Text Then
                    dgvRegisterTable(regind, pageind).Value = txtWordData.Text
                    dgvRegisterTable(regind, pageind).Style.BackColor = Color.YellowGreen
                End If
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
            ElseIf rtnrqt = ReturnInfo.USBnot_init Then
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
        errWriteButton.SetError(btnWriteRegister, "")
        errWriteButton.SetError(btnWordWrite, "")
    End Sub

    ''' <summary>
    ''' Writes the typed data word to the typed address, then reads it back. Buffer takes the typed
    ''' data before any write is tried, so it holds the new word even if the write fails. The write
    ''' goes ahead when i2cOK is 2 or ForceI2cPMBusOk is set.
    ''' </summary>
    Private Sub btnWordWrite_Click(sender As Object, e As EventArgs) Handles btnWordWrite.Click
        Dim rtnrqt As ReturnInfo
        Dim targetAddr As Byte = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress
        Dim totalvalue As Integer
        Dim writenvalue As Integer
        Try
            totalvalue = "&H" & txtWordAddress.Text
            ' Either text failing to parse as hex stops here with an error icon, before Buffer or
            ' the device is touched.
            writenvalue = "&H" & txtWordData.Text
        Catch ex As Exception
            errWriteButton.SetError(btnWordWrite, ex.Message)
            Exit Sub
        End Try
        Dim pageind As Integer = totalvalue \ 16
        Dim regind As Integer = (totalvalue Mod 16) \ 2 + 1
        Dim ustr As String = ""
        ' Data "1f" becomes "001F", so "00" goes to Buffer(totalvalue + 1) and "1F" to
        ' Buffer(totalvalue).
        txtWordData.Text = txtWordData.Text.ToUpper().PadLeft(4, "0")
        txtWordAddress.Text = txtWordAddress.Text.ToUpper().PadLeft(4, "0")
        Dim pgadrr As Byte = "&H" & txtWordAddress.Text.Substring(0, 2)
        Dim regaddr As Byte = "&H" & txtWordAddress.Text.Substring(2, 2)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(totalvalue + 1) = txtWordData.Text.Substring(0, 2)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Buffer(totalvalue) = txtWordData.Text.Substring(2, 2)

        If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk = True Then
            rtnrqt = MalibuWriteRegister(targetAddr, pgadrr, regaddr, txtWordData.Text)
        End If
        If rtnrqt = ReturnInfo.AllOK Then
            ' The read-back result decides success, but the grid cell takes the typed text rather
            ' than ustr.
            rtnrqt = MalibuReadRegister(targetAddr, pgadrr, regaddr, ustr, 2)
        End If
        If rtnrqt = ReturnInfo.AllOK Then
            errWriteButton.SetError(btnWordWrite, "")
            If dgvRegisterTable(regind, pageind).Value <> txtWordData.Text Then
                dgvRegisterTable(regind, pageind).Value = txtWordData.Text
                dgvRegisterTable(regind, pageind).Style.BackColor = Color.YellowGreen
            End If
        ElseIf rtnrqt = ReturnInfo.USBnot_init Then
            errWriteButton.SetError(btnWordWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWordWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
        ' Sent whatever the result, so RegisterUpdate_Event refreshes the form afterwards.
        frmMain.NotifyPropertyChanged(RegisterSetName)
        btnWriteRegister.Text = "Write"
    End Sub

    ''' <summary>
    ''' Checks an edited value cell in the group grid, finding the register through the current
    ''' cell's row. Empty text, or a CInt result outside 0 to 2 ^ Length - 1, is refused with a row
    ''' error, and e.Cancel keeps the cell in edit. For a length of 4 the limit is 15.
    ''' </summary>
    Private Sub dgvGroupCommand_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs)
        Dim headerText As String = dgvGroupCommand.Columns(e.ColumnIndex).HeaderText
        Dim curRowIndex As Integer = dgvGroupCommand.CurrentCell.RowIndex
        Dim curColIndex As Integer = dgvGroupCommand.CurrentCell.ColumnIndex
        Dim curRegister As MalibuRegisterClass = RegisterDictionary(dgvGroupCommand.Rows(curRowIndex).Cells(0).Value)
        Dim maxValue As Integer = 2 ^ curRegister.Length - 1

        ' Check for the string "Value" on the cell to be validated.
        If headerText.Equals("Value") Then
            If String.IsNullOrEmpty(e.FormattedValue.ToString) Then
                dgvGroupCommand.Rows(e.RowIndex).ErrorText =
                    "Value must not be empty"
                e.Cancel = True
            ElseIf CInt(e.FormattedValue) > maxValue Or CInt(e.FormattedValue) < 0 Then
                dgvGroupCommand.Rows(e.RowIndex).ErrorText =
                    "Value must be >= " & "0" & " " & " and < " & maxValue.ToString
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the row error that validation set once editing ends.
    ''' </summary>
    Private Sub dgvGroupCommand_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs)
        dgvGroupCommand.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub

    ''' <summary>
    ''' Numbers the row headers 1, 2, 3 in grid order. It is called after each add, move or delete
    ''' so the numbers follow positions.
    ''' </summary>
    Private Sub AddRowNumbers()
        Dim rowNumber As Integer
        For Each row As DataGridViewRow In dgvGroupCommand.Rows
            dgvGroupCommand.Rows(rowNumber).HeaderCell.Value = (rowNumber + 1).ToString
            rowNumber += 1
        Next
    End Sub

    Private Sub btnGroupCmdMoveUp_Click(sender As Object, e As EventArgs) Handles btnGroupCmdMoveUp.Click
        If dgvGroupCommand.CurrentCell IsNot Nothing Then
            ' The top row can't move up, so MoveRow never inserts at -1.
            If dgvGroupCommand.CurrentCell.RowIndex = 0 Then Exit Sub
            MoveRow(-1)
            AddRowNumbers()
        End If
    End Sub

    Private Sub btnGroupCmdMoveDown_Click(sender As Object, e As EventArgs) Handles btnGroupCmdMoveDown.Click
        If dgvGroupCommand.CurrentCell IsNot Nothing Then
            ' The last row can't move down, so MoveRow never inserts past the end.
            If dgvGroupCommand.CurrentCell.RowIndex = dgvGroupCommand.RowCount - 1 Then Exit Sub
            MoveRow(1)
            AddRowNumbers()
        End If
    End Sub

    ''' <summary>
    ''' Moves the current row by i places, -1 for up and 1 for down, by removing it and inserting
    ''' the same row object at the new index. The current cell then moves to the same column in the
    ''' new place, so repeated clicks keep moving that row.
    ''' </summary>
    Private Sub MoveRow(ByVal i As Integer)
        Try
            If dgvGroupCommand.SelectedCells.Count > 0 Then
                Dim rowindex As Integer = dgvGroupCommand.CurrentCell.RowIndex
                Dim colindex As Integer = dgvGroupCommand.CurrentCell.ColumnIndex
                Dim r As DataGridViewRow = dgvGroupCommand.CurrentRow
                dgvGroupCommand.Rows.Remove(r)
                dgvGroupCommand.Rows.Insert(rowindex + i, r)
                dgvGroupCommand.CurrentCell = dgvGroupCommand(colindex, rowindex + i)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Removes the first selected row. A whole row must be selected, for example by its header;
    ''' selected cells alone bring the prompt.
    ''' </summary>
    Private Sub btnGroupDeleteSingleCommand_Click(sender As Object, e As EventArgs) Handles btnGroupDeleteSingleCommand.Click
        If dgvGroupCommand.SelectedRows.Count > 0 Then
            dgvGroupCommand.Rows.Remove(dgvGroupCommand.SelectedRows(0))
            AddRowNumbers()
        Else
            MessageBox.Show("Select a row number first.")
        End If
    End Sub

    Private Sub btnGroupDeleteAllCommands_Click(sender As Object, e As EventArgs) Handles btnGroupDeleteAllCommands.Click
        If dgvGroupCommand.Rows.Count > 0 Then
            If MessageBox.Show("Do you want to delete all items?", "Confirm", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                dgvGroupCommand.Rows.Clear()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs alongside the CellClick handler above. With exactly one cell selected it switches the
    ''' page tab to the row's register and selects it there. Through the list's
    ''' SelectedIndexChanged, that makes it SelectedRegister and loads its value.
    ''' </summary>
    Private Sub dgvGroupCommand_CellClick(sender As Object, e As EventArgs) Handles dgvGroupCommand.CellClick
        If dgvGroupCommand.SelectedCells.Count = 1 Then
            Dim srowind As Integer = dgvGroupCommand.SelectedCells.Item(0).RowIndex
            Dim curRegister As MalibuRegisterClass = RegisterDictionary(dgvGroupCommand.Rows(srowind).Cells(0).Value.ToString())
            tbcRegister.SelectedIndex = curRegister.TabIndex
            lbxRegisterPage(curRegister.TabIndex).SelectedItem = dgvGroupCommand.Rows(srowind).Cells(0).Value
            lbxRegisterPage(curRegister.TabIndex).TopIndex = lbxRegisterPage(curRegister.TabIndex).SelectedIndex
        Else
            MsgBox("Please select only one register.")
        End If
    End Sub

    ''' <summary>
    ''' Saves the group grid to a .cmd file, one line per row with the three cell texts joined by
    ''' commas, such as "name,26,1F"; a cell holding a comma splits differently on load. The Group
    ''' Commands folder under the startup path is created if missing and offered as the start
    ''' folder.
    ''' </summary>
    Private Sub btnGroupSave_Click(sender As Object, e As EventArgs) Handles btnGroupSave.Click
        Dim dlgSaveFile As New SaveFileDialog
        If dgvGroupCommand.Rows.Count = 0 Then
            MsgBox("There are no group register to save.")
            Exit Sub
        End If

        Dim str As String
        Dim i, j As Integer

        Dim groupcmd As String = Application.StartupPath & "\Group Commands"
        If Not Directory.Exists(groupcmd) Then Directory.CreateDirectory(groupcmd)
        dlgSaveFile.InitialDirectory = groupcmd
        dlgSaveFile.DefaultExt = "cmd"
        dlgSaveFile.Filter = "group register files (*.cmd)|*.cmd|All files (*.*)|*.*"
        dlgSaveFile.FilterIndex = 1
        dlgSaveFile.OverwritePrompt = True
        dlgSaveFile.Title = "Save File"
        If dlgSaveFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim streamWriter As StreamWriter = New StreamWriter(dlgSaveFile.FileName)
            For i = 0 To dgvGroupCommand.RowCount - 1
                str = ""
                For j = 0 To 2
                    str = str & dgvGroupCommand.Rows(i).Cells(j).Value.ToString() & ","
                Next
                ' Cuts the comma after the last cell.
                str = str.Substring(0, str.LastIndexOf(","))
                streamWriter.WriteLine(str)
            Next
            streamWriter.Close()
            Dim newGroupCmd As String = Path.GetFileName(dlgSaveFile.FileName)
            ' The list entry is the file name without its .cmd extension, so "a.b.cmd" is listed
            ' as "a.b".
            If Path.GetExtension(newGroupCmd) = ".cmd" Then
                ' The entry holds only the name; LoadGroupCommand and the rename and delete items
                ' rebuild the full path inside the Group Commands folder.
                lbxGroupCommand.Items.Add(Path.GetFileNameWithoutExtension(newGroupCmd))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads a chosen .cmd file into the group grid, replacing its rows. Lines are read up to the
    ''' end of the file or the first empty line, so anything after a blank line is ignored. The
    ''' third field keeps any further commas. The file isn't added to the command list.
    ''' </summary>
    Private Sub btnGroupLoad_Click(sender As Object, e As EventArgs) Handles btnGroupLoad.Click
        Dim dlgOpenFile As New OpenFileDialog
        Dim groupcmd As String = Application.StartupPath & "\Group Commands"
        If Directory.Exists(groupcmd) Then
            dlgOpenFile.InitialDirectory = groupcmd
        Else
            dlgOpenFile.InitialDirectory = Application.StartupPath
        End If
        dlgOpenFile.DefaultExt = "cmd"
        dlgOpenFile.Filter = "group register files (*.cmd)|*.cmd|All files (*.*)|*.*"
        dlgOpenFile.FilterIndex = 1
        dlgOpenFile.Title = "Open File"

        If dlgOpenFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim curline As String
            Dim newRowIndex As Integer
            dgvGroupCommand.Rows.Clear()
            Dim streamReader As New StreamReader(dlgOpenFile.FileName)
            Try
                curline = streamReader.ReadLine
                ' ReadLine returns Nothing at end of file, which compares equal to an empty string
                ' and ends the loop.
                Do While curline <> ""
                    ' The row is added before the line is parsed, so a line that fails leaves a
                    ' partly filled row behind.
                    newRowIndex = dgvGroupCommand.Rows.Add
                    With dgvGroupCommand.Rows(newRowIndex)
                        ' Each line must contain at least two commas, or the load ends with a
                        ' message. The register is the text before the first comma, the address the
                        ' text before the second, and the value everything after it.
                        .Cells(0).Value = curline.Substring(0, curline.IndexOf(","))
                        curline = curline.Substring(curline.IndexOf(",") + 1)
                        .Cells(1).Value = curline.Substring(0, curline.IndexOf(","))
                        curline = curline.Substring(curline.IndexOf(",") + 1)
                        .Cells(2).Value = curline
                    End With
                    dgvGroupCommand.Rows(newRowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    curline = streamReader.ReadLine
                Loop
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                streamReader.Close()
            End Try

            AddRowNumbers()
        End If

    End Sub

    ''' <summary>
    ''' Lists the .cmd files in the Group Commands folder by name without extension, or nothing if
    ''' the folder is absent. The extension test is case-sensitive, so a file ending in .CMD is
    ''' skipped.
    ''' </summary>
    Private Sub AddGroupCommands()
        Dim groupcmd As String = Application.StartupPath & "\Group Commands"
        If Directory.Exists(groupcmd) Then
            Dim dirInfo As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(groupcmd)
            Dim newCmd As String

            For Each file As System.IO.FileInfo In dirInfo.GetFiles()
                If file.Extension = ".cmd" Then
                    newCmd = Path.GetFileNameWithoutExtension(file.Name)
                    lbxGroupCommand.Items.Add(newCmd)
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' A right click opens the context menu at the pointer for the item already selected; this
    ''' handler doesn't change the selection.
    ''' </summary>
    Private Sub lbxGroupCommand_MouseDown(sender As Object, e As MouseEventArgs) Handles lbxGroupCommand.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If lbxGroupCommand.SelectedItems.Count > 0 Then
                cmsGroupCommand.Show(lbxGroupCommand, New Point(e.X, e.Y))
            Else
                MsgBox("Please select a command first.")
            End If
        End If
    End Sub

    Private Sub lbxGroupCommand_KeyDown(sender As Object, e As KeyEventArgs) Handles lbxGroupCommand.KeyDown
        ' Delete removes the name from the list only. Its file stays in the folder and is listed
        ' again the next time the form loads.
        If e.KeyCode = Keys.Delete Then
            If (lbxGroupCommand.SelectedItem <> Nothing) Then
                lbxGroupCommand.Items.RemoveAt(lbxGroupCommand.SelectedIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected command's file and its list entry after confirmation; any answer but
    ''' Cancel proceeds. File.Delete raises no error if the file is already gone.
    ''' </summary>
    Private Sub tsmDeleteCommand_Click(sender As Object, e As EventArgs) Handles tsmDeleteCommand.Click
        Dim groupcmd As String = Application.StartupPath & "\Group Commands"
        If lbxGroupCommand.SelectedItems.Count = 0 Then
            MsgBox("Please select a command first.")
        ElseIf MessageBox.Show("Delete command : " & lbxGroupCommand.SelectedItem.ToString, "", MessageBoxButtons.OKCancel) <> DialogResult.Cancel Then
            File.Delete(groupcmd & "\" & lbxGroupCommand.SelectedItem.ToString & ".cmd")
            lbxGroupCommand.Items.Remove(lbxGroupCommand.SelectedItem)
        End If
    End Sub

    ''' <summary>
    ''' Renames the selected command's file to the name typed in EditItemForm and replaces the list
    ''' entry at the same index.
    ''' </summary>
    Private Sub tsmEditName_Click(sender As Object, e As EventArgs) Handles tsmEditName.Click
        Dim groupcmd As String = Application.StartupPath & "\Group Commands"
        If lbxGroupCommand.SelectedItems.Count = 0 Then
            MsgBox("Please select a command first.")
        Else
            Dim filename2change As String = groupcmd & "\" & lbxGroupCommand.SelectedItem.ToString & ".cmd"
            Dim dlg As New EditItemForm(lbxGroupCommand.SelectedItem.ToString)
            If (dlg.ShowDialog() = DialogResult.OK) Then
                ' Only the new name is checked, and a name already taken is refused. The file is
                ' renamed before the list entry is updated.
                If FilenameIsOK(groupcmd & "\" & dlg.newText) AndAlso dlg.newText.IndexOfAny("\/:*?""<>|".ToCharArray) < 0 Then
                    Dim newfilename As String = groupcmd & "\" & dlg.newText & ".cmd"
                    If File.Exists(newfilename) Then
                        MsgBox("A command with this name already exists.")
                    Else
                        ' Rename moves the file to the new name within the same folder.
                        Rename(filename2change, newfilename)
                        lbxGroupCommand.Items(lbxGroupCommand.SelectedIndex) = dlg.newText
                    End If
                Else
                    MsgBox("The filename cannot contain \ / : * ? "" < > | ")
                End If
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
    ''' Loads the selected command's file from the Group Commands folder, parsing lines as
    ''' btnGroupLoad_Click does. A missing file leaves the grid as it was and only renumbers it. A
    ''' parse error is reported, the rows read so far are kept and numbered, and the description
    ''' step is skipped.
    ''' </summary>
    Private Sub LoadGroupCommand()
        If lbxGroupCommand.SelectedItem Is Nothing Then Exit Sub
        Dim groupcmd As String = Application.StartupPath & "\Group Commands"
        groupcmd = groupcmd & "\" & lbxGroupCommand.SelectedItem.ToString & ".cmd"
        If File.Exists(groupcmd) Then
            Dim curline As String
            Dim newRowIndex As Integer
            dgvGroupCommand.Rows.Clear()
            Dim streamReader As New StreamReader(groupcmd)
            Try
                curline = streamReader.ReadLine
                Do While curline <> ""
                    newRowIndex = dgvGroupCommand.Rows.Add
                    With dgvGroupCommand.Rows(newRowIndex)
                        .Cells(0).Value = curline.Substring(0, curline.IndexOf(","))
                        curline = curline.Substring(curline.IndexOf(",") + 1)
                        .Cells(1).Value = curline.Substring(0, curline.IndexOf(","))
                        curline = curline.Substring(curline.IndexOf(",") + 1)
                        .Cells(2).Value = curline
                    End With
                    dgvGroupCommand.Rows(newRowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    curline = streamReader.ReadLine
                Loop
            Catch ex As Exception
                MsgBox(ex.Message)
                AddRowNumbers()
                Exit Sub
            Finally
                streamReader.Close()
            End Try

        End If
        AddRowNumbers()

        ' The first row's description is shown when the grid holds a row.
        If dgvGroupCommand.Rows.Count > 0 Then
            Dim firstRegister As MalibuRegisterClass = RegisterDictionary(dgvGroupCommand(0, 0).Value.ToString)
            txtGroupDesription.Text = firstRegister.Description
        End If
    End Sub

    ''' <summary>
    ''' True when the name part holds no character from GetInvalidFileNameChars and the directory
    ''' part none from GetInvalidPathChars.
    ''' </summary>
    Public Shared Function FilenameIsOK(fileNameAndPath As String) As Boolean
        ' A \ or / in the name moves text into the directory part, so fileName never holds those
        ' characters; tsmEditName_Click tests for them itself.
        Dim fileName As String = System.IO.Path.GetFileName(fileNameAndPath)
        Dim filePath As String = System.IO.Path.GetDirectoryName(fileNameAndPath)
        Dim invalidCharsForFileName() As Char = System.IO.Path.GetInvalidFileNameChars

        For Each c As Char In invalidCharsForFileName
            If fileName.Contains(c) Then
                Return False
            End If
        Next

        Dim invalidCharsForPath() As Char = System.IO.Path.GetInvalidPathChars
        For Each c As Char In invalidCharsForPath
            If filePath.Contains(c) Then
                Return False
            End If
        Next
        Return True
    End Function

    Private Function MalibuR1RegisterDecoder(ByVal register As MalibuRegisterClass, ByVal value As Integer) As String

        Return ""

    End Function


End Class
