Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Math
Imports System.Windows.Forms.DataVisualization
Public Class SequoiaComparator

    ''' <summary>
    ''' One list view per tab, kept in tab order. Index k here matches tab page k and group k of
    ''' deviceCompareSets.
    ''' </summary>
    Private WithEvents compareSummary As List(Of FlickerFreeListView) = New List(Of FlickerFreeListView)
    Private WithEvents comparisonTab As New TabControl

    Private config1Name As String
    Private config2Name As String
    ''' <summary>
    ''' Buffers of 12 page slots by 256 lines, each cell holding one register word as text. The
    ''' parsers write to slots 0, 1, 2 and 6 only. A buffer is Nothing after a failed file load, and
    ''' LoadConfig checks for that.
    ''' </summary>
    Private config1Buffer(11, 255) As String
    Private config2Buffer(11, 255) As String
    ''' <summary>
    ''' configLoaded means the buffer holds usable data. configAddedtoSets means that side's values
    ''' are already in deviceCompareSets, which decides whether the AddCompareSets methods create
    ''' entries or overwrite them.
    ''' </summary>
    Private configLoaded(1) As Boolean
    Private configAddedtoSets(1) As Boolean
    ''' <summary>
    ''' These two values also serve as positions in each compare set's data and meaning lists: entry
    ''' 0 is config 1 and entry 1 is config 2.
    ''' </summary>
    Private CONFIG_1_INDEX As Integer = 0
    Private CONFIG_2_INDEX As Integer = 1
    ''' <summary>
    ''' Ratio of each of the six column widths to the list view width, captured once at load so
    ''' AdjustTabSize can scale the columns proportionally.
    ''' </summary>
    Private columnWidthCoefficient(5) As Single
    Private formLoaded As Boolean = False
    ''' <summary>
    ''' Holds exactly three groups after config 1 is added, in the order page 32, page 33, page 34.
    ''' This order must match tabName and compareSummary.
    ''' </summary>
    Dim deviceCompareSets As New List(Of List(Of I2CConfigComapreSet))
    ''' <summary>
    ''' Each row describes one register field, with columns picked by the constants below. The loops
    ''' compute the row count as Length / 16, which is correct only while every row has 16 columns.
    ''' </summary>
    Private regMap(,) As String = SequoiaRegisterModule.SequoiaRegisterArray
    Const REGISTER_NAME_INDEX As Integer = 0
    Const PAGE_INDEX As Integer = 1
    Const PAGEINDEX_INDEX As Integer = 2
    Const ADDRESS_INDEX As Integer = 3
    Const START_INDEX As Integer = 4
    Const LENGTH_INDEX As Integer = 5
    Const SIGNED_INDEX As Integer = 9
    Const DELTA_INDEX As Integer = 10
    Const OFFSET_INDEX As Integer = 11
    Const MAX_INDEX As Integer = 12
    Const MIN_INDEX As Integer = 13
    Const UNIT_INDEX As Integer = 14


    ''' <summary>
    ''' The number of entries here sets how many tabs and list views are built. Their order must
    ''' follow the page 32, 33, 34 grouping of deviceCompareSets.
    ''' </summary>
    Private tabName() As String = New String() {"Loop 0 Configuration", "Loop 1 Configuration", "Global Configuration"}
    ''' <summary>
    ''' When non-empty, this path preselects both the folder and the file name in the export dialog.
    ''' </summary>
    Private recentlyLoadedExcel As String

    ''' <summary>
    ''' The tabs and list views are built before the width ratios are read, because the ratios need
    ''' the columns to exist. Every view has the same columns and a width of 1000, so each pass
    ''' writes the same ratios, for example 140 / 1000 = 0.14 for Address.
    ''' </summary>
    Private Sub ListViewConfigComparison_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        GenerateComparisonTab()
        lblDeviceInfo.Text = "Device: " & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).DeviceText
        For i = 0 To compareSummary.Count - 1
            For j = 0 To compareSummary.Item(i).Columns.Count - 1
                columnWidthCoefficient(j) = CSng(compareSummary.Item(i).Columns.Item(j).Width / compareSummary.Item(i).Size.Width)
            Next
        Next
        ' Set only after the ratios exist. Size and tab events fired while the tab control was
        ' being built are therefore ignored by AdjustTabSize.
        formLoaded = True
        txtConfigPath1.ReadOnly = True
        txtConfigPath2.ReadOnly = True

        ' The two view-mode buttons are shown only for these two user levels.
        ' AddCompareSetsConfig2 later makes radShowDiff visible regardless of level.
        If (Board.UserLevel = "MOUNTAIN") Or (Board.UserLevel = "FAE") Then
            radShowAll.Visible = True
            radShowDiff.Visible = True
        Else
            radShowAll.Visible = False
            radShowDiff.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' A user close is cancelled and turned into a hide, so the loaded buffers and compare sets
    ''' survive until the form is shown again. Shutdown, application exit and owner closing are
    ''' allowed through.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()

    End Sub

    ''' <summary>
    ''' The header texts use config1Name and config2Name, which are still empty at this point, so
    ''' they read "Data ()" until loadConfigDisplayName rewrites columns 2 to 5.
    ''' </summary>
    Private Sub GenerateComparisonTab()
        comparisonTab.Location = New Point(UNIT_INDEX, 116)
        comparisonTab.Size = New Size(1008, 478)
        comparisonTab.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Right
        Me.Controls.Add(comparisonTab)

        For i = 0 To tabName.Count - 1
            comparisonTab.TabPages.Add(tabName(i))
        Next

        For i = 0 To tabName.Count - 1
            Dim newListView As New FlickerFreeListView
            newListView.Size = New Size(1000, 450)
            newListView.Columns.Add("Address", 140, HorizontalAlignment.Center)
            newListView.Columns.Add("GUI Control Name", 160, HorizontalAlignment.Center)
            newListView.Columns.Add("Data (" & config1Name & ")", 150, HorizontalAlignment.Center)
            newListView.Columns.Add("Meaning (" & config1Name & ")", 200, HorizontalAlignment.Center)
            newListView.Columns.Add("Data (" & config2Name & ")", 150, HorizontalAlignment.Center)
            newListView.Columns.Add("Meaning (" & config2Name & ")", 200, HorizontalAlignment.Center)
            newListView.Location = New Point(0, 0)
            newListView.Name = "lvwSummary" & i
            newListView.View = View.Details
            newListView.FullRowSelect = True
            newListView.GridLines = True
            newListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
            newListView.BackColor = Color.AliceBlue
            ' The view is added to the list before being read back by index i. This relies on
            ' compareSummary being empty when this method starts.
            compareSummary.Add(newListView)
            compareSummary.Item(i).Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom
            comparisonTab.TabPages(i).Controls.Add(compareSummary.Item(i))
        Next
    End Sub

    Private Sub comparisonTab_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comparisonTab.SelectedIndexChanged
        AdjustTabSize()
    End Sub

    Private Sub comparisonTab_SizeChanged(sender As Object, e As EventArgs) Handles comparisonTab.SizeChanged
        AdjustTabSize()
    End Sub

    ''' <summary>
    ''' Reapplies the stored ratios to each view's current width. For example, a view resized to
    ''' 1200 wide gets an Address column of 0.14 × 1200 = 168.
    ''' </summary>
    Private Sub AdjustTabSize()
        If formLoaded = True Then
            For i = 0 To compareSummary.Count - 1
                For j = 0 To compareSummary.Item(i).Columns.Count - 1
                    compareSummary.Item(i).Columns.Item(j).Width = CInt(columnWidthCoefficient(j) * compareSummary.Item(i).Size.Width)
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Config 1 is added to the sets only when the load succeeded. The list view is refreshed
    ''' either way, and it stays empty until config 1 is loaded.
    ''' </summary>
    Private Sub btnLoadConfig1_Click(sender As Object, e As EventArgs) Handles btnLoadConfig1.Click
        LoadConfig(CONFIG_1_INDEX)
        If configLoaded(CONFIG_1_INDEX) Then
            AddCompareSetsConfig1()
        End If
        If configLoaded(CONFIG_1_INDEX) Then PerformComparison()
        GenerateCompareListView()
    End Sub

    ''' <summary>
    ''' AddCompareSetsConfig2 and PerformComparison each check the load flags themselves, so a
    ''' cancelled or failed load leaves the sets unchanged.
    ''' </summary>
    Private Sub btnLoadConfig2_Click(sender As Object, e As EventArgs) Handles btnLoadConfig2.Click
        LoadConfig(CONFIG_2_INDEX)
        AddCompareSetsConfig2()
        PerformComparison()
        GenerateCompareListView()
    End Sub

    ''' <summary>
    ''' Reads a .xsf file in two passes. The first pass checks the CRC32 of everything after the CRC
    ''' line. The second pass rewinds to the start and parses the config data into a fresh buffer.
    ''' Because configbuffer is ByRef, setting it to Nothing or to a new array replaces the caller's
    ''' field directly; LoadConfig relies on this to detect failure.
    ''' </summary>
    Private Sub LoadDeviceFile(ByRef systemFile As String, ByRef configbuffer(,) As String)

        Dim crcLength As Integer
        Dim line As String
        Dim crcLine(3000) As String
        Dim configName As String


        Dim filename = Path.GetFileNameWithoutExtension(systemFile)
        Dim crc As String
        Dim i As Integer
        Dim addressFormat As String
        ' The reader is opened outside the Try, but the Finally block closes it on every exit from
        ' the Try, including the early Exit Sub paths.
        Dim destReader As New StreamReader(systemFile)
        Try

            line = destReader.ReadLine()
            While Not line.Contains("CRC32 :")
                If destReader.EndOfStream Then
                    MsgBox("This is not a xsf file.")
                    destReader.Close()
                    configbuffer = Nothing
                    Exit Sub
                End If
                line = destReader.ReadLine()
            End While

            ' The constant DELTA_INDEX, which is 10, is used here as the character offset where
            ' the stored CRC text begins on that line.
            crc = line.Substring(DELTA_INDEX)

            crcLength = 0
            line = destReader.ReadLine()


            ' Collects every line after the CRC line up to and including "[End]", which is
            ' appended just below. The array has 3001 slots, so a longer section throws and is
            ' handled by the Catch.
            While line <> "[End]"
                crcLine(crcLength) = line
                crcLength += 1
                line = destReader.ReadLine()
            End While
            crcLine(crcLength) = line
            crcLength += 1

            ' Hex gives uppercase digits without leading zeros, so padding to eight digits lets
            ' the text compare equal to the stored value. For example, "1A2B3C" becomes
            ' "001A2B3C".
            Dim compareCRC As String = Hex(CalculateCRC32(crcLine, crcLength)).PadLeft(8, "0")


            ' A stored CRC of eight zeros skips verification.
            If crc <> compareCRC And crc <> "00000000" Then
                MsgBox("Error: CRC32 verificatin failed.", MsgBoxStyle.Critical)
                configbuffer = Nothing
                Exit Sub
            End If

            ' A new array is allocated so that lines this file does not define stay empty, instead
            ' of keeping values from an earlier load.
            configbuffer = New String(11, 255) {}
            'go back to file beginning
            destReader.DiscardBufferedData()
            ' The buffered data must be discarded before moving the stream position; otherwise
            ' ReadLine would keep returning text read from the old position.
            destReader.BaseStream.Position = 0

            line = destReader.ReadLine()
            While Not line.Contains("i2c Address Format")
                line = destReader.ReadLine()
            End While
            ' The text after ": " must be exactly "8-Bit"; any other value is treated as 7-bit.
            If line.Substring(line.IndexOf(":") + 2) = "8-Bit" Then
                addressFormat = "8-Bit"
            Else
                addressFormat = "7-Bit"
            End If


            line = destReader.ReadLine()

            ' Each pass of this loop handles one device section: it reads the name, then the
            ' address line three lines further on, then the config data rows, until the "[End]"
            ' line is reached.
            While Not line = "[End]"
                While Not line.Contains("//Device")
                    line = destReader.ReadLine()
                End While
                configName = line.Substring(line.IndexOf(":") + 2)
                line = destReader.ReadLine()
                line = destReader.ReadLine()
                line = destReader.ReadLine()
                ' The text after the last space, minus its first two characters, is parsed as hex.
                ' For example, a final token "0x50" gives &H50. With the 8-bit format, a value
                ' such as &HA0 is halved to &H50.
                Dim address As Byte = CByte("&H" & line.Substring(line.LastIndexOf(" ") + 3))
                If addressFormat = "8-Bit" Then
                    address = address / 2
                End If

                line = destReader.ReadLine()
                line = destReader.ReadLine()
                line = destReader.ReadLine()

                ' The data rows start two lines after the "End User Properties" marker, which is
                ' why two ReadLine calls follow.
                While Not line.Contains("End User Properties")
                    line = destReader.ReadLine()
                End While

                line = destReader.ReadLine()
                line = destReader.ReadLine()
                Dim pageIndex As Integer
                Dim regLine As Integer
                Dim registerValue As String

                While Not line.Contains("End Config Data")
                    ' The first two characters select the page slot: "20" goes to 0, "21" to 1,
                    ' "22" to 2, and any other prefix to slot 6. The next two characters are the
                    ' hex number of the first line in the row.
                    If line.Substring(0, 2) = "20" Then
                        pageIndex = 0
                    ElseIf line.Substring(0, 2) = "21" Then
                        pageIndex = 1
                    ElseIf line.Substring(0, 2) = "22" Then
                        pageIndex = 2
                    Else
                        pageIndex = 6
                    End If

                    regLine = CInt("&H" & line.Substring(2, 2))
                    line = line.Substring(line.IndexOf(" ") + 1)
                    ' Sixteen four-character values follow, one space apart. For example, "2010
                    ' ..." fills page 0, lines &H10 to &H1F, so the starting line plus 15 must
                    ' stay within 255. "----" leaves that slot empty in the new buffer.
                    For i = 0 To 15

                        registerValue = line.Substring(0, 4)
                        If registerValue <> "----" Then
                            configbuffer(pageIndex, regLine) = registerValue
                        End If
                        line = line.Substring(line.IndexOf(" ") + 1)
                        regLine += 1
                    Next
                    line = destReader.ReadLine()
                End While
                line = destReader.ReadLine()
            End While


        Catch ex As Exception
            ' Any parse error, such as a missing marker that makes ReadLine return Nothing, is
            ' shown in a message and marks the load as failed by clearing the buffer.
            MsgBox(ex.ToString)
            configbuffer = Nothing
        Finally
            destReader.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Asks for a file and fills the buffer for the given side. The old path and display name are
    ''' saved first so they can be restored if the new file does not load. The .xsf path checks for
    ''' a single device and then hands off to LoadDeviceFile. The .pcf path is parsed here directly.
    ''' </summary>
    Private Sub LoadConfig(ByVal configIndex As Integer)

        Dim openFileDialog1 As New OpenFileDialog
        Dim lastPath As String
        Dim lastDisplayName As String
        lastPath = ""

        lastDisplayName = ""

        ''Initialize OpenFileDialog
        With openFileDialog1
            .DefaultExt = "xsf"
            .Filter = "XDP System File (*.xsf)|*.xsf|Taldelix Config File (*.pcf)|*.pcf|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            .CheckFileExists = True
        End With
        Select Case configIndex
            Case CONFIG_1_INDEX
                lastPath = txtConfigPath1.Text
                lastDisplayName = txtDisplayName1.Text
            Case CONFIG_2_INDEX
                lastPath = txtConfigPath2.Text
                lastDisplayName = txtDisplayName2.Text
        End Select

        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Using configReader As New StreamReader(openFileDialog1.FileName)
                Dim ext As String
                Dim lineIn As String
                Dim pageIndex As Integer

                ext = Path.GetExtension(openFileDialog1.FileName)

                Select Case ext
                    Case ".xsf"
                        ''Get all needed info to initial device and group
                        lineIn = configReader.ReadLine
                        ' Stops at the "Number of Devices" header or at the end of the file;
                        ' reaching the end means the file has no such header.
                        While lineIn IsNot Nothing AndAlso Not lineIn.Contains("Number of Devices")
                            lineIn = configReader.ReadLine
                        End While
                        If lineIn Is Nothing Then
                            MsgBox("This is not a xsf file.")
                            configReader.Close()
                            Exit Sub
                        End If

                        ' The count must be exactly "1", because the buffer has room for one
                        ' device only.
                        If lineIn.Substring(lineIn.IndexOf(":") + 2) <> "1" Then
                            MsgBox("There are more than one device in this file.")
                            configReader.Close()
                            Exit Sub
                        End If

                        lineIn = configReader.ReadLine()
                        ' The header reader is closed before LoadDeviceFile opens the same file
                        ' with its own reader.
                        configReader.Close()


                        Select Case configIndex
                            Case CONFIG_1_INDEX
                                LoadDeviceFile(openFileDialog1.FileName, config1Buffer)
                            Case CONFIG_2_INDEX
                                LoadDeviceFile(openFileDialog1.FileName, config2Buffer)
                        End Select


                    Case ".pcf"
                        ' The .pcf path also starts from an empty buffer, so lines the file leaves
                        ' out remain empty.
                        If configIndex = CONFIG_1_INDEX Then
                            config1Buffer = New String(11, 255) {}
                        Else
                            config2Buffer = New String(11, 255) {}
                        End If
                        lineIn = configReader.ReadLine()

                        ''move to device register section
                        While lineIn IsNot Nothing AndAlso Not lineIn.Contains("4001")
                            lineIn = configReader.ReadLine()
                        End While


                        ' Starts at the first line containing "4001" and runs to the end marker or
                        ' the end of the file. Lines beginning with "//" are skipped.
                        While lineIn IsNot Nothing AndAlso lineIn <> "//%CONFIG_END"
                            Dim pageID As String

                            If lineIn.Substring(0, 2) <> "//" Then
                                pageID = lineIn.Substring(0, 2)
                                ' "40" maps to slot 0, "42" to 1, "44" to 2 and "80" to 6. Any
                                ' other prefix keeps the slot used by the previous line, which
                                ' starts at 0.
                                Select Case pageID
                                    Case "40"
                                        pageIndex = 0
                                    Case "42"
                                        pageIndex = 1
                                    Case "44"
                                        pageIndex = 2
                                    Case "80"
                                        pageIndex = 6
                                End Select
                                Dim lineNumber As Integer = CInt("&H" & lineIn.Substring(2, 2))
                                Select Case configIndex
                                    Case CONFIG_1_INDEX
                                        config1Buffer(pageIndex, lineNumber) = Bin2Hex(lineIn.Substring(5, 16))
                                    Case CONFIG_2_INDEX
                                        config2Buffer(pageIndex, lineNumber) = Bin2Hex(lineIn.Substring(5, 16))
                                End Select


                            End If
                            lineIn = configReader.ReadLine()
                        End While
                        configReader.Close()
                End Select
            End Using
            ' Both file formats write into a newly allocated buffer. Any line the new file does
            ' not cover is left empty.
            Select Case configIndex
                Case CONFIG_1_INDEX
                    ' LoadDeviceFile sets the buffer to Nothing when the file fails to load, so this
                    ' then reverts to the previous path and name.
                    If Not (config1Buffer Is Nothing) Then
                        ' Assigning the display name raises TextChanged, which updates that side's
                        ' column headers.
                        txtConfigPath1.Text = openFileDialog1.FileName
                        txtDisplayName1.Text = "Config File 1"
                        configLoaded(configIndex) = True
                    Else
                        txtConfigPath1.Text = lastPath
                        txtDisplayName1.Text = lastDisplayName
                        configLoaded(configIndex) = False
                    End If

                Case CONFIG_2_INDEX
                    If Not (config2Buffer Is Nothing) Then
                        txtConfigPath2.Text = openFileDialog1.FileName
                        txtDisplayName2.Text = "Config File 2"
                        configLoaded(configIndex) = True
                    Else
                        txtConfigPath2.Text = lastPath
                        txtDisplayName2.Text = lastDisplayName
                        configLoaded(configIndex) = False
                    End If
            End Select
        End If

        ' The dialog is disposed whether or not a file was chosen.
        openFileDialog1.Dispose()

        openFileDialog1 = Nothing
    End Sub

    ''' <summary>
    ''' Builds the displayed address from the selected device. In 8-bit mode the 7-bit value is
    ''' doubled, so &amp;H50 is shown as "A0".
    ''' </summary>
    Private Sub btnReadRegister1_Click(sender As Object, e As EventArgs) Handles btnReadRegisters1.Click
        Dim address As String
        If Use8BitAddress Then
            address = Hex(2 * Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        Else
            address = Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If

        ' Config 1 comes straight from the device's PageBuffer, so there is no file parse or CRC
        ' check and the load always counts as successful.
        config1Buffer = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer
        configLoaded(CONFIG_1_INDEX) = True
        AddCompareSetsConfig1()
        PerformComparison()
        GenerateCompareListView()
        txtConfigPath1.Text = " 0x" & address & " (" & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber & ") - " & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).DeviceText

        ' The header update inside AddCompareSetsConfig1 ran before this name was set. Setting the
        ' name here raises TextChanged, which rewrites the headers with the new name.
        txtDisplayName1.Text = "0x" & address & " - " & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber

    End Sub

    Private Sub btnReadRegister2_Click(sender As Object, e As EventArgs) Handles btnReadRegisters2.Click
        Dim address As String
        If Use8BitAddress Then
            address = Hex(2 * Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        Else
            address = Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If

        ' Same flow as Read 1, applied to the config 2 buffer and the config 2 entries of the
        ' compare sets.
        config2Buffer = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer
        configLoaded(CONFIG_2_INDEX) = True
        AddCompareSetsConfig2()
        PerformComparison()
        GenerateCompareListView()

        txtConfigPath2.Text = " 0x" & address & " (" & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber & ") - " & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).DeviceText
        txtDisplayName2.Text = "0x" & address & " - " & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber
    End Sub

    ''' <summary>
    ''' On the first call, creates one compare set per register map row, holding only config 1 data
    ''' and meaning. On later calls, overwrites entry 0 of the existing sets in place, so any config
    ''' 2 entries already present are kept.
    ''' </summary>
    Private Sub AddCompareSetsConfig1()
        If configLoaded(CONFIG_1_INDEX) Then
            If Not configAddedtoSets(CONFIG_1_INDEX) Then
                For i = 0 To deviceCompareSets.Count - 1
                    deviceCompareSets.Item(i).Clear()
                Next

                Dim RW1CompareSets As New List(Of I2CConfigComapreSet)
                Dim RW2CompareSets As New List(Of I2CConfigComapreSet)
                Dim ROCompareSets As New List(Of I2CConfigComapreSet)

                ' Row count is total cells divided by 16 columns. For example, 100 rows give 1600
                ' cells, so i runs from 0 to 99.
                For i As Integer = 0 To (regMap.Length / 16) - 1
                    Dim compareSet As New I2CConfigComapreSet
                    ' The constructor arguments are placeholders; the fields that matter are
                    ' overwritten from the register map row below.
                    Dim newRegister As New RegisterClass("", 32, 0, 0, 0, 0, "RW_2", 0, "", False, 0, 0, 0, 0, "", "")
                    newRegister.Page = CInt(regMap(i, PAGE_INDEX))
                    newRegister.PageIndex = regMap(i, PAGEINDEX_INDEX)
                    newRegister.Address = CInt(regMap(i, ADDRESS_INDEX))
                    newRegister.Register = regMap(i, REGISTER_NAME_INDEX)
                    newRegister.Start = CInt(regMap(i, START_INDEX))
                    newRegister.Length = CInt(regMap(i, LENGTH_INDEX))
                    newRegister.Signed = CBool(regMap(i, SIGNED_INDEX))
                    newRegister.Delta = CSng(regMap(i, DELTA_INDEX))
                    newRegister.Offset = CSng(regMap(i, OFFSET_INDEX))
                    newRegister.Max = CSng(regMap(i, MAX_INDEX))
                    newRegister.Min = CSng(regMap(i, MIN_INDEX))
                    newRegister.Unit = regMap(i, UNIT_INDEX)

                    ' Page and address are joined in hex, followed by the bit range from high to
                    ' low. For example, page 32, address 5, start 4 and length 3 give "0x2005
                    ' [6:4]".
                    compareSet.RegisterAddress = "0x" & Hex(newRegister.Page) & Hex(newRegister.Address).PadLeft(2, "0") _
                                                 & " [" & CInt(newRegister.Start + newRegister.Length - 1).ToString & ":" & newRegister.Start.ToString & "]"
                    ' Values are padded to at least two hex digits, so 3 shows as "0x03". Wider
                    ' values keep all their digits.
                    compareSet.DataList.Add("0x" & Hex(GetRegisterValue(config1Buffer, newRegister)).PadLeft(2, "0"))
                    Dim tmpStr As String = ""
                    tmpStr = RegisterDecoder(newRegister, GetRegisterValue(config1Buffer, newRegister))
                    compareSet.MeaningList.Add(tmpStr)
                    compareSet.RegisterName = newRegister.Register


                    ' The first row whose page is not 32, 33 or 34 ends the loop. Rows for these
                    ' pages must therefore come before any other rows in the register map.
                    Select Case newRegister.Page
                        Case 32
                            RW1CompareSets.Add(compareSet)
                        Case 33
                            RW2CompareSets.Add(compareSet)
                        Case 34
                            ROCompareSets.Add(compareSet)
                        Case Else
                            Exit For
                    End Select

                Next
                deviceCompareSets.Add(RW1CompareSets)
                deviceCompareSets.Add(RW2CompareSets)
                deviceCompareSets.Add(ROCompareSets)
                ' The config 2 controls become usable only once config 1's sets exist, because
                ' AddCompareSetsConfig2 indexes into those sets.
                btnLoadConfig2.Enabled = True
                btnReadRegisters2.Enabled = True
                txtConfigPath2.Enabled = True
                txtDisplayName2.Enabled = True
                configAddedtoSets(CONFIG_1_INDEX) = True
            Else
                ' The loop walks the register map in the same order as on the first call, with one
                ' counter per page. The k-th page-32 row therefore lands on the k-th set that was
                ' created for page 32.
                Dim RW1Index As Integer = 0
                Dim RW2Index As Integer = 0
                Dim ROIndex As Integer = 0

                For i As Integer = 0 To (regMap.Length / 16) - 1
                    Dim newRegister As New RegisterClass("", 32, 0, 0, 0, 0, "RW_2", 0, "", False, 0, 0, 0, 0, "", "")
                    newRegister.Page = CInt(regMap(i, PAGE_INDEX))
                    newRegister.PageIndex = regMap(i, PAGEINDEX_INDEX)
                    newRegister.Address = CInt(regMap(i, ADDRESS_INDEX))
                    newRegister.Register = regMap(i, REGISTER_NAME_INDEX)
                    newRegister.Start = CInt(regMap(i, START_INDEX))
                    newRegister.Length = CInt(regMap(i, LENGTH_INDEX))
                    newRegister.Signed = CBool(regMap(i, SIGNED_INDEX))
                    newRegister.Delta = CSng(regMap(i, DELTA_INDEX))
                    newRegister.Offset = CSng(regMap(i, OFFSET_INDEX))
                    newRegister.Max = CSng(regMap(i, MAX_INDEX))
                    newRegister.Min = CSng(regMap(i, MIN_INDEX))
                    newRegister.Unit = regMap(i, UNIT_INDEX)
                    If newRegister.Page = 32 Then
                        ' Entry 0 is the one that PerformComparison and the list view read as
                        ' config 1 data.
                        deviceCompareSets.Item(0).Item(RW1Index).Item(0) = "0x" & Hex(GetRegisterValue(config1Buffer, newRegister)).PadLeft(2, "0")
                        deviceCompareSets.Item(0).Item(RW1Index).MeaningList(0) = RegisterDecoder(newRegister, GetRegisterValue(config1Buffer, newRegister))
                        RW1Index += 1
                    ElseIf newRegister.Page = 33 Then
                        deviceCompareSets.Item(1).Item(RW2Index).Item(0) = "0x" & Hex(GetRegisterValue(config1Buffer, newRegister)).PadLeft(2, "0")
                        deviceCompareSets.Item(1).Item(RW2Index).MeaningList(0) = RegisterDecoder(newRegister, GetRegisterValue(config1Buffer, newRegister))
                        RW2Index += 1
                    ElseIf newRegister.Page = 34 Then
                        deviceCompareSets.Item(2).Item(ROIndex).Item(0) = "0x" & Hex(GetRegisterValue(config1Buffer, newRegister)).PadLeft(2, "0")
                        deviceCompareSets.Item(2).Item(ROIndex).MeaningList(0) = RegisterDecoder(newRegister, GetRegisterValue(config1Buffer, newRegister))
                        ROIndex += 1
                    Else
                        Exit For
                    End If
                Next
            End If
            loadConfigDisplayName(CONFIG_1_INDEX)
        End If
    End Sub

    ''' <summary>
    ''' On the first call, appends config 2 data and meaning as the second entry of every set
    ''' created by AddCompareSetsConfig1. On later calls, overwrites that second entry. Both paths
    ''' need the config 1 sets to exist already.
    ''' </summary>
    Private Sub AddCompareSetsConfig2()
        If configLoaded(CONFIG_2_INDEX) Then
            If Not configAddedtoSets(CONFIG_2_INDEX) Then
                Dim RW1Index As Integer = 0
                Dim RW2Index As Integer = 0
                Dim ROIndex As Integer = 0
                For i As Integer = 0 To (regMap.Length / 16) - 1
                    Dim newRegister As New RegisterClass("", 32, 0, 0, 0, 0, "RW_2", 0, "", False, 0, 0, 0, 0, "", "")
                    newRegister.Page = CInt(regMap(i, PAGE_INDEX))
                    newRegister.PageIndex = regMap(i, PAGEINDEX_INDEX)
                    newRegister.Address = CInt(regMap(i, ADDRESS_INDEX))
                    newRegister.Register = regMap(i, REGISTER_NAME_INDEX)
                    newRegister.Start = CInt(regMap(i, START_INDEX))
                    newRegister.Length = CInt(regMap(i, LENGTH_INDEX))
                    newRegister.Signed = CBool(regMap(i, SIGNED_INDEX))
                    newRegister.Delta = CSng(regMap(i, DELTA_INDEX))
                    newRegister.Offset = CSng(regMap(i, OFFSET_INDEX))
                    newRegister.Max = CSng(regMap(i, MAX_INDEX))
                    newRegister.Min = CSng(regMap(i, MIN_INDEX))
                    newRegister.Unit = regMap(i, UNIT_INDEX)
                    If newRegister.Page = 32 Then
                        deviceCompareSets.Item(0).Item(RW1Index).DataList.Add("0x" & Hex(GetRegisterValue(config2Buffer, newRegister)).PadLeft(2, "0"))
                        deviceCompareSets.Item(0).Item(RW1Index).MeaningList.Add(RegisterDecoder(newRegister, GetRegisterValue(config2Buffer, newRegister)))
                        RW1Index += 1
                    ElseIf newRegister.Page = 33 Then
                        deviceCompareSets.Item(1).Item(RW2Index).DataList.Add("0x" & Hex(GetRegisterValue(config2Buffer, newRegister)).PadLeft(2, "0"))
                        deviceCompareSets.Item(1).Item(RW2Index).MeaningList.Add(RegisterDecoder(newRegister, GetRegisterValue(config2Buffer, newRegister)))
                        RW2Index += 1
                    ElseIf newRegister.Page = 34 Then
                        deviceCompareSets.Item(2).Item(ROIndex).DataList.Add("0x" & Hex(GetRegisterValue(config2Buffer, newRegister)).PadLeft(2, "0"))
                        deviceCompareSets.Item(2).Item(ROIndex).MeaningList.Add(RegisterDecoder(newRegister, GetRegisterValue(config2Buffer, newRegister)))
                        ROIndex += 1
                    Else
                        Exit For
                    End If
                Next
                ' From now on, config 2 reloads take the overwrite branch, so each set keeps
                ' exactly two entries.
                configAddedtoSets(CONFIG_2_INDEX) = True
            Else
                Dim RW1Index As Integer = 0
                Dim RW2Index As Integer = 0
                Dim ROIndex As Integer = 0
                For i As Integer = 0 To (regMap.Length / 16) - 1
                    Dim newRegister As New RegisterClass("", 32, 0, 0, 0, 0, "RW_2", 0, "", False, 0, 0, 0, 0, "", "")
                    newRegister.Page = CInt(regMap(i, PAGE_INDEX))
                    newRegister.PageIndex = regMap(i, PAGEINDEX_INDEX)
                    newRegister.Address = CInt(regMap(i, ADDRESS_INDEX))
                    newRegister.Register = regMap(i, REGISTER_NAME_INDEX)
                    newRegister.Start = CInt(regMap(i, START_INDEX))
                    newRegister.Length = CInt(regMap(i, LENGTH_INDEX))
                    newRegister.Signed = CBool(regMap(i, SIGNED_INDEX))
                    newRegister.Delta = CSng(regMap(i, DELTA_INDEX))
                    newRegister.Offset = CSng(regMap(i, OFFSET_INDEX))
                    newRegister.Max = CSng(regMap(i, MAX_INDEX))
                    newRegister.Min = CSng(regMap(i, MIN_INDEX))
                    newRegister.Unit = regMap(i, UNIT_INDEX)
                    If newRegister.Page = 32 Then
                        deviceCompareSets.Item(0).Item(RW1Index).Item(1) = "0x" & Hex(GetRegisterValue(config2Buffer, newRegister)).PadLeft(2, "0")
                        deviceCompareSets.Item(0).Item(RW1Index).MeaningList(1) = RegisterDecoder(newRegister, GetRegisterValue(config2Buffer, newRegister))
                        RW1Index += 1
                    ElseIf newRegister.Page = 33 Then
                        deviceCompareSets.Item(1).Item(RW2Index).Item(1) = "0x" & Hex(GetRegisterValue(config2Buffer, newRegister)).PadLeft(2, "0")
                        deviceCompareSets.Item(1).Item(RW2Index).MeaningList(1) = RegisterDecoder(newRegister, GetRegisterValue(config2Buffer, newRegister))
                        RW2Index += 1
                    ElseIf newRegister.Page = 34 Then
                        deviceCompareSets.Item(2).Item(ROIndex).Item(1) = "0x" & Hex(GetRegisterValue(config2Buffer, newRegister)).PadLeft(2, "0")
                        deviceCompareSets.Item(2).Item(ROIndex).MeaningList(1) = RegisterDecoder(newRegister, GetRegisterValue(config2Buffer, newRegister))
                        ROIndex += 1
                    Else
                        Exit For
                    End If
                Next
            End If
            loadConfigDisplayName(CONFIG_2_INDEX)

        End If
        ' Runs even when config 2 failed to load, and ignores the user-level rule applied at form
        ' load.
        radShowDiff.Visible = True
    End Sub

    ''' <summary>
    ''' Clears and refills every tab. Show-all lists every set with its config 1 columns, and adds
    ''' the config 2 columns and the coral or blue row colour only once config 2 is in the sets. The
    ''' other mode lists only sets flagged as different, and always leaves out the ic_version row.
    ''' </summary>
    Private Sub GenerateCompareListView()
        If configLoaded(CONFIG_1_INDEX) Then

            If radShowAll.Checked Then
                For i = 0 To compareSummary.Count - 1
                    compareSummary.Item(i).Items.Clear()
                    ' Assumes deviceCompareSets has one group for each list view, which holds once
                    ' config 1 has been added.
                    For Each set1 As I2CConfigComapreSet In deviceCompareSets.Item(i)
                        Dim newItem As ListViewItem = compareSummary.Item(i).Items.Add(set1.RegisterAddress)
                        newItem.SubItems.Add(set1.RegisterName)
                        newItem.SubItems.Add(set1.Item(CONFIG_1_INDEX))
                        newItem.SubItems.Add(set1.MeaningList(CONFIG_1_INDEX))
                        If configAddedtoSets(CONFIG_2_INDEX) Then
                            newItem.SubItems.Add(set1.Item(CONFIG_2_INDEX))
                            newItem.SubItems.Add(set1.MeaningList(CONFIG_2_INDEX))
                            If set1.IsDifferent Then
                                For j = 0 To newItem.SubItems.Count - 1
                                    newItem.SubItems(j).BackColor = Color.LightCoral
                                Next
                            Else
                                For j = 0 To newItem.SubItems.Count - 1
                                    newItem.SubItems(j).BackColor = Color.AliceBlue
                                Next
                            End If
                        End If
                    Next
                Next
            Else
                For i = 0 To compareSummary.Count - 1
                    compareSummary.Item(i).Items.Clear()
                    For Each set1 As I2CConfigComapreSet In deviceCompareSets.Item(i)
                        If set1.RegisterName <> "ic_version" Then
                            If set1.IsDifferent Then
                                Dim newItem As ListViewItem = compareSummary.Item(i).Items.Add(set1.RegisterAddress)
                                newItem.SubItems.Add(set1.RegisterName)
                                newItem.SubItems.Add(set1.Item(CONFIG_1_INDEX))
                                newItem.SubItems.Add(set1.MeaningList(CONFIG_1_INDEX))
                                newItem.SubItems.Add(set1.Item(CONFIG_2_INDEX))
                                newItem.SubItems.Add(set1.MeaningList(CONFIG_2_INDEX))
                                For j = 0 To newItem.SubItems.Count - 1
                                    newItem.SubItems(j).BackColor = Color.AliceBlue
                                Next
                            End If
                        End If
                    Next
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Compares the two data strings only, not the meanings. Both sides are formatted the same way,
    ''' so equal register values give equal text, for example "0x03" and "0x03". Nothing happens
    ''' until both sides are in the sets.
    ''' </summary>
    Private Sub PerformComparison()
        If configAddedtoSets(CONFIG_1_INDEX) And configAddedtoSets(CONFIG_2_INDEX) Then
            For k = 0 To compareSummary.Count - 1
                For i = 0 To deviceCompareSets.Item(k).Count - 1
                    If deviceCompareSets.Item(k).Item(i).Item(0) <> deviceCompareSets.Item(k).Item(i).Item(1) Then
                        deviceCompareSets.Item(k).Item(i).IsDifferent = True
                    Else
                        deviceCompareSets.Item(k).Item(i).IsDifferent = False
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' This function loads the text from name textboxes
    ''' </summary>
    Private Sub loadConfigDisplayName(ByVal configIndex As Integer)

        ' Columns 2 and 3 belong to config 1. Any other index updates columns 4 and 5, which
        ' belong to config 2.
        If configIndex = CONFIG_1_INDEX Then
            For i = 0 To compareSummary.Count - 1
                compareSummary.Item(i).Columns(2).Text = "Data (" & txtDisplayName1.Text & ")"
                compareSummary.Item(i).Columns(3).Text = "Meaning (" & txtDisplayName1.Text & ")"
            Next
        Else
            For i = 0 To compareSummary.Count - 1
                compareSummary.Item(i).Columns(4).Text = "Data (" & txtDisplayName2.Text & ")"
                compareSummary.Item(i).Columns(5).Text = "Meaning (" & txtDisplayName2.Text & ")"
            Next
        End If

    End Sub

    ''' <summary>
    ''' Editing the display name renames the column headers on every tab immediately.
    ''' </summary>
    Private Sub txtDisplayName1_TextChanged(sender As Object, e As EventArgs) Handles txtDisplayName1.TextChanged
        loadConfigDisplayName(CONFIG_1_INDEX)
    End Sub

    Private Sub txtDisplayName2_TextChanged(sender As Object, e As EventArgs) Handles txtDisplayName2.TextChanged
        loadConfigDisplayName(CONFIG_2_INDEX)
    End Sub

    ''' <summary>
    ''' Selecting radShowDiff unchecks radShowAll within the same container, which raises this event
    ''' as well, so one handler covers both view modes.
    ''' </summary>
    Private Sub radShowAll_CheckedChanged(sender As Object, e As EventArgs) Handles radShowAll.CheckedChanged

        If formLoaded Then
            GenerateCompareListView()
        End If
    End Sub

    ''' <summary>
    ''' The form is hidden rather than closed, so the Read buttons are re-enabled on each show
    ''' according to whether any device is present, and Read 2 only once config 1 is in the sets.
    ''' </summary>
    Private Sub ListViewConfigComparator_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' With no devices present, neither Read button is enabled. Read 2 additionally waits for
        ' config 1 to be in the sets.
        If TotalDevices = 0 Then
            btnReadRegisters1.Enabled = False
            btnReadRegisters2.Enabled = False
        Else
            btnReadRegisters1.Enabled = True
            btnReadRegisters2.Enabled = configAddedtoSets(CONFIG_1_INDEX)
        End If
    End Sub

    ''' <summary>
    ''' Writes a CSV header line, then one line per set flagged as different, across all three tabs.
    ''' Both view modes export the same differing rows. Nothing is written beyond the header until
    ''' config 1 is loaded.
    ''' </summary>
    Private Sub btnExportExcel_Click(sender As Object, e As EventArgs) Handles btnExportExcel.Click


        Dim openFileDialog1 As New SaveFileDialog
        Dim lineString As String
        Dim excelWriter As StreamWriter
        ''Initialize OpenFileDialog
        With openFileDialog1
            .DefaultExt = "csv"
            .Filter = "Comma Separated Vaule (*.csv)|*.csv|All files (*.*)|*.*"
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "Save File"

            ' recentlyLoadedExcel gives the folder and the file name.
            If recentlyLoadedExcel <> "" Then
                .InitialDirectory = Path.GetDirectoryName(recentlyLoadedExcel)
                .FileName = Path.GetFileName(recentlyLoadedExcel)
            End If
        End With
        If openFileDialog1.ShowDialog() = DialogResult.OK Then
            ' The chosen file is overwritten; OverwritePrompt has already asked the user to
            ' confirm.
            excelWriter = New StreamWriter(openFileDialog1.FileName)
            excelWriter.WriteLine("Address,Register,Config 1 Data,Config 1 Value,Config 2 Data,Config 2 Value")

            If configLoaded(CONFIG_1_INDEX) Then
                If radShowAll.Checked Then
                    For i = 0 To compareSummary.Count - 1
                        For Each set1 As I2CConfigComapreSet In deviceCompareSets.Item(i)
                            If set1.IsDifferent Then
                                lineString = set1.RegisterAddress & "," & set1.RegisterName & "," &
                                                         set1.Item(CONFIG_1_INDEX) & "," & set1.MeaningList(CONFIG_1_INDEX) & "," &
                                                         set1.Item(CONFIG_2_INDEX) & "," & set1.MeaningList(CONFIG_2_INDEX)
                                excelWriter.WriteLine(lineString)
                            End If
                        Next
                    Next
                Else
                    For i = 0 To compareSummary.Count - 1
                        For Each set1 As I2CConfigComapreSet In deviceCompareSets.Item(i)
                            If set1.IsDifferent Then
                                lineString = set1.RegisterAddress & "," & set1.RegisterName & "," &
                                                         set1.Item(CONFIG_1_INDEX) & "," & set1.MeaningList(CONFIG_1_INDEX) & "," &
                                                         set1.Item(CONFIG_2_INDEX) & "," & set1.MeaningList(CONFIG_2_INDEX)
                                excelWriter.WriteLine(lineString)
                            End If
                        Next
                    Next
                End If
            End If

            ' Closing the writer flushes the buffered lines to the file.
            excelWriter.Close()

        End If

        openFileDialog1.Dispose()
        openFileDialog1 = Nothing
    End Sub

End Class
