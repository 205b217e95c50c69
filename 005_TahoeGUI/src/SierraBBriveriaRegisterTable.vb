' Drives a register window for one device. Twelve tabs, each tied to a page code, pair a sorted
' list of named registers with a 16 by 16 grid of word values, and a group grid collects registers
' to read or write in one batch. Picking a name in a list stores that register in
' SelectedRegister, which the single-register Read and Write buttons act on through the shared
' ReadRegister, WriteRegister, GetRegisterValue and UpdateRegisterValue calls for
' SelectedGroupIndex and SelectedDeviceIndex. Writes go into the cached value first, are sent,
' read back, and then announced as "SierraB" on the main form, whose PropertyChanged for that name
' refreshes this form. Group lists are saved to and loaded from .cmd text files in a Group
' Commands folder beside the application. Load must run first, because it builds the tabs, lists
' and grids that every other handler indexes by tab position.
Imports System.IO
Public Class SierraBBriveriaRegisterTable
    ''' <summary>
    ''' Bound WithEvents to the main form instance, so the PropertyChanged handler below receives
    ''' that form's notifications, including the "SierraB" one this form sends after each write.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' Only the "SierraB" property name refreshes this window; any other property change on the
    ''' main form is ignored.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, _
                         ByVal e As System.ComponentModel.PropertyChangedEventArgs) _
                         Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "SierraB" Then
            RefreshForm()
        End If
    End Sub
    ''' <summary>
    ''' Any close that is not a system shutdown, an Application.Exit call or the owner closing is
    ''' cancelled. The user's close button therefore only hides the window, and its built tabs,
    ''' grids and group list survive for the next show. Hide runs in every case, after the base
    ''' handler.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If (e.CloseReason <> CloseReason.WindowsShutDown) _
             AndAlso (e.CloseReason <> CloseReason.ApplicationExitCall) _
             AndAlso (e.CloseReason <> CloseReason.FormOwnerClosing) Then
            ' This form was closed by the user, cancel the close
            e.Cancel = True
        End If
        ' Perform other form closing processing
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Each time the form is shown again, the selected register and the current page grid are
    ''' reloaded from the cached values, so they reflect writes made while it was hidden.
    ''' </summary>
    Private Sub SierraBRegisterTable_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            RefreshForm()
        End If
    End Sub
    ''' <summary>
    ''' Reloads the single-register view first and then the grid of the current tab; both read only
    ''' cached values through GetRegisterValue, without going to the bus.
    ''' </summary>
    Private Sub RefreshForm()
        RefreshSelectedRegister()
        RefreshRegisterMap()
    End Sub
    ''' <summary>
    ''' The register the single-register controls act on. It is set by the page lists' selection
    ''' handler and read by RefreshSelectedRegister, the value editor and the Read and Write
    ''' buttons.
    ''' </summary>
    Private SelectedRegister As RegisterClass
    ''' <summary>
    ''' Order matters: the tabs and lists must exist before the grids, and both must exist before
    ''' the first tab and first list entry are selected, because the handlers index dgvRegisterMap
    ''' and lbxRegisterPage by tab position. Selecting entry 0 of the first list raises its
    ''' SelectedIndexChanged, which sets SelectedRegister. The timer started last keeps enabling or
    ''' disabling the controls according to the device selection.
    ''' </summary>
    Private Sub RegisterMap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        errWriteButton.SetIconPadding(btnGroupWrite, 2)
        errWriteButton.SetIconPadding(btnWriteRegister, 2)
        Call AddRegisterToListBox()

        'change header text format'
        For i As Integer = 0 To 3
            dgvGroupCommand.Columns(i).HeaderCell.Style.Font = New Drawing.Font("Arial", 8, FontStyle.Bold)
            dgvGroupCommand.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        Call AddGroupCommands()
        Call AddRegisterMap()
        Call RefreshRegisterMap()
        tbcRegister.SelectedIndex = 0
        lbxRegisterPage(0).SelectedIndex = 0
        tmrErrorProvider.Start()
    End Sub
    Private Sub RefreshSelectedRegister()
        ' The register picked last, which Write writes, even where the list of the page turned to
        ' shows another; none is picked until Load selects the first.
        If SelectedRegister IsNot Nothing Then
            SetValue(nudRegisterValue, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister))
            ' The star that nudRegisterValue_ValueChanged adds marks an unwritten edit; after the
            ' value is reloaded from the cache, the label goes back to plain Write.
            btnWriteRegister.Text = "Write"

        End If
    End Sub
    ''' <summary>
    ''' Refresh data in register map.
    ''' </summary>
    Private Sub RefreshRegisterMap()

        ' Only the grid of the selected tab is refreshed, and only while the form is visible. Cell
        ' (column j, row i) holds the word at address i*16 + (j-1): row 2, column 5 is address 36
        ' (0x24), and a cached value of 0x1A shows as "001A". A cell whose text changed turns
        ' yellow-green for this refresh, and an unchanged one goes back to white, so only the
        ' latest differences stay marked.
        If Me.Visible Then
            Dim selIndex As Integer = tbcRegister.SelectedIndex
            Dim addr As Integer
            Dim newTxt As String
            For j = 1 To 16
                For i = 0 To 15
                    addr = i * 16 + (j - 1)
                    newTxt = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, selIndex, addr)).PadLeft(4, "0")
                    If dgvRegisterMap(selIndex).Item(j, i).Value <> newTxt Then
                        dgvRegisterMap(selIndex).Item(j, i).Value = newTxt
                        dgvRegisterMap(selIndex).Item(j, i).Style.BackColor = Color.YellowGreen
                    Else
                        dgvRegisterMap(selIndex).Item(j, i).Style.BackColor = Color.White
                    End If
                Next
            Next
        End If
    End Sub
    ''' <summary>
    ''' One tab and one list per page code, indexed 0 to 11 in the order of regPageCode; PageToIndex
    ''' relies on the same order.
    ''' </summary>
    Private tabRegisterPage(11) As TabPage
    Private lbxRegisterPage(11) As ListBox
    ''' <summary>
    ''' Builds the twelve tabs with their register lists and fills the lists by name. Each tab and
    ''' list carries its position as Tag, which the selection handler reads back as the page index.
    ''' </summary>
    Private Sub AddRegisterToListBox()

        Dim regName As String
        Dim regPage, i, index As Integer
        Dim tbp As TabPage
        Dim lbx As ListBox
        ' Page codes in tab order. The label array below must have the same length and order,
        ' since entry i of each describes tab i.
        Dim regPageCode() As Integer = {&H20, &H21, &H22, _
                                        &H30, &H31, &H32, _
                                        &H40, _
                                        &H50, _
                                        &H60, &H61, &H62, _
                                        &H70}
        Dim regPageHexStr() As String = {"20 L0CF", "21  L1CF", "22  GLCF", "30 L0CT", "31 L1CT", "32 GLCT", "40 GLTr", " 50 OTP1", "60 L0ST", "61  L1ST", "62 GLST", "70 PWM"}
        Try
            For i = 0 To regPageCode.Length - 1
                tbp = New TabPage
                tbp.Text = regPageHexStr(i)
                tbp.Tag = i
                lbx = New ListBox
                lbx.Size = New Size(216, 237)
                ' Sorted, so each list is alphabetical rather than in register-table order;
                ' registers are always found by name, never by position.
                lbx.Sorted = True
                lbx.Tag = i
                tbp.Controls.Add(lbx)
                tbcRegister.Controls.Add(tbp)
                tabRegisterPage(i) = tbp
                lbxRegisterPage(i) = lbx
                ' GotFocus uses the same handler, so clicking back into a list makes its current
                ' entry SelectedRegister again even when the selection does not change.
                AddHandler lbxRegisterPage(i).SelectedIndexChanged, AddressOf lbxRegisterPage_SelectedIndexChanged
                AddHandler lbxRegisterPage(i).GotFocus, AddressOf lbxRegisterPage_SelectedIndexChanged
                AddHandler lbxRegisterPage(i).DoubleClick, AddressOf lbxRegisterPage_DoubleClick
            Next

            ' The loop treats the table as rows of 16 entries, so Length / 16 is the row count:
            ' 640 entries give rows 0 to 39. Column 0 of a row is the name and column 1 the page
            ' code.
            For i = 0 To SierraBRegisterArray.Length / 16 - 1

                regName = SierraBRegisterArray(i, 0)
                regPage = SierraBRegisterArray(i, 1)
                index = Array.IndexOf(regPageCode, regPage)
                ' From this table, only registers on the first three page codes, 0x20 to 0x22, are
                ' listed; the other tabs get names only from the second table below.
                If regPage >= &H20 And regPage <= &H22 Then
                    lbxRegisterPage(index).Items.Add(regName)
                End If
            Next

            ' The second table is listed only for one Board.Customer value or one Board.UserLevel
            ' value, and its rows may go to any of the twelve pages. A page code not in
            ' regPageCode gives index -1, and the exception that follows is caught below.
            If Board.Customer = "BRIVERIA" Or Board.UserLevel = "MOUNTAIN" Then
                For i = 0 To SierraBBriveriaRegisters.Length / 16 - 1
                    regName = SierraBBriveriaRegisters(i, 0)
                    regPage = SierraBBriveriaRegisters(i, 1)
                    index = Array.IndexOf(regPageCode, regPage)
                    lbxRegisterPage(index).Items.Add(regName)
                Next
            End If
        Catch ex As Exception
            ' A failure while building shows the exception text and keeps the tabs and list
            ' entries built so far.
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' One grid per tab. All twelve are added to the same tabRegisterMap container at the same
    ''' position, so the one brought to front is the one seen.
    ''' </summary>
    Private dgvRegisterMap(11) As DataGridView
    ''' <summary>
    ''' Each grid has 17 columns and 16 rows. Column 0 holds the row's base address and columns 1 to
    ''' 16 the low hex digit 0 to F, so each cell names one of 256 word addresses. Row j shows
    ''' Hex(j*16) padded to four digits; for example, row 3 shows "0030". Widths and heights are
    ''' multiplied by Xscale and Yscale. Every data cell starts as "0000", so the first refresh's
    ''' text comparison has a value to compare against.
    ''' </summary>
    Private Sub AddRegisterMap()
        Dim c As DataGridViewTextBoxColumn
        Dim dgv As DataGridView
        Dim rowIndex, colIndex As Integer


        For index = 0 To 11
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
            dgvRegisterMap(index) = dgv
            AddHandler dgvRegisterMap(index).CellClick, AddressOf dgvRegisterMap_CellClick

            c = New DataGridViewTextBoxColumn
            c.Width = 42 * Xscale
            c.SortMode = DataGridViewColumnSortMode.NotSortable
            c.Name = "Base16"
            dgvRegisterMap(index).Columns.Add(c)
            c.HeaderText = ""
            For i = 0 To 15
                c = New DataGridViewTextBoxColumn
                c.SortMode = DataGridViewColumnSortMode.NotSortable
                c.Width = 42 * Xscale
                c.Name = "A" + i.ToString
                dgvRegisterMap(index).Columns.Add(c)
                c.HeaderText = Hex(i)
                c.HeaderCell.Style.Font = New Drawing.Font("Arial", 8, FontStyle.Bold)
            Next

            For j = 0 To 15
                dgvRegisterMap(index).Rows.Add(Hex(j * 16).PadLeft(4, "0"))
                dgvRegisterMap(index).Rows(j).Height = 20 * Yscale
            Next
            dgvRegisterMap(index).Columns(0).DefaultCellStyle.Font = New Drawing.Font("Arial", 8, FontStyle.Bold)
            dgvRegisterMap(index).Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            For rowIndex = 0 To 15
                dgvRegisterMap(index).Rows(rowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                For colIndex = 1 To 16 ' Start from column 1 instead of 0
                    dgvRegisterMap(index).Item(colIndex, rowIndex).Value = "0000"
                Next
            Next


        Next
    End Sub
    ''' <summary>
    ''' Switching tabs brings that page's grid to front and loads all 256 cells straight from the
    ''' device's PageBuffer for the tab index, clearing every highlight. The cells take the buffer
    ''' values as stored rather than the padded hex text RefreshRegisterMap writes.
    ''' </summary>
    Private Sub tbcRegister_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbcRegister.SelectedIndexChanged
        Dim selIndex As Integer = tbcRegister.SelectedIndex
        Dim address As Integer = 0
        ' Mono raises this while the tabs are added, before the grids exist.
        If dgvRegisterMap(selIndex) Is Nothing Then Exit Sub
        dgvRegisterMap(selIndex).BringToFront()
        Dim RowIndex As Integer
        Dim ColIndex As Integer
        For ColIndex = 1 To 16
            For RowIndex = 0 To 15
                address = RowIndex * 16 + (ColIndex - 1)
                dgvRegisterMap(selIndex).Item(ColIndex, RowIndex).Value = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(selIndex, address)
                dgvRegisterMap(selIndex).Item(ColIndex, RowIndex).Style.BackColor = Color.White
            Next
        Next
    End Sub

    ''' <summary>
    ''' Clicking a data cell copies its address and text into the word fields used by the word Read
    ''' and Write buttons. Row 3, column 11 gives address 3*16 + 10 = 58, shown as "003A". The
    ''' header row (-1) and the address column 0 are ignored.
    ''' </summary>
    Private Sub dgvRegisterMap_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim page As Integer = tbcRegister.SelectedIndex
        Dim rowIndex As Integer = e.RowIndex
        Dim columnIndex As Integer = e.ColumnIndex
        If rowIndex <> -1 And columnIndex <> 0 Then
            txtWordAddress.Text = Hex(rowIndex * 16 + (columnIndex - 1)).PadLeft(4, "0")
            txtWordData.Text = dgvRegisterMap(page).Item(columnIndex, rowIndex).Value.ToString
        End If
    End Sub
    ''' <summary>
    ''' Looks the selected name up in SierraBRegisterDictionary, makes it SelectedRegister, then
    ''' shows its address, bit range and cached value. Address 5 with Start 4 and Length 3 shows
    ''' "x05 [6:4]", and the editor maximum becomes 2^3 - 1 = 7.
    ''' </summary>
    Private Sub lbxRegisterPage_SelectedIndexChanged(ByVal sender As Object, _
                                       ByVal e As EventArgs)
        Dim lbx As ListBox = CType(sender, ListBox)
        Dim Page As Integer = lbx.Tag
        ' With no selection, SelectedItem is Nothing, which Visual Basic treats as equal to "" in
        ' this comparison, so an empty list changes nothing.
        If lbx.SelectedItem <> "" Then

            Dim c As RegisterClass
            c = SierraBRegisterDictionary(lbx.SelectedItem.ToString)
            SelectedRegister = c
            lblRegisterAddress.Text = "x" + Hex(c.Address).PadLeft(2, "0") + " [" + (c.Start + c.Length - 1).ToString + ":" + (c.Start).ToString + "]"
            ' The maximum is set before the value, so a cached value of up to Length bits fits the
            ' new range.
            nudRegisterValue.Maximum = 2 ^ (c.Length) - 1
            SetValue(nudRegisterValue, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, c))
            txtDescription.Text = c.Description
            lblRegisterDecoded.Text = RegisterDecoder(c, nudRegisterValue.Value)
        End If
    End Sub
    ''' <summary>
    ''' Appends a group row for the register selected in the list of the current tab, which is taken
    ''' from tbcRegister rather than from the clicked list. Page and address show as two hex digits
    ''' (page 0x21 gives "21", address 5 gives "05"). The value is hex without padding, which
    ''' btnGroupWrite later parses back as hex.
    ''' </summary>
    Private Sub lbxRegisterPage_DoubleClick(ByVal sender As Object, _
                                 ByVal e As EventArgs)
        Dim lbx As ListBox = CType(sender, ListBox)
        Dim i As Integer = dgvGroupCommand.Rows.Add()
        Dim dgvr As DataGridViewRow = dgvGroupCommand.Rows(i)
        Dim page As Integer
        Dim r As RegisterClass
        page = tbcRegister.SelectedIndex
        r = SierraBRegisterDictionary(lbxRegisterPage(page).SelectedItem.ToString)

        dgvr.Cells(0).Value = r.Register
        dgvr.Cells(1).Value = Hex(r.Page).PadLeft(2, "0")
        dgvr.Cells(2).Value = Hex(r.Address).PadLeft(2, "0")
        dgvr.Cells(3).Value = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r))
        dgvGroupCommand.Rows(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        AddRowNumbers()
    End Sub
    ''' <summary>
    ''' True until the keyword box is first clicked; that first click clears whatever text the box
    ''' starts with and switches it to black.
    ''' </summary>
    Private firstmouseclick As Boolean = True
    Private Sub txtKeyWord_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtKeyWord.MouseClick
        If firstmouseclick Then
            txtKeyWord.ForeColor = Color.Black
            ' Clearing the text raises TextChanged with an empty keyword, which every name
            ' contains, so the result list fills with all registers.
            txtKeyWord.Text = ""
        End If

        firstmouseclick = False
    End Sub
    ''' <summary>
    ''' Rebuilds the result list on each change by a substring test against every name in the
    ''' register table and, under the same Board condition as the page lists, the second table.
    ''' Unlike the page lists, the first table is searched on all pages. The keyword is lowercased
    ''' before the test, and names are compared exactly as stored.
    ''' </summary>
    Private Sub txtKeyWord_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKeyWord.TextChanged
        lbxSearchResult.Items.Clear()
        Dim regName As String
        Dim upperBound As Integer = SierraBRegisterArray.GetUpperBound(0)
        For i = 0 To upperBound
            regName = SierraBRegisterArray(i, 0)
            If regName.Contains(txtKeyWord.Text.ToLower) Then
                lbxSearchResult.Items.Add(regName)
            End If
        Next
        If Board.Customer = "BRIVERIA" Or Board.UserLevel = "MOUNTAIN" Then
            Dim briveriaUpperbound As Integer = SierraBBriveriaRegisters.GetUpperBound(0)
            For i = 0 To briveriaUpperbound
                regName = SierraBBriveriaRegisters(i, 0)
                If regName.Contains(txtKeyWord.Text.ToLower) Then
                    lbxSearchResult.Items.Add(regName)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Jumps to the clicked result. PageToIndex turns the register's page code into a tab index,
    ''' that tab is selected, and the name is selected in its list and scrolled to the top.
    ''' Selecting it there raises the list's selection handler, so the result also becomes
    ''' SelectedRegister. Only names present in the dictionary move anything.
    ''' </summary>
    Private Sub lbxSearchResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxSearchResult.Click
        'search the register with KeyWords and select it in the Register Map tab page
        Dim exist As Boolean
        Dim page As Integer
        Dim c As RegisterClass

        If lbxSearchResult.SelectedItem Is Nothing Then Exit Sub
        exist = SierraBRegisterDictionary.ContainsKey(lbxSearchResult.SelectedItem.ToString)
        If exist Then
            c = SierraBRegisterDictionary(lbxSearchResult.SelectedItem.ToString)
            page = PageToIndex(c.Page)
            tbcRegister.SelectedIndex = page
            lbxRegisterPage(page).SelectedItem = lbxSearchResult.SelectedItem
            lbxRegisterPage(page).TopIndex = lbxRegisterPage(page).SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' Performs the same jump as a click on a result, and asks for a selection when none exists.
    ''' </summary>
    Private Sub btnGoToRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'click the "go to register" button in the searchresult page to locate the page in the register table 
        Dim page As Integer
        Dim c As RegisterClass
        If lbxSearchResult.SelectedItems.Count > 0 Then
            c = SierraBRegisterDictionary(lbxSearchResult.SelectedItem.ToString)
            page = PageToIndex(c.Page)
            tbcRegister.SelectedIndex = page
            lbxRegisterPage(page).SelectedItem = lbxSearchResult.SelectedItem
            lbxRegisterPage(page).TopIndex = lbxRegisterPage(page).SelectedIndex
        Else
            MsgBox("Please select a register first.")
        End If
    End Sub
    ''' <summary>
    ''' Appends a group row for the double-clicked result, in the same cell format as a double-click
    ''' in a page list.
    ''' </summary>
    Private Sub lbxSearchResult_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxSearchResult.DoubleClick
        Dim exist As Boolean
        Dim i As Integer 'Integer of rows'
        Dim RegisterInstance As RegisterClass
        If lbxSearchResult.SelectedItem Is Nothing Then Exit Sub
        i = dgvGroupCommand.Rows.Add()
        Dim dgvr As DataGridViewRow = dgvGroupCommand.Rows(i)
        exist = SierraBRegisterDictionary.ContainsKey(lbxSearchResult.SelectedItem.ToString)
        If exist Then
            RegisterInstance = SierraBRegisterDictionary(lbxSearchResult.SelectedItem.ToString)

            dgvr.Cells(0).Value = RegisterInstance.Register
            dgvr.Cells(1).Value = Hex(RegisterInstance.Page).PadLeft(2, "0")
            dgvr.Cells(2).Value = Hex(RegisterInstance.Address).PadLeft(2, "0")
            dgvr.Cells(3).Value = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterInstance))
            dgvGroupCommand.Rows(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            AddRowNumbers()
        End If

    End Sub

    ''' <summary>
    ''' Maps a page code to its tab index, in the same order as AddRegisterToListBox: 0x31 gives 4,
    ''' 0x70 gives 11, and a code not listed gives -1. The array is Byte to match the Byte argument,
    ''' because Array.IndexOf compares boxed values and a boxed Integer never equals a boxed Byte.
    ''' </summary>
    Private Function PageToIndex(ByVal page As Byte) As Integer

        Dim regPageCode() As Byte = {&H20, &H21, &H22, _
                                    &H30, &H31, &H32, _
                                    &H40, _
                                    &H50, _
                                    &H60, &H61, &H62, _
                                    &H70}
        Return Array.IndexOf(regPageCode, page)
    End Function
    ''' <summary>
    ''' Every change of the editor, by the user or by code, re-decodes the value and marks the
    ''' button "Write*" as an unwritten edit; the paths that reload or write the value set it back
    ''' to "Write".
    ''' </summary>
    Private Sub nudRegisterValue_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRegisterValue.ValueChanged

        lblRegisterDecoded.Text = RegisterDecoder(SelectedRegister, nudRegisterValue.Value)

        btnWriteRegister.Text = "Write*"

    End Sub

    ''' <summary>
    ''' The status strip's orange back color serves as a busy flag: a read starts only if the strip
    ''' is not already orange, and it is set back to white when the read ends, whatever the outcome.
    ''' Result 0 reloads the editor, the decoded text and the grid from the cache. -1 is reported as
    ''' a cable problem, and any other code as a bus interruption.
    ''' </summary>
    Private Sub btnReadRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadRegister.Click
        Dim result As Integer
        If SelectedRegister Is Nothing Then MsgBox("Please select a register first.")
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            Try
                result = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
                If result = 0 Then
                    SetValue(nudRegisterValue, (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)))
                    lblRegisterDecoded.Text = RegisterDecoder(SelectedRegister, nudRegisterValue.Value)
                    RefreshRegisterMap()
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf result = -1 Then
                    tssMessage.Text = "Check USB cable connections."
                    tssMessage.ForeColor = Color.Red
                Else
                    tssMessage.Text = "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI."
                    tssMessage.ForeColor = Drawing.Color.Red
                End If
            Catch ex As Exception
                tssMessage.Text = ex.Message
                tssMessage.ForeColor = Drawing.Color.Red
            End Try
            tssMessage.BackColor = Color.White
            ' A read clears the error icons on both write buttons.
            errWriteButton.SetError(btnWriteRegister, "")
            errWriteButton.SetError(btnWordWrite, "")
        End If
    End Sub
    ''' <summary>
    ''' Puts the editor value into the cached register, sends it, and on success reads it back so
    ''' the cache holds what the device reports. The result of the last step run sets the error
    ''' icon: 0 clears it, -1 points to the cable, and anything else reports a bus interruption.
    ''' </summary>
    Private Sub btnWriteRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteRegister.Click
        Dim result As Integer
        If SelectedRegister Is Nothing Then MsgBox("Please select a register first.")
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister, nudRegisterValue.Value)
        result = WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
        If result = 0 Then
            result = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
        End If
        If result = 0 Then
            errWriteButton.SetError(btnWriteRegister, "")
        ElseIf result = -1 Then
            errWriteButton.SetError(btnWriteRegister, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWriteRegister, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
        btnWriteRegister.Text = "Write"
        ' Announces the change as "SierraB" through the main form; this form's own
        ' RegisterUpdate_Event reacts to that name by refreshing.
        frmMain.NotifyPropertyChanged("SierraB")
    End Sub
    ''' <summary>
    ''' Each group row's value is parsed as hex ("1F" gives 31) and stored in the cache for the
    ''' register named in column 0. All rows then go out in one WriteRegisterList call, in row
    ''' order. Unlike the single write, no read back follows.
    ''' </summary>
    Private Sub btnGroupWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupWrite.Click
        Dim result As Integer
        Dim r As RegisterClass
        Dim val As Integer

        Dim registerList As New List(Of RegisterClass)
        For i As Integer = 0 To dgvGroupCommand.RowCount - 1  'from row 0 to the bottom row'
            r = SierraBRegisterDictionary(dgvGroupCommand.Rows(i).Cells(0).Value)
            val = CInt("&H" & dgvGroupCommand.Rows(i).Cells(3).Value)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r, val)
            registerList.Add(r)
        Next
        result = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, registerList)
        If result = 0 Then
            errWriteButton.SetError(btnGroupWrite, "")

        ElseIf result = -1 Then
            errWriteButton.SetError(btnGroupWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnGroupWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
        frmMain.NotifyPropertyChanged("SierraB")
    End Sub
    ''' <summary>
    ''' Reads all listed registers in one ReadRegisterList call. Only on success does it write each
    ''' row's cached value back into the Value column as unpadded hex; a failure leaves the column
    ''' unchanged and is reported in the status strip.
    ''' </summary>
    Private Sub btnGroupRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupRead.Click
        Dim result As Integer
        Dim r As RegisterClass
        Dim val As Integer ' contains the value of register to be read from ReadRegister Function
        Dim registerList As New List(Of RegisterClass)
        ' Fill the registerList with listed register command in dgvGroupCommand for reading '
        For i As Integer = 0 To dgvGroupCommand.RowCount - 1  'from row 0 to the bottom row'
            r = SierraBRegisterDictionary(dgvGroupCommand.Rows(i).Cells(0).Value)

            registerList.Add(r)
        Next
        result = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, registerList)
        If result = 0 Then
            For i As Integer = 0 To dgvGroupCommand.RowCount - 1  'from row 0 to the bottom row'
                r = SierraBRegisterDictionary(dgvGroupCommand.Rows(i).Cells(0).Value)
                val = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r)
                dgvGroupCommand.Rows(i).Cells(3).Value = Hex(val)

            Next
            tssMessage.Text = "Ready"
            tssMessage.ForeColor = Color.Black
        ElseIf result = -1 Then
            tssMessage.Text = "Check USB cable connections."
            tssMessage.ForeColor = Color.Red
        Else
            tssMessage.Text = "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI."
            tssMessage.ForeColor = Drawing.Color.Red
        End If

    End Sub
    ''' <summary>
    ''' Reads one 16-bit word at the hex address typed in the word field, on the page of the current
    ''' tab, passing the tab index rather than the page code. Address "3A" is 58, which lands in row
    ''' 58 \ 16 = 3 and column 58 Mod 16 + 1 = 11. Text that is not hex stops here with the parse
    ''' message. The orange busy flag works as in btnReadRegister.
    ''' </summary>
    Private Sub btnWordRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWordRead.Click
        'read all 16bit data from selected page'
        Dim result As Integer
        Dim selectTab As Integer
        Dim address As Integer
        Dim row, col As Integer
        selectTab = tbcRegister.SelectedIndex
        Try
            address = CInt("&H" & txtWordAddress.Text)
        Catch ex As Exception
            tssMessage.Text = ex.Message
            tssMessage.ForeColor = Color.Red
            Exit Sub
        End Try
        row = address \ 16 '(dump extra remainder after divison)'
        col = (address Mod 16) + 1  'plus 1 becos first column of the datagrid begin with page header'
        If SelectedRegister Is Nothing Then MsgBox("Please select a register first.")
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            Try

                result = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, selectTab, address)
                If result = 0 Then
                    txtWordData.Text = Int2Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, selectTab, address)).PadLeft(4, "0")
                    ' The cell is updated and highlighted only if the four-digit text differs, the
                    ' same rule RefreshRegisterMap follows.
                    If dgvRegisterMap(selectTab).Item(col, row).Value <> txtWordData.Text Then
                        dgvRegisterMap(selectTab).Item(col, row).Value = txtWordData.Text
                        dgvRegisterMap(selectTab).Item(col, row).Style.BackColor = Color.YellowGreen
                    Else
                        dgvRegisterMap(selectTab).Item(col, row).Style.BackColor = Color.White
                    End If
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf result = -1 Then
                    tssMessage.Text = "Check USB cable connections."
                    tssMessage.ForeColor = Color.Red
                Else
                    tssMessage.Text = "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI."
                    tssMessage.ForeColor = Drawing.Color.Red
                End If
            Catch ex As Exception
                tssMessage.Text = ex.Message
                tssMessage.ForeColor = Drawing.Color.Red
            End Try
            tssMessage.BackColor = Color.White
            errWriteButton.SetError(btnWriteRegister, "")
            errWriteButton.SetError(btnWordWrite, "")
        End If
    End Sub
    ''' <summary>
    ''' Writes one word. Both fields are parsed as hex and stored in the cache for the current tab
    ''' index and address; the word is sent and read back on success. Before sending, both fields
    ''' are shown uppercase and padded to four digits, so "3a" becomes "003A". The grid cell is not
    ''' set here directly.
    ''' </summary>
    Private Sub btnWordWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWordWrite.Click
        'write all 16bit data from selected page'
        Dim result As Integer
        Dim address As Integer
        Dim data As Integer
        Dim page As Integer
        Dim row As Integer
        Dim col As Integer
        Try
            address = CInt("&H" & txtWordAddress.Text)
            data = CInt("&H" & txtWordData.Text)
        Catch ex As Exception
            errWriteButton.SetError(btnWordWrite, ex.Message)
            Exit Sub
        End Try
        page = tbcRegister.SelectedIndex
        row = address \ 16 '(dump extra remainder after divison)'
        col = (address Mod 16) + 1  'plus 1 becos first column of the datagrid begin with page header'

        txtWordData.Text = txtWordData.Text.ToUpper.PadLeft(4, "0")
        txtWordAddress.Text = txtWordAddress.Text.ToUpper.PadLeft(4, "0")
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, page, address, data)
        result = WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, page, address)

        If result = 0 Then
            result = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, page, address)
        End If
        If result = 0 Then
            errWriteButton.SetError(btnWordWrite, "")
        ElseIf result = -1 Then
            errWriteButton.SetError(btnWordWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWordWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
        ' The notification lets the "SierraB" handler refresh the views after the word write.
        frmMain.NotifyPropertyChanged("SierraB")
        btnWriteRegister.Text = "Write"

    End Sub
    ''' <summary>
    ''' Accepts a Value cell only if it is non-empty and between 0 and 2^Length - 1 for the row's
    ''' register; a 4-bit register allows 0 to 15. The entry goes through CInt, so it is read as a
    ''' decimal number here. Setting e.Cancel keeps the user in the cell until the value is valid,
    ''' and the row's ErrorText says why. The register comes from the current cell's row.
    ''' </summary>
    Private Sub dgvGroupCommand_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs)
        Dim columnIndex As Integer = e.ColumnIndex
        Dim columnHeader As String = dgvGroupCommand.Columns(columnIndex).HeaderText
        Dim rowIndex As Integer = dgvGroupCommand.CurrentCell.RowIndex
        Dim columnindex2 As Integer = dgvGroupCommand.CurrentCell.ColumnIndex

        Dim reg As RegisterClass = SierraBRegisterDictionary(dgvGroupCommand.Rows(rowIndex).Cells(0).Value)
        Dim regValMax As Integer = 2 ^ reg.Length - 1
        If columnHeader.Equals("Value") Then
            If String.IsNullOrEmpty(e.FormattedValue.ToString) Then
                dgvGroupCommand.Rows(e.RowIndex).ErrorText = "Value must not be empty"
                e.Cancel = True
            Else

                If CInt(e.FormattedValue) > regValMax Or CInt(e.FormattedValue) < 0 Then
                    dgvGroupCommand.Rows(e.RowIndex).ErrorText = "Value must be >= 0  and < " & regValMax.ToString
                    e.Cancel = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Clears the row's error mark once editing of a cell ends, so only a currently refused entry
    ''' shows it.
    ''' </summary>
    Private Sub dgvGroupCommand_CellEndEdit(ByVal sender As Object, _
    ByVal e As DataGridViewCellEventArgs)

        dgvGroupCommand.Rows(e.RowIndex).ErrorText = String.Empty


    End Sub
    ''' <summary>
    ''' Numbers the row headers 1 to n in current order. The numbers are plain text and do not
    ''' follow the rows, so this must run again after any add, move, delete or load.
    ''' </summary>
    Private Sub AddRowNumbers()
        Dim i As Integer
        For Each r As DataGridViewRow In dgvGroupCommand.Rows
            dgvGroupCommand.Rows(i).HeaderCell.Value = (i + 1).ToString()
            i += 1
        Next
    End Sub
    Private Sub btnGroupCmdMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupCmdMoveUp.Click
        ' An empty grid has no current cell; the top row cannot move up.
        If dgvGroupCommand.CurrentCell IsNot Nothing AndAlso dgvGroupCommand.CurrentCell.RowIndex <> 0 Then
            Call MoveRow(-1)
            Call AddRowNumbers()
        End If
    End Sub
    Private Sub btnGroupCmdMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupCmdMoveDown.Click
        ' The bottom row cannot move down, and an empty grid has nothing to move.
        If dgvGroupCommand.CurrentCell IsNot Nothing AndAlso dgvGroupCommand.CurrentCell.RowIndex <> dgvGroupCommand.RowCount - 1 Then
            Call MoveRow(1)
            Call AddRowNumbers()
        End If
    End Sub
    ''' <summary>
    ''' Moves the current row by i places (-1 up, +1 down). It removes the row and inserts the same
    ''' row object at its old index plus i, then puts the current cell back in the same column so
    ''' repeated clicks keep moving that row. Exceptions are caught without a message.
    ''' </summary>
    Private Sub MoveRow(ByVal i As Integer)
        Try
            If dgvGroupCommand.SelectedCells.Count > 0 Then
                Dim rowIndex As Integer = dgvGroupCommand.CurrentCell.RowIndex
                Dim colIndex As Integer = dgvGroupCommand.CurrentCell.ColumnIndex
                Dim dgvr As DataGridViewRow = dgvGroupCommand.CurrentRow
                dgvGroupCommand.Rows.Remove(dgvr)
                dgvGroupCommand.Rows.Insert(rowIndex + i, dgvr)
                dgvGroupCommand.CurrentCell = dgvGroupCommand(colIndex, rowIndex + i)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Removes only the first selected row, and only when a whole row is selected by its header; a
    ''' selected cell alone brings the prompt instead.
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
    ''' Clears the group after a Yes answer; no row numbering is needed because no rows remain.
    ''' </summary>
    Private Sub btnGroupDeleteAllCommands_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupDeleteAllCommands.Click
        If dgvGroupCommand.Rows.Count > 0 Then
            If MessageBox.Show("Do you want to delete all items?", "Confirm", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                dgvGroupCommand.Rows.Clear()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes each row as its four cells joined by commas, such as "name,20,05,1F", one row per
    ''' line. The dialog starts in the Group Commands folder beside the application, which is
    ''' created if missing. The chosen file is then added to the command list only when its name
    ''' ends in .cmd.
    ''' </summary>
    Private Sub btnGroupSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupSave.Click
        Dim sfd As New SaveFileDialog
        Dim line As String
        Dim i, a As Integer
        If dgvGroupCommand.Rows.Count = 0 Then
            MsgBox("There are no group register to save.")
            Exit Sub
        End If
        Dim cmdPath As String = Application.StartupPath + "\Group Commands"
        If Not IO.Directory.Exists(cmdPath) Then
            IO.Directory.CreateDirectory(cmdPath)
        End If
        sfd.InitialDirectory = cmdPath
        sfd.DefaultExt = "cmd"
        sfd.Filter = "group register files (*.cmd)|*.cmd|All files (*.*)|*.*"
        sfd.FilterIndex = 1
        sfd.OverwritePrompt = True
        sfd.Title = "Save File"

        If sfd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim file As New StreamWriter(sfd.FileName)
            For i = 0 To dgvGroupCommand.RowCount - 1
                line = ""
                For a = 0 To 3
                    line += (dgvGroupCommand.Rows(i).Cells(a).Value).ToString + ","
                Next
                ' Drops the trailing comma left by the loop.
                line = line.Substring(0, line.LastIndexOf(","))
                file.WriteLine(line)
            Next
            file.Close()
            Dim fileName As String = sfd.FileName
            ' The list shows the name without folder or .cmd extension, so "boot.v2.cmd" appears
            ' as "boot.v2", the same rule as AddGroupCommands.
            fileName = Path.GetFileName(fileName)
            If Path.GetExtension(fileName) = ".cmd" Then
                lbxGroupCommand.Items.Add(Path.GetFileNameWithoutExtension(fileName))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces the whole group with the rows of the chosen file, starting the dialog in the Group
    ''' Commands folder when it exists.
    ''' </summary>
    Private Sub btnGroupLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupLoad.Click
        Dim ofd As New OpenFileDialog
        Dim line As String
        Dim i As Integer
        Dim cmdPath As String = Application.StartupPath + "\Group Commands"
        If IO.Directory.Exists(cmdPath) Then
            ofd.InitialDirectory = cmdPath
        Else
            ofd.InitialDirectory = Application.StartupPath
        End If
        ofd.DefaultExt = "cmd"
        ofd.Filter = "group register files (*.cmd)|*.cmd|All files (*.*)|*.*"
        ofd.FilterIndex = 1
        ofd.Title = "Open File"

        If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            dgvGroupCommand.Rows.Clear()
            Dim objReader As New System.IO.StreamReader(ofd.FileName)
            Try
                line = objReader.ReadLine

                ' ReadLine gives Nothing at end of file, which Visual Basic compares as equal to
                ' "", so loading stops at the end or at the first empty line, whichever comes
                ' first.
                While line <> ""
                    i = dgvGroupCommand.Rows.Add()
                    Dim RegisterInstance As DataGridViewRow = dgvGroupCommand.Rows(i)

                    ' The first three fields end at a comma and the value takes the rest of the line;
                    ' a line with fewer than three commas ends the load with a message.
                    RegisterInstance.Cells(0).Value = line.Substring(0, line.IndexOf(","))
                    line = line.Substring(line.IndexOf(",") + 1)
                    RegisterInstance.Cells(1).Value = line.Substring(0, line.IndexOf(","))
                    line = line.Substring(line.IndexOf(",") + 1)
                    RegisterInstance.Cells(2).Value = line.Substring(0, line.IndexOf(","))
                    RegisterInstance.Cells(3).Value = line.Substring(line.IndexOf(",") + 1)
                    dgvGroupCommand.Rows(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    line = objReader.ReadLine
                End While
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                objReader.Close()
            End Try
            ' Rows read before a failing line stay in the grid and are numbered, along with the
            ' partly filled row of the failing line.
            Call AddRowNumbers()
        End If
    End Sub

    ''' <summary>
    ''' Fills the command list with the names, without extension, of the .cmd files in the Group
    ''' Commands folder; with no folder the list stays empty. The extension test is an exact string
    ''' comparison with ".cmd".
    ''' </summary>
    Private Sub AddGroupCommands()
        Dim fullpath As String = Application.StartupPath + "\Group Commands"
        If IO.Directory.Exists(fullpath) Then
            Dim dir As New IO.DirectoryInfo(fullpath)
            Dim fi As IO.FileInfo
            Dim filename As String
            For Each fi In dir.GetFiles
                If fi.Extension = ".cmd" Then
                    filename = Path.GetFileNameWithoutExtension(fi.Name)
                    lbxGroupCommand.Items.Add(filename)
                End If

            Next
        End If
    End Sub

    ''' <summary>
    ''' A right-click opens the command menu at the pointer, but only when an entry is selected.
    ''' </summary>
    Private Sub lbxGroupCommand_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbxGroupCommand.MouseDown
        If e.Button = MouseButtons.Right Then
            If lbxGroupCommand.SelectedItems.Count > 0 Then

                cmsGroupCommand.Show(lbxGroupCommand, New System.Drawing.Point(e.X, e.Y))
            Else
                MsgBox("Please select a command first.")
            End If
        End If
    End Sub

    ''' <summary>
    ''' The Delete key removes the entry from the list only. The file stays on disk, unlike with the
    ''' menu's delete, so AddGroupCommands lists it again on the next load.
    ''' </summary>
    Private Sub lbxGroupCommand_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lbxGroupCommand.KeyDown
        If e.KeyCode = Keys.Delete Then
            If lbxGroupCommand.SelectedItem <> Nothing Then
                lbxGroupCommand.Items.RemoveAt(lbxGroupCommand.SelectedIndex)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Any answer but Cancel deletes the .cmd file named by the selected entry, then removes the
    ''' entry from the list.
    ''' </summary>
    Private Sub tsmDeleteCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDeleteCommand.Click

        If lbxGroupCommand.SelectedItems.Count = 0 Then
            MsgBox("Please select a command first.")
        Else
            Dim s As DialogResult = MessageBox.Show("Delete command : " & lbxGroupCommand.SelectedItem.ToString, "", MessageBoxButtons.OKCancel)
            If s <> DialogResult.Cancel Then
                File.Delete(Application.StartupPath + "\Group Commands" + "\" + lbxGroupCommand.SelectedItem.ToString + ".cmd")
                lbxGroupCommand.Items.Remove(lbxGroupCommand.SelectedItem)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Renames a saved command through EditItemForm. The new name must pass FilenameIsOK for the
    ''' full path and contain none of the characters checked below.
    ''' </summary>
    Private Sub tsmEditName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEditName.Click
        If lbxGroupCommand.SelectedItems.Count = 0 Then
            MsgBox("Please select a command first.")
            Exit Sub
        End If
        Dim oldName, oldFileName, newFileName As String
        Dim filePath As String = Application.StartupPath + "\Group Commands"
        oldName = lbxGroupCommand.SelectedItem.ToString
        oldFileName = filePath + "\" + oldName + ".cmd"
        Dim myForm As New EditItemForm(oldName)
        If myForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            If FilenameIsOK(filePath + "\" + myForm.newText + ".cmd") AndAlso myForm.newText.IndexOfAny("\/:*?""<>|".ToCharArray) < 0 Then
                ' The file is renamed first and the list entry only then; a name already taken is
                ' refused.
                newFileName = filePath + "\" + myForm.newText + ".cmd"
                If File.Exists(newFileName) Then
                    MsgBox("A command with this name already exists.")
                Else
                    Rename(oldFileName, newFileName)
                    lbxGroupCommand.Items(lbxGroupCommand.SelectedIndex) = myForm.newText
                End If
            Else
                MsgBox("The filename cannot contain \ / : * ? "" < > | ")
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' Splits the path into file name and folder. Returns False if the name holds any character
    ''' from Path.GetInvalidFileNameChars or the folder any from Path.GetInvalidPathChars, and True
    ''' otherwise.
    ''' </summary>
    Public Shared Function FilenameIsOK(ByVal fileNameAndPath As String) As Boolean
        Dim wholeFilename As String
        Dim fileNameOnly As String
        Dim pathOnly As String
        Dim unacceptableFilenameChars As Char()
        Dim unacceptablePathChars As Char()

        wholeFilename = fileNameAndPath
        fileNameOnly = Path.GetFileName(wholeFilename)
        pathOnly = Path.GetDirectoryName(wholeFilename)
        unacceptableFilenameChars = Path.GetInvalidFileNameChars
        For Each c As Char In unacceptableFilenameChars
            If fileNameOnly.Contains(c) Then
                Return False
            End If
        Next
        unacceptablePathChars = Path.GetInvalidPathChars
        For Each c As Char In unacceptablePathChars
            If pathOnly.Contains(c) Then
                Return False
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Loads the command selected in the list with the same line format and stop rule as
    ''' btnGroupLoad, replacing the group only if the file exists. Row numbers are refreshed either
    ''' way.
    ''' </summary>
    Private Sub LoadGroupCommands(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmLoadCommand.Click

        Dim line As String
        Dim i As Integer

        If lbxGroupCommand.SelectedItems.Count = 0 Then
            MsgBox("Please select a command first.")
            Exit Sub
        End If
        Dim cmdPath As String = Application.StartupPath + "\Group Commands"
        cmdPath = cmdPath + "\" + lbxGroupCommand.SelectedItem.ToString + ".cmd"
        If File.Exists(cmdPath) Then
            dgvGroupCommand.Rows.Clear()
            Dim objReader As New System.IO.StreamReader(cmdPath)
            Try
                line = objReader.ReadLine

                While line <> ""
                    i = dgvGroupCommand.Rows.Add()
                    Dim RegisterInstance As DataGridViewRow = dgvGroupCommand.Rows(i)

                    RegisterInstance.Cells(0).Value = line.Substring(0, line.IndexOf(","))
                    line = line.Substring(line.IndexOf(",") + 1)
                    RegisterInstance.Cells(1).Value = line.Substring(0, line.IndexOf(","))
                    line = line.Substring(line.IndexOf(",") + 1)
                    RegisterInstance.Cells(2).Value = line.Substring(0, line.IndexOf(","))
                    RegisterInstance.Cells(3).Value = line.Substring(line.IndexOf(",") + 1)
                    dgvGroupCommand.Rows(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    line = objReader.ReadLine
                End While
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                objReader.Close()
            End Try

        End If
        Call AddRowNumbers()
    End Sub


    ''' <summary>
    ''' Each tick enables all controls placed directly on the form when a device is selected, or
    ''' disables them when SelectedDeviceIndex is -1; nested controls follow their container's
    ''' Enabled. Stopping first and starting after the loop makes the next tick come a full interval
    ''' after this pass.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        tmrErrorProvider.Stop()
        If SelectedDeviceIndex = -1 Then
            For Each c As Control In Me.Controls
                c.Enabled = False
            Next
        Else
            For Each c As Control In Me.Controls
                c.Enabled = True
            Next
        End If
        tmrErrorProvider.Start()
    End Sub
End Class
