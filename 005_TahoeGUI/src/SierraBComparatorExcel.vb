' Compares two register configurations of one device and writes the result to a new Excel
' workbook. Each side comes from a single-device system file, or is named after a device read from
' the device tree. LoadConfig1 or LoadConfig2 prescreens the file, and LoadDeviceFile checks its
' CRC32 and parses it into a 12 by 256 grid of four-digit hex words. On OK, CompareConfigFiles
' walks the register table, pulls each field from both grids with GetConfigValue, turns it into
' text with SierraBComparatorDecoder, and writes one row per dialog entry in DictGroup, coloring
' rows whose raw values differ. The grids, the load flag, the group dictionary and the Excel
' application are fields, so loading must finish before OK, and the comparison runs once per form.
Imports System.IO
Imports Microsoft.Office.Interop

Public Class SierraBComparatorExcel

    Private WithEvents compareSummary As List(Of FlickerFreeListView) = New List(Of FlickerFreeListView)
    Private WithEvents comparisonTab As TabControl = New TabControl
    Dim config1Name As String
    Dim config2Name As String
    ''' <summary>
    ''' Holds the first configuration as four-character hex words, indexed by (page index, register
    ''' address). LoadDeviceFile fills rows 0, 1 and 2 from file pages 20, 21 and 22, and row 6 from
    ''' any other page. GetConfigValue reads a word back by the register's PageIndex and Address.
    ''' </summary>
    Dim configBuffer1(11, 255) As String
    ''' <summary>
    ''' Same layout for the second configuration. CompareConfigFiles reads the two grids side by
    ''' side, so a cell left at "0000" in one grid and set in the other shows up as a difference.
    ''' </summary>
    Dim configBuffer2(11, 255) As String
    Dim configLoaded(1) As Boolean
    Dim configAddedtoSets(1) As Boolean
    ' Set by LoadDeviceFile once the whole file has been read into the buffer.
    Dim deviceFileLoaded As Boolean
    Dim CONFIG_1_INDEX As Integer = 0
    Dim CONFIG_2_INDEX As Integer = 1
    Dim columnWidthCoefficient(5) As Single
    Dim formLoaded As Boolean = False
    Dim deviceCompareSets As New List(Of List(Of I2CConfigComapreSet))
    Dim regMap As String(,) = SierraBRegisterArray

    ''' <summary>
    ''' Resets both grids to "0000" before any file is loaded, so every cell holds a parsable word
    ''' even for a side that was never loaded. The loop runs over rows 0 to OFFSET_INDEX, which is
    ''' 11, the last row of each grid.
    ''' </summary>
    Private Sub SierraBComparatorExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'refresh globals
        For i = 0 To OFFSET_INDEX
            For j = 0 To 255
                configBuffer1(i, j) = "0000"
                configBuffer2(i, j) = "0000"
            Next
        Next
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the whole comparison synchronously. The two path boxes double as load flags: they are
    ''' filled only after a file parsed fully or after a device read, so both must be non-empty. The
    ''' buttons are disabled first so neither grid can be reloaded while the sheet is built.
    ''' CompareConfigFiles creates xlApp, so Visible can only be set after it returns. The form then
    ''' closes and leaves Excel open with the saved workbook.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If txtConfigPath1.Text <> "" And txtConfigPath2.Text <> "" Then
            btnCancel.Enabled = False
            btnOK.Enabled = False
            btnLoadConfig1.Enabled = False
            btnLoadConfig2.Enabled = False
            btnReadRegisters1.Enabled = False
            btnReadRegisters2.Enabled = False
            Label1.Text = "Processing ... please wait"
            CompareConfigFiles()
            xlApp.Visible = True
            Me.Close()
        Else
            MsgBox("Please load a configuration file or read from a selected device.")
        End If
    End Sub

    Private Sub btnLoadConfig1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadConfig1.Click
        LoadConfig1()
    End Sub

    Private Sub btnLoadConfig2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadConfig2.Click
        LoadConfig2()
    End Sub

    ''' <summary>
    ''' Reads the selected device through SierraBModule and puts the device's tree-node text into
    ''' the first path box. That satisfies btnOK's check and becomes the Config 1 header in column
    ''' E. The node path is fixed: root node, then the group and device at the shared selection
    ''' indices.
    ''' </summary>
    Private Sub btnReadRegisters1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadRegisters1.Click
        SierraBModule.ReadSierraB(SelectedGroupIndex, SelectedDeviceIndex, True)
        txtConfigPath1.Text = frmMain.trvDeviceMgr.Nodes(0).Nodes(SelectedGroupIndex).Nodes(SelectedDeviceIndex).Text
    End Sub
    ''' <summary>
    ''' Same call and indices as the first read button. The two handlers differ only in which path
    ''' box receives the node text.
    ''' </summary>
    Private Sub btnReadRegisters2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadRegisters2.Click
        SierraBModule.ReadSierraB(SelectedGroupIndex, SelectedDeviceIndex, True)
        txtConfigPath2.Text = frmMain.trvDeviceMgr.Nodes(0).Nodes(SelectedGroupIndex).Nodes(SelectedDeviceIndex).Text
    End Sub

    ''' <summary>
    ''' Lets the user pick a system file for the first configuration, prescreens it, and hands it to
    ''' LoadDeviceFile with configBuffer1. The prescreen opens the file only to find the "Number of
    ''' Devices" line, and the full parse reopens it. The first reader is therefore closed on each
    ''' path before LoadDeviceFile runs.
    ''' </summary>
    Private Sub LoadConfig1()
        Dim dlgOpen = New OpenFileDialog()
        dlgOpen.DefaultExt = "xsf"
        dlgOpen.Filter = "XDP System File (*.xsf)|*.xsf|All files (*.*)|*.*"
        dlgOpen.FilterIndex = 1
        dlgOpen.Title = "Open File"
        dlgOpen.CheckFileExists = True
        Dim lineReadin As String
        Dim deviceCount As String
        If dlgOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim fileReader As New IO.StreamReader(dlgOpen.FileName)
            lineReadin = fileReader.ReadLine
            ' Scans line by line. At end of file lineReadin is Nothing, and OrElse tests that
            ' first, so Contains is never called on Nothing.
            Do Until lineReadin Is Nothing OrElse lineReadin.Contains("Number of Devices")
                lineReadin = fileReader.ReadLine
            Loop
            If lineReadin Is Nothing Then
                MsgBox("This is not a xsf file.")
                fileReader.Close()
                Exit Sub
            End If
            ' Takes the text two characters past the colon, skipping ": ". For "Number of Devices
            ' : 1" this gives "1". The match is exact, so "1 " with a trailing space, "0" and "2"
            ' are all rejected with the same message.
            deviceCount = lineReadin.Substring(lineReadin.IndexOf(":") + 2)
            If deviceCount <> "1" Then
                MsgBox("There are more than one device in this file.")
                fileReader.Close()
                Exit Sub
            End If
            fileReader.Close()
            ' The grid is passed in and filled by LoadDeviceFile. The shared deviceFileLoaded flag
            ' it sets is read on the next lines, so nothing may call LoadDeviceFile between the
            ' two.
            LoadDeviceFile(dlgOpen.FileName, configBuffer1)

            If deviceFileLoaded Then
                ' Only the file name is kept. It also appears in the
                ' sheet header.
                txtConfigPath1.Text = Path.GetFileName(dlgOpen.FileName)
            End If
            dlgOpen.Dispose()
            dlgOpen = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Mirror of LoadConfig1 for the second configuration. It uses the same prescreen but fills
    ''' configBuffer2 and writes the name into the second path box, which becomes the Config 2
    ''' header in column G.
    ''' </summary>
    Private Sub LoadConfig2()
        Dim dlgOpen = New OpenFileDialog()
        dlgOpen.DefaultExt = "xsf"
        dlgOpen.Filter = "XDP System File (*.xsf)|*.xsf|All files (*.*)|*.*"
        dlgOpen.FilterIndex = 1
        dlgOpen.Title = "Open File"
        dlgOpen.CheckFileExists = True
        Dim lineReadin As String
        Dim deviceCount As String
        If dlgOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim fileReader As New IO.StreamReader(dlgOpen.FileName)
            lineReadin = fileReader.ReadLine
            Do Until lineReadin Is Nothing OrElse lineReadin.Contains("Number of Devices")
                lineReadin = fileReader.ReadLine
            Loop
            If lineReadin Is Nothing Then
                MsgBox("This is not a xsf file.")
                fileReader.Close()
                Exit Sub
            End If
            deviceCount = lineReadin.Substring(lineReadin.IndexOf(":") + 2)
            If deviceCount <> "1" Then
                MsgBox("There are more than one device in this file.")
                fileReader.Close()
                Exit Sub
            End If
            fileReader.Close()

            LoadDeviceFile(dlgOpen.FileName, configBuffer2)

            ' As in the first loader, only the file name without its folder is shown. On a failed
            ' parse the box is left as it was.
            If deviceFileLoaded Then
                txtConfigPath2.Text = Path.GetFileName(dlgOpen.FileName)
            End If
            dlgOpen.Dispose()
            dlgOpen = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Parses one system file into the given grid in two passes over the same reader. Pass one
    ''' finds the CRC32 line, gathers every following line through "[End]" and checks their CRC32
    ''' against the stored value. Pass two rewinds, reads the address format, then copies each
    ''' device block's config data rows into the grid. deviceFileLoaded becomes True only when both
    ''' passes finish; any exception is shown in a message and leaves it False. The grid is cleared
    ''' only after the checksum passes, so a file rejected by the check leaves the previous contents
    ''' in place.
    ''' </summary>
    Private Sub LoadDeviceFile(ByRef systemFile As String, ByRef configbuffer As String(,))

        'load system file into single string buffer for CRC32 verification
        Dim buffer(3000) As String
        'buffer fileName
        Dim fileName = Path.GetFileNameWithoutExtension(systemFile)
        Dim bufferIndex As Integer
        Dim crcCheck, crcFile As String
        'open file
        Dim fileReader As New IO.StreamReader(systemFile)
        Dim lineReadin As String
        ' Cleared up front so a caller never sees a True left over from an earlier successful
        ' load.
        deviceFileLoaded = False

        Try
            'find 'CRC32' 
            lineReadin = fileReader.ReadLine
            ' Searches for the CRC32 line. EndOfStream is checked before each further read, so a
            ' file without that line stops with a message. On an empty file the first ReadLine
            ' returns Nothing, and the resulting exception from Contains goes to the Catch.
            Do Until lineReadin.Contains("CRC32 :")
                If fileReader.EndOfStream = True Then
                    MsgBox("This is not a xsf file.")
                    fileReader.Close()
                    Exit Sub
                End If
                lineReadin = fileReader.ReadLine
            Loop
            ' read CRC32 from this line
            crcFile = lineReadin.Substring(DELTA_INDEX)
            bufferIndex = 0
            lineReadin = fileReader.ReadLine
            'fill lines into the buffer until the end
            Do Until lineReadin = "[End]"
                ' Stores every line after the CRC32 line, up to "[End]", in buffer, which has 3001
                ' slots (0 to 3000). A file with more lines, or one with no "[End]" so that
                ' ReadLine keeps returning Nothing, runs past the end. The resulting exception
                ' goes to the Catch.
                buffer(bufferIndex) = lineReadin
                bufferIndex += 1
                lineReadin = fileReader.ReadLine
            Loop
            ' The "[End]" line itself is part of the checksummed text, so bufferIndex ends as the
            ' line count including it.
            buffer(bufferIndex) = lineReadin
            bufferIndex += 1
            ' Hex gives no leading zeros, so the result is padded to eight digits to compare as
            ' text with the stored value. A checksum of 0xABC becomes "00000ABC".
            crcCheck = Hex(CalculateCRC32(buffer, bufferIndex)).PadLeft(8, "0")
            'check CRC32
            If crcFile <> crcCheck And crcFile <> "00000000" Then
                ' Exit Sub inside the Try still runs the Finally, which closes the reader. The
                ' grid is untouched and deviceFileLoaded stays False.
                MsgBox("Error: CRC32 verificatin failed.", MsgBoxStyle.Critical)
                Exit Sub
            End If

            ' Clears rows 0 to 11 of the target grid to "0000" only once the checksum has passed.
            ' Words absent from the file, or written as "----", then read as zero.
            For i = 0 To OFFSET_INDEX
                For j = 0 To 255
                    configbuffer(i, j) = "0000"
                Next
            Next

            ' StreamReader reads ahead into its own buffer, so that buffered text is discarded
            ' before the base stream is moved back to the start. Without this, the next ReadLine
            ' would return text left over from the end of pass one.
            fileReader.DiscardBufferedData()
            fileReader.BaseStream.Position = 0

            'Get Address Format
            lineReadin = fileReader.ReadLine
            ' Finds the address format line. The value after ": " must be exactly "8-Bit" to
            ' select 8-bit handling; anything else counts as 7-bit.
            Do Until lineReadin.Contains("i2c Address Format")
                lineReadin = fileReader.ReadLine
            Loop
            Dim AddressFormat As String
            If lineReadin.Substring(lineReadin.IndexOf(":") + 2) = "8-Bit" Then
                AddressFormat = "8-Bit"
            Else
                AddressFormat = "7-Bit"
            End If

            ' Starts the device loop on the line after the format line. The loop ends when the
            ' line read after a block's "End Config Data" is "[End]". The inner search for
            ' "//Device" runs until a line contains it; reaching end of file there raises a null
            ' reference that the Catch reports.
            lineReadin = fileReader.ReadLine
            'File load Sub
            Do Until lineReadin = "[End]"
                'find Start tag
                Do Until lineReadin.Contains("//Device")
                    lineReadin = fileReader.ReadLine
                Loop
                Dim deviceName As String = lineReadin.Substring(lineReadin.IndexOf(":") + 2)

                ' After the device tag comes a fixed layout: two lines are skipped, and the third
                ' ends with the device address as its last space-separated token.
                lineReadin = fileReader.ReadLine
                lineReadin = fileReader.ReadLine
                lineReadin = fileReader.ReadLine
                ' Skips the first two characters of the last token and parses the rest as hex
                ' through the "&H" prefix. A token "0xB0" yields 176.
                Dim baseAddress As Byte = "&H" + lineReadin.Substring(lineReadin.LastIndexOf(" ") + 3)

                ' An 8-bit I2C address includes the read/write bit, so halving gives the 7-bit
                ' form: 176 / 2 = 88 (0x58). CByte rounds a fractional result to even, so an odd
                ' value such as 177 also gives 88.
                If AddressFormat = "8-Bit" Then
                    baseAddress = CByte((baseAddress / 2))
                End If

                'find Config Data tag
                lineReadin = fileReader.ReadLine
                lineReadin = fileReader.ReadLine
                lineReadin = fileReader.ReadLine
                Do Until lineReadin.Contains("End User Properties")
                    lineReadin = fileReader.ReadLine
                Loop
                lineReadin = fileReader.ReadLine
                lineReadin = fileReader.ReadLine
                ' //         00 01 02 03 04 05 06 07 08 09 
                ' NVM	 20  0000 0000 0000 0000 0000 0000
                Do Until lineReadin.Contains("End Config Data")
                    Dim pageIndex As Integer

                    ' The first two characters give the page: "20", "21" and "22" go to grid rows
                    ' 0, 1 and 2. Every other page shares row 6, so two different other pages
                    ' would overwrite each other at the same addresses.
                    If lineReadin.Substring(0, 2) = "20" Then
                        pageIndex = 0
                    ElseIf lineReadin.Substring(0, 2) = "21" Then
                        pageIndex = 1
                    ElseIf lineReadin.Substring(0, 2) = "22" Then
                        pageIndex = 2
                    Else
                        pageIndex = 6
                    End If

                    ' Characters 2 and 3 give the starting register address in hex. Each row line
                    ' must therefore begin with page and address with no space between them: "2110
                    ' ..." means page 21, addresses 0x10 onward.
                    Dim pageAddr As Integer = CInt("&H" + lineReadin.Substring(2, 2))
                    ' Drops everything up to the first space, leaving the data words separated by
                    ' single spaces.
                    lineReadin = lineReadin.Substring(lineReadin.IndexOf(" ") + 1)
                    Dim i As Integer = 0
                    ' Copies 16 four-character words into consecutive addresses. With start
                    ' address 0x10 the row fills 0x10 through 0x1F. The grid's last column is 255,
                    ' so the start address must be 0xF0 or less.
                    Do
                        Dim hexValue As String = lineReadin.Substring(0, 4)
                        ' A "----" word keeps the "0000" it was cleared to.
                        If hexValue <> "----" Then
                            configbuffer(pageIndex, pageAddr) = hexValue
                        End If
                        ' When no space is left, IndexOf returns -1 and Substring(0) keeps the
                        ' whole text, so the final word needs no trailing space.
                        lineReadin = lineReadin.Substring(lineReadin.IndexOf(" ") + 1)
                        pageAddr += 1
                        i += 1
                    Loop While (i <= 15)
                    ' Moves to the next row. The row loop stops at the line containing "End Config
                    ' Data".
                    lineReadin = fileReader.ReadLine
                Loop
                ' Reads the line after "End Config Data". If it is "[End]" the device loop
                ' finishes; otherwise the search for the next "//Device" tag starts from it.
                lineReadin = fileReader.ReadLine
            Loop
            ' Reached only when the whole file parsed without an exception.
            deviceFileLoaded = True
        Catch ex As Exception
            MsgBox(ex.ToString())
        Finally
            'close file
            fileReader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds and saves the comparison workbook. It first groups GroupArrays into DictGroup by
    ''' register name. It then walks every row of regArrays, keeping pages 0x20 to 0x22 whose
    ''' customer column is "General" or "General_B" and which pass the board-customer filter. Each
    ''' kept register is extracted from both grids and decoded. It gets one worksheet row per mapped
    ''' dialog entry, or one "zMiscellaneous" row when it has no mapping and the raw values differ.
    ''' The sheet is then formatted, sorted, filtered and saved beside the executable.
    ''' </summary>
    Private Sub CompareConfigFiles()

        ' The output folder is the directory of the running assembly.
        Dim outputFolder As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
        ' Labels for PageIndex values 0, 1 and 2, shown in column B. PageIndex must be 0, 1 or 2
        ' to index this array.
        Dim cr As String() = {"Loop A", "Loop B", "Common"}
        Dim currGroup As String = ""
        Dim currList As List(Of List(Of String))
        Dim regDescriptionList As List(Of String)
        ' One RegisterClass instance is reused for every table row. Each field read later is
        ' assigned from the current row before use, so nothing carries over between rows.
        Dim regClass As New RegisterClass("", 32, 0, 0, 0, 0, "RW_2", 0, "", False, 0.0, 0.0, 0.0, 0.0, "", "")
        Dim config1Value As Integer
        Dim config2Value As Integer
        Dim dialogField As String
        Dim reg As String
        Dim regAddrPage As String
        Dim config1ValueToDisplay As String
        Dim config2ValueToDisplay As String
        Dim config1Decoded As String
        Dim config2Decoded As String
        Dim regText As String
        Dim dialogName As String
        Dim xlWorkBook As Excel.Workbook
        Dim xlWorkSheet As Excel.Worksheet
        Dim time As String
        Dim filename As String
        ' Row 1 holds the headers. currentRow is incremented before each write, so the first data
        ' row is 2, and the final value is the last written row, which sets the border, filter and
        ' sort ranges.
        Dim currentRow As Integer = 1

        ' Timestamp for the file name: a space, the year, an underscore, month and day as two
        ' digits each, another underscore, then hours, minutes and seconds as two digits each. Two
        ' runs within the same second produce the same name.
        time = " " & Now.Year.ToString & "_" & Now.Month.ToString.PadLeft(2, "0") & Now.Day.ToString.PadLeft(2, "0") & "_" & Now.Hour.ToString.PadLeft(2, "0") & Now.Minute.ToString.PadLeft(2, "0") & Now.Second.ToString.PadLeft(2, "0")
        ' Saved as .xlsx in the executable's folder.
        filename = outputFolder + "\Config_Comparison_" + time + ".xlsx"

        'output excel
        'Start Excel and get Application object.
        xlApp = New Excel.Application
        'Add a new workbook.
        xlWorkBook = xlApp.Workbooks.Add
        ' Uses the new workbook's default first sheet, looked up by name.
        xlWorkSheet = xlWorkBook.Sheets("sheet1")

        'CreateTable
        xlWorkSheet.Range("A:J").NumberFormat = "@"
        ' Columns A to J were set to text format just above, so values such as "0x1F" or decoded
        ' strings stay as written instead of being converted by Excel. Headers E and G add the two
        ' path boxes' text on a second line within the cell.
        xlWorkSheet.Range("A1").Value = "Dialog Name"
        xlWorkSheet.Range("B1").Value = "Loop"
        xlWorkSheet.Range("C1").Value = "Dialog Field Name"
        xlWorkSheet.Range("D1").Value = "Data 1"
        xlWorkSheet.Range("E1").Value = "Config 1 Value" & vbCrLf & txtConfigPath1.Text
        xlWorkSheet.Range("F1").Value = "Data 2"
        xlWorkSheet.Range("G1").Value = "Config 2 Value" & vbCrLf & txtConfigPath2.Text
        xlWorkSheet.Range("H1").Value = "Register"
        xlWorkSheet.Range("I1").Value = "Page"
        xlWorkSheet.Range("J1").Value = "Address"

        ' Groups GroupArrays by column 0. Consecutive rows with the same register name collect
        ' their dialog name (column 1) and field label (column 2) in one list. A name is added to
        ' DictGroup when the next different name starts, and the last group after the loop. Rows
        ' for one register must be adjacent, because a name reappearing later would be added twice
        ' and Dictionary.Add throws on a duplicate key. DictGroup is a field that is never
        ' cleared, so this runs once per form; btnOK closes the form right after.
        For i = 0 To GroupArrays.GetUpperBound(0)
            'If group has changed
            If GroupArrays(i, 0) <> currGroup Then
                'before start a new group, make sure the previous group is fully gone through so, add it but not the first time
                If currGroup <> "" Then
                    ' Skipped on the first row, when currGroup is still empty and no list has been
                    ' started.
                    DictGroup.Add(currGroup, currList)
                End If
                'start new group
                currGroup = GroupArrays(i, 0)
                ' Each entry is a two-item list, dialog name at 0 and field label at 1, read back
                ' below as currList(k)(0) and currList(k)(1).
                currList = New List(Of List(Of String))
                regDescriptionList = New List(Of String)
                regDescriptionList.Add(GroupArrays(i, 1))
                regDescriptionList.Add(GroupArrays(i, 2))
                currList.Add(regDescriptionList)
            Else
                ' Same register as the previous row, so the entry joins the list already open.
                regDescriptionList = New List(Of String)
                regDescriptionList.Add(GroupArrays(i, 1))
                regDescriptionList.Add(GroupArrays(i, 2))
                currList.Add(regDescriptionList)
            End If
        Next
        'add the last group
        If currGroup <> "" Then
            DictGroup.Add(currGroup, currList)
        End If

        ' regArrays.Length counts every element, so dividing by 16 gives the row count for a table
        ' of 16 columns, indices 0 to 15 as used below.
        For j As Integer = 0 To (regArrays.Length / 16) - 1
            ' Only pages 32 to 34 (0x20 to 0x22) are compared. These are the pages LoadDeviceFile
            ' stores in grid rows 0 to 2.
            regClass.Page = CByte(regArrays(j, PAGE_INDEX))
            If regClass.Page >= 32 And regClass.Page <= 34 Then
                ' Column 15 holds the customer tag; only "General" and "General_B" rows go on.
                regClass.Customer = regArrays(j, 15)

                If regClass.Customer = "General" Or regClass.Customer = "General_B" Then
                    reg = regArrays(j, REGISTER_NAME_INDEX)
                    ' A register is skipped only when the board's customer differs from the name
                    ' tested here and the register is in IsTorritixRegister's list. For that
                    ' customer every register is kept.
                    If Board.Customer = "Torritix" Or (Board.Customer <> "Torritix" And Not IsTorritixRegister(reg)) Then
                        ' Copies the register's location and scaling from the table. PageIndex
                        ' picks the grid row and the column B label, and Address picks the grid
                        ' column. Start and Length pick the bit field within the 16-bit word.
                        regClass.PageIndex = regArrays(j, PAGEINDEX_INDEX)
                        regClass.Address = CByte(regArrays(j, ADDRESS_INDEX))
                        regClass.Register = regArrays(j, REGISTER_NAME_INDEX)
                        regClass.Start = CInt(regArrays(j, START_INDEX))
                        regClass.Length = CInt(regArrays(j, LENGTH_INDEX))
                        regClass.Signed = CBool(regArrays(j, SIGNED_INDEX))
                        ' Delta and Offset give the linear scale the decoder applies as value *
                        ' Delta + Offset. The decoder also reads Max for one register.
                        regClass.Delta = CSng(regArrays(j, DELTA_INDEX))
                        regClass.Offset = CSng(regArrays(j, OFFSET_INDEX))
                        regClass.Max = CSng(regArrays(j, MAX_INDEX))
                        regClass.Min = CSng(regArrays(j, MIN_INDEX))
                        regClass.Unit = regArrays(j, UNIT_INDEX)
                        ' Address and bit-range label for column J; the high bit is Start + Length
                        ' - 1. With Address 0x3A, Start 4 and Length 3 it reads "0x3A [6:4]".
                        regAddrPage = "0x" & Hex(regClass.Address) & " [" & (regClass.Start + regClass.Length - 1).ToString & ":" & regClass.Start.ToString & "]"
                        ' Both sides use the same RegisterClass, so the same field is extracted
                        ' from each grid.
                        config1Value = GetConfigValue(configBuffer1, regClass)
                        config2Value = GetConfigValue(configBuffer2, regClass)
                        regText = "0x" & Hex(regClass.Page).PadLeft(2, "0")
                        ' Raw values in hex. These strings, not the decoded text, decide whether a
                        ' row is highlighted. Hex maps distinct integers to distinct strings, so
                        ' equal strings mean equal raw fields.
                        config1ValueToDisplay = "0x" & Hex(config1Value)
                        config2ValueToDisplay = "0x" & Hex(config2Value)
                        ' Each side is decoded against its own grid. Derived inputs such as phase
                        ' count, oversampling rate or ICC scale therefore come from the same
                        ' configuration as the value.
                        config1Decoded = SierraBComparatorDecoder(configBuffer1, regClass, config1Value)
                        config2Decoded = SierraBComparatorDecoder(configBuffer2, regClass, config2Value)

                        ' A mapped register gets one row per dialog entry, written whether or not
                        ' the values differ. Each row repeats the register data with its own
                        ' dialog name and field label.
                        If DictGroup.ContainsKey(reg) Then
                            'get group
                            currList = DictGroup(reg)
                            'get dialog field
                            For k = 0 To currList.Count - 1
                                dialogName = currList(k)(0)
                                dialogField = currList(k)(1)
                                ' currentRow is advanced before writing, which keeps row 1 for the
                                ' headers.
                                currentRow += 1
                                ' Cell addresses are built as the column letter plus the row
                                ' number, for example "A2".
                                xlWorkSheet.Range("A" & LTrim(currentRow.ToString)).Value = dialogName
                                xlWorkSheet.Range("B" & LTrim(currentRow.ToString)).Value = cr(regClass.PageIndex)
                                xlWorkSheet.Range("C" & LTrim(currentRow.ToString)).Value = dialogField
                                xlWorkSheet.Range("D" & LTrim(currentRow.ToString)).Value = config1ValueToDisplay
                                xlWorkSheet.Range("E" & LTrim(currentRow.ToString)).Value = config1Decoded
                                xlWorkSheet.Range("F" & LTrim(currentRow.ToString)).Value = config2ValueToDisplay
                                xlWorkSheet.Range("G" & LTrim(currentRow.ToString)).Value = config2Decoded
                                xlWorkSheet.Range("H" & LTrim(currentRow.ToString)).Value = reg
                                xlWorkSheet.Range("I" & LTrim(currentRow.ToString)).Value = regText
                                xlWorkSheet.Range("J" & LTrim(currentRow.ToString)).Value = regAddrPage
                                ' Highlights the whole A:J row in light yellow when the raw hex
                                ' values differ. The final autofilter keys on this color.
                                If config1ValueToDisplay <> config2ValueToDisplay Then
                                    xlWorkSheet.Range("A" & LTrim(currentRow.ToString) & ":" & "J" & LTrim(currentRow.ToString)).Interior.Color = Color.LightYellow
                                End If
                            Next
                        ElseIf config1ValueToDisplay <> config2ValueToDisplay Then
                            ' Unmapped registers are written only when their values differ, under
                            ' this dialog name with an empty field label. The later ascending sort
                            ' on column A puts a name starting with "z" after dialog names that
                            ' begin with other letters.
                            dialogName = "zMiscellaneous"
                            dialogField = ""
                            currentRow += 1
                            xlWorkSheet.Range("A" & LTrim(currentRow.ToString)).Value = dialogName
                            xlWorkSheet.Range("B" & LTrim(currentRow.ToString)).Value = cr(regClass.PageIndex)
                            xlWorkSheet.Range("C" & LTrim(currentRow.ToString)).Value = dialogField
                            xlWorkSheet.Range("D" & LTrim(currentRow.ToString)).Value = config1ValueToDisplay
                            xlWorkSheet.Range("E" & LTrim(currentRow.ToString)).Value = config1Decoded
                            xlWorkSheet.Range("F" & LTrim(currentRow.ToString)).Value = config2ValueToDisplay
                            xlWorkSheet.Range("G" & LTrim(currentRow.ToString)).Value = config2Decoded
                            xlWorkSheet.Range("H" & LTrim(currentRow.ToString)).Value = reg
                            xlWorkSheet.Range("I" & LTrim(currentRow.ToString)).Value = regText
                            xlWorkSheet.Range("J" & LTrim(currentRow.ToString)).Value = regAddrPage
                            ' Always highlighted, since this branch runs only for differing
                            ' values.
                            xlWorkSheet.Range("A" & LTrim(currentRow.ToString) & ":" & "J" & LTrim(currentRow.ToString)).Interior.Color = Color.LightYellow
                        End If

                    End If
                End If
            End If

        Next

        ' Column widths are fitted after all rows are written, so they take the longest values
        ' into account.
        xlWorkSheet.Range("A1:J1").EntireColumn.AutoFit()
        xlWorkSheet.Range("A1").Select()
        ' Centers every cell in columns A to J both ways; the header row is then made bold.
        xlWorkSheet.Range("A:J").VerticalAlignment = Excel.Constants.xlCenter
        xlWorkSheet.Range("A:J").HorizontalAlignment = Excel.Constants.xlCenter
        xlWorkSheet.Range("A1:J1").Font.Bold = True
        ' Borders and the filter cover A1 down to the last written row. With no data rows,
        ' currentRow is still 1 and the range is just the header.
        xlWorkSheet.Range("A1:J" & LTrim(currentRow.ToString)).Cells.Borders.LineStyle = Excel.XlLineStyle.xlContinuous
        ' Turns on filter dropdowns over the table, with the header in row 1.
        xlWorkSheet.Range("A1:J" & LTrim(currentRow.ToString)).AutoFilter(1)

        'sort by dialog name
        With xlWorkSheet.Range("A2:J" & LTrim(currentRow.ToString))
            .Select()
            ' Sorts the data rows, row 2 down, ascending by column A, so each dialog name's rows
            ' come together. Row 1 is outside the range and stays on top, and the cell colors move
            ' with their rows.
            .Sort(.Range("A2"))
            ' Filters column 1 by cell color, so the sheet opens showing only the light-yellow
            ' rows, those whose raw values differ. Clearing the filter in Excel shows the rest.
            .AutoFilter(1, System.Drawing.Color.LightYellow, Excel.XlAutoFilterOperator.xlFilterCellColor)
        End With

        ' Turns off Excel prompts so SaveAs does not stop to ask, for example when a file with the
        ' same name already exists.
        xlApp.Application.DisplayAlerts = False

        xlWorkBook.SaveAs(filename)
        ' Excel is still hidden here; btnOK makes it visible after this method returns.
        xlApp.DisplayFullScreen = True
    End Sub

    ''' <summary>
    ''' Returns True when the name matches one of the 19 listed register names, using Array.IndexOf,
    ''' which compares whole strings. CompareConfigFiles uses it to drop these registers for every
    ''' board customer except one.
    ''' </summary>
    Private Function IsTorritixRegister(ByVal register As String) As Boolean
        If Array.IndexOf({"lp0_loadline_scale",
            "lp1_loadline_scale",
           "drid_meas_en",
            "drid_sel",
            "dcr_tcomp_alt",
            "apc_alt",
            "ioffset_alt",
            "dr_nl_knee_alt",
            "dr_nl_gain_alt",
            "lp0_kavp",
            "lp1_kavp",
            "dr_nl_knee_alt_lp1",
            "dr_nl_gain_altLlp1",
            "dcr_tcomp_alt_lp1",
            "apc_alt_lp1",
            "ioffset_alt_lp1",
            "imon_pad_sel", "imon_flip", "imon_drive_en"}, register) <> -1 Then
            'not applicable
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Extracts one bit field from a grid word. The word at (PageIndex, Address) is turned into
    ''' binary text, and the field is cut out by position. The offset 16 - (Start + Length) treats
    ''' that text as 16 characters with bit 15 first. For word "00F0" the text is
    ''' "0000000011110000"; with Start 4 and Length 3 the cut starts at 9 and takes "111", giving 7.
    ''' Any exception, such as an index outside the grid, is shown in a message box and the function
    ''' returns 0.
    ''' </summary>
    Private Function GetConfigValue(ByRef configBuffer As String(,), ByVal register As RegisterClass) As Integer
        Dim returnValue As Integer = 0
        Try
            returnValue = Bin2Int(Hex2Bin(configBuffer(register.PageIndex, register.Address), 4).Substring(16 - (register.Start + register.Length), register.Length), False)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return returnValue
    End Function

    ''' <summary>
    ''' Turns a raw field value into the display text for column E or G. Most registers use the
    ''' linear rule in Case Else; the named cases use formulas, lookup tables, or other fields read
    ''' from the same grid. Returns an empty string when register is Nothing. Exceptions from
    ''' out-of-range table lookups are not caught here and pass up through CompareConfigFiles to its
    ''' caller.
    ''' </summary>
    Private Function SierraBComparatorDecoder(ByRef configBuffer As String(,), ByVal register As RegisterClass, ByVal value As Integer) As String
        GetConfigValue(configBuffer, SierraB.LP0_KFP_SLOW_INDEX)
        GetConfigValue(configBuffer, SierraB.LP1_KFP_SLOW_INDEX)
        GetConfigValue(configBuffer, SierraB.LP0_FAST_NUM_AVG)
        GetConfigValue(configBuffer, SierraB.LP1_FAST_NUM_AVG)
        GetConfigValue(configBuffer, SierraB.FAST_NUM_AVG)
        ' Reads each loop's phase count, oversampling rate and ICC max scale from the same grid,
        ' for the formulas below. They give the switching count fswCount = 50000 / (nph_max *
        ' osrate); with nph_max 5 and osrate 10 it is 1000.
        Dim lp0_npq_max As Integer = GetConfigValue(configBuffer, SierraB.LP0_NPH_MAX)
        Dim lp1_npq_max As Integer = GetConfigValue(configBuffer, SierraB.LP1_NPH_MAX)
        Dim lp0_osrate As Integer = GetConfigValue(configBuffer, SierraB.LP0_OSRATE)
        Dim lp1_osrate As Integer = GetConfigValue(configBuffer, SierraB.LP1_OSRATE)
        Dim lp0_icc_max_scale As Integer = GetConfigValue(configBuffer, SierraB.LP0_ICC_MAX_SCALE)
        Dim lp1_icc_max_scale As Integer = GetConfigValue(configBuffer, SierraB.LP1_ICC_MAX_SCALE)
        'fsw = 1/Tsw, Tsw = N * nCount * 2uS -> nCount = 50000/(reg_val*pll_fcal
        Dim fswCount As Single
        Dim beta As Single
        Dim m As Integer
        Dim n As Integer
        If register Is Nothing Then
            Return ""
        End If
        Select Case register.Register
            Case "lp0_kfp_slow_index"
                ' Decodes the filter index as a 3-bit exponent n in bits 4..2 and a 2-bit mantissa
                ' in bits 1..0. With n = 0, beta is the mantissa / 1024; otherwise beta = (4 +
                ' mantissa) * 2^(n-1) / 1024. For value 13: n = 3, mantissa 1, beta = 5 * 4 / 1024
                ' ≈ 0.01953.
                fswCount = 50000 / (lp0_npq_max * lp0_osrate) 'count in ticks of 2usec
                If ((value \ 4) And &H7) = 0 Then
                    beta = (value And &H3) / 1024
                Else
                    n = ((value \ 4) And &H7)
                    beta = ((4 + (value Mod 4)) * (2 ^ (n - 1))) / 1024
                End If
                ' Converts beta to a cutoff frequency: fswCount / 2π times acos((4(1-beta) -
                ' (1-beta)^2 - 1) / (2(1-beta))), with 6.28318 standing for 2π. For value 13 and
                ' fswCount 1000, the acos argument is about 0.999805, the angle about 0.01973 rad,
                ' and the result "3.1393 KHz". Format copies the letters after the digit pattern
                ' as literal text.
                Return Format((fswCount / 6.28318) * Math.Acos(((4 * (1 - beta)) - ((1 - beta) ^ 2) - 1) / (2 * (1 - beta))), "0.0000 KHz")
            Case "lp1_kfp_slow_index"
                ' Same decoding as Loop A, using Loop B's phase count and oversampling rate.
                fswCount = 50000 / (lp1_npq_max * lp1_osrate) 'count in ticks of 2usec
                If ((value \ 4) And &H7) = 0 Then
                    beta = (value And &H3) / 1024
                Else
                    n = ((value \ 4) And &H7)
                    beta = ((4 + (value Mod 4)) * (2 ^ (n - 1))) / 1024
                End If
                Return Format((fswCount / 6.28318) * Math.Acos(((4 * (1 - beta)) - ((1 - beta) ^ 2) - 1) / (2 * (1 - beta))), "0.0000 KHz")
            Case "lp0_fast_num_avg"
                ' Averaging window of 8 * 2^value switching periods, divided by fswCount to give
                ' ms. Value 3 with fswCount 1000 gives 64 / 1000 = "0.0640 ms". VB's / is floating
                ' division, so a zero phase count or rate makes fswCount infinite, and the result
                ' is zero rather than an exception.
                fswCount = 50000 / (lp0_npq_max * lp0_osrate) 'count in ticks of 2usec
                Return Format((8 * (2 ^ value)) / fswCount, "0.0000 ms")
            Case "lp1_fast_num_avg"
                fswCount = 50000 / (lp1_npq_max * lp1_osrate) 'count in ticks of 2usec
                Return Format((8 * (2 ^ value)) / fswCount, "0.0000 ms")
            Case "fast_num_avg"
                ' The input filter uses a fixed divisor of 250 instead of a loop's switching
                ' count: value 3 gives 64 / 250 = "0.256 ms", with three decimals.
                Return Format((8 * (2 ^ value)) / 250, "0.000 ms")
            Case "lp0_ibal_nfsw_cycle_detect"
                ' The detection duration is the field plus 2 cycles, so 0 reads "2 Fsw cycles".
                Return (value + 2).ToString & " Fsw cycles"
            Case "lp0_ki_delta_nl_pos_thr", "lp1_ki_delta_nl_pos_thr"
                ' Linear scale in mV. With Delta 2 and Offset 0, value 5 gives "10 mV"; the
                ' negative threshold below shows the same magnitude with a leading minus.
                Return (value * register.Delta + register.Offset).ToString & " mV"
            Case "lp0_ki_delta_nl_neg_thr", "lp1_ki_delta_nl_neg_thr"
                Return "-" & (value * register.Delta + register.Offset).ToString & " mV"
            Case "lp0_fatr1_tmax", "lp1_fatr1_tmax",
                    "lp0_fatr2_tmax", "lp1_fatr2_tmax"
                Dim coef As Integer
                Dim m1 As Integer
                ' Splits the field into a power-of-two exponent in the bits above bit 3 and a
                ' 4-bit mantissa. Frequency = 10^6 / (40 * (mantissa + 16) * 2^exponent). Value
                ' 0x21 (33) gives exponent 2, mantissa 1, and 10^6 / 2720, shown as "367.647KHz".
                coef = value \ 16
                m1 = value Mod 16
                Return Format(10 ^ 6 / ((40 * (m1 + 16)) * (2 ^ coef)), "0.000KHz")
            Case "lp0_atrlz_ton", "lp1_atrlz_ton"
                ' Table lookups use the raw value as the index. It must be below the entry count
                ' (8 here, 4 for the tracking OOVP table), or the array access throws.
                Return {"200nS", "400nS", "600nS", "900nS", "1200nS", "1600nS", "2000nS", "2600nS"}(value)
            Case "lp0_atrlz_toff", "lp1_atrlz_toff"
                Return {"200nS", "400nS", "600nS", "900nS", "1200nS", "1600nS", "2000nS", "2600nS"}(value)
            Case "lp0_atrl_hiz_imin_ph", "lp1_atrl_hiz_imin_ph"
                Return {"0 A", "2 A", "4 A", "6 A", "8 A", "10 A", "12 A", "15 A"}(value)
            Case "lp0_atrh3_toff", "lp1_atrh3_toff"
                Return {"300nS", "400nS", "450nS", "500nS", "550nS", "600nS", "800nS", "1000nS"}(value)
            Case "lp0_oovp_track_thr", "lp1_oovp_track_thr"
                Return {"0.2V", "0.3V", "0.4V", "0.5V"}(value)
            Case "lp0_oovp_fixed_thr", "lp1_oovp_fixed_thr"
                Return {"1.2V", "1.5V", "1.8V", "2.1V", "2.4V", "2.8V", "3.1V", "3.45V"}(value)
            Case "lp0_pd_add_hyst", "lp1_pd_add_hyst"
                Return {"1A", "2A", "3A", "4A", "6A", "8A", "10A", "12A"}(value)
            Case "lp3_pin_slow"
                ' Keeps the low 14 bits (mask 0x3FFF) before scaling. A table Max of 0 yields an
                ' empty cell instead of a scaled value.
                value = value And &H3FFF
                If register.Max <> 0 Then
                    Return register.Delta * value + register.Offset & " " & register.Unit
                Else
                    Return ""
                End If
            Case "lp0_icc_max"
                ' Multiplies ICC max by 2 raised to the loop's scale field: value 100 with scale 2
                ' gives 400. The product is assigned back to the Integer parameter, so the result
                ' must fit in Integer.
                value = value * (2 ^ lp0_icc_max_scale)
                Return value & " " & register.Unit
            Case "lp1_icc_max"
                value = value * (2 ^ lp1_icc_max_scale)
                Return value & " " & register.Unit
            Case "lp0_ton_delay", "lp1_ton_delay", "lp0_toff_delay", "lp1_toff_delay"
                'b7:b2 Delay time Multiplier (LPx_DLY_TMULT) 
                'b1:b0 Delay time (LPx_DLY)
                'delaytime = LPx_DLY * (4 + LPx_DLY_TMULT)*(2^(LPx_DLY_TMULT-1)) (ms)
                Dim m1 As Integer
                Dim coef As Integer
                ' The low two bits are the base count, and bits 4..2 the multiplier exponent.
                ' Values 0 to 3 give 0.2 * base ms; larger values give 0.2 * (4 + base) *
                ' 2^(exponent - 1). Value 9 gives base 1, exponent 2 and 0.2 * 5 * 2 = "2.0 ms";
                ' value 2 gives "0.4 ms".
                m1 = value And &H3
                coef = (value \ 4) And &H7

                If value > 3 Then
                    Return Format(0.2 * (4 + m1) * (2 ^ (coef - 1)), "0.0") & " ms"
                Else
                    Return Format(0.2 * m1, "0.0") & " ms"
                End If
            Case "lp0_ncl_ilimit", "lp1_ncl_ilimit"
                ' Negative current limit: the scaled magnitude gets a leading minus and the
                ' table's unit.
                Return "-" & (value * register.Delta + register.Offset).ToString & " " & register.Unit
            Case "lp0_ouvp_track_thr", "lp1_ouvp_track_thr"
                'OUVP Tracking Threshold
                'PWR_0.2V (00)
                'PWR_0.3V (01)
                'PWR_0.4V (10)
                'PWR_0.5V (11)
                If value = 0 Then
                    Return "0.2 V"
                ElseIf value = 1 Then
                    Return "0.3 V"
                ElseIf value = 2 Then
                    Return "0.4 V"
                ElseIf value = 3 Then
                    Return "0.5 V"
                Else
                    Return "0 V"
                End If

            Case Else
                ' Default rule: value * Delta + Offset, followed by the unit. Signed fields first
                ' pass through UInt2Int with the field length before scaling. Unsigned example:
                ' value 20, Delta 0.5, Offset 1 gives "11" followed by the unit.
                If register.Signed = True Then
                    Return (UInt2Int(value, register.Length) * register.Delta + register.Offset).ToString & " " & register.Unit
                Else
                    Return (value * register.Delta + register.Offset).ToString & " " & register.Unit
                End If
        End Select
    End Function
    ''' <summary>
    ''' Declares the Win32 PostMessage function from user32 in its ANSI form. A Declare inside a
    ''' class is shared, so it can be called without an instance.
    ''' </summary>
    Public Declare Ansi Function PostMessage Lib "user32" Alias "PostMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' Column numbers within a regArrays row. OFFSET_INDEX (11) also serves as the last row index
    ''' when the grids are cleared, and DELTA_INDEX as a character offset in LoadDeviceFile.
    ''' </summary>
    Private Const REGISTER_NAME_INDEX As Integer = 0
    Private Const PAGE_INDEX As Integer = 1
    Private Const PAGEINDEX_INDEX As Integer = 2
    Private Const ADDRESS_INDEX As Integer = 3
    Private Const START_INDEX As Integer = 4
    Private Const LENGTH_INDEX As Integer = 5
    Private Const SIGNED_INDEX As Integer = 9
    Private Const DELTA_INDEX As Integer = 10
    Private Const OFFSET_INDEX As Integer = 11
    Private Const MAX_INDEX As Integer = 12
    Private Const MIN_INDEX As Integer = 13
    Private Const UNIT_INDEX As Integer = 14
    ''' <summary>
    ''' Win32 message code for WM_QUIT (0x12).
    ''' </summary>
    Private Const WM_QUIT As Integer = 18
    ''' <summary>
    ''' Maps a register name to its list of {dialog name, field label} entries. CompareConfigFiles
    ''' builds it from GroupArrays.
    ''' </summary>
    Dim DictGroup As New Dictionary(Of String, List(Of List(Of String)))

    ''' <summary>
    ''' Register table walked by CompareConfigFiles. Each row carries the name, page, page index,
    ''' address, bit start and length, signed flag, scale, offset, limits and unit, plus a customer
    ''' tag in column 15.
    ''' </summary>
    Dim regArrays As String(,) = SierraBRegisterArray
    ''' <summary>
    ''' Created by CompareConfigFiles and made visible by btnOK_Click; it stays open after the form
    ''' closes.
    ''' </summary>
    Dim xlApp As Excel.Application
    ''' <summary>
    ''' Three columns per row: register name, dialog path and field label. All rows for one register
    ''' must sit next to each other for the grouping in CompareConfigFiles. A register not listed
    ''' here appears in the sheet only when its two values differ.
    ''' </summary>
    Dim GroupArrays As String(,) = {{"alt_vboot_en",
"SVID\MISC",
"Enabled Vboot is 0.8V when VADDR is tied to GND"},
        {"apc_alt",
"Torritix",
"Isen gain:"},
        {"apc_alt_lp1",
"Torritix",
"Isen gain: - Loop B"},
        {"atsen_meas_en",
"Temp Settings",
"TSEN1 Sense Method"},
        {"atsen_temp_source_type",
"Temp Settings",
"TSEN1 Sense Method"},
        {"atsen_temp_trim",
"Temp Settings",
"Temp Offset - TSEN1"},
        {"auto_ph_detect_en",
"Phase and Frequency",
"Enable Auto Phase Detect"},
        {"btsen_meas_en",
"Temp Settings",
"TSEN2 Sense Method"},
        {"btsen_temp_source_type",
"Temp Settings",
"TSEN2 Sense Method"},
        {"btsen_temp_trim",
"Temp Settings",
"Temp Offset - TSEN2"},
        {"capability",
"SVID\SVID Address and Input Power Sensor",
"Capability (06h) (1 byte) (in HEX)"},
        {"ch1_apc",
"Current Sense\Loop A",
"Isen Gain"},
        {"ch1_ioffset",
"Current Sense\Channel Ioffset",
"Phase 1 Ioffset - Loop A"},
        {"ch2_apc",
"Current Sense\Loop A",
"Isen Gain"},
        {"ch2_ioffset",
"Current Sense\Channel Ioffset",
"Phase 2 Ioffset - Loop A"},
        {"ch3_apc",
"Current Sense\Loop A",
"Isen Gain"},
        {"ch3_ioffset",
"Current Sense\Channel Ioffset",
"Phase 3 Ioffset - Loop A"},
        {"ch4_apc",
"Current Sense\Loop A",
"Isen Gain"},
        {"ch4_ioffset",
"Current Sense\Channel Ioffset",
"Phase 4 Ioffset - Loop A"},
        {"ch5_apc",
"Current Sense\Loop A",
"Isen Gain"},
        {"ch5_ioffset",
"Current Sense\Channel Ioffset",
"Phase 5 Ioffset - Loop A"},
        {"ch6_apc",
"Current Sense\Loop A",
"Isen Gain"},
        {"ch6_ioffset",
"Current Sense\Channel Ioffset",
"Phase 6 Ioffset - Loop A"},
        {"ch7_apc",
"Current Sense\Loop A",
"Isen Gain"},
        {"ch7_ioffset",
"Current Sense\Channel Ioffset",
"Phase 7 Ioffset - Loop A"},
        {"ch8_apc",
"Current Sense\Loop A",
"Isen Gain"},
        {"ch8_ioffset",
"Current Sense\Channel Ioffset",
"Phase 8 Ioffset - Loop A"},
        {"config_delay",
"On/Off Settings\Loop A",
"Config delay"},
        {"dcr_tcomp_alt",
"Torritix",
"Isen Gain TC"},
        {"dcr_tcomp_alt_lp1",
"Torritix",
"Isen Gain TC - Loop B"},
        {"decay_exit_ps",
"Nonlinear\Loop A\DVID",
"PowerState After Decay"},
        {"dr_nl_gain",
"Current Sense\Loop A",
"Gain Adjust"},
        {"dr_nl_gain_alt",
"Torritix",
"Gain adjust"},
        {"dr_nl_gain_lp1",
"Current Sense\Loop B",
"Gain Adjust"},
        {"dr_nl_knee",
"Current Sense\Loop A",
"Condition"},
        {"dr_nl_knee_alt",
"Torritix",
"Condition"},
        {"dr_nl_knee_alt_lp1",
"Torritix",
"Condition - Loop B"},
        {"dr_nl_knee_lp1",
"Current Sense\Loop B",
"Condition"},
        {"drid_meas_en",
"Torritix",
"Enabled Driver ID function"},
        {"drid_sel",
"Torritix",
"0V (ID=1)"},
        {"driver_hiz_type_sel",
"Misc\Driver",
"Controller PWM Tri-state type"},
        {"driver_id_en",
"Torritix",
"Enabled Driver ID function"},
        {"fast_num_avg",
"Telemetry\Filter",
"Filter - Input"},
        {"fault1_drive_en",
"Multi Function\Pin Settings",
"Drive - MP_FAULT1"},
        {"fault1_flip",
"Multi Function\Pin Settings",
"Polarity - MP_FAULT1"},
        {"fault1_mask_15_0",
"Multi Function\Fault Signal",
"Signal Mapping - Fault 1"},
        {"fault1_mask_29_16",
"Multi Function\Fault Signal",
"Signal Mapping - Fault 1"},
        {"fault1_mask_lp",
"Multi Function\Fault Signal",
"Loop A selected - Fault 1"},
        {"fault1_pad_sel",
"Multi Function\Pin Settings",
"Function - MP_FAULT1"},
        {"fault1_sel",
"Multi Function\Fault Signal",
"Persistence - Fault 1"},
        {"fault2_drive_en",
"Multi Function\Pin Settings",
"Drive - MP_FAULT2"},
        {"fault2_flip",
"Multi Function\Pin Settings",
"Polarity - MP_FAULT2"},
        {"fault2_mask_15_0",
"Multi Function\Fault Signal",
"Signal Mapping - Fault 2"},
        {"fault2_mask_29_16",
"Multi Function\Fault Signal",
"Signal Mapping - Fault 2"},
        {"fault2_mask_lp",
"Multi Function\Fault Signal",
"Loop A selected - Fault 2"},
        {"fault2_pad_sel",
"Multi Function\Pin Settings",
"Function - MP_FAULT2"},
        {"fault2_sel",
"Multi Function\Fault Signal",
"Persistence - Fault 2"},
        {"gig_pwm_fan_imax",
"Vendor G",
"Max Current"},
        {"gig_pwm_fan_sel",
"Vendor G",
"Fan Frequency"},
        {"gig_pwm_fan_ss_en",
"Vendor G",
"30% Duty Cycle during Start Up"},
        {"gp0_drive_en",
"Multi Function\Pin Settings",
"Drive - MP_BVRRDY"},
        {"gp0_flip",
"Multi Function\Pin Settings",
"Polarity - MP_BVRRDY"},
        {"gp0_pad_sel",
"Multi Function\Pin Settings",
"Function - MP_BVRRDY"},
        {"gp1_drive_en",
"Multi Function\Pin Settings",
"Drive - MP_BVREN"},
        {"gp1_flip",
"Multi Function\Pin Settings",
"Polarity - MP_BVREN"},
        {"gp1_pad_sel",
"Multi Function\Pin Settings",
"Function - MP_BVREN"},
        {"hiccup_shutdown_mask_15_0",
"Input Settings\Vin Sense",
"Vin OVP response"},
        {"hiccup_shutdown_mask_23_16",
"Input Settings\Iin Sense/Input Power",
"PwrIn Protection Response"},
        {"iin_est_alpha",
"Input Settings\Iin Sense/Input Power",
"Gain"},
        {"iin_est_en",
"Input Settings\Iin Sense/Input Power",
"Source"},
        {"iin_est_offset",
"Input Settings\Iin Sense/Input Power",
"Offset"},
        {"iin_meas_en",
"Input Settings\Iin Sense/Input Power",
"Source"},
        {"iin_pwl_slope",
"Input Settings\Iin Sense/Input Power",
"Iin Sen Gain"},
        {"iin_trim",
"Input Settings\Iin Sense/Input Power",
"Iin Offset"},
        {"imon_drive_en",
"Multi Function\Pin Settings",
"Drive - MP_IMON"},
        {"imon_flip",
"Multi Function\Pin Settings",
"Polarity - MP_IMON"},
        {"imon_pad_sel",
"Multi Function\Pin Settings",
"Function - MP_IMON"},
        {"ioffset_alt",
"Torritix",
"Ioffset"},
        {"ioffset_alt_lp1",
"Torritix",
"Ioffset - Loop B"},
        {"isys_src_sel",
"Input Settings\Iin Sense/Input Power",
"Source"},
        {"loop_mode",
"Phase and Frequency",
"Bonding Selection"},
        {"lot_code",
"SVID\MISC",
"Lot bode (04h) (1 byte)"},
        {"lp0_allcall_sel",
"SVID\Loop A\Platform Performances & Identification Register",
"All call selection"},
        {"lp0_apc_delta_vout_scale",
"Current Sense\Loop A",
"Isen Gain Adjust by Vout"},
        {"lp0_atr_ps1_en",
"Power State Transition\Loop A\PS0-PS4",
"In PS1 Mode"},
        {"lp0_atr_ps2_en",
"Power State Transition\Loop A\PS0-PS4",
"In PS2 Mode"},
        {"lp0_atrh_en",
"Nonlinear\Loop A\ATR",
"ATRH1 Control"},
        {"lp0_atrh1_gain",
"Nonlinear\Loop A\ATR",
"ATRH1 Control"},
        {"lp0_atrh1_ps01_thr",
"Nonlinear\Loop A\ATR",
"ATRH1 Threshold"},
        {"lp0_atrh3_ps01_thr",
"Nonlinear\Loop A\ATR",
"ATRH2 Threshold"},
        {"lp0_atrh3_toff",
"Nonlinear\Loop A\ATR",
"Off Time"},
        {"lp0_atrh3_ton",
"Nonlinear\Loop A\ATR",
"On Time"},
        {"lp0_atrl_en",
"Nonlinear\Loop A\ATR",
"Control Method"},
        {"lp0_atrl_hiz_imin_ph",
"Nonlinear\Loop A\ATR",
"Min Current for ATRL Hi-Z"},
        {"lp0_atrl1_ps01_thr",
"Nonlinear\Loop A\ATR",
"ATRL Hysteresis"},
        {"lp0_atrl2_ps01_thr",
"Nonlinear\Loop A\ATR",
"ATRL on Threshold"},
        {"lp0_atrlz_en",
"Nonlinear\Loop A\ATR",
"Control Method"},
        {"lp0_atrlz_tmin",
"Nonlinear\Loop A\ATR",
"Min Ton Time for ATRL Hi-Z"},
        {"lp0_atrlz_toff",
"Nonlinear\Loop A\ATR",
"Min Off Time"},
        {"lp0_atrlz_ton",
"Nonlinear\Loop A\ATR",
"Max On Time"},
        {"lp0_autophase_startup",
"Misc\Driver",
"No Start-up if phase is missing when Auto phase detect is enabled - Loop A"},
        {"lp0_capability",
"SVID\Loop A\Platform Performances & Identification Register",
"Capability (06h) (1 byte) (in HEX)"},
        {"lp0_dcr_mode",
"Current Sense\Loop A",
"Current Sense Type"},
        {"lp0_dcr_tcomp",
"Current Sense\Loop A",
"Isen Gain TC"},
        {"lp0_decay_offset",
"Nonlinear\Loop A\DVID",
"Voffset for Decay operation"},
        {"lp0_dkavp_pfm",
"Power State Transition\Loop A\PFM",
"Loadline in PFM"},
        {"lp0_doubler_mode_n_cfg",
"Phase and Frequency",
"Use Doubler Driver - Loop A"},
        {"lp0_drfault_en",
"Temp Settings",
"TSEN1 Sense Method"},
        {"lp0_duty_limit",
"Phase and Frequency",
"Max duty cycle - Loop A"},
        {"lp0_dvid_fall_post_hold",
"Nonlinear\Loop A\DVID",
"Duration for Voffset - NEG"},
        {"lp0_dvid_fall_post_offset",
"Nonlinear\Loop A\DVID",
"Voffset - NEG"},
        {"lp0_dvid_k_dn",
"Nonlinear\Loop A\DVID",
"CAP Current Gain - NEG"},
        {"lp0_dvid_k_up",
"Nonlinear\Loop A\DVID",
"CAP Current Gain - POS"},
        {"lp0_dvid_rise_post_hold",
"Nonlinear\Loop A\DVID",
"Duration for Voffset - POS"},
        {"lp0_dvid_rise_post_offset",
"Nonlinear\Loop A\DVID",
"Voffset - POS"},
        {"lp0_dvid_sr_boost",
"SVID\Loop A\Platform Performances & Identification Register",
"SR-Fast"},
        {"lp0_dvid_sr_fast",
"SVID\Loop A\Platform Performances & Identification Register",
"SR-Fast"},
        {"lp0_dvid_sr_fast_ovrclk",
"Overclocking\Loop A",
"SR-fast (24h)"},
        {"lp0_fast_num_avg",
"Telemetry\Filter",
"Filter - Loop A"},
        {"lp0_fatr_atrh_sel",
"Nonlinear\Loop A\FATR",
"Disabled ATRH"},
        {"lp0_fatr_atrli_sel",
"Nonlinear\Loop A\FATR",
"Dsiabled Int.ATRL"},
        {"lp0_fatr_ibal_sel",
"Nonlinear\Loop A\FATR",
"Switch Ibal  Coefficient"},
        {"lp0_fatr_offset_sel",
"Nonlinear\Loop A\FATR",
"Offset Vout"},
        {"lp0_fatr_pd_sel",
"Nonlinear\Loop A\FATR",
"Disabled Auto Phasing"},
        {"lp0_fatr_pid_sel",
"Nonlinear\Loop A\FATR",
"Adjust PID  Coefficient"},
        {"lp0_fatr1_tmax",
"Nonlinear\Loop A\FATR",
"Min Freq_detector1"},
        {"lp0_fatr1_window",
"Nonlinear\Loop A\FATR",
"Verror Threshold_detector1"},
        {"lp0_fatr2_tmax",
"Nonlinear\Loop A\FATR",
"Min Freq_detector2"},
        {"lp0_fatr2_window",
"Nonlinear\Loop A\FATR",
"Verror Threshold_detector2"},
        {"lp0_fsw_hop_blank",
"Current Balance\Loop A",
"Blank time for condition detector after Fsw change"},
        {"lp0_fsw_spectrum_delay",
"Overclocking\Loop A",
"Fsw spectrum sweep duration"},
        {"lp0_fsw_spectrum_en",
"Overclocking\Loop A",
"Enable Fsw spread spectrum"},
        {"lp0_gamer_pin_en",
"BRIVERIA",
"Enable Gamer Pin - Loop A"},
        {"lp0_hc_support",
"SVID\Loop A\Platform Performances & Identification Register",
"VR13.HC Support (2Ah : b7)"},
        {"lp0_hiz_shutdown_en",
"On/Off Settings\Loop A",
"Hi-Z Shutdown"},
        {"lp0_hss_ilimit",
"Output Settings\Loop A\Iout Protection",
"Threshold - P2CL"},
        {"lp0_ibal_ki_index",
"Current Balance\Loop A",
"Ki"},
        {"lp0_ibal_kp",
"Current Balance\Loop A",
"Kp"},
        {"lp0_ibal_kp_fatr",
"Nonlinear\Loop A\FATR",
"FATR Ibal Kp"},
        {"lp0_ibal_nfsw_cycle_detect",
"Current Balance\Loop A",
"Current Imbalance Detection Duration"},
        {"lp0_ibal_offset_pct_ph2",
"Current Balance\Loop A",
"Ph2"},
        {"lp0_ibal_offset_pct_ph3",
"Current Balance\Loop A",
"Ph3"},
        {"lp0_ibal_offset_pct_ph4",
"Current Balance\Loop A",
"Ph4"},
        {"lp0_ibal_offset_pct_ph5",
"Current Balance\Loop A",
"Ph5"},
        {"lp0_ibal_offset_pct_ph6",
"Current Balance\Loop A",
"Ph6"},
        {"lp0_ibal_offset_pct_ph7",
"Current Balance\Loop A",
"Ph7"},
        {"lp0_ibal_offset_pct_ph8",
"Current Balance\Loop A",
"Ph8"},
        {"lp0_ibal_osrate_delta",
"Current Balance\Loop A",
"New Fsw"},
        {"lp0_icc_max",
"SVID\Loop A\Platform Performances & Identification Register",
"ICC Max"},
        {"lp0_icc_max_add",
"SVID\Loop A\Platform Performances & Identification Register",
"ICC Max Add (50h)"},
        {"lp0_icc_max_ovrclk",
"SVID\Loop A\Platform Performances & Identification Register",
"ICC Max"},
        {"lp0_icur_scale",
"SVID\Loop A\Platform Performances & Identification Register",
"Iout scaling"},
        {"lp0_ioffset_delta_vout_scale",
"Current Sense\Loop A",
"Ioffset Adjust by Vout"},
        {"lp0_ioffset_ps0",
"Current Sense\Ioffset Calibration",
"Total PS0 - Loop A_reg"},
        {"lp0_ioffset_ps1",
"Current Sense\Ioffset Calibration",
"Total PS1 - Loop A_reg"},
        {"lp0_ioffset_ps2",
"Current Sense\Ioffset Calibration",
"Total PS2 - Loop A_reg"},
        {"lp0_ioffset_ps3",
"Current Sense\Ioffset Calibration",
"Total PS3 - Loop A_reg"},
        {"lp0_iph_imbalance_thr",
"Current Balance\Loop A",
"Current Imbalance Threshold"},
        {"lp0_k_dvid_esr_dn",
"Nonlinear\Loop A\DVID",
"ESR Voltage Gain - NEG"},
        {"lp0_k_dvid_esr_up",
"Nonlinear\Loop A\DVID",
"ESR Voltage Gain - POS"},
        {"lp0_kavp",
"Output Settings\Loop A\Vout",
"Slope"},
        {"lp0_kavp_ovrclk",
"Overclocking\Loop A",
"Lodline in Overclocking Mode"},
        {"lp0_kd_delta_fatr",
"Nonlinear\Loop A\FATR",
"Kd"},
        {"lp0_kd_index_1ph",
"Feedback Loop\Loop A\PID",
"Kd"},
        {"lp0_kfp_slow_index",
"Telemetry\Filter",
"Slow Telemetry Filter - Loop A"},
        {"lp0_kfp1_delta_fatr",
"Nonlinear\Loop A\FATR",
"Kfp1"},
        {"lp0_kfp1_index_1ph",
"Feedback Loop\Loop A\PID",
"Kfp1"},
        {"lp0_kfp2_avp",
"Nonlinear\Loop A\Non-Linear Ki/AC Loadline",
"Kp_AVP_F2"},
        {"lp0_kfp2_delta_fatr",
"Nonlinear\Loop A\FATR",
"Kfp2"},
        {"lp0_kfp2_index_1ph",
"Feedback Loop\Loop A\PID",
"Kfp2"},
        {"lp0_ki_delta_atrl",
"Nonlinear\Loop A\ATR",
"Ki (ATRL)"},
        {"lp0_ki_delta_nl_neg",
"Nonlinear\Loop A\Non-Linear Ki/AC Loadline",
"Ki-NEG"},
        {"lp0_ki_delta_nl_neg_thr",
"Nonlinear\Loop A\Non-Linear Ki/AC Loadline",
"Negative Verror"},
        {"lp0_ki_delta_nl_pos",
"Nonlinear\Loop A\Non-Linear Ki/AC Loadline",
"Ki-POS"},
        {"lp0_ki_delta_nl_pos_thr",
"Nonlinear\Loop A\Non-Linear Ki/AC Loadline",
"Positive Verror"},
        {"lp0_ki_index_1ph",
"Feedback Loop\Loop A\PID",
"Ki"},
        {"lp0_klow_avp",
"Nonlinear\Loop A\Non-Linear Ki/AC Loadline",
"AC Loadline"},
        {"lp0_kmid_avp",
"Nonlinear\Loop A\Non-Linear Ki/AC Loadline",
"AC Loadline"},
        {"lp0_kp_avp_delta_atr",
"Nonlinear\Loop A\ATR",
"ATR Kp(AVP)"},
        {"lp0_kp_avp_index_1ph",
"Feedback Loop\Loop A\PID",
"Kp(AVP)"},
        {"lp0_kp_avp_index_pfm",
"Power State Transition\Loop A\PFM",
"Kp(AVP)"},
        {"lp0_kp_delta_fatr",
"Nonlinear\Loop A\FATR",
"Kp"},
        {"lp0_kp_esr_index",
"Nonlinear\Loop A\DVID",
"ESR Compensation Index"},
        {"lp0_kp_ff_lpf",
"Feedback Loop\Loop A\PID",
"FeedForward Kp"},
        {"lp0_kp_index_1ph",
"Feedback Loop\Loop A\PID",
"Kp"},
        {"lp0_kpid_delta_ss",
"Feedback Loop\Loop A\Soft Start",
"PID reduction"},
        {"lp0_kslope_corr",
"Current Sense\Loop A",
"Isen Gain"},
        {"lp0_kslope_didv",
"Current Sense\Loop A",
"Isen Gain"},
        {"lp0_kslope_didv_smallL",
"Current Sense\Loop A",
"Isen Gain"},
        {"lp0_ktrack_hiz",
"Current Sense\Loop A",
"PowerStage"},
        {"lp0_ktrack_off",
"Current Sense\Loop A",
"PowerStage"},
        {"lp0_ktrack_on",
"Current Sense\Loop A",
"PowerStage"},
        {"lp0_ktrack_tr",
"Current Sense\Loop A",
"PowerStage"},
        {"lp0_l_div_tclk",
"Feedback Loop\Loop A\Model",
"L"},
        {"lp0_loadline_scale",
"Torritix",
"Scaling_Config - Loop A"},
        {"lp0_manual_vid_clamp_en",
"Overclocking\Loop A",
"Manual min VID type"},
        {"lp0_manual_vid_type",
"Overclocking\Loop A",
"Manual VID type"},
        {"lp0_max_osrate_delta",
"Overclocking\Loop A",
"Max delta Fsw for Fsw spread spectrum"},
        {"lp0_mult_vr_conf_otp",
"SVID\Loop A\Platform Performances & Identification Register",
"b0: when set VID 0.0V"},
        {"lp0_ncl_en",
"Output Settings\Loop A\Iout Protection",
"NCP Enabled"},
        {"lp0_ncl_ilimit",
"Output Settings\Loop A\Iout Protection",
"Threshold - NCL"},
        {"lp0_ncl_tmin",
"Output Settings\Loop A\Iout Protection",
"Min Hi-Z For NCP"},
        {"lp0_negvren_act_otp",
"On/Off Settings\Loop A",
"Hi-Z Shutdown"},
        {"lp0_nph_max",
"Phase and Frequency",
"Maximum - Loop A"},
        {"lp0_nph_ps0_max",
"Phase and Frequency",
"PS0 State - Loop A"},
        {"lp0_nph_ps1_max",
"Phase and Frequency",
"PS1 State - Loop A"},
        {"lp0_nph_ps2_max",
"Phase and Frequency",
"PS2 State - Loop A"},
        {"lp0_nph_ps3_max",
"Phase and Frequency",
"PS3 State - Loop A"},
        {"lp0_oc_iout_telem_scale",
"Overclocking\Loop A",
"Iout Scaling in Overclocking Mode"},
        {"lp0_oc_temp_telem_scale",
"Overclocking\Loop A",
"Temp Scaling in Overclocking Mode"},
        {"lp0_oc_vmax",
"Overclocking\Loop A",
"Max Vout in Overclocking Mode"},
        {"lp0_ocp_iph_avg_delta_ps0_auto",
"Output Settings\Loop A\Iout Protection",
"Threshold - Avg"},
        {"lp0_ocp_iph_fsw_ps0_auto",
"Output Settings\Loop A\Iout Protection",
"Threshold - Inst."},
        {"lp0_ocp_iph_warn_delta_ps0_auto",
"Output Settings\Loop A\Iout Protection",
"Threshold - Warning"},
        {"lp0_ocp_itot_avg_ps0",
"Phase and Frequency",
"Maximum - Loop A"},
        {"lp0_ocp_itot_fsw_ps0",
"Phase and Frequency",
"Maximum - Loop A"},
        {"lp0_ocp_itot_warn_ps0",
"Phase and Frequency",
"Maximum - Loop A"},
        {"lp0_ocwarn_fsw_ncount",
"Output Settings\Loop A\Iout Protection",
"Assertion Filter"},
        {"lp0_ocwarn_min_on_time",
"Output Settings\Loop A\Iout Protection",
"Assertion Min On Time"},
        {"lp0_on_off_config",
"PMBus Configuration\Loop A",
"Start-up Logic"},
        {"lp0_one_over_l",
"Feedback Loop\Loop A\Model",
"L"},
        {"lp0_oovp_fixed_en",
"Output Settings\Loop A\Vout Protection",
"Fixed OOVP"},
        {"lp0_oovp_fixed_thr",
"Output Settings\Loop A\Vout Protection",
"Fixed OOVP Threshold"},
        {"lp0_oovp_track_en",
"Output Settings\Loop A\Vout Protection",
"Tracking OOVP"},
        {"lp0_oovp_track_thr",
"Output Settings\Loop A\Vout Protection",
"Tracking OOVP Threshold"},
        {"lp0_operation",
"PMBus Configuration\Loop A",
"Operation Command"},
        {"lp0_osp_duty_limit",
"Misc\OSP",
"Max duty during OSP Detection - Loop A"},
        {"lp0_osp_en",
"Misc\OSP",
"OSP Function - Loop A"},
        {"lp0_osp_thr",
"Misc\OSP",
"OSP Threshold - Loop A"},
        {"lp0_osp_timeout",
"Misc\OSP",
"OSP Timeout - Loop A"},
        {"lp0_osrate",
"Phase and Frequency",
"Fsw - Loop A"},
        {"lp0_ouvp_fixed_en",
"Output Settings\Loop A\Vout Protection",
"Fixed OUVP"},
        {"lp0_ouvp_fixed_thr",
"Output Settings\Loop A\Vout Protection",
"Fixed OUVP threshold"},
        {"lp0_ouvp_track_en",
"Output Settings\Loop A\Vout Protection",
"Tracking OUVP"},
        {"lp0_ouvp_track_thr",
"Output Settings\Loop A\Vout Protection",
"Tracking OUVP threshold"},
        {"lp0_pcl_lim_upper",
"Output Settings\Loop A\Iout Protection",
"Threshold - P2CL"},
        {"lp0_pd_add_hyst",
"Power State Transition\Loop A\Auto Phasing",
"Hysteresis For Phase Adding"},
        {"lp0_pd_drop_dly",
"Power State Transition\Loop A\Auto Phasing",
"Auto Phase Drop Delay"},
        {"lp0_pd_drop_ibal_dly",
"Power State Transition\Loop A\PS0-PS4",
"Current Rebalancing Time before Phase Dropping"},
        {"lp0_pd_en_autophase",
"Power State Transition\Loop A\PS0-PS4",
"PS0 Auto Phasing"},
        {"lp0_pd_en_pfm",
"Power State Transition\Loop A\PS0-PS4",
"PS0 Auto Phasing"},
        {"lp0_pd_exit_thr",
"Power State Transition\Loop A\Auto Phasing",
"Phase Adding Verror threshold"},
        {"lp0_pfm_entry_thresh",
"Power State Transition\Loop A\PFM",
"Current threshold Entry PFM"},
        {"lp0_pfm_exit_thr",
"Power State Transition\Loop A\PFM",
"Vdrop threshold Exit PFM"},
        {"lp0_pfm_exit_thresh",
"Power State Transition\Loop A\PFM",
"Current threshold Exit PFM"},
        {"lp0_pfm_iload_trim",
"Power State Transition\Loop A\PFM",
"Current reading Gain Adjust"},
        {"lp0_pfm_offset",
"Power State Transition\Loop A\PFM",
"Offset Vout"},
        {"lp0_pfm_thiz_thresh",
"Power State Transition\Loop A\PFM",
"Min Hi-Z Duration For Exit PFM"},
        {"lp0_pfm_toff_adj",
"Power State Transition\Loop A\PFM",
"Hi-Z Delay Compensation"},
        {"lp0_pfm_ton_pw",
"Power State Transition\Loop A\PFM",
"Ton Pulse Width"},
        {"lp0_ph_fault_di",
"Output Settings\Loop A\Iout Protection",
"Threshold @ Vout=1.76V - Phase Fault"},
        {"lp0_phshed_act_otp",
"Power State Transition\Loop A\PS0-PS4",
"Auto Phasing"},
        {"lp0_pid_nph_scale_strength",
"Feedback Loop\Loop A\PID",
"PID Scaling Weight"},
        {"lp0_pid_scale_vin_en",
"Feedback Loop\Loop A\PID",
"Vin_scale_enabled"},
        {"lp0_prot_id",
"SVID\Loop A\Platform Performances & Identification Register",
"Protocol ID"},
        {"lp0_pwm_blank_less10ns",
"Misc\Driver",
"Min pulse width Behavior - Loop B"},
        {"lp0_pwm_enforce_disable",
"Misc\Driver",
"Min pulse width Behavior - Loop B"},
        {"lp0_pwm_min_thiz",
"Misc\Driver",
"Min Hi-Z - Loop A"},
        {"lp0_pwm_min_toff",
"Misc\Driver",
"Min Toff time for next Pulse - Loop A"},
        {"lp0_pwm_min_ton",
"Misc\Driver",
"Min Pulse Width - Loop A"},
        {"lp0_pwm_min_ton_disable",
"Misc\Driver",
"Min pulse width Behavior - Loop B"},
        {"lp0_pwmcnt_adj",
"Current Sense\Loop A",
"Sampling Position Adjust"},
        {"lp0_pwmwin_dly",
"Current Sense\Loop A",
"Isen Gain"},
        {"lp0_pwmwin_tr_dly",
"Current Sense\Loop A",
"Isen Gain"},
        {"lp0_spare_cfg5",
"Phase and Frequency",
"Operation Mode"},
        {"lp0_sr_slow_sel_otp",
"SVID\Loop A\Platform Performances & Identification Register",
"SR-Slow setting (25h)"},
        {"lp0_ss_rate",
"On/Off Settings\Loop A",
"Start-up/Shutdown rate index"},
        {"lp0_ss_sr_slow_sel",
"On/Off Settings\Loop A",
"Start-up rate Selection"},
        {"lp0_svi2_dvid_delay",
"SVI2",
"VOTFC Delay - Loop A"},
        {"lp0_svi2_offset_otp",
"SVI2",
"Default SVI2 Offset - Loop A"},
        {"lp0_svi2_vboot_only",
"SVI2",
"Vboot Selection - Loop A"},
        {"lp0_temp_shut_thr",
"Temp Settings",
"External OTP Shutdown - Loop A"},
        {"lp0_temp_src",
"Temp Settings",
"Temp Source - Loop A"},
        {"lp0_tmax",
"SVID\Loop A\Platform Performances & Identification Register",
"Temp max"},
        {"lp0_toff_delay",
"On/Off Settings\Loop A",
"Turn off delay"},
        {"lp0_ton_delay",
"On/Off Settings\Loop A",
"Turn on delay"},
        {"lp0_vboot",
"SVID\Loop A\Platform Performances & Identification Register",
"Vboot"},
        {"lp0_vid_table",
"SVID\Loop A\Platform Performances & Identification Register",
"VID Table"},
        {"lp0_vid_vmax_reject_en",
"SVID\Loop A\Platform Performances & Identification Register",
"Enabled VID reject if VID+offset higher than Vout max"},
        {"lp0_vidomax_h_capa",
"SVID\Loop A\Platform Performances & Identification Register",
"VID Table"},
        {"lp0_vidomax_l",
"SVID\Loop A\Platform Performances & Identification Register",
"VID Table"},
        {"lp0_vout_command",
"PMBus Configuration\Loop A",
"Vout Command"},
        {"lp0_vout_margin_high",
"PMBus Configuration\Loop A",
"Margin High Voltage"},
        {"lp0_vout_margin_low",
"PMBus Configuration\Loop A",
"Margin Low Voltage"},
        {"lp0_vout_max_otp",
"SVID\Loop A\Platform Performances & Identification Register",
"Vout max"},
        {"lp0_vout_max_ovrclk",
"Overclocking\Loop A",
"Vout max (30h)"},
        {"lp0_vout_mode",
"SVID\Loop A\Platform Performances & Identification Register",
"VID Table"},
        {"lp0_vout_offset",
"Output Settings\Loop A\Vout",
"Offset"},
        {"lp0_vr_en_sel",
"Multi Function\Pin Settings",
"Loop A VR_EN Selection"},
        {"lp0_vr_tol",
"SVID\Loop A\Platform Performances & Identification Register",
"Tolerance"},
        {"lp0_xv_modulo_shift",
"SVID\SVID Address and Input Power Sensor",
"SVID Address setting"},
        {"lp0_xv_vaddr_base",
"SVID\SVID Address and Input Power Sensor",
"Loop A Addr base"},
        {"lp0_zload_offset_ps0",
"Nonlinear\Loop A\FATR",
"Offset Voltage in PS0 state"},
        {"lp0_zload_offset_ps1",
"Nonlinear\Loop A\FATR",
"Offset Voltage in PS1 state"},
        {"lp1_allcall_sel",
"SVID\Loop B\Platform Performances & Identification Register",
"All call selection"},
        {"lp1_apc_delta_vout_scale",
"Current Sense\Loop B",
"Isen Gain Adjust by Vout"},
        {"lp1_atr_ps1_en",
"Power State Transition\Loop B\PS0-PS4",
"In PS1 Mode"},
        {"lp1_atr_ps2_en",
"Power State Transition\Loop B\PS0-PS4",
"In PS2 Mode"},
        {"lp1_atrh_en",
"Nonlinear\Loop B\ATR",
"ATRH1 Control"},
        {"lp1_atrh1_gain",
"Nonlinear\Loop B\ATR",
"ATRH1 Control"},
        {"lp1_atrh1_ps01_thr",
"Nonlinear\Loop B\ATR",
"ATRH1 Threshold"},
        {"lp1_atrh3_ps01_thr",
"Nonlinear\Loop B\ATR",
"ATRH2 Threshold"},
        {"lp1_atrh3_toff",
"Nonlinear\Loop B\ATR",
"Off Time"},
        {"lp1_atrh3_ton",
"Nonlinear\Loop B\ATR",
"On Time"},
        {"lp1_atrl_en",
"Nonlinear\Loop B\ATR",
"Control Method"},
        {"lp1_atrl_hiz_imin_ph",
"Nonlinear\Loop B\ATR",
"Min Current for ATRL Hi-Z"},
        {"lp1_atrl1_ps01_thr",
"Nonlinear\Loop B\ATR",
"ATRL Hysteresis"},
        {"lp1_atrl2_ps01_thr",
"Nonlinear\Loop B\ATR",
"ATRL on Threshold"},
        {"lp1_atrlz_en",
"Nonlinear\Loop B\ATR",
"Control Method"},
        {"lp1_atrlz_tmin",
"Nonlinear\Loop B\ATR",
"Min Ton Time for ATRL Hi-Z"},
        {"lp1_atrlz_toff",
"Nonlinear\Loop B\ATR",
"Min Off Time"},
        {"lp1_atrlz_ton",
"Nonlinear\Loop B\ATR",
"Max On Time"},
        {"lp1_autophase_startup",
"Misc\Driver",
"No Start-up if phase is missing when Auto phase detect is enabled - Loop B"},
        {"lp1_capability",
"SVID\Loop B\Platform Performances & Identification Register",
"Capability (06h) (1 byte) (in HEX)"},
        {"lp1_dcr_mode",
"Current Sense\Loop B",
"Current Sense Type"},
        {"lp1_dcr_tcomp",
"Current Sense\Loop B",
"Isen Gain TC"},
        {"lp1_decay_offset",
"Nonlinear\Loop B\DVID",
"Voffset for Decay operation"},
        {"lp1_dkavp_pfm",
"Power State Transition\Loop B\PFM",
"Loadline in PFM"},
        {"lp1_doubler_mode_n_cfg",
"Phase and Frequency",
"Use Doubler Driver - Loop B"},
        {"lp1_drfault_en",
"Temp Settings",
"TSEN1 Sense Method"},
        {"lp1_duty_limit",
"Phase and Frequency",
"Max duty cycle - Loop B"},
        {"lp1_dvid_fall_post_hold",
"Nonlinear\Loop B\DVID",
"Duration for Voffset - NEG"},
        {"lp1_dvid_fall_post_offset",
"Nonlinear\Loop B\DVID",
"Voffset - NEG"},
        {"lp1_dvid_k_dn",
"Nonlinear\Loop B\DVID",
"CAP Current Gain - NEG"},
        {"lp1_dvid_k_up",
"Nonlinear\Loop B\DVID",
"CAP Current Gain - POS"},
        {"lp1_dvid_rise_post_hold",
"Nonlinear\Loop B\DVID",
"Duration for Voffset - POS"},
        {"lp1_dvid_rise_post_offset",
"Nonlinear\Loop B\DVID",
"Voffset - POS"},
        {"lp1_dvid_sr_boost",
"SVID\Loop B\Platform Performances & Identification Register",
"SR-Fast"},
        {"lp1_dvid_sr_fast",
"SVID\Loop B\Platform Performances & Identification Register",
"SR-Fast"},
        {"lp1_dvid_sr_fast_ovrclk",
"Overclocking\Loop B",
"SR-fast (24h)"},
        {"lp1_fast_num_avg",
"Telemetry\Filter",
"Filter - Loop B"},
        {"lp1_fatr_atrh_sel",
"Nonlinear\Loop B\FATR",
"Disabled ATRH"},
        {"lp1_fatr_atrli_sel",
"Nonlinear\Loop B\FATR",
"Dsiabled Int.ATRL"},
        {"lp1_fatr_ibal_sel",
"Nonlinear\Loop B\FATR",
"Switch Ibal  Coefficient"},
        {"lp1_fatr_offset_sel",
"Nonlinear\Loop B\FATR",
"Offset Vout"},
        {"lp1_fatr_pd_sel",
"Nonlinear\Loop B\FATR",
"Disabled Auto Phasing"},
        {"lp1_fatr_pid_sel",
"Nonlinear\Loop B\FATR",
"Adjust PID  Coefficient"},
        {"lp1_fatr1_tmax",
"Nonlinear\Loop B\FATR",
"Min Freq_detector1"},
        {"lp1_fatr1_window",
"Nonlinear\Loop B\FATR",
"Verror Threshold_detector1"},
        {"lp1_fatr2_tmax",
"Nonlinear\Loop B\FATR",
"Min Freq_detector2"},
        {"lp1_fatr2_window",
"Nonlinear\Loop B\FATR",
"Verror Threshold_detector2"},
        {"lp1_fsw_spectrum_delay",
"Overclocking\Loop B",
"Fsw spectrum sweep duration"},
        {"lp1_fsw_spectrum_en",
"Overclocking\Loop B",
"Enable Fsw spread spectrum"},
        {"lp1_gamer_pin_en",
"BRIVERIA",
"Enable Gamer Pin - Loop B"},
        {"lp1_hc_support",
"SVID\Loop B\Platform Performances & Identification Register",
"VR13.HC Support (2Ah : b7)"},
        {"lp1_hiz_shutdown_en",
"On/Off Settings\Loop B",
"Hi-Z Shutdown"},
        {"lp1_hss_ilimit",
"Output Settings\Loop B\Iout Protection",
"Threshold - P2CL"},
        {"lp1_ibal_ki_index",
"Current Balance\Loop B",
"Ki"},
        {"lp1_ibal_kp",
"Current Balance\Loop B",
"Kp"},
        {"lp1_ibal_kp_fatr",
"Nonlinear\Loop B\FATR",
"FATR Ibal Kp"},
        {"lp1_ibal_offset_pct_ph2",
"Current Balance\Loop B",
"Ph2"},
        {"lp1_ibal_offset_pct_ph3",
"Current Balance\Loop B",
"Ph3"},
        {"lp1_ibal_offset_pct_ph4",
"Current Balance\Loop B",
"Ph4"},
        {"lp1_icc_max",
"SVID\Loop B\Platform Performances & Identification Register",
"ICC Max"},
        {"lp1_icc_max_add",
"SVID\Loop B\Platform Performances & Identification Register",
"ICC Max Add (50h)"},
        {"lp1_icc_max_ovrclk",
"SVID\Loop B\Platform Performances & Identification Register",
"ICC Max"},
        {"lp1_icur_scale",
"SVID\Loop B\Platform Performances & Identification Register",
"Iout scaling"},
        {"lp1_ioffset_delta_vout_scale",
"Current Sense\Loop B",
"Ioffset Adjust by Vout"},
        {"lp1_ioffset_ps0",
"Current Sense\Loop B",
"PS0 Ioffset"},
        {"lp1_ioffset_ps1",
"Current Sense\Loop B",
"PS1 Ioffset"},
        {"lp1_ioffset_ps2",
"Current Sense\Loop B",
"PS2 Ioffset"},
        {"lp1_ioffset_ps3",
"Current Sense\Loop B",
"PS3 Ioffset"},
        {"lp1_k_dvid_esr_dn",
"Nonlinear\Loop B\DVID",
"ESR Voltage Gain - NEG"},
        {"lp1_k_dvid_esr_up",
"Nonlinear\Loop B\DVID",
"ESR Voltage Gain - POS"},
        {"lp1_kavp",
"Output Settings\Loop B\Vout",
"Slope"},
        {"lp1_kavp_ovrclk",
"Overclocking\Loop B",
"Loadline in Overclocking Mode"},
        {"lp1_kd_delta_fatr",
"Nonlinear\Loop B\FATR",
"Kd"},
        {"lp1_kd_index_1ph",
"Feedback Loop\Loop B\PID",
"Kd"},
        {"lp1_kfp_slow_index",
"Telemetry\Filter",
"Slow Telemetry Filter - Loop B"},
        {"lp1_kfp1_delta_fatr",
"Nonlinear\Loop B\FATR",
"Kfp1"},
        {"lp1_kfp1_index_1ph",
"Feedback Loop\Loop B\PID",
"Kfp1"},
        {"lp1_kfp2_avp",
"Nonlinear\Loop B\Non-Linear Ki/AC Loadline",
"Kp_AVP_F2"},
        {"lp1_kfp2_delta_fatr",
"Nonlinear\Loop B\FATR",
"Kfp2"},
        {"lp1_kfp2_index_1ph",
"Feedback Loop\Loop B\PID",
"Kfp2"},
        {"lp1_ki_delta_atrl",
"Nonlinear\Loop B\ATR",
"Ki (ATRL)"},
        {"lp1_ki_delta_nl_neg",
"Nonlinear\Loop B\Non-Linear Ki/AC Loadline",
"Ki-NEG"},
        {"lp1_ki_delta_nl_neg_thr",
"Nonlinear\Loop B\Non-Linear Ki/AC Loadline",
"Negative Verror"},
        {"lp1_ki_delta_nl_pos",
"Nonlinear\Loop B\Non-Linear Ki/AC Loadline",
"Ki-POS"},
        {"lp1_ki_delta_nl_pos_thr",
"Nonlinear\Loop B\Non-Linear Ki/AC Loadline",
"Positive Verror"},
        {"lp1_ki_index_1ph",
"Feedback Loop\Loop B\PID",
"Ki"},
        {"lp1_klow_avp",
"Nonlinear\Loop B\Non-Linear Ki/AC Loadline",
"AC Loadline"},
        {"lp1_kp_avp_delta_atr",
"Nonlinear\Loop B\ATR",
"ATR Kp(AVP)"},
        {"lp1_kp_avp_index_1ph",
"Feedback Loop\Loop B\PID",
"Kp(AVP)"},
        {"lp1_kp_avp_index_pfm",
"Power State Transition\Loop B\PFM",
"Kp(AVP)"},
        {"lp1_kp_delta_fatr",
"Nonlinear\Loop B\FATR",
"Kp"},
        {"lp1_kp_esr_index",
"Nonlinear\Loop B\DVID",
"ESR Compensation Index"},
        {"lp1_kp_ff_lpf",
"Feedback Loop\Loop B\PID",
"FeedForward Kp"},
        {"lp1_kp_index_1ph",
"Feedback Loop\Loop B\PID",
"Kp"},
        {"lp1_kpid_delta_ss",
"Feedback Loop\Loop B\Soft Start",
"PID reduction"},
        {"lp1_kslope_corr",
"Current Sense\Loop B",
"Isen Gain"},
        {"lp1_kslope_didv",
"Current Sense\Loop B",
"Isen Gain"},
        {"lp1_kslope_didv_smallL",
"Current Sense\Loop B",
"Isen Gain"},
        {"lp1_ktrack_hiz",
"Current Sense\Loop B",
"PowerStage"},
        {"lp1_ktrack_off",
"Current Sense\Loop B",
"PowerStage"},
        {"lp1_ktrack_on",
"Current Sense\Loop B",
"PowerStage"},
        {"lp1_ktrack_tr",
"Current Sense\Loop B",
"PowerStage"},
        {"lp1_l_div_tclk",
"Feedback Loop\Loop B\Model",
"L"},
        {"lp1_loadline_scale",
"Torritix",
"Scaling_Config - Loop B"},
        {"lp1_manual_vid_clamp_en",
"Overclocking\Loop B",
"Manual min VID type"},
        {"lp1_manual_vid_type",
"Overclocking\Loop B",
"Manual VID type"},
        {"lp1_max_osrate_delta",
"Overclocking\Loop B",
"Max delta Fsw for Fsw spread spectrum"},
        {"lp1_mult_vr_conf_otp",
"SVID\Loop B\Platform Performances & Identification Register",
"b0: when set VID 0.0V"},
        {"lp1_ncl_en",
"Output Settings\Loop B\Iout Protection",
"NCP Enabled"},
        {"lp1_ncl_ilimit",
"Output Settings\Loop B\Iout Protection",
"Threshold - NCL"},
        {"lp1_ncl_tmin",
"Output Settings\Loop B\Iout Protection",
"Min Hi-Z For NCP"},
        {"lp1_negvren_act_otp",
"On/Off Settings\Loop B",
"Hi-Z Shutdown"},
        {"lp1_nph_max",
"Phase and Frequency",
"Maximum - Loop B"},
        {"lp1_nph_ps0_max",
"Phase and Frequency",
"PS0 State - Loop B"},
        {"lp1_nph_ps1_max",
"Phase and Frequency",
"PS1 State - Loop B"},
        {"lp1_nph_ps2_max",
"Phase and Frequency",
"PS2 State - Loop B"},
        {"lp1_nph_ps3_max",
"Phase and Frequency",
"PS3 State - Loop B"},
        {"lp1_oc_iout_telem_scale",
"Overclocking\Loop B",
"Iout Scaling in Overclocking Mode"},
        {"lp1_oc_temp_telem_scale",
"Overclocking\Loop B",
"Temp Scaling in Overclocking Mode"},
        {"lp1_oc_vmax",
"Overclocking\Loop B",
"Max Vout in Overclocking Mode"},
        {"lp1_ocp_iph_avg_delta_ps0_auto",
"Output Settings\Loop B\Iout Protection",
"Threshold - Avg"},
        {"lp1_ocp_iph_fsw_ps0_auto",
"Output Settings\Loop B\Iout Protection",
"Threshold - Inst."},
        {"lp1_ocp_iph_warn_delta_ps0_auto",
"Output Settings\Loop B\Iout Protection",
"Threshold - Warning"},
        {"lp1_ocp_itot_avg_ps0",
"Phase and Frequency",
"Maximum - Loop B"},
        {"lp1_ocp_itot_fsw_ps0",
"Phase and Frequency",
"Maximum - Loop B"},
        {"lp1_ocp_itot_warn_ps0",
"Phase and Frequency",
"Maximum - Loop B"},
        {"lp1_ocwarn_fsw_ncount",
"Output Settings\Loop B\Iout Protection",
"Assertion Filter"},
        {"lp1_ocwarn_min_on_time",
"Output Settings\Loop B\Iout Protection",
"Assertion Min On Time"},
        {"lp1_on_off_config",
"PMBus Configuration\Loop B",
"Start-up Logic"},
        {"lp1_one_over_l",
"Feedback Loop\Loop B\Model",
"L"},
        {"lp1_oovp_fixed_en",
"Output Settings\Loop B\Vout Protection",
"Fixed OOVP"},
        {"lp1_oovp_fixed_thr",
"Output Settings\Loop B\Vout Protection",
"Fixed OOVP Threshold"},
        {"lp1_oovp_track_en",
"Output Settings\Loop B\Vout Protection",
"Tracking OOVP"},
        {"lp1_oovp_track_thr",
"Output Settings\Loop B\Vout Protection",
"Tracking OOVP Threshold"},
        {"lp1_operation",
"PMBus Configuration\Loop B",
"Operation Command"},
        {"lp1_osp_duty_limit",
"Misc\OSP",
"Max duty during OSP Detection - Loop B"},
        {"lp1_osp_en",
"Misc\OSP",
"OSP Function - Loop B"},
        {"lp1_osp_thr",
"Misc\OSP",
"OSP Threshold - Loop B"},
        {"lp1_osp_timeout",
"Misc\OSP",
"OSP Timeout - Loop B"},
        {"lp1_osrate",
"Phase and Frequency",
"Fsw - Loop B"},
        {"lp1_ouvp_fixed_en",
"Output Settings\Loop B\Vout Protection",
"Fixed OUVP"},
        {"lp1_ouvp_fixed_thr",
"Output Settings\Loop B\Vout Protection",
"Fixed OUVP threshold"},
        {"lp1_ouvp_track_en",
"Output Settings\Loop B\Vout Protection",
"Tracking OUVP"},
        {"lp1_ouvp_track_thr",
"Output Settings\Loop B\Vout Protection",
"Tracking OUVP threshold"},
        {"lp1_pcl_lim_upper",
"Output Settings\Loop B\Iout Protection",
"Threshold - P2CL"},
        {"lp1_pd_add_hyst",
"Power State Transition\Loop B\Auto Phasing",
"Hysteresis For Phase Adding"},
        {"lp1_pd_drop_dly",
"Power State Transition\Loop B\Auto Phasing",
"Auto Phase Drop Delay"},
        {"lp1_pd_drop_ibal_dly",
"Power State Transition\Loop B\PS0-PS4",
"Current Rebalancing Time before Phase Dropping"},
        {"lp1_pd_en_autophase",
"Power State Transition\Loop B\PS0-PS4",
"PS0 Auto Phasing"},
        {"lp1_pd_en_pfm",
"Power State Transition\Loop B\PS0-PS4",
"PS0 Auto Phasing"},
        {"lp1_pd_exit_thr",
"Power State Transition\Loop B\Auto Phasing",
"Phase Adding Verror threshold"},
        {"lp1_pfm_entry_thresh",
"Power State Transition\Loop B\PFM",
"Current threshold Entry PFM"},
        {"lp1_pfm_exit_thr",
"Power State Transition\Loop B\PFM",
"Vdrop threshold Exit PFM"},
        {"lp1_pfm_exit_thresh",
"Power State Transition\Loop B\PFM",
"Current threshold Exit PFM"},
        {"lp1_pfm_iload_trim",
"Power State Transition\Loop B\PFM",
"Current reading Gain Adjust"},
        {"lp1_pfm_offset",
"Power State Transition\Loop B\PFM",
"Offset Vout"},
        {"lp1_pfm_thiz_thresh",
"Power State Transition\Loop B\PFM",
"Min Hi-Z Duration For Exit PFM"},
        {"lp1_pfm_toff_adj",
"Power State Transition\Loop B\PFM",
"Hi-Z Delay Compensation"},
        {"lp1_pfm_ton_pw",
"Power State Transition\Loop B\PFM",
"Ton Pulse Width"},
        {"lp1_ph_fault_di",
"Output Settings\Loop B\Iout Protection",
"Threshold @ Vout=1.76V - Phase Fault"},
        {"lp1_phshed_act_otp",
"Power State Transition\Loop B\PS0-PS4",
"Auto Phasing"},
        {"lp1_pid_nph_scale_strength",
"Feedback Loop\Loop B\PID",
"PID Scaling Weight"},
        {"lp1_pid_scale_vin_en",
"Feedback Loop\Loop B\PID",
"Vin_scale_enabled"},
        {"lp1_prot_id",
"SVID\Loop B\Platform Performances & Identification Register",
"Protocol ID"},
        {"lp1_pwm_blank_less10ns",
"Misc\Driver",
"Min pulse width Behavior - Loop A"},
        {"lp1_pwm_enforce_disable",
"Misc\Driver",
"Min pulse width Behavior - Loop A"},
        {"lp1_pwm_min_thiz",
"Misc\Driver",
"Min Hi-Z - Loop B"},
        {"lp1_pwm_min_toff",
"Misc\Driver",
"Min Toff time for next Pulse - Loop B"},
        {"lp1_pwm_min_ton",
"Misc\Driver",
"Min Pulse Width - Loop B"},
        {"lp1_pwm_min_ton_disable",
"Misc\Driver",
"Min pulse width Behavior - Loop A"},
        {"lp1_pwmcnt_adj",
"Current Sense\Loop B",
"Sampling Position Adjust"},
        {"lp1_pwmwin_dly",
"Current Sense\Loop B",
"Isen Gain"},
        {"lp1_pwmwin_tr_dly",
"Current Sense\Loop B",
"Isen Gain"},
        {"lp1_sr_slow_sel_otp",
"SVID\Loop B\Platform Performances & Identification Register",
"SR-Slow setting (25h)"},
        {"lp1_ss_rate",
"On/Off Settings\Loop B",
"Start-up/Shutdown rate index"},
        {"lp1_ss_sr_slow_sel",
"On/Off Settings\Loop B",
"Start-up rate Selection"},
        {"lp1_svi2_dvid_delay",
"SVI2",
"VOTFC Delay - Loop B"},
        {"lp1_svi2_offset_otp",
"SVI2",
"Default SVI2 Offset - Loop B"},
        {"lp1_svi2_vboot_only",
"SVI2",
"Vboot Selection - Loop B"},
        {"lp1_temp_shut_thr",
"Temp Settings",
"External OTP Shutdown - Loop B"},
        {"lp1_temp_src",
"Temp Settings",
"Temp Source - Loop B"},
        {"lp1_tmax",
"SVID\Loop B\Platform Performances & Identification Register",
"Temp max"},
        {"lp1_toff_delay",
"On/Off Settings\Loop B",
"Turn off delay"},
        {"lp1_ton_delay",
"On/Off Settings\Loop B",
"Turn on delay"},
        {"lp1_vboot",
"SVID\Loop B\Platform Performances & Identification Register",
"Vboot"},
        {"lp1_vid_table",
"SVID\Loop B\Platform Performances & Identification Register",
"VID Table"},
        {"lp1_vid_vmax_reject_en",
"SVID\Loop B\Platform Performances & Identification Register",
"Enabled VID reject if VID+offset higher than Vout max"},
        {"lp1_vidomax_h_capa",
"SVID\Loop B\Platform Performances & Identification Register",
"VID Table"},
        {"lp1_vidomax_l",
"SVID\Loop B\Platform Performances & Identification Register",
"VID Table"},
        {"lp1_vout_margin_high",
"PMBus Configuration\Loop B",
"Margin High Voltage"},
        {"lp1_vout_margin_low",
"PMBus Configuration\Loop B",
"Margin Low Voltage"},
        {"lp1_vout_max_otp",
"SVID\Loop B\Platform Performances & Identification Register",
"Vout max"},
        {"lp1_vout_max_ovrclk",
"Overclocking\Loop B",
"Vout max (30h)"},
        {"lp1_vout_mode",
"SVID\Loop B\Platform Performances & Identification Register",
"VID Table"},
        {"lp1_vout_offset",
"Output Settings\Loop B\Vout",
"Offset"},
        {"lp1_vr_en_sel",
"Multi Function\Pin Settings",
"Loop B VR_EN Selection"},
        {"lp1_vr_tol",
"SVID\Loop B\Platform Performances & Identification Register",
"Tolerance"},
        {"lp1_xv_modulo_shift",
"SVID\SVID Address and Input Power Sensor",
"SVID Address setting"},
        {"lp1_xv_vaddr_base",
"SVID\SVID Address and Input Power Sensor",
"Loop B Addr base"},
        {"lp1_zload_offset_ps0",
"Nonlinear\Loop B\FATR",
"Offset Voltage in PS0 state"},
        {"lp1_zload_offset_ps1",
"Nonlinear\Loop B\FATR",
"Offset Voltage in PS1 state"},
        {"lp3_allcall_sel",
"SVID\SVID Address and Input Power Sensor",
"All call selection"},
        {"lp3_prot_id",
"SVID\SVID Address and Input Power Sensor",
"Protocol ID (05h)  (1 byte)"},
        {"lp3_psys_input_is_isys",
"Input Settings\Iin Sense/Input Power",
"Source"},
        {"lpd_iin_iocp_thr",
"Input Settings\Iin Sense/Input Power",
"Iin Warning Threshold"},
        {"lpd_pin_catfault_limit",
"Input Settings\Iin Sense/Input Power",
"PwrIn Protection Threshold"},
        {"lpd_vin_iovp_thr",
"Input Settings\Vin Sense",
"Vin OVP"},
        {"lpd_vin_iuvp_thr",
"Input Settings\Vin Sense",
"Vin UVP"},
        {"lpd_vin_on_thr",
"Input Settings\Vin Sense",
"Vin On"},
        {"mask_vboot_alert_en",
"SVID\MISC",
"SVID Alert behavior at Vboot"},
        {"mfr_id",
"MFR Info",
"MFR ID"},
        {"mfr_location",
"MFR Info",
"MFR Location"},
        {"mfr_model_15_0",
"MFR Info",
"MFR MODEL"},
        {"mfr_model_31_16",
"MFR Info",
"MFR MODEL"},
        {"mfr_model_39_32",
"MFR Info",
"MFR MODEL"},
        {"mfr_revision",
"MFR Info",
"MFR Revision"},
        {"mode_shutdown_fault",
"On/Off Settings\Loop A",
"VR Shutdown on fault"},
        {"nvm_pmb_saddr",
"Misc\i2c/PMBus Address",
"NVM I2C/PMBus Address"},
        {"pd_drop_thresh1",
"Power State Transition\Loop A\Auto Phasing",
"Current Threshold - phase drop - 1ph"},
        {"pd_drop_thresh2",
"Power State Transition\Loop A\Auto Phasing",
"Current Threshold - phase drop - 2ph"},
        {"pd_drop_thresh3",
"Power State Transition\Loop A\Auto Phasing",
"Current Threshold - phase drop - 3ph"},
        {"pd_drop_thresh4",
"Power State Transition\Loop A\Auto Phasing",
"Current Threshold - phase drop - 4ph"},
        {"pd_drop_thresh5",
"Power State Transition\Loop A\Auto Phasing",
"Current Threshold - phase drop - 5ph"},
        {"pd_drop_thresh6",
"Power State Transition\Loop A\Auto Phasing",
"Current Threshold - phase drop - 6ph"},
        {"pd_drop_thresh7",
"Power State Transition\Loop A\Auto Phasing",
"Current Threshold - phase drop - 7ph"},
        {"pd_ignore_ps",
"Power State Transition\Loop A\PS0-PS4",
"No phase count change by set PowerState Command"},
        {"pi_cal_time_sel",
"Input Settings\Iin Sense/Input Power",
"Calibration"},
        {"pi_cal_temp_delta_sel",
"Input Settings\Iin Sense/Input Power",
"Calibration"},
        {"pi_iin_pwl_slope",
"Input Settings\Iin Sense/Input Power",
"Iin Sen Gain - PI"},
        {"pi_meas_en",
"Input Settings\Iin Sense/Input Power",
"Source"},
        {"pi_vin_pwl_offset",
"Input Settings\Iin Sense/Input Power",
"Vin Offset - PI"},
        {"pi_vin_pwl_slope",
"Input Settings\Iin Sense/Input Power",
"Vin Sen Gain - PI"},
        {"pin_alert_drive_en",
"Multi Function\Pin Settings",
"Drive - MP_PINALERT#"},
        {"pin_alert_flip",
"Multi Function\Pin Settings",
"Polarity - MP_PINALERT#"},
        {"pin_alert_pad_sel",
"Multi Function\Pin Settings",
"Function - MP_PINALERT#"},
        {"pin_max",
"SVID\Loop A\Platform Performances & Identification Register",
"Max input power (2Eh)"},
        {"pin_max_add",
"SVID\Loop A\Platform Performances & Identification Register",
"Max input power Add (51h)"},
        {"pin_max_scale",
"Overclocking\Loop A",
"Max Input Power Resolujtion"},
        {"pin_pwl_offset",
"SVID\Psys",
"Offset"},
        {"pin_pwl_slope",
"SVID\Psys",
"Gain"},
        {"pip_cal_bypass",
"Input Settings\Iin Sense/Input Power",
"Calibration"},
        {"pip_rmux_cal_en",
"Input Settings\Iin Sense/Input Power",
"Source"},
        {"pm_lp_override_15_0",
"Input Settings\Iin Sense/Input Power",
"Source"},
        {"prod_date_code",
"SVID\MISC",
"Date bode (03h) (1 byte)"},
        {"ps4_out_loop_en",
"Multi Function\Pin Settings",
"Loop A Selected"},
        {"ps4_rdy_mode_sel",
"SVID\MISC",
"VR_READY Behavior in PS4"},
        {"psys_2p0_src_sel",
"SVID\Psys",
"Psys Source"},
        {"psys_enable",
"SVID\SVID Address and Input Power Sensor",
"Input power sensor SVID Addr"},
        {"pwm_vid_en",
"Phase and Frequency",
"Operation Mode"},
        {"pwm_vid_mode",
"PWM VID",
"Dynamic Voltage Control"},
        {"pwm_vid_slope",
"PWM VID",
"Vout (Duty Cycle = 100%)"},
        {"pwm_vid_v12_aux_en",
"PWM VID",
"Enabled Low Performance Mode"},
        {"saddr_base",
"Misc\i2c/PMBus Address",
"I2C/PMBus Based Address"},
        {"shutdown_mask_15_0",
"Input Settings\Vin Sense",
"Vin OVP response"},
        {"shutdown_mask_23_16",
"Input Settings\Iin Sense/Input Power",
"PwrIn Protection Response"},
        {"smb_alert_drive_en",
"Multi Function\Pin Settings",
"Drive - MP_SMBALERT#"},
        {"smb_alert_flip",
"Multi Function\Pin Settings",
"Polarity - MP_SMBALERT#"},
        {"smb_alert_pad_sel",
"Multi Function\Pin Settings",
"Function - MP_SMBALERT#"},
        {"svi2_enable_cfg",
"Phase and Frequency",
"Operation Mode"},
        {"svi2_swap_lp0_lp1_addr",
"SVI2",
"Header Setting"},
        {"svi2_vid_down_decay_en",
"SVI2",
"Vout Margin Down Behavior"},
        {"ts_vaux_src_sel",
"Input Settings\Vaux Sense",
"Vaux source"},
        {"use_lp0_vr_en",
"SVID\SVID Address and Input Power Sensor",
"SVID register reload/reset Condition"},
        {"user_data0",
"MFR Info",
"User Data0"},
        {"user_data1",
"MFR Info",
"User Data1"},
        {"vaux_iuvp_thr",
"Input Settings\Vaux Sense",
"Vaux UVP"},
        {"vaux_loop_en",
"Input Settings\Vaux Sense",
"Vaux enabled for"},
        {"vaux_meas_en",
"Input Settings\Vaux Sense",
"Vaux enabled for"},
        {"vaux_on_thr",
"Input Settings\Vaux Sense",
"Vaux On"},
        {"vaux_pwl_slope",
"Input Settings\Vaux Sense",
"Vin sense gain"},
        {"vaux_trim",
"Input Settings\Vaux Sense",
"Vaux reading offset"},
        {"vaux_vid_stdby",
"PWM VID",
"Vout in Standby Mode"},
        {"vid_dac_high_en",
"SVID\MISC",
"VID DAC HIGH Function"},
        {"vin_clear_faults_en",
"Input Settings\Vin Sense",
"Clear fault when Vin Toggle"},
        {"vin_fix",
"Input Settings\Vin Sense",
"Vin Fixed"},
        {"vin_fullscale_h",
"SVID\Loop A\Platform Performances & Identification Register",
"Vin Full Scale (0Bh/0Ch)"},
        {"vin_fullscale_l",
"SVID\Loop A\Platform Performances & Identification Register",
"Vin Full Scale (0Bh/0Ch)"},
        {"vin_pwl_slope",
"Input Settings\Vin Sense",
"Vin Sense Gain"},
        {"vin_src_sel",
"Input Settings\Vin Sense",
"Vin Source"},
        {"vin_trim",
"Input Settings\Vin Sense",
"Vin Reading Offset"},
        {"vout_vid_vmin",
"PWM VID",
"Vout (Duty Cycle = 0%)"},
        {"vr_rdy_mode_sel",
"On/Off Settings\Loop A",
"VR_READY Asserts at"},
        {"vr_rdy_out_sel",
"On/Off Settings\Loop A",
"VR_READY Asserts for"},
        {"xv_saddr_override",
"Misc\i2c/PMBus Address",
"I2C Address Selection"},
        {"xv_sps_addr1",
"SVID\SVID Address and Input Power Sensor",
"Input power sensor SVID Addr"},
        {"xv_sps_addr2",
"SVID\SVID Address and Input Power Sensor",
"Input power sensor SVID Addr"},
        {"xv_sps_addr3",
"SVID\SVID Address and Input Power Sensor",
"Input power sensor SVID Addr"},
        {"xv_vaddr_modulo",
"SVID\SVID Address and Input Power Sensor",
"SVID Address setting"},
        {"xv_vaddr_offset",
"SVID\SVID Address and Input Power Sensor",
"SVID Address setting"}}

End Class
