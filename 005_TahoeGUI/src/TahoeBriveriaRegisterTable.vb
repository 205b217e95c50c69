' Edits hardware registers of the selected group and device through a form with twelve register
' pages. Load builds one tab with a list box per page and twelve stacked 16-by-16 word grids.
' Selecting a list entry makes it SelectedRegister, which the value box and the single Read and
' Write buttons act on. Values pass through UpdateRegisterValue and GetRegisterValue around each
' ReadRegister or WriteRegister call, and the controls are reloaded with GetRegisterValue after
' hardware access. A group command grid collects rows of name, page, address and hex value that
' are written or read as one list and saved to or loaded from .cmd files in the Group Commands
' folder beside the program.
Imports System.IO

Public Class TahoeBriveriaRegisterTable
    ' Global varianbles
    Private tabRegisterPage(11) As TabPage
    ''' <summary>
    ''' List box on each tab. Its Tag holds the same index as its tab.
    ''' </summary>
    Private lbxRegisterPage(11) As ListBox
    ''' <summary>
    ''' Register acted on by the value box and the single Read and Write buttons. It stays Nothing
    ''' until a list entry is first selected.
    ''' </summary>
    Private SelectedRegister As RegisterClass
    ''' <summary>
    ''' One word grid per page. All of them sit at the same spot on tabRegisterMap, and the tab
    ''' change brings the current one to the front.
    ''' </summary>
    Private dgvRegisterMap(11) As DataGridView
    ''' <summary>
    ''' True until the keyword box is first clicked, so only that first click clears the placeholder
    ''' text.
    ''' </summary>
    Private firstmouseclick As Boolean = True

#Region "Radio 2 "
    ''' <summary>
    ''' Bound to the main form so that its PropertyChanged event can be handled below.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = MainModule.frmMain

    Private Sub RegisterUpdate_Event() Handles RegisterUpdate.PropertyChanged
        ' Any property change on the main form reloads the value box and the current page's grid.
        RefreshForm()
    End Sub
#End Region

    ''' <summary>
    ''' Keeps the form alive for reuse. A user close is cancelled and the form is only hidden, while
    ''' shutdown, application exit and owner closing go ahead.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        ' if closing due to windows shutdown, let it close.
        If Not e.CloseReason = CloseReason.WindowsShutDown And _
          Not e.CloseReason = CloseReason.ApplicationExitCall And _
          Not e.CloseReason = CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        ' Hide runs in every case, also when the close is allowed to proceed.
        Me.Hide()
    End Sub


    Private Sub TahoeRegisterTable_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' RefreshRegisterMap does nothing while the form is hidden, so showing the form is when
        ' the grid catches up with changes made meanwhile.
        If Me.Visible = True Then
            RefreshForm()
        End If
    End Sub

    Private Sub RefreshForm()
        ' Value box first, then the grid of the current tab.
        RefreshSelectedRegister()
        RefreshRegisterMap()
    End Sub

#Region " Form Loader "
    '===========================================================================
    ' Procedure:   RegisterMap_Load
    ' REVISION HISTORY
    ' June 07, 2011 - Added header
    '===========================================================================
    Private Sub RegisterMap_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Prepare error provider
        errWriteButton.SetIconPadding(btnGroupWrite, 2)
        errWriteButton.SetIconPadding(btnWriteRegister, 2)

        ' Load register map form
        AddRegisterToListBox()
        Dim i As Integer
        ' Styles the header cells of the first four group command columns, which the double-click
        ' handlers fill with name, page, address and value. The grid must already hold at least
        ' four columns.
        For i = 0 To 3
            Me.dgvGroupCommand.Columns(i).HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Bold)
            Me.dgvGroupCommand.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        AddGroupCommands()

        ' The grids must exist before RefreshRegisterMap fills them, and it fills them only while
        ' the form is visible.
        AddRegisterMap()
        RefreshRegisterMap()

        tbcRegister.SelectedIndex = 0

        ' Select first register
        lbxRegisterPage(0).SelectedIndex = 0
        ' The timer keeps the controls enabled or disabled according to SelectedDeviceIndex; see
        ' tmrErrorProvider_Tick.
        tmrErrorProvider.Start()
    End Sub
#End Region

#Region " Display current register value "
    '===========================================================================
    ' Procedure:   RefreshSelectedRegister
    ' REVISION HISTORY
    ' June 22, 2011 - Added header
    '===========================================================================
    Private Sub RefreshSelectedRegister()
        ' The register picked last, which Write writes, even where the list of the page turned to
        ' shows another; none is picked until Load selects the first.
        If SelectedRegister IsNot Nothing Then
            ' The list handler has already set the box maximum for this register, so the field
            ' value fits the box.
            nudRegisterValue.SetValue(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister))
            ' Loading the value may raise ValueChanged, which marks the button "Write*". Resetting
            ' the text afterward shows that the box matches the stored value.
            btnWriteRegister.Text = "Write"
        End If
    End Sub
#End Region

#Region " Register map "
    '===========================================================================
    ' Procedure:   RefreshRegisterMap
    ' Parameter:   None
    ' Returns:     None
    ' REVISION HISTORY
    ' June 07, 2011 - Added header
    '===========================================================================
    Private Sub RefreshRegisterMap()
        ' Only the current tab's grid is updated, and only while the form is shown. VisibleChanged
        ' and the tab change cover the other cases.
        If Me.Visible Then
            Dim current_page As Integer = tbcRegister.SelectedIndex
            Dim word_address As Integer
            Dim word_data As String
            Dim dgv As DataGridView

            For i = 1 To 16
                For j = 0 To 15
                    ' Column i holds the low hex digit i - 1 and row j the upper digits. Row 2,
                    ' column 5 gives 2 * 16 + 4 = 36, which the address box shows as 0024.
                    word_address = j * 16 + (i - 1)
                    ' Value as four hex digits, so 255 becomes "00FF", the same format as the
                    ' "0000" the grid starts with.
                    word_data = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, current_page, word_address)).PadLeft(4, "0")
                    dgv = dgvRegisterMap(current_page)
                    ' A changed cell turns yellow-green and an unchanged one goes back to white,
                    ' so a highlight marks only what changed in the latest refresh.
                    If dgv(i, j).Value <> word_data Then
                        dgv(i, j).Value = word_data
                        dgv(i, j).Style.BackColor = Color.YellowGreen
                    Else
                        dgv(i, j).Style.BackColor = Color.White
                    End If
                Next
            Next
        End If
    End Sub

    '===========================================================================
    ' Procedure:   AddRegisterToListBox
    ' Parameter:   None
    ' Returns:     None
    ' REVISION HISTORY
    ' June 22, 2011 - Added header
    '===========================================================================
    Private Sub AddRegisterToListBox()
        ' Page numbers in tab order. They equal the &H20 to &H70 values in PageToIndex, so both
        ' map a page to the same tab index.
        Dim c1() As Integer = {32, 33, 34, 48, 49, 50, 64, 80, 96, 97, 98, 112}
        ' Tab captions, one per entry of c1 in the same order.
        Dim xc1() As String = {"20 L0CF", "21  L1CF", "22  GLCF", "30 L0CT", "31 L1CT", _
                               "32 GLCT", "40 GLTr", " 50 OTP1", "60 L0ST", "61  L1ST", _
                               "62 GLST", "70 PWM"}
        Dim i As Integer
        Dim val As String
        Dim val_int As Integer
        Dim pageidx As Integer

        Try
            For i = 0 To c1.Length - 1
                Dim tbp As New TabPage
                tbp.Text = xc1(i)
                tbp.Tag = i
                Dim lbx As New ListBox
                lbx.Size = New Size(216, 237)
                ' Sorted lists order entries by name, so an entry's index does not follow the
                ' register table order.
                lbx.Sorted = True
                lbx.Tag = i
                tbp.Controls.Add(lbx)
                tbcRegister.Controls.Add(tbp)
                tabRegisterPage(i) = tbp
                lbxRegisterPage(i) = lbx
                AddHandler lbxRegisterPage(i).SelectedIndexChanged, AddressOf lbxRegisterPage_SelectedIndexChanged
                ' GotFocus also uses the selection handler, so focusing a page's list makes its
                ' current entry SelectedRegister again.
                AddHandler lbxRegisterPage(i).GotFocus, AddressOf lbxRegisterPage_SelectedIndexChanged
                AddHandler lbxRegisterPage(i).DoubleClick, AddressOf lbxRegisterPage_DoubleClick
            Next

            ' Length / 15 is the row count when each table row holds 15 columns. Column 0 is the
            ' listed name and column 1 the page number.
            For i = 0 To TahoeRegisterArray.Length / 15 - 1
                val = TahoeRegisterArray(i, 0)
                val_int = CInt(TahoeRegisterArray(i, 1))
                pageidx = Array.IndexOf(c1, val_int)
                ' From this table only entries on pages 32 and 33 are listed. pageidx is computed
                ' for every row but used only for those two pages.
                If val_int = 32 Or val_int = 33 Then
                    lbxRegisterPage(pageidx).Items.Add(val)
                End If
            Next

            ' The Briveria registers are added only for that customer or that user level. The
            ' keyword search uses the same condition.
            If GlobalVariables.Board.Customer = "BRIVERIA" Or GlobalVariables.Board.UserLevel = "MOUNTAIN" Then
                ' Each page read here must be one of the twelve in c1. Array.IndexOf returns -1
                ' otherwise, and indexing lbxRegisterPage with -1 throws, which the Catch below
                ' shows in a message box.
                For i = 0 To TahoeBriveriaRegisters.Length / 15 - 1
                    val = TahoeBriveriaRegisters(i, 0)
                    val_int = CInt(TahoeBriveriaRegisters(i, 1))
                    pageidx = Array.IndexOf(c1, val_int)
                    lbxRegisterPage(pageidx).Items.Add(val)
                Next
            End If

        Catch ex As Exception
            ' An exception stops the listing where it happened, and the pages already built stay
            ' on the form.
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub AddRegisterMap()
        Dim i, j, k As Integer
        Dim dc As DataGridViewTextBoxColumn
        Dim dgv As DataGridView

        ' Twelve grids, one per entry in the page list.
        For i = 0 To 11
            ' Make sure to insert data grid view to tab control before modifying the rows and columns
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
            dgvRegisterMap(i) = dgv
            AddHandler dgvRegisterMap(i).CellClick, AddressOf dgvRegisterMap_CellClick

            ' Column 0 holds each row's base address, for example "0030" for row 3.
            dc = New DataGridViewTextBoxColumn
            dc.Width = 42 * Xscale
            dc.SortMode = DataGridViewColumnSortMode.NotSortable
            dc.Name = "Base16"
            dgvRegisterMap(i).Columns.Add(dc)
            dc.HeaderText = ""

            For j = 0 To 15
                dc = New DataGridViewTextBoxColumn
                dc.SortMode = DataGridViewColumnSortMode.NotSortable
                dc.Width = 42 * Xscale
                ' Columns A0 to AF take word offsets 0 to F within the row, with headers "0" to
                ' "F".
                dc.Name = "A" & j.ToString
                dgvRegisterMap(i).Columns.Add(dc)
                dc.HeaderText = Hex(j)
                dc.HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Bold)
            Next

            For j = 0 To 15
                ' The new row's first cell is its base address as four hex digits.
                dgvRegisterMap(i).Rows.Add(New Object() {Hex(j * 16).PadLeft(4, "0")})
                dgvRegisterMap(i).Rows(j).Height = 20 * Yscale
            Next

            dgvRegisterMap(i).Columns(0).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
            dgvRegisterMap(i).Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            For j = 0 To 15
                dgvRegisterMap(i).Rows(j).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                For k = 1 To 16
                    ' Starting every cell at "0000" means the first refresh highlights only words
                    ' whose value is not zero.
                    dgvRegisterMap(i)(k, j).Value = "0000"
                Next
            Next
        Next
    End Sub
#End Region

    Private Sub tbcRegister_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tbcRegister.SelectedIndexChanged
        Dim current_page As Integer = tbcRegister.SelectedIndex
        Dim word_address As Integer = 0

        ' All grids share one location, so bringing one to the front is what shows the page of the
        ' chosen tab.
        dgvRegisterMap(current_page).BringToFront()
        For i = 1 To 16
            For j = 0 To 15
                word_address = j * 16 + (i - 1)
                ' Cells are loaded straight from the device's page buffer with highlights cleared.
                ' RefreshRegisterMap, by contrast, formats values as hex and marks changes.
                dgvRegisterMap(current_page)(i, j).Value = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(current_page, word_address)
                dgvRegisterMap(current_page)(i, j).Style.BackColor = Color.White
            Next
        Next
    End Sub

    Private Sub dgvRegisterMap_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Dim current_page As Integer = tbcRegister.SelectedIndex
        Dim row As Integer = e.RowIndex
        Dim col As Integer = e.ColumnIndex
        Dim dgv As DataGridView

        ' Row -1 is the header row and column 0 the base address column; neither holds a word.
        If row <> -1 And col <> 0 Then
            ' Inverse of the grid layout. Row 3, column 6 gives 3 * 16 + 5 = 53, shown as "0035".
            txtWordAddress.Text = Hex(row * 16 + (col - 1)).PadLeft(4, "0")
            dgv = dgvRegisterMap(current_page)
            txtWordData.Text = dgv.Item(col, row).Value.ToString

        End If
    End Sub

    Private Sub lbxRegisterPage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lbx As ListBox = CType(sender, ListBox)
        Dim idx As Integer = lbx.Tag
        Dim r As RegisterClass

        ' With nothing selected, SelectedItem is Nothing, which VB string comparison treats as "",
        ' so the update is skipped.
        If lbx.SelectedItem <> "" Then
            ' The list text is the dictionary key, so every listed name must be present in
            ' TahoeRegisterDictionary.
            r = TahoeRegisterDictionary(lbx.SelectedItem.ToString)

            SelectedRegister = r
            ' Shows the address and the bit range. Address 5, Start 3 and Length 4 give "x05
            ' [6:3]".
            lblRegisterAddress.Text = "x" & Hex(r.Address).PadLeft(2, "0") & _
                " [" & (r.Start + r.Length - 1).ToString & ":" & r.Start.ToString & "]"
            ' A field of Length bits holds 0 to 2^Length - 1, for example 15 for 4 bits. The
            ' maximum is set before the value so that the new range applies to it.
            nudRegisterValue.Maximum = 2 ^ r.Length - 1
            nudRegisterValue.SetValue(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r))
            txtDescription.Text = r.Description
            lblRegisterDecoded.Text = RegisterDecoder(r, CInt(nudRegisterValue.Value))
        End If
    End Sub

    'This DoubleClick event will add a register when the user double clicks on a register from the
    'group of registers listed on the appropriate tab.  This register will then be displayed in the
    'group command dgv.
    Private Sub lbxRegisterPage_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lbx As ListBox = CType(sender, ListBox)
        Dim nRow As Integer
        Dim dgvrow As DataGridViewRow
        Dim r As RegisterClass

        ' The row is added first and then filled with the name, the page and address as two hex
        ' digits, and the value as unpadded hex.
        nRow = dgvGroupCommand.Rows.Add
        dgvrow = dgvGroupCommand.Rows(nRow)
        With dgvrow
            Dim Page As Integer = tbcRegister.SelectedIndex
            ' Reads the entry from the current tab's list, which is the list that was
            ' double-clicked because it sits on that tab.
            r = TahoeRegisterDictionary(lbxRegisterPage(Page).SelectedItem.ToString)
            .Cells(0).Value = r.Register
            .Cells(1).Value = Hex(r.Page).PadLeft(2, "0")
            .Cells(2).Value = Hex(r.Address).PadLeft(2, "0")
            .Cells(3).Value = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r))
        End With

        dgvGroupCommand.Rows(nRow).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Row headers are renumbered 1 to n after each addition.
        AddRowNumbers()

    End Sub

#Region "Search Tab Event Handlers"
    Private Sub txtKeyWord_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtKeyWord.MouseClick
        ' The placeholder is cleared only on the first click, so later clicks keep the typed text.
        If firstmouseclick Then
            txtKeyWord.ForeColor = Color.Black
            txtKeyWord.Text = ""
        End If
        firstmouseclick = False
    End Sub

    Private Sub txtKeyWord_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKeyWord.TextChanged
        Dim i, upperbound As Integer
        Dim val As String

        ' Results are rebuilt on every keystroke.
        lbxSearchResult.Items.Clear()

        ' Only the extra register table is searched, under the same condition as in
        ' AddRegisterToListBox. Otherwise the results stay empty.
        If GlobalVariables.Board.Customer = "BRIVERIA" Or GlobalVariables.Board.UserLevel = "MOUNTAIN" Then
            upperbound = TahoeBriveriaRegisters.GetUpperBound(0)
            For i = 0 To upperbound
                val = TahoeBriveriaRegisters(i, 0)
                ' The keyword is lowercased but Contains is case-sensitive, so it matches names
                ' that hold the lowercase form. An empty keyword matches every name.
                If val.Contains(txtKeyWord.Text.ToLower) Then
                    lbxSearchResult.Items.Add(val)
                End If
            Next
        End If

    End Sub

    Private Sub lbxSearchResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxSearchResult.Click
        Dim r As RegisterClass
        Dim intIndex As Integer

        ' Prevent error when exceptions occur
        If Not TahoeRegisterDictionary.ContainsKey(lbxSearchResult.SelectedItem.ToString) Then
            Exit Sub
        End If

        r = TahoeRegisterDictionary(lbxSearchResult.SelectedItem.ToString)

        ' Tab index for the register's page, for example page &H31 gives index 4. A page not in
        ' the list gives -1.
        intIndex = PageToIndex(r.Page)
        tbcRegister.SelectedIndex = intIndex
        ' Setting SelectedItem raises the list's SelectedIndexChanged, which makes that register
        ' SelectedRegister and fills the value box.
        lbxRegisterPage(intIndex).SelectedItem = lbxSearchResult.SelectedItem
        ' Scrolls the list so the chosen entry is at its top.
        lbxRegisterPage(intIndex).TopIndex = lbxRegisterPage(intIndex).SelectedIndex

    End Sub

    Private Sub btnGoToRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim r As RegisterClass
        Dim intIndex As Integer

        ' Same steps as a click on a result, but shows a message when nothing is selected.
        If lbxSearchResult.SelectedItems.Count > 0 Then
            r = TahoeRegisterDictionary(lbxSearchResult.SelectedItem.ToString)
        Else
            MsgBox("Please select a register first.")
            Exit Sub
        End If

        intIndex = PageToIndex(r.Page)
        tbcRegister.SelectedIndex = intIndex
        lbxRegisterPage(intIndex).SelectedItem = lbxSearchResult.SelectedItem
        lbxRegisterPage(intIndex).TopIndex = lbxRegisterPage(intIndex).SelectedIndex


    End Sub

    Private Sub lbxSearchResult_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxSearchResult.DoubleClick
        Dim r As RegisterClass 'define r within this function
        Dim nRow As Integer
        Dim dgvrow As DataGridViewRow

        ' Adds a row in the same format as lbxRegisterPage_DoubleClick, using the search result as
        ' the dictionary key.
        nRow = dgvGroupCommand.Rows.Add
        dgvrow = dgvGroupCommand.Rows(nRow)

        ' Prevent error when exceptions occur
        If Not TahoeRegisterDictionary.ContainsKey(lbxSearchResult.SelectedItem.ToString) Then
            Exit Sub
        End If

        r = TahoeRegisterDictionary(lbxSearchResult.SelectedItem.ToString) 'get the name from the search result and check it from the dictionary

        With dgvrow
            ' Write register value to dgvGroupCommand
            .Cells(0).Value = r.Register
            .Cells(1).Value = Hex(r.Page).PadLeft(2, "0")
            .Cells(2).Value = Hex(r.Address).PadLeft(2, "0")
            .Cells(3).Value = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r))
        End With

        dgvGroupCommand.Rows(nRow).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        AddRowNumbers()

    End Sub
#End Region

    Private Function PageToIndex(ByVal page As Byte) As Integer
        ' Same page numbers as c1 in AddRegisterToListBox, in tab order.
        Dim pagelist() As Byte = {&H20, &H21, &H22, &H30, &H31, &H32, &H40, &H50, _
                                  &H60, &H61, &H62, &H70}
        ' Returns -1 when the page is not in the list.
        Return Array.IndexOf(pagelist, page)
    End Function

#Region " Single Register Map "
    Private Sub nudRegisterValue_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRegisterValue.ValueChanged
        ' Decodes each new value and marks the button "Write*" until a write or a reload resets
        ' it.
        lblRegisterDecoded.Text = RegisterDecoder(SelectedRegister, CInt(nudRegisterValue.Value))
        btnWriteRegister.Text = "Write*"
    End Sub

#Region "Single Register Buttons"
    Private Sub btnReadRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadRegister.Click
        Dim retval As Integer

        If SelectedRegister Is Nothing Then
            MsgBox("Please select a register first.")
        End If

        ' Prevent multiple reads from potentially causing application to halt
        If tssMessage.BackColor = Color.Orange Then
            Exit Sub
        Else
            tssMessage.BackColor = Color.Orange
        End If

        Try
            ' Read register value from hardware
            retval = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)

            If retval = 0 Then
                nudRegisterValue.SetValue(GetRegisterValue(SelectedGroupIndex, _
                                SelectedDeviceIndex, SelectedRegister))
                lblRegisterDecoded.Text = RegisterDecoder(SelectedRegister, CInt(nudRegisterValue.Value))

                ' The word grid shows the read as well, with changed words highlighted.
                RefreshRegisterMap()
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black

            ElseIf retval = -1 Then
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
        ' A read clears the error icons of both write buttons, whatever its result.
        errWriteButton.SetError(btnWriteRegister, "")
        errWriteButton.SetError(btnWordWrite, "")

    End Sub

    Private Sub btnWriteRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteRegister.Click
        Dim retval As Integer

        If SelectedRegister Is Nothing Then
            MsgBox("Please select a register first.")
        End If

        ' Update value to hardware

        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister, CInt(nudRegisterValue.Value))
        ' The box value is stored with UpdateRegisterValue first, and WriteRegister then sends the
        ' register without a value argument.
        retval = WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)

        ' Read back to make sure 
        If retval = 0 Then
            ' After a successful write the register is read back. The error icon then reports the
            ' write, or the read-back if the write passed.
            retval = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
        End If

        If retval = 0 Then
            errWriteButton.SetError(btnWriteRegister, "")
        ElseIf retval = -1 Then
            errWriteButton.SetError(btnWriteRegister, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWriteRegister, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

        btnWriteRegister.Text = "Write"
        ' Notifies the main form through NotifyPropertyChanged. This form reloads whenever that
        ' form raises PropertyChanged.
        frmMain.NotifyPropertyChanged("Tahoe")
    End Sub
#End Region
#End Region

#Region " Group Register Map "


#Region " Button Commands "

    'This Sub Sends a series of commands to the I2C line and ideally it should only be run when
    'changes are made to a register's value.  There should be no reason to write the same value
    'to the hardware.  
    Private Sub btnGroupWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupWrite.Click
        Dim retval As Integer
        Dim r As RegisterClass
        Dim value As Integer
        Dim list As List(Of RegisterClass) = New List(Of RegisterClass)

        ' Each row's name is its dictionary key, and its value column is parsed as hex, so "1F"
        ' gives 31.
        For i = 0 To dgvGroupCommand.RowCount - 1
            r = TahoeRegisterDictionary(dgvGroupCommand.Rows(i).Cells(0).Value)
            value = CInt("&H" & dgvGroupCommand.Rows(i).Cells(3).Value)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r, value)
            list.Add(r)
        Next i

        ' Rows are written in grid order, which the move buttons change.
        retval = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, list)

        If retval = 0 Then
            errWriteButton.SetError(btnGroupWrite, "")
        ElseIf retval = -1 Then
            errWriteButton.SetError(btnGroupWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnGroupWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
        frmMain.NotifyPropertyChanged("Tahoe")
    End Sub

    'This Sub sends a series of commands to the I2C line to read the values of all the registers
    'on the group command table.  It brings the table up to date with the current status of the board.
    Private Sub btnGroupRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupRead.Click
        Dim retval As Integer
        Dim value As Integer
        Dim r As RegisterClass
        Dim list As List(Of RegisterClass) = New List(Of RegisterClass)

        For i = 0 To dgvGroupCommand.RowCount - 1
            r = TahoeRegisterDictionary(dgvGroupCommand.Rows(i).Cells(0).Value)
            list.Add(r)
        Next i

        ' One read for the whole list. On success the values are fetched with GetRegisterValue and
        ' shown as unpadded hex.
        retval = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, list)

        If retval = 0 Then
            For i = 0 To dgvGroupCommand.RowCount - 1
                r = TahoeRegisterDictionary(dgvGroupCommand.Rows(i).Cells(0).Value)
                value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, r)
                dgvGroupCommand.Rows(i).Cells(3).Value = (Hex(value))
            Next
            tssMessage.Text = "Ready"
            tssMessage.ForeColor = Color.Black
        ElseIf retval = -1 Then
            tssMessage.Text = "Check USB cable connections."
            tssMessage.ForeColor = Color.Red
        Else
            tssMessage.Text = "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI."
            tssMessage.ForeColor = Color.Red
        End If
    End Sub

#Region "Word Read and Write"
    Private Sub btnWordRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWordRead.Click
        Dim retval As Integer

        Dim current_page As Integer = tbcRegister.SelectedIndex
        Dim word_address As Integer
        Try
            ' The address box is read as hex. Text that is not hex stops here, with the error
            ' shown in the status bar.
            word_address = CInt("&H" & txtWordAddress.Text)
        Catch ex As Exception
            tssMessage.Text = ex.Message
            tssMessage.ForeColor = Color.Red
            Exit Sub
        End Try
        ' Grid cell of the word. &H2B = 43 gives row 2 and column 11 + 1 = 12, since column 0 is
        ' the base address.
        Dim row As Integer = word_address \ 16
        Dim col As Integer = word_address Mod 16 + 1
        Dim dgv As DataGridView

        If SelectedRegister Is Nothing Then
            MsgBox("Please select a register first.")
        End If

        ' Prevent multiple reads from potentially causing application to halt
        If tssMessage.BackColor = Color.Orange Then
            Exit Sub
        Else
            tssMessage.BackColor = Color.Orange
        End If
        Try
            ' Reads the word at that address on the current tab's page, with the same return codes
            ' as the register read.
            retval = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, current_page, word_address)

            If retval = 0 Then
                txtWordData.Text = Int2Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, current_page, word_address)).PadLeft(4, "0")
                dgv = dgvRegisterMap(current_page)
                ' As in RefreshRegisterMap, a changed word turns yellow-green and an unchanged one
                ' white.
                If dgv(col, row).Value <> txtWordData.Text Then
                    dgv(col, row).Value = txtWordData.Text
                    dgv(col, row).Style.BackColor = Color.YellowGreen
                Else
                    dgv(col, row).Style.BackColor = Color.White
                End If
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
            ElseIf retval = -1 Then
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
    End Sub

    Private Sub btnWordWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWordWrite.Click
        Dim retval As Integer
        Dim word_address As Integer
        Dim word_data As Integer
        Try
            ' Both boxes are hex. Any parse error is shown on the write button's error icon, and
            ' nothing is written.
            word_address = CInt("&H" & txtWordAddress.Text)
            word_data = CInt("&H" & txtWordData.Text)
        Catch ex As Exception
            errWriteButton.SetError(btnWordWrite, ex.Message)
            Exit Sub
        End Try
        Dim current_page As Integer = tbcRegister.SelectedIndex
        Dim row As Integer = word_address \ 16
        Dim col As Integer = word_address Mod 16 + 1

        ' Normalizes both boxes after a good parse, so "2b" becomes "002B".
        txtWordData.Text = txtWordData.Text.ToUpper.PadLeft(4, "0")
        txtWordAddress.Text = txtWordAddress.Text.ToUpper.PadLeft(4, "0")

        ' Stores, writes and reads back as btnWriteRegister_Click does, but for one word of the
        ' current tab's page.
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, current_page, word_address, word_data)
        retval = WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, current_page, word_address)

        If retval = 0 Then
            retval = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, current_page, word_address)
        End If

        If retval = 0 Then
            errWriteButton.SetError(btnWordWrite, "")
        ElseIf retval = -1 Then
            errWriteButton.SetError(btnWordWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWordWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
        frmMain.NotifyPropertyChanged("Tahoe")
        btnWriteRegister.Text = "Write"
    End Sub
#End Region

#End Region
#End Region

#Region " DataGridView handlers "

    Private Sub dgvGroupCommand_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs)
        ' Only the column whose header reads "Value" is checked. The register comes from the name
        ' in column 0 of the current row.
        Dim ColumnName As String = dgvGroupCommand.Columns(e.ColumnIndex).HeaderText
        Dim iRow As Integer = dgvGroupCommand.CurrentCell.RowIndex
        Dim iCol As Integer = dgvGroupCommand.CurrentCell.ColumnIndex
        Dim r As RegisterClass
        Dim intUpBound As Integer

        'using dictionary object to retrive the register info for the current register (contained in row and col) 
        r = TahoeRegisterDictionary(dgvGroupCommand.Rows(iRow).Cells(0).Value)
        'finding the upper bound for the values that are valid for the current register
        intUpBound = CInt(2 ^ r.Length - 1)
        'checking value validity
        If ColumnName.Equals("Value") Then
            If String.IsNullOrEmpty(e.FormattedValue.ToString) Then
                dgvGroupCommand.Rows(e.RowIndex).ErrorText = "Value must not be empty"
                e.Cancel = True
            ElseIf CInt(e.FormattedValue) > intUpBound Or CInt(e.FormattedValue) < 0 Then
                dgvGroupCommand.Rows(e.RowIndex).ErrorText = "Value must be >= 0  and < " & intUpBound.ToString
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub dgvGroupCommand_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        ' Clear error message
        dgvGroupCommand.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub


#End Region

#Region " Commands Tools "

    Private Sub AddRowNumbers()
        Dim i As Integer
        Dim row As DataGridViewRow

        ' Row headers run 1 to n in grid order. i counts the rows separately from the loop
        ' variable.
        For Each row In dgvGroupCommand.Rows
            dgvGroupCommand.Rows(i).HeaderCell.Value = (i + 1).ToString
            i += 1
        Next
    End Sub

    Private Sub btnGroupCmdMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupCmdMoveUp.Click
        ' The first row cannot move up, which keeps iRow + i inside the grid in MoveRow.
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
    ''' i is the step: -1 moves up and 1 moves down. The row is removed and reinserted at iRow + i,
    ''' and the current cell follows it in the same column, so repeated clicks keep moving the same
    ''' row.
    ''' </summary>
    Private Sub MoveRow(ByVal i As Integer)
        Try
            If dgvGroupCommand.SelectedCells.Count > 0 Then
                Dim iRow As Integer = dgvGroupCommand.CurrentCell.RowIndex
                Dim iCol As Integer = dgvGroupCommand.CurrentCell.ColumnIndex
                Dim oRow As DataGridViewRow = dgvGroupCommand.CurrentRow

                dgvGroupCommand.Rows.Remove(oRow)
                dgvGroupCommand.Rows.Insert(iRow + i, oRow)
                dgvGroupCommand.CurrentCell = dgvGroupCommand(iCol, iRow + i)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnGroupDeleteSingleCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupDeleteSingleCommand.Click
        If dgvGroupCommand.SelectedRows.Count > 0 Then
            ' Only the first selected row is removed, and a row counts as selected only when the
            ' whole row is selected, such as by clicking its header.
            dgvGroupCommand.Rows.Remove(dgvGroupCommand.SelectedRows(0))
            AddRowNumbers()
        Else
            MessageBox.Show("Select a row number first.")
        End If
    End Sub

    Private Sub btnGroupDeleteAllCommands_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupDeleteAllCommands.Click
        If dgvGroupCommand.Rows.Count > 0 Then
            Dim res = MessageBox.Show("Do you want to delete all items?", "Confirm", MessageBoxButtons.YesNo)
            If res = Windows.Forms.DialogResult.Yes Then
                dgvGroupCommand.Rows.Clear()
                ' Add row number won't be necessary after clearing all rows in dgvGroupCommand 
            End If
        End If
    End Sub

#Region "Group Save and Load"
    Private Sub btnGroupSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupSave.Click

        Dim i As Integer
        Dim j As Integer
        Dim strLine As String
        Dim strLbxItem As String
        Dim myStream As StreamWriter
        Dim SaveFilePath As SaveFileDialog = New SaveFileDialog
        Dim DirectoryPath As String
        ' An empty grid writes no file.
        If dgvGroupCommand.Rows.Count = 0 Then
            MsgBox("There are no group register to save.")
            Exit Sub
        End If

        ' This is the same folder that AddGroupCommands lists at load and that the load, rename
        ' and delete commands use.
        DirectoryPath = Application.StartupPath & "\Group Commands"
        If Not Directory.Exists(DirectoryPath) Then
            Directory.CreateDirectory(DirectoryPath)
        End If

        SaveFilePath.InitialDirectory = DirectoryPath
        SaveFilePath.DefaultExt = "cmd"
        SaveFilePath.Filter = "group register files (*.cmd)|*.cmd|All files (*.*)|*.*"
        SaveFilePath.FilterIndex = 1
        SaveFilePath.OverwritePrompt = True
        SaveFilePath.Title = "Save File"

        If SaveFilePath.ShowDialog() = Windows.Forms.DialogResult.OK Then
            myStream = New StreamWriter(SaveFilePath.FileName)
            For i = 0 To dgvGroupCommand.RowCount - 1
                strLine = ""
                For j = 0 To 3
                    ' Each row is saved as four comma-separated values, such as "name,20,05,1F".
                    ' The trailing comma is cut off after the loop.
                    strLine &= dgvGroupCommand.Rows(i).Cells(j).Value.ToString & ","
                Next j
                strLine = strLine.Substring(0, strLine.LastIndexOf(","))
                myStream.WriteLine(strLine)
            Next i
            myStream.Close()
            Dim strFilePath As String
            strFilePath = SaveFilePath.FileName

            strLbxItem = Path.GetFileName(strFilePath)
            ' The list entry is the file name without its .cmd extension. For example, "a.b.cmd"
            ' is listed as "a.b".
            If Path.GetExtension(strLbxItem) = ".cmd" Then
                lbxGroupCommand.Items.Add(Path.GetFileNameWithoutExtension(strLbxItem))
            End If

        End If
    End Sub

    Private Sub btnGroupLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupLoad.Click
        Dim nRow As Integer
        Dim dgvrow As DataGridViewRow

        Dim myStream As StreamReader
        Dim LoadFilePath As OpenFileDialog = New OpenFileDialog

        Dim sLine As String
        Dim DirectoryPath As String

        DirectoryPath = Application.StartupPath & "\Group Commands"
        If Directory.Exists(DirectoryPath) Then
            LoadFilePath.InitialDirectory = DirectoryPath
        Else
            LoadFilePath.InitialDirectory = Application.StartupPath
        End If

        LoadFilePath.DefaultExt = "cmd"
        LoadFilePath.Filter = "group register files (*.cmd)|*.cmd|All files (*.*)|*.*"
        LoadFilePath.FilterIndex = 1
        LoadFilePath.Title = "Open File"

        If LoadFilePath.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The grid is emptied before reading, so a failed load leaves only the rows read
            ' before the failure.
            dgvGroupCommand.Rows.Clear()
            myStream = New StreamReader(LoadFilePath.FileName)
            Try
                sLine = myStream.ReadLine()
                ' Reading ends at the first empty line, or at end of file, where ReadLine gives
                ' Nothing and VB compares it equal to "".
                While sLine <> ""
                    nRow = dgvGroupCommand.Rows.Add
                    dgvrow = dgvGroupCommand.Rows(nRow)
                    With dgvrow
                        ' The first three fields end at commas and the fourth takes the rest, so
                        ' "n,20,05,1F" gives "n", "20", "05" and "1F". A line with fewer than
                        ' three commas makes Substring throw; the message box reports it, and that
                        ' row stays partly filled.
                        .Cells(0).Value = sLine.Substring(0, sLine.IndexOf(","))
                        sLine = sLine.Substring(sLine.IndexOf(",") + 1)
                        .Cells(1).Value = sLine.Substring(0, sLine.IndexOf(","))
                        sLine = sLine.Substring(sLine.IndexOf(",") + 1)
                        .Cells(2).Value = sLine.Substring(0, sLine.IndexOf(","))
                        .Cells(3).Value = sLine.Substring(sLine.IndexOf(",") + 1)
                    End With
                    dgvGroupCommand.Rows(nRow).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    sLine = myStream.ReadLine()
                End While
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                myStream.Close()
            End Try
            AddRowNumbers()
        End If
    End Sub

    Private Sub AddGroupCommands()
        Dim DirectoryPath As String
        Dim strLbxItem As String
        DirectoryPath = Application.StartupPath & "\Group Commands"

        If Directory.Exists(DirectoryPath) Then


            Dim dirinfo As New DirectoryInfo(DirectoryPath)
            For Each fileinfo As FileInfo In dirinfo.GetFiles

                ' The extension comparison is case-sensitive, so only files ending in lowercase
                ' .cmd are listed.
                If fileinfo.Extension = ".cmd" Then

                    strLbxItem = Path.GetFileNameWithoutExtension(fileinfo.Name)
                    lbxGroupCommand.Items.Add(strLbxItem)
                End If
            Next fileinfo

        End If

    End Sub

    Private Sub lbxGroupCommand_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbxGroupCommand.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then

            If lbxGroupCommand.SelectedItems.Count > 0 Then
                ' The context menu opens at the mouse point, and only when an entry is selected.
                cmsGroupCommand.Show(lbxGroupCommand, New System.Drawing.Point(e.X, e.Y))
            Else
                MsgBox("Please select a command first.")
            End If

        End If

    End Sub

    Private Sub lbxGroupCommand_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lbxGroupCommand.KeyDown
        'Delete Key
        If e.KeyCode = Keys.Delete Then
            If lbxGroupCommand.SelectedItem <> Nothing Then
                ' Removes the entry from the list only. The file stays in the folder and is listed
                ' again at the next load.
                lbxGroupCommand.Items.RemoveAt(lbxGroupCommand.SelectedIndex)
            End If
        End If
    End Sub

    Private Sub tsmDeleteCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDeleteCommand.Click
        If lbxGroupCommand.SelectedItems.Count = 0 Then
            MsgBox("Please select a command first.")
            Exit Sub
        End If
        Dim res = MessageBox.Show("Delete command : " & lbxGroupCommand.SelectedItem.ToString, "", MessageBoxButtons.OKCancel)
        ' Any answer but Cancel deletes both the file and the entry.
        If res <> Windows.Forms.DialogResult.Cancel Then
            Dim sLoadFilename As String
            ' The path is built from the list text, so the entry must name a file in the Group
            ' Commands folder.
            sLoadFilename = Application.StartupPath & "\Group Commands" & ("\") & lbxGroupCommand.SelectedItem.ToString & ".cmd"
            File.Delete(sLoadFilename)
            lbxGroupCommand.Items.Remove(lbxGroupCommand.SelectedItem)
        End If
    End Sub

    Private Sub tsmEditName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEditName.Click
        If lbxGroupCommand.SelectedItems.Count = 0 Then
            MsgBox("Please select a command first.")
            Exit Sub
        End If
        Dim sFilePath As String
        Dim sCurrentFilename As String
        Dim sNewFilename As String
        sFilePath = Application.StartupPath & "\Group Commands"
        sCurrentFilename = sFilePath & "\" & lbxGroupCommand.SelectedItem.ToString & ".cmd"
        Dim frmEditItem As New EditItemForm(lbxGroupCommand.SelectedItem.ToString)
        If frmEditItem.ShowDialog = DialogResult.OK Then
            ' The new name is checked against the invalid path and file name characters before the
            ' file is renamed and then the list entry is updated; a name already taken is refused.
            If FilenameIsOK(sFilePath & "\" & frmEditItem.newText) = True AndAlso frmEditItem.newText.IndexOfAny("\/:*?""<>|".ToCharArray) < 0 Then
                sNewFilename = sFilePath & "\" & frmEditItem.newText & ".cmd"
                If File.Exists(sNewFilename) Then
                    MsgBox("A command with this name already exists.")
                Else
                    Rename(sCurrentFilename, sNewFilename)
                    ' The entry is replaced in place, so it keeps its position in the list.
                    lbxGroupCommand.Items.Item(lbxGroupCommand.SelectedIndex) = frmEditItem.newText
                End If
            Else
                MsgBox("The filename cannot contain \ / : * ? "" < > | ")
            End If
        End If
    End Sub

    Private Sub LoadGroupCommands(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmLoadCommand.Click
        Dim nRow As Integer
        Dim dgvrow As DataGridViewRow

        Dim myStream As StreamReader
        Dim sLoadFilename As String
        Dim sLine As String

        Dim DirectoryPath As String

        DirectoryPath = Application.StartupPath & "\Group Commands"
        ' The selected entry names a file in Group Commands. If the file is missing, the grid is
        ' left as it is.
        sLoadFilename = DirectoryPath & "\" & lbxGroupCommand.SelectedItem.ToString & ".cmd"

        If File.Exists(sLoadFilename) Then
            dgvGroupCommand.Rows.Clear()
            myStream = New StreamReader(sLoadFilename)
            Try
                sLine = myStream.ReadLine()
                While sLine <> ""
                    nRow = dgvGroupCommand.Rows.Add
                    dgvrow = dgvGroupCommand.Rows(nRow)
                    With dgvrow
                        .Cells(0).Value = sLine.Substring(0, sLine.IndexOf(","))
                        sLine = sLine.Substring(sLine.IndexOf(",") + 1)
                        .Cells(1).Value = sLine.Substring(0, sLine.IndexOf(","))
                        sLine = sLine.Substring(sLine.IndexOf(",") + 1)
                        .Cells(2).Value = sLine.Substring(0, sLine.IndexOf(","))
                        .Cells(3).Value = sLine.Substring(sLine.IndexOf(",") + 1)
                    End With
                    dgvGroupCommand.Rows(nRow).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    sLine = myStream.ReadLine()
                End While
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                myStream.Close()
            End Try

        End If
        ' Row headers are renumbered whether or not a file was loaded.
        AddRowNumbers()
    End Sub
#End Region

#End Region

    Public Shared Function FilenameIsOK(ByVal fileNameAndPath As String) As Boolean
        ''Examines a file **name** for invalid characters.
        ''Must be just the file **name** and not the file name with path.
        ''Does not Check for Drive ID or ":" in second position
        ''Directory Names are allowed to have "\" characters.

        Dim fname As String = System.IO.Path.GetFileName(fileNameAndPath)
        Dim dname As String = System.IO.Path.GetDirectoryName(fileNameAndPath)

        ' The name part is checked against invalid file-name characters and the directory part
        ' against invalid path characters. The result is True only when neither holds any.
        For Each ic In System.IO.Path.GetInvalidFileNameChars
            If fname.Contains(ic) Then
                Return False
            End If
        Next
        For Each ic In System.IO.Path.GetInvalidPathChars
            If dname.Contains(ic) Then
                Return False
            End If
        Next
        Return True
    End Function

    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        tmrErrorProvider.Stop()
        ' While SelectedDeviceIndex is -1, every control directly on the form is disabled;
        ' otherwise all of them are enabled. Nested controls follow their containers.
        If SelectedDeviceIndex = -1 Then
            For Each btn As Control In Me.Controls
                btn.Enabled = False
            Next
        Else
            For Each btn As Control In Me.Controls
                btn.Enabled = True
            Next
        End If
        ' Restarting after the work makes the next tick come a full interval after this one.
        tmrErrorProvider.Start()
    End Sub

End Class
