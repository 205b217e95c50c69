Imports TahoeGUI.MainModule
Imports TahoeGUI.UtilityModule
Imports TahoeGUI.UsbCommandModule
Imports TahoeGUI.GlobalVariables
Imports TahoeGUI.OpusRegisterModule
Imports System.IO
''' <summary>
''' Register view for the selected device. It has a tab of registers per page with a value panel,
''' and a 16 x 16 word map per page. It also has a grid of group commands that can be written, read,
''' and saved to or loaded from .cmd files in the Group Commands folder under the startup path.
''' </summary>
Public Class OpusRegisterTable

    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' An upper bound of 11 gives 12 entries, one per page in RegisterPage.
    ''' </summary>
    Private tabRegisterPage(11) As TabPage
    Private lbxRegisterPage(11) As ListBox
    Private SelectedRegister As RegisterClass
    Private dgvRegisterMap(11) As DataGridView
    ''' <summary>
    ''' Lets txtKeyWord_MouseClick clear the watermark text only on the first click.
    ''' </summary>
    Dim firstmouseclick As Boolean = True

    Private Sub RegisterUpdate_Event() Handles RegisterUpdate.PropertyChanged
        'Refresh the form whenever the main form reports a property change.
        RefreshForm()
    End Sub

    Protected Overrides Sub OnFormClosing(e As System.Windows.Forms.FormClosingEventArgs)
        'This part ensures the user didn't hit the X button, alt+f4, task manager, close window shortcut, or any other similar key combo to close the form.
        'Those other ways should just hide the form and maybe disconnect it from MainForm, but not fully close it.
        If Not e.CloseReason = CloseReason.WindowsShutDown AndAlso Not e.CloseReason = CloseReason.ApplicationExitCall AndAlso Not e.CloseReason = CloseReason.FormOwnerClosing Then
            ' A close by the user is cancelled, and the form is hidden instead so it keeps its
            ' state for the next time it is shown. Only Windows shutdown, Application.Exit and the
            ' owner closing really close it.
            e.Cancel = True
        End If
        'This line executes the normal close operations on the form.
        MyBase.OnFormClosing(e)
        'This line hides the form at the appropriate time
        Me.Hide()
    End Sub

    Private Sub OpusRegisterTable_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        'Refreshes the RegisterTable when it becomes visible.
        If Me.Visible Then
            ' RefreshRegisterMap does nothing while the form is hidden, so the map catches up when
            ' it is shown.
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Puts the current device's I2C address in the title as two hex digits (8 shows as "0x08"),
    ''' then refreshes the value panel and the register map.
    ''' </summary>
    Private Sub RefreshForm()

        'Set window title to current device I2C address
        Text = "Register Table - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")

        'Refresh the selected register and the register map
        RefreshSelectedRegister()
        RefreshRegisterMap()

    End Sub

    Private Sub tmrErrorProvider_Tick(sender As Object, e As System.EventArgs) Handles tmrErrorProvider.Tick
        'This whole sub just deactivates any controls on this form if no opus is selected.
        tmrErrorProvider.Stop()
        ' -1 means no device is selected. Every top-level control is then disabled, which also
        ' disables the controls inside it. The check repeats on each tick, every 500 ms as set in
        ' the designer.
        Select Case SelectedDeviceIndex
            Case -1
                For Each myControl As Control In Me.Controls
                    myControl.Enabled = False
                Next
            Case Else
                For Each myControl As Control In Me.Controls
                    myControl.Enabled = True
                Next
        End Select
        tmrErrorProvider.Start()
    End Sub

    Private Sub RegisterMap_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        'Sets default for some things on the form load.
        errWriteButton.SetIconPadding(btnGroupWrite, 2)
        errWriteButton.SetIconPadding(btnWriteRegister, 2)
        AddRegisterToListBox()

        For i = 0 To 3
            dgvGroupCommand.Columns(i).HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Bold)
            dgvGroupCommand.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        ' RefreshRegisterMap and the register map handlers index into dgvRegisterMap, which
        ' AddRegisterMap fills, so it must run before them.
        AddGroupCommands()
        AddRegisterMap()
        RefreshRegisterMap()

        'Initialize the tab to be on the first page
        tbcRegister.SelectedIndex = 0
        ' Selecting the first register raises the page list's SelectedIndexChanged, which sets
        ' SelectedRegister and fills the value panel. Page 0 must have at least one register or
        ' this throws.
        lbxRegisterPage(0).SelectedIndex = 0
        ' Owner drawing makes tbcRegister_DrawItem paint the tab captions, with the selected tab
        ' in bold blue.
        tbcRegister.DrawMode = TabDrawMode.OwnerDrawFixed

        'Start the tmrErrorProvider
        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Uses the selection of the current page's list rather than SelectedRegister. The button text
    ''' goes back to "Write" because the shown value is now the stored one.
    ''' </summary>
    Private Sub RefreshSelectedRegister()
        'Refreshes the selected register based on register I2C traffic.
        ' The register picked last, which Write writes, even where the list of the page turned to
        ' shows another; none is picked until Load selects the first.
        If SelectedRegister IsNot Nothing Then
            SetValue(nudRegisterValue, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister))
            btnWriteRegister.Text = "Write"
        End If
    End Sub

    Private Sub RefreshRegisterMap()
        'Refreshes the register map based on register I2C traffic.
        If Me.Visible Then
            Dim page As Integer = tbcRegister.SelectedIndex
            For j = 1 To 16
                For i = 0 To 15
                    ' Column 0 holds the row labels, so column j shows low nibble j-1. Row 5,
                    ' column 3 is 5*16 + 2 = 0x52.
                    Dim address As Integer = i * 16 + (j - 1)
                    Dim hexValue As String = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, page, address)).PadLeft(4, "0")
                    ' Only cells whose text changed since the last refresh turn YellowGreen, and
                    ' unchanged cells go back to white. The colour therefore marks what changed.
                    If dgvRegisterMap(page).Item(j, i).Value = hexValue = False Then
                        dgvRegisterMap(page).Item(j, i).Value = hexValue
                        dgvRegisterMap(page).Item(j, i).Style.BackColor = Color.YellowGreen
                    Else
                        dgvRegisterMap(page).Item(j, i).Style.BackColor = Color.White
                    End If
                Next
            Next
        End If
    End Sub

    Private Sub AddRegisterToListBox()
        'Populates the tabRegister listboxes with each register on its page tab.
        Dim i As Integer
        Dim RegisterName As String
        Dim RegisterAddress As Integer
        ' A page's position in this array is its index everywhere on the form: the tab,
        ' lbxRegisterPage, dgvRegisterMap and PageToIndex all use it. The 12 entries fill indexes
        ' 0 to 11, so adding a page means changing all of these together.
        Dim RegisterPage() = {&H20, &H21, &H22, &H30, &H31, &H32, &H40, &H50, &H60, &H61, &H62, &H70}
        ' Parallel to RegisterPage; entry i is the caption of tab i.
        Dim PageDescription() = {"20 L0CF", "21  L1CF", "22  GLCF", "30 L0CT", "31 L1CT", "32 GLCT", "40 GLTr", " 50 OTP1", "60 L0ST", "61  L1ST", "62 GLST", "70 PWM"}
        Try
            'Adds tab pages to tbcRegister
            For i = 0 To RegisterPage.Length - 1

                'New tab variable, represents each tab page of a register
                Dim tp As TabPage = New TabPage
                tp.Text = PageDescription(i)
                tp.Tag = i

                'New lbx variable, represents each listbox of a tab page
                Dim lbx As New ListBox
                lbx.Size = New Size(216, 237)
                lbx.Sorted = True
                lbx.Tag = i

                'Add both tp and lbx
                tp.Controls.Add(lbx)
                tbcRegister.Controls.Add(tp)

                'Keep each tab page and its listbox in the page arrays
                tabRegisterPage(i) = tp
                lbxRegisterPage(i) = lbx

                'Adds mouse click events to each listbox
                AddHandler lbxRegisterPage(i).SelectedIndexChanged, AddressOf lbxRegisterPage_SelectedIndexChanged
                ' GotFocus is wired to the same handler, so returning to a page list reloads its
                ' selected register into the value panel.
                AddHandler lbxRegisterPage(i).GotFocus, AddressOf lbxRegisterPage_SelectedIndexChanged
                AddHandler lbxRegisterPage(i).DoubleClick, AddressOf lbxRegisterPage_DoubleClick
            Next

            'Adds registers onto tab pages' list boxes
            For i = 0 To OpusRegisterArray.Length / 15 - 1
                RegisterName = OpusRegisterArray(i, 0)
                RegisterAddress = CType(OpusRegisterArray(i, 1), Integer)
                Dim index As Integer

                'Compares the register address to the page list
                index = Array.IndexOf(RegisterPage, RegisterAddress)

                'add the register to its own page list box
                lbxRegisterPage(index).Items.Add(RegisterName)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try


    End Sub

    Private Sub AddRegisterMap()
        'This code dynamically adds the register map tab, including the table.
        Dim j As Integer
        Dim i As Integer
        Dim newColumn As DataGridViewTextBoxColumn

        'Goes through each page
        For p = 0 To 11
            ' Twelve grids share location (3, 3), one per page and indexed like RegisterPage; only
            ' the front one is visible.
            Dim dgv As New System.Windows.Forms.DataGridView
            'Adds a new datagridview for each page
            dgv.Size = New System.Drawing.Size(718, 346)
            dgv.Location = New Point(3, 3)
            dgv.RowHeadersVisible = False
            dgv.AllowUserToAddRows = False
            dgv.AllowUserToDeleteRows = False
            dgv.AllowUserToOrderColumns = False
            dgv.AllowUserToResizeColumns = False
            dgv.AllowUserToResizeRows = False
            tabRegisterMap.Controls.Add(dgv)
            dgvRegisterMap(p) = dgv
            ' All page grids share one click handler, which finds its grid through the selected
            ' tab.
            AddHandler dgvRegisterMap(p).CellClick, AddressOf dgvRegisterMap_CellClick

            'add the first column to it
            newColumn = New DataGridViewTextBoxColumn
            newColumn.Width = (42 * Xscale)
            newColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            newColumn.Name = "Base16"
            dgvRegisterMap(p).Columns.Add(newColumn)
            newColumn.HeaderText = ""

            'Add the other 16 columns (A0 - AF) to it
            For j = 0 To 15
                newColumn = New DataGridViewTextBoxColumn
                newColumn.SortMode = DataGridViewColumnSortMode.NotSortable
                newColumn.Width = (42 * Xscale)
                ' Column names run from A0 to A15, while the headers show the low address digit 0
                ' to F.
                newColumn.Name = "A" + j.ToString
                dgvRegisterMap(p).Columns.Add(newColumn)
                newColumn.HeaderText = Hex(j)
                newColumn.HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Bold)
            Next


            'add 16 rows to it. The value in the first cell of each row is the row's base address. ex: 0x00, 0x10, etc
            For j = 0 To 15
                ' The row label is the base address in four hex digits; row 10 gives "00A0".
                dgvRegisterMap(p).Rows.Add(Hex((j * 16)).PadLeft(4, "0"))
                dgvRegisterMap(p).Rows(j).Height = (20 * Yscale)
            Next

            'Format the Base16 header and column and print it in the first column
            dgvRegisterMap(p).Columns(0).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
            dgvRegisterMap(p).Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            'Format the rows of register map so that everything is centered
            For j = 0 To 15
                dgvRegisterMap(p).Rows(j).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                'Add 256 (=16x16) registers values that are set to 0000
                For i = 1 To 16
                    ' Cells start as "0000" so the first refresh has a value to compare against.
                    dgvRegisterMap(p).Item(i, j).Value = "0000"
                Next
            Next
        Next

    End Sub

    Private Sub tbcRegister_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles tbcRegister.DrawItem
        'Draws the tab headers with bold, colored text for the selected tab
        Dim tc As TabControl = CType(sender, TabControl)
        Dim g As Graphics = e.Graphics
        Dim f As Font = tc.Font
        Dim b As New SolidBrush(Color.Black)
        Dim tr As RectangleF = tc.GetTabRect(e.Index)

        'The different code for the text format
        If (tc.SelectedIndex = e.Index) Then
            f = New Font(f, FontStyle.Bold)
            b.Color = Color.Blue
        Else
            f = New Font(f, FontStyle.Regular)
        End If

        'Draw the new text format
        Dim sStyle As New System.Drawing.StringFormat
        sStyle.Alignment = StringAlignment.Center
        sStyle.LineAlignment = StringAlignment.Center
        g.DrawString(tc.TabPages(e.Index).Text, f, b, tr, sStyle)
        sStyle.Dispose()
        b.Dispose()
        f.Dispose()

    End Sub

    Private Sub tbcRegister_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles tbcRegister.SelectedIndexChanged
        'When a new page tab is clicked, this will refresh the register map (data grid view) with the register values from the selected device
        Dim page As Integer = tbcRegister.SelectedIndex
        Dim register As Integer = 0

        ' Bringing the page's grid to the front is what shows it, since all grids are stacked in
        ' the same place.
        dgvRegisterMap(page).BringToFront()

        'For each register in page, get the 4 digit hex value
        For i = 1 To 16
            For j = 0 To 15
                ' Same layout as RefreshRegisterMap: row j, column i is register j*16 + (i-1).
                ' Switching pages clears all highlights.
                register = (j * 16) + (i - 1)
                dgvRegisterMap(page).Item(i, j).Value = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer(page, register)
                dgvRegisterMap(page).Item(i, j).Style.BackColor = Color.White
            Next
        Next
    End Sub

    Private Sub dgvRegisterMap_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs)
        'Allows the user to quick read/write to a specific address from the register table
        Dim page As Integer = tbcRegister.SelectedIndex
        Dim row As Integer = e.RowIndex
        Dim column As Integer = e.ColumnIndex

        'Row -1 is the header row and column 0 holds the base16 values, so both are ignored
        If row <> -1 And column <> 0 Then
            'Change the address box to the selected address and the data to the data that was in the clicked cell
            txtWordAddress.Text = Hex((row * 16) + (column - 1)).PadLeft(4, "0")
            txtWordData.Text = dgvRegisterMap(page).Item(column, row).Value.ToString
        End If
    End Sub

    Private Sub lbxRegisterPage_SelectedIndexChanged(sender As Object, e As EventArgs)
        Dim currentListBox As ListBox = CType(sender, ListBox)
        Dim page As Integer = currentListBox.Tag

        'read the value of the register on mouse click
        If currentListBox.SelectedItem = "" = False Then
            'A register was selected
            Dim register As RegisterClass = OpusRegisterDictionary(currentListBox.SelectedItem.ToString)
            SelectedRegister = register 'Declaring the tab register as a form-level variable, allowing other controls to access it
            ' Shows the address and the bit range as high:low; Start 4 and Length 3 give "[6:4]".
            lblRegisterAddress.Text = "x" + Hex(register.Address).PadLeft(2, "0") + " [" + (register.Start + register.Length - 1).ToString + ":" + register.Start.ToString + "]"
            ' SelectedRegister is assigned above before Maximum changes. Lowering Maximum below
            ' the current value clamps it and raises ValueChanged, and that handler decodes with
            ' SelectedRegister. A field with Length 5 gives a Maximum of 31.
            nudRegisterValue.Maximum = 2 ^ register.Length - 1

            SetValue(nudRegisterValue, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register))
            txtDescription.Text = register.Description
            lblRegisterDecoded.Text = OpusRegisterDecoder(register, nudRegisterValue.Value)
        Else
            'No register was selected, e.g. you clicked on the white space on the control instead of on a row
            'Meaning because the listbox selected index changed to a blank space, do nothing
        End If
    End Sub

    Private Sub lbxRegisterPage_DoubleClick(sender As Object, e As System.EventArgs)

        Dim currentListBox As ListBox = CType(sender, ListBox)

        ' Rows.Add returns the index of the new row.
        Dim i As Integer = dgvGroupCommand.Rows.Add
        Dim row As DataGridViewRow = dgvGroupCommand.Rows.Item(i)

        'Initialize the tab register
        Dim page As Integer = tbcRegister.SelectedIndex
        Dim register As RegisterClass = OpusRegisterDictionary(lbxRegisterPage(page).SelectedItem.ToString)

        'Put register name, page address, register address into its respective column cells
        row.Cells(0).Value = register.Register
        row.Cells(1).Value = Hex(register.Page).PadLeft(2, "0")
        row.Cells(2).Value = Hex(register.Address).PadLeft(2, "0")
        ' The value is stored as unpadded hex, e.g. "5", the same form btnGroupRead_Click writes
        ' back.
        row.Cells(3).Value = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register))
        dgvGroupCommand.Rows(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        AddRowNumbers()

    End Sub

    Private Sub dgvGroupCommand_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGroupCommand.CellClick
        'If a group cmd is highlighted, show the description of it
        Dim selectedRow As Integer = e.RowIndex

        If selectedRow <> -1 Then
            ' Column 0 holds the register name, which is the key into OpusRegisterDictionary.
            ' Names loaded from files must match a key or this lookup throws.
            Dim register As RegisterClass = OpusRegisterDictionary(dgvGroupCommand.Item(0, selectedRow).Value.ToString)
            txtGroupDesription.Text = register.Description
        End If

    End Sub

    Private Sub txtKeyWord_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles txtKeyWord.MouseClick
        'Check if this is the 1st mouse click; if so, erase the watermark text
        If firstmouseclick Then
            'Clear existing text
            txtKeyWord.ForeColor = Color.Black
            txtKeyWord.Text = ""
        End If
        firstmouseclick = False
    End Sub

    Private Sub txtKeyWord_TextChanged(sender As Object, e As System.EventArgs) Handles txtKeyWord.TextChanged
        lbxSearchResult.Items.Clear()

        'check every element of the multi array for a matched text key word = textkeyword
        'then write it to the search result list box
        Dim i As Integer
        Dim RegisterName As String

        'Reads every row of the register array
        For i = 0 To OpusRegisterArray.GetUpperBound(0)
            RegisterName = OpusRegisterArray(i, 0)

            ' An empty keyword matches every register. The keyword is lower-cased but the names
            ' are compared as stored, and the comparison is case-sensitive.
            If RegisterName.Contains(txtKeyWord.Text.ToLower) Then
                lbxSearchResult.Items.Add(RegisterName)
            End If
        Next
    End Sub

    Private Sub lbxSearchResult_Click(sender As Object, e As System.EventArgs) Handles lbxSearchResult.Click
        'Display the currently selected register
        If Not lbxSearchResult.SelectedItem = "" Then
            'Based on the selected item of search result, find a match with the register dictionary and get its Page value. Page value is used to get the index for the page tab
            Dim register As RegisterClass = OpusRegisterDictionary(lbxSearchResult.SelectedItem.ToString)
            Dim index As Integer = PageToIndex(register.Page)

            tbcRegister.SelectedIndex = index
            ' Selecting the item raises the page list's SelectedIndexChanged handler, which loads
            ' the register into the value panel. TopIndex then scrolls it to the top of the list.
            lbxRegisterPage(index).SelectedItem = lbxSearchResult.SelectedItem
            lbxRegisterPage(index).TopIndex = lbxRegisterPage(index).SelectedIndex
        End If
    End Sub

    Private Sub btnGoToRegister_Click(sender As Object, e As System.EventArgs)
        'Changes tab based on search result.
        If lbxSearchResult.SelectedItems.Count > 0 Then
            Dim register As RegisterClass = OpusRegisterDictionary(lbxSearchResult.SelectedItem.ToString)
            Dim index As Integer = PageToIndex(register.Page)
            tbcRegister.SelectedIndex = index
            lbxRegisterPage(index).SelectedItem = lbxSearchResult.SelectedItem
            lbxRegisterPage(index).TopIndex = lbxRegisterPage(index).SelectedIndex
        Else
            MsgBox("Please select a register first.")
        End If
    End Sub

    Private Sub lbxSearchResult_DoubleClick(sender As Object, e As System.EventArgs) Handles lbxSearchResult.DoubleClick
        'Adds selected register to group command list on a double click.
        If lbxSearchResult.SelectedItem = Nothing = False Then
            Dim i As Integer = dgvGroupCommand.Rows.Add
            Dim row As DataGridViewRow = dgvGroupCommand.Rows.Item(i)

            'Initialize the tab register
            Dim register As RegisterClass = OpusRegisterDictionary(lbxSearchResult.SelectedItem.ToString)

            'Put register name, page address, register address into its respective column cells
            row.Cells(0).Value = register.Register
            row.Cells(1).Value = Hex(register.Page).PadLeft(2, "0")
            row.Cells(2).Value = Hex(register.Address).PadLeft(2, "0")
            row.Cells(3).Value = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register))

            dgvGroupCommand.Rows(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            AddRowNumbers()
        End If
    End Sub

    ''' <summary>
    ''' Must list the same pages in the same order as RegisterPage in AddRegisterToListBox. A page
    ''' that is not listed returns -1.
    ''' </summary>
    Private Function PageToIndex(page As Byte) As Integer
        'Converts the page hex value to an index.
        Dim RegisterPage() As Byte = {&H20, &H21, &H22, &H30, &H31, &H32, &H40, &H50, &H60, &H61, &H62, &H70}
        PageToIndex = Array.IndexOf(RegisterPage, page)
    End Function

    Private Sub nudRegisterValue_ValueChanged(sender As Object, e As EventArgs) Handles nudRegisterValue.ValueChanged
        'Updates the decoded value label for the new register value
        lblRegisterDecoded.Text = OpusRegisterDecoder(SelectedRegister, nudRegisterValue.Value)
        ' The asterisk marks a value that was edited but not yet written; writing or refreshing
        ' sets the text back.
        btnWriteRegister.Text = "Write*"
    End Sub

    Private Sub btnReadRegister_Click(sender As Object, e As EventArgs) Handles btnReadRegister.Click
        'Reads the selected register from the device and updates its value and decoded label
        If SelectedRegister Is Nothing Then
            MsgBox("Please select a register first.")
        End If

        'If the current status message (tssMessage) is ready, continue. Else, a previous command was issued and the user is not being patient.
        If tssMessage.BackColor <> Color.Orange Then
            'Mark the status bar as busy with an orange back color
            tssMessage.BackColor = Color.Orange
            ' Status 0 means success. -1 is reported as a USB connection problem and any other
            ' value as an I2C bus interruption. The other read and write handlers use the same
            ' codes.
            Try
                'Reads the register from the device and keeps the status.
                Dim intStatus = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
                'Checks the output value and display its successful or not, etc.
                If intStatus = 0 Then
                    'Successful: show the register value and its decoded text.
                    SetValue(nudRegisterValue, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister))
                    lblRegisterDecoded.Text = OpusRegisterDecoder(SelectedRegister, nudRegisterValue.Value)
                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf intStatus = -1 Then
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
            ' Any finished read clears the last write errors from both write buttons.
            errWriteButton.SetError(btnWriteRegister, "")
            errWriteButton.SetError(btnWordWrite, "")
        End If

    End Sub

    Private Sub btnWriteRegister_Click(sender As Object, e As EventArgs) Handles btnWriteRegister.Click
        'Button to write a register value

        If SelectedRegister Is Nothing Then
            MsgBox("Please select a register first.")
        End If

        ' The value goes into the register store before WriteRegister, which takes only the
        ' register. Swapping these two calls would write the old value.
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister, nudRegisterValue.Value)
        Dim intStatus As Integer = WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
        ' After a successful write the register is read back, and the status of that read is what
        ' the error provider shows.
        If intStatus = 0 Then
            intStatus = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, SelectedRegister)
        End If
        'Show the result of the write on the error provider of the write button.
        If intStatus = 0 Then
            errWriteButton.SetError(btnWriteRegister, "")
        ElseIf intStatus = -1 Then
            errWriteButton.SetError(btnWriteRegister, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWriteRegister, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
        btnWriteRegister.Text = "Write"

        ' RegisterUpdate listens to frmMain's PropertyChanged, so this notification also runs
        ' RefreshForm on this form.
        MainModule.frmMain.NotifyPropertyChanged("Opus")
    End Sub

    Private Sub btnGroupWrite_Click(sender As Object, e As EventArgs) Handles btnGroupWrite.Click
        'Gets write data from each row of dgvGroupCommand. Then writes it with the writeregisterlist function.
        Dim intStatus As Integer
        Dim rowRegister As RegisterClass
        Dim selectedValue As Integer
        Dim i As Integer
        Dim lstRegisters = New List(Of RegisterClass)

        'Starts at the first row of the datagridview and ends until the last row
        For i = 0 To dgvGroupCommand.RowCount - 1
            'Get register name and write value
            rowRegister = OpusRegisterDictionary(CType(dgvGroupCommand.Rows(i).Cells(0).Value, String))
            ' The cells hold hex digits without a prefix; "&H" makes the conversion read them as
            ' hex, so "1F" becomes 31. An empty cell leaves just "&H", which does not convert.
            selectedValue = CType("&H" & dgvGroupCommand.Rows(i).Cells(3).Value, Integer)
            'Update register with write value
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rowRegister, selectedValue)
            'Add register to a list because writeregisterlist only takes into account a list of registers
            lstRegisters.Add(rowRegister)
        Next

        ' All rows go out in one call, in grid order from top to bottom.
        intStatus = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, lstRegisters)

        'Show the result of the write on the error provider of the write button.
        If intStatus = 0 Then
            errWriteButton.SetError(btnGroupWrite, "")
        ElseIf intStatus = -1 Then
            errWriteButton.SetError(btnGroupWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnGroupWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
        MainModule.frmMain.NotifyPropertyChanged("Opus")
    End Sub

    Private Sub btnGroupRead_Click(sender As Object, e As EventArgs) Handles btnGroupRead.Click
        Dim intStatus As Integer
        Dim rowRegister As RegisterClass
        Dim selectedValue As Integer
        Dim i As Integer
        Dim lstRegisters = New List(Of RegisterClass)

        'Starts at the first row of the datagridview and ends until the last row
        For i = 0 To dgvGroupCommand.RowCount - 1
            rowRegister = OpusRegisterDictionary(CType(dgvGroupCommand.Rows(i).Cells(0).Value, String))
            lstRegisters.Add(rowRegister)
        Next

        intStatus = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, lstRegisters)
        If intStatus = 0 Then
            For i = 0 To dgvGroupCommand.RowCount - 1
                rowRegister = OpusRegisterDictionary(CType(dgvGroupCommand.Rows(i).Cells(0).Value, String))
                selectedValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rowRegister)
                ' Stored as unpadded hex, like rows added by double-click.
                dgvGroupCommand.Rows(i).Cells(3).Value = Hex(selectedValue)
            Next

            'Successful: show the ready status.
            tssMessage.Text = "Ready"
            tssMessage.ForeColor = Color.Black
        ElseIf intStatus = -1 Then
            tssMessage.Text = "Check USB cable connections."
            tssMessage.ForeColor = Color.Red
        Else
            tssMessage.Text = "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI."
            tssMessage.ForeColor = Color.Red
        End If
    End Sub

    Private Sub btnWordRead_Click(sender As Object, e As EventArgs) Handles btnWordRead.Click
        'Reads the word at the entered address and updates the data box and the register map
        Dim intStatus As Integer
        Dim page As Integer = tbcRegister.SelectedIndex
        ' The register address is the last two hex digits of the box, left-padded to four. The
        ' first two are skipped and the page comes from the selected tab. For "2134" or "34",
        ' regAddress is 0x34 = 52, so row = 3 and col = 5, because column 0 holds the row labels.
        Dim regAddress As Integer
        Try
            regAddress = CType("&H" & txtWordAddress.Text.PadLeft(4, "0").Substring(2, 2), Integer)
        Catch ex As Exception
            tssMessage.Text = ex.Message
            tssMessage.ForeColor = Color.Red
            Exit Sub
        End Try
        Dim row As Integer = regAddress \ 16
        Dim col As Integer = regAddress Mod 16 + 1

        If SelectedRegister Is Nothing Then
            MsgBox("Please select a register first.")
        End If

        'If the current status message (tssMessage) is ready, continue. Else, a previous command was issued and the user is not being patient.
        If tssMessage.BackColor <> Color.Orange Then
            'Mark the status bar as busy with an orange back color
            tssMessage.BackColor = Color.Orange
            Try
                'Reads the word from the device and keeps the status.
                intStatus = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, page, regAddress)
                'Checks the output value and display its successful or not, etc.
                If intStatus = 0 Then
                    'Successful: show the word value.
                    txtWordData.Text = Int2Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, page, regAddress)).PadLeft(4, "0")

                    'Updates the register map at the same time if the word address falls within the register setting
                    If dgvRegisterMap(page).Item(col, row).Value = txtWordData.Text = False Then
                        dgvRegisterMap(page).Item(col, row).Value = txtWordData.Text
                        dgvRegisterMap(page).Item(col, row).Style.BackColor = Color.YellowGreen
                    Else
                        dgvRegisterMap(page).Item(col, row).Style.BackColor = Color.White
                    End If

                    tssMessage.Text = "Ready"
                    tssMessage.ForeColor = Color.Black
                ElseIf intStatus = -1 Then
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
        Else
            'do nothing because the program is still in the process of writing
        End If

    End Sub

    Private Sub btnWordWrite_Click(sender As Object, e As EventArgs) Handles btnWordWrite.Click
        'Button to write a word value

        Dim intStatus As Integer
        Dim page As Integer = tbcRegister.SelectedIndex
        ' Same address rule as btnWordRead_Click: only the last two of the four hex digits count,
        ' and the page is the selected tab's index.
        Dim regAddress As Integer
        ' The data is parsed as hex before it is padded, so "ab" writes 171 and is then shown as
        ' "00AB".
        Dim writeData As Integer
        Try
            regAddress = CType("&H" & txtWordAddress.Text.PadLeft(4, "0").Substring(2, 2), Integer)
            writeData = CType("&H" & txtWordData.Text, Integer)
        Catch ex As Exception
            errWriteButton.SetError(btnWordWrite, ex.Message)
            Exit Sub
        End Try
        Dim row As Integer = regAddress \ 16
        Dim col As Integer = regAddress Mod 16 + 1

        'Format the data to XXXX and ADYY
        txtWordData.Text = txtWordData.Text.ToUpper.PadLeft(4, "0")
        txtWordAddress.Text = txtWordAddress.Text.ToUpper.PadLeft(4, "0")

        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, page, regAddress, writeData)
        intStatus = WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, page, regAddress)
        If intStatus = 0 Then
            intStatus = ReadRegister(SelectedGroupIndex, SelectedDeviceIndex, page, regAddress)
        End If
        'Show the result of the write on the error provider of the write button.
        If intStatus = 0 Then
            errWriteButton.SetError(btnWordWrite, "")

            'Updates the register map at the same time if the word address falls within the register setting
            If dgvRegisterMap(page).Item(col, row).Value = txtWordData.Text = False Then
                dgvRegisterMap(page).Item(col, row).Value = txtWordData.Text
                dgvRegisterMap(page).Item(col, row).Style.BackColor = Color.YellowGreen
            Else
                dgvRegisterMap(page).Item(col, row).Style.BackColor = Color.White
            End If
        ElseIf intStatus = -1 Then
            errWriteButton.SetError(btnWordWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWordWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If
        MainModule.frmMain.NotifyPropertyChanged("Opus")
        btnWriteRegister.Text = "Write"
    End Sub


    '----------------------------------------------------------------------------------------------------
    '------------------------------------------END TAB Register Map-------------------------------------
    '----------------------------------------------------------------------------------------------------


    '----------------------------------------------------------------------------------------------------
    '------------------------------------------START TAB Group Command---------------------------------
    '----------------------------------------------------------------------------------------------------
    Private Sub dgvGroupCommand_CellValidating(sender As Object, e As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
        'This sub will check if the value the user entered in the Value column is empty and will check if the value is in between 0 and max register value
        Dim strHeaderText As String = dgvGroupCommand.Columns(e.ColumnIndex).HeaderText
        Dim rowIndex As Integer = dgvGroupCommand.CurrentCell.RowIndex
        Dim columnIndex As Integer = dgvGroupCommand.CurrentCell.ColumnIndex

        'Gets register name of the selected row in the dgvGroupCommand table
        Dim register As RegisterClass = OpusRegisterDictionary(CStr(dgvGroupCommand.Rows(rowIndex).Cells(0).Value))
        Dim MaxValue As Integer = 2 ^ register.Length - 1

        'If the header is Value, check validate the entry value.
        If strHeaderText.Equals("Value") Then
            If String.IsNullOrEmpty(e.FormattedValue.ToString) Then
                dgvGroupCommand.Rows(e.RowIndex).ErrorText = "Value must not be empty"
                e.Cancel = True
            ElseIf CInt(e.FormattedValue) > MaxValue Or CInt(e.FormattedValue) < 0 Then
                dgvGroupCommand.Rows(e.RowIndex).ErrorText = "Value must be >= 0  and < " + MaxValue.ToString
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub dgvGroupCommand_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs)
        'Clears the last error so that it does not recur
        Me.dgvGroupCommand.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub


    ''' <summary>
    ''' Row headers are not numbered automatically, so this must run after every add, load, move or
    ''' delete. i starts at 0, which labels the rows from 1.
    ''' </summary>
    Private Sub AddRowNumbers()
        'Adds row numbers to group command rows
        Dim i As Integer
        For Each dgRow As DataGridViewRow In dgvGroupCommand.Rows
            dgvGroupCommand.Rows(i).HeaderCell.Value = (i + 1).ToString()
            i += 1
        Next
    End Sub

    Private Sub btnGroupCmdMoveUp_Click(sender As Object, e As EventArgs) Handles btnGroupCmdMoveUp.Click
        'Makes sure the table has a current row and it is not the first row of the table
        If dgvGroupCommand.CurrentCell IsNot Nothing AndAlso dgvGroupCommand.CurrentCell.RowIndex <> 0 Then
            MoveRow(-1)
            AddRowNumbers()
        End If
    End Sub

    Private Sub btnGroupCmdMoveDown_Click(sender As Object, e As EventArgs) Handles btnGroupCmdMoveDown.Click
        'Makes sure the table has a current row and it is not the last row of the table
        If dgvGroupCommand.CurrentCell IsNot Nothing AndAlso dgvGroupCommand.CurrentCell.RowIndex <> dgvGroupCommand.RowCount - 1 Then
            MoveRow(1)
            AddRowNumbers()
        End If

    End Sub

    ''' <summary>
    ''' i is the offset of the move, -1 for up and +1 for down. The button handlers only call it
    ''' when the target index stays inside the grid.
    ''' </summary>
    Private Sub MoveRow(i As Integer)
        'This function will move a datagridview row up and down with respect to which button was pressed
        Try
            If dgvGroupCommand.SelectedCells.Count > 0 Then

                Dim rowIndex As Integer = dgvGroupCommand.CurrentCell.RowIndex
                Dim colIndex As Integer = dgvGroupCommand.CurrentCell.ColumnIndex

                Dim drMyRow As DataGridViewRow = dgvGroupCommand.CurrentRow

                ' Removing and reinserting the same row object keeps its cell values. Moving
                ' CurrentCell after it lets repeated clicks keep moving the same row.
                dgvGroupCommand.Rows.Remove(drMyRow)
                dgvGroupCommand.Rows.Insert(rowIndex + i, drMyRow)
                dgvGroupCommand.CurrentCell = dgvGroupCommand(colIndex, rowIndex + i)
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub btnGroupDeleteSingleCommand_Click(sender As Object, e As EventArgs) Handles btnGroupDeleteSingleCommand.Click
        'This function will delete a single row from the dgvgroupcommand table
        If dgvGroupCommand.SelectedRows.Count > 0 Then
            ' SelectedRows only has entries when a whole row is selected, e.g. by clicking its row
            ' header; a selected cell alone does not count.
            dgvGroupCommand.Rows.Remove(dgvGroupCommand.SelectedRows(0))
            AddRowNumbers()
        Else
            MessageBox.Show("Select a row number first.")
        End If
    End Sub

    Private Sub btnGroupDeleteAllCommands_Click(sender As Object, e As EventArgs) Handles btnGroupDeleteAllCommands.Click
        If (dgvGroupCommand.Rows.Count > 0) Then
            If MessageBox.Show("Do you want to delete all items?", "Confirm", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                dgvGroupCommand.Rows.Clear()
            End If
        End If
    End Sub

    Private Sub btnGroupSave_Click(sender As Object, e As System.EventArgs) Handles btnGroupSave.Click
        'Save sequence command
        Dim i As Integer
        Dim j As Integer
        Dim CommandString As String
        Dim objFile As SaveFileDialog = New SaveFileDialog
        If dgvGroupCommand.Rows.Count = 0 Then
            MsgBox("There are no group register to save.")
        Else
            ' Save and both loaders use this folder; it is created on the first save.
            Dim strDirectory = Application.StartupPath + "\Group Commands"
            If Not (Directory.Exists(strDirectory)) Then
                Directory.CreateDirectory(strDirectory)
            End If
            objFile.InitialDirectory = strDirectory
            objFile.DefaultExt = "cmd"
            objFile.Filter = "group register files (*.cmd)|*.cmd|All files (*.*)|*.*"
            objFile.FilterIndex = 1
            objFile.OverwritePrompt = True
            objFile.Title = "Save File"
            If objFile.ShowDialog() = DialogResult.OK Then

                'Populate savefile with group command stuff
                Dim objWriter As New System.IO.StreamWriter(objFile.FileName)

                For i = 0 To dgvGroupCommand.RowCount - 1
                    CommandString = ""
                    For j = 0 To 3
                        ' Writes the four cells joined by commas, in the order the loaders read
                        ' them. A comma inside a cell would shift the fields on load, and a cell
                        ' holding Nothing makes ToString throw.
                        CommandString += dgvGroupCommand.Rows(i).Cells(j).Value.ToString + ","
                    Next
                    CommandString = CommandString.Substring(0, CommandString.LastIndexOf(",")) 'Removes the last comma
                    objWriter.WriteLine(CommandString)
                Next
                objWriter.Close()

                'Add file name to the listbox
                Dim filename = Path.GetFileName(objFile.FileName)
                ' The name is listed without its .cmd extension, so "a.b.cmd" is listed as "a.b".
                ' Saving over an existing file adds its name to the list a second time.
                If Path.GetExtension(filename) = ".cmd" Then
                    lbxGroupCommand.Items.Add(Path.GetFileNameWithoutExtension(filename))
                End If
            End If
        End If
    End Sub

    Private Sub btnGroupLoad_Click(sender As Object, e As EventArgs) Handles btnGroupLoad.Click
        'Group command loads a full sequence of write commands
        Dim objFile As OpenFileDialog = New OpenFileDialog
        Dim i As Integer
        Dim strDirectory As String = Application.StartupPath + "\Group Commands"

        'If Group Commands folder already exists, go into that folder
        If Directory.Exists(strDirectory) Then
            objFile.InitialDirectory = strDirectory
        Else
            objFile.InitialDirectory = Application.StartupPath
        End If

        objFile.DefaultExt = "cmd"
        objFile.Filter = "group register files (*.cmd)|*.cmd|All files (*.*)|*.*"
        objFile.FilterIndex = 1
        objFile.Title = "Open File"
        If objFile.ShowDialog() = DialogResult.OK Then

            'Load the rows of the .cmd file into the group command datagridview
            dgvGroupCommand.Rows.Clear()

            Dim pageList As String
            Dim line As String
            Dim objReader As New System.IO.StreamReader(objFile.FileName)
            Try

                line = objReader.ReadLine()
                ' ReadLine returns Nothing at end of file, and Nothing <> "" is False. The loop
                ' therefore ends at end of file or at the first empty line, and rows after an empty
                ' line are not loaded.
                While line <> ""
                    i = dgvGroupCommand.Rows.Add()

                    With dgvGroupCommand.Rows(i)

                        'Name
                        pageList = line.Substring(0, line.IndexOf(","))
                        line = line.Substring(line.IndexOf(",") + 1)
                        .Cells(0).Value = pageList

                        'Page
                        pageList = line.Substring(0, line.IndexOf(","))
                        line = line.Substring(line.IndexOf(",") + 1)
                        .Cells(1).Value = pageList

                        'Address
                        pageList = line.Substring(0, line.IndexOf(","))
                        .Cells(2).Value = pageList

                        'Value
                        .Cells(3).Value = line.Substring(line.IndexOf(",") + 1)
                        dgvGroupCommand.Rows(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End With
                    line = objReader.ReadLine()
                End While
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                objReader.Close()
            End Try

            'Add the row numbers
            AddRowNumbers()
        End If
    End Sub

    Private Sub AddGroupCommands()
        'Add the group commands to listbox
        Dim strDirectory = Application.StartupPath + "\Group Commands"
        If (Directory.Exists(strDirectory)) Then
            Dim dirInfo = New DirectoryInfo(strDirectory)
            For Each fi As FileInfo In dirInfo.GetFiles()
                ' The extension test is case-sensitive, so ".CMD" files are not listed.
                If fi.Extension = ".cmd" Then
                    Dim fnm = Path.GetFileNameWithoutExtension(fi.Name)
                    lbxGroupCommand.Items.Add(fnm)
                End If
            Next
        End If
    End Sub

    Private Sub lbxGroupCommand_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lbxGroupCommand.MouseDown
        'Shows edit/delete command menustrip
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            If (lbxGroupCommand.SelectedItems.Count > 0) Then
                cmsGroupCommand.Show(lbxGroupCommand, New System.Drawing.Point(e.X, e.Y))
            Else
                MsgBox("Please select a command first.")
            End If
        End If
    End Sub

    Private Sub lbxGroupCommand_KeyDown(sender As Object, e As KeyEventArgs) Handles lbxGroupCommand.KeyDown
        If e.KeyCode = Keys.Delete Then
            If lbxGroupCommand.SelectedItem = Nothing = False Then
                ' Only the list entry is removed. The file stays on disk and is listed again the
                ' next time the form loads.
                lbxGroupCommand.Items.RemoveAt(lbxGroupCommand.SelectedIndex)
            End If
        End If
    End Sub

    Private Sub tsmDeleteCommand_Click(sender As Object, e As EventArgs) Handles tsmDeleteCommand.Click
        'Deletes the selected group command from the listbox
        If lbxGroupCommand.SelectedItems.Count = 0 Then
            MsgBox("Please select a command first.")
        Else
            If (MessageBox.Show("Delete command : " + lbxGroupCommand.SelectedItem.ToString(), "", MessageBoxButtons.OKCancel) <> Windows.Forms.DialogResult.Cancel) Then
                'Delete file
                System.IO.File.Delete(Application.StartupPath + "\Group Commands" + "\" + lbxGroupCommand.SelectedItem.ToString + ".cmd")
                lbxGroupCommand.Items.Remove(lbxGroupCommand.SelectedItem)
            End If
        End If
    End Sub

    Private Sub tsmEditName_Click(sender As Object, e As EventArgs) Handles tsmEditName.Click
        'Renames the selected listbox string and its associated file
        If lbxGroupCommand.SelectedItems.Count = 0 Then
            MsgBox("Please select a command first.")
        Else
            Dim dirPath As String = Application.StartupPath + "\Group Commands"
            Dim oldPath As String = dirPath + "\" + lbxGroupCommand.SelectedItem.ToString + ".cmd"
            Dim editItemForm = New EditItemForm(lbxGroupCommand.SelectedItem.ToString)
            Dim result As DialogResult = editItemForm.ShowDialog()

            ' Determine if the OK button was clicked on dialog. 
            If result = Windows.Forms.DialogResult.OK Then
                ' The characters are checked, and a name already taken is refused.
                If FilenameIsOK(dirPath + "\" + editItemForm.newText + ".cmd") = True AndAlso editItemForm.newText.IndexOfAny("\/:*?""<>|".ToCharArray) < 0 Then
                    'Change the text on the actual file name, then on the listbox
                    Dim newPath As String = dirPath + "\" + editItemForm.newText + ".cmd"
                    If File.Exists(newPath) Then
                        MsgBox("A command with this name already exists.")
                    Else
                        Rename(oldPath, newPath)
                        lbxGroupCommand.Items(lbxGroupCommand.SelectedIndex) = editItemForm.newText
                    End If
                Else
                    MsgBox("The filename cannot contain \ / : * ? "" < > | ")
                End If
            End If
        End If

    End Sub

    Private Sub lbxGroupCommand_DoubleClick(sender As Object, e As System.EventArgs) Handles lbxGroupCommand.DoubleClick
        LoadGroupCommand()
    End Sub

    Private Sub tsmLoadCommand_Click(sender As Object, e As EventArgs) Handles tsmLoadCommand.Click
        LoadGroupCommand()
    End Sub

    Private Sub LoadGroupCommand()
        If lbxGroupCommand.SelectedItem Is Nothing Then Exit Sub
        'Check if file exists
        Dim filePath As String = Application.StartupPath + "\Group Commands"
        filePath = filePath + "\" + lbxGroupCommand.SelectedItem.ToString + ".cmd"

        If File.Exists(filePath) Then

            'Load the rows of the .cmd file into the group command datagridview
            dgvGroupCommand.Rows.Clear()

            Dim i As Integer
            Dim pageList As String
            Dim line As String
            Dim objReader As New System.IO.StreamReader(filePath)
            Try

                line = objReader.ReadLine()
                ' Same line format and parsing as btnGroupLoad_Click; keep both in step with the
                ' writer in btnGroupSave_Click.
                While line <> ""
                    i = dgvGroupCommand.Rows.Add()

                    With dgvGroupCommand.Rows(i)

                        'Name
                        pageList = line.Substring(0, line.IndexOf(","))
                        line = line.Substring(line.IndexOf(",") + 1)
                        .Cells(0).Value = pageList

                        'Page
                        pageList = line.Substring(0, line.IndexOf(","))
                        line = line.Substring(line.IndexOf(",") + 1)
                        .Cells(1).Value = pageList

                        'Address
                        pageList = line.Substring(0, line.IndexOf(","))
                        .Cells(2).Value = pageList

                        'Value
                        .Cells(3).Value = line.Substring(line.IndexOf(",") + 1)
                        dgvGroupCommand.Rows(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End With
                    line = objReader.ReadLine()
                End While
            Catch ex As Exception
                MsgBox(ex.Message)
                AddRowNumbers()
                Exit Sub
            Finally
                objReader.Close()
            End Try
        End If

        'Add the row numbers
        AddRowNumbers()

        'Show description of the parameter on the first row of the table
        If dgvGroupCommand.RowCount > 0 Then
            Dim register As RegisterClass = OpusRegisterDictionary(dgvGroupCommand.Item(0, 0).Value.ToString)
            txtGroupDesription.Text = register.Description
        End If

    End Sub

    ''' <summary>
    ''' Checks the file name part against invalid file-name characters and the folder part against
    ''' invalid path characters. It does not check whether the file exists; "a?b.cmd" returns False.
    ''' </summary>
    Public Shared Function FilenameIsOK(fileNameAndPath As String) As Boolean
        'This function checks if there are any illegal characters in the file name or in its directory
        Dim result As Boolean

        Dim fileName As String = Path.GetFileName(fileNameAndPath)
        Dim dirName As String = Path.GetDirectoryName(fileNameAndPath)

        For Each badChar In Path.GetInvalidFileNameChars()
            If fileName.Contains(badChar) Then
                Return False
            End If
        Next

        For Each badChar In Path.GetInvalidPathChars()
            If dirName.Contains(badChar) Then
                Return False
            End If
        Next

        result = True
        Return result
    End Function

    '----------------------------------------------------------------
    '-----------------------------Common Stuff-----------------------
    '----------------------------------------------------------------

    Public Function OpusRegisterDecoder(register As RegisterClass, value As Integer) As String

        ' A missing register gives empty text, as when ValueChanged fires before any register is
        ' selected.
        If register Is Nothing Then
            OpusRegisterDecoder = ""
            Exit Function
        End If

        'Convert value to a 2's complement number if it is a signed value
        If register.Signed Then value = UInt2Int(value, register.Length)

        Select Case register.Register
        Case "lp3_pin_slow"
            ' Only the low 14 bits count: 0xC005 decodes as 5.
            value = value And &H3FFF
            ' A Max equal to Nothing, the default for its type, means no scaled value is shown.
            If register.Max = Nothing = False Then
                ' Shown as Delta * value + Offset, then a space and the unit; Delta 0.5, Offset 1
                ' and value 10 give "6" and the unit.
                OpusRegisterDecoder = register.Delta * value + register.Offset & " " & register.Unit
            Else
                OpusRegisterDecoder = ""
            End If
        Case "lp0_ton_delay", "lp1_ton_delay", "lp0_toff_delay", "lp1_toff_delay"
            ' Bits 1:0 are tback and bits 4:2 are texp. Higher bits are left out of the formula
            ' but still count in the value > 3 test.
            Dim tback As Integer = value And &H3
            Dim texp As Integer = (value \ 4) And &H7

            ' Above 3 the delay is 0.2 * (4 + tback) * 2^(texp - 1) ms, so 0x0D gives tback 1,
            ' texp 3 and 0.2 * 5 * 4 = 4.0 ms. Values 0 to 3 give 0.2 * tback, so 3 gives 0.6 ms
            ' and 4 gives 0.8 ms.
            If value > 3 Then
                Return Format(0.2 * (4 + tback) * 2 ^ (texp - 1), "0.0") + " ms"
            Else
                Return Format(0.2 * (tback), "0.0") + " ms"
            End If
        Case Else
            If register.Max = Nothing = False Then
                OpusRegisterDecoder = register.Delta * value + register.Offset & " " & register.Unit
            Else
                OpusRegisterDecoder = ""
            End If
        End Select

    End Function
End Class
