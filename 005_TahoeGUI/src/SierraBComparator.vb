''' <summary>
''' Compares two register configurations of one device side by side. Each configuration comes from a
''' single-device .xsf or .pcf file, or from the selected device's page buffer, and is first loaded
''' into a page-by-index buffer. AddCompareSetsConfig1 and AddCompareSetsConfig2 then decode every
''' register map row against that buffer into compare sets, grouped into three lists, one per tab.
''' PerformComparison flags the sets whose config 1 and config 2 data text differ, and
''' GenerateCompareListView redraws the three list views from those sets; the CSV export reads the
''' same sets. Config 1 must be added first, because it creates the sets and enables the config 2
''' controls, while config 2 only fills slot 1 of those sets. The form hides instead of closing, so
''' all of this state lasts across showings.
''' </summary>
Public Class SierraBComparator

    ''' <summary>
    ''' One list view per tab, in tabName order. Index i here matches tab page i and
    ''' deviceCompareSets(i).
    ''' </summary>
    Private WithEvents compareSummary As New List(Of FlickerFreeListView)
    Private WithEvents comparisonTab As New TabControl
    Private config1Name As String
    Private config2Name As String
    ''' <summary>
    ''' Page-by-index buffers of 12 pages with 256 entries each, one text cell per slot. File loads
    ''' fill pages 0, 1, 2 and 6, and cells that are never written stay Nothing. LoadConfig replaces
    ''' the whole array before each file load, and LoadDeviceFile may set it to Nothing to signal
    ''' failure.
    ''' </summary>
    Private config1Buffer(11, 255) As String
    Private config2Buffer(11, 255) As String
    ''' <summary>
    ''' configLoaded(n) is set when buffer n holds usable data. configAddedtoSets(n) is set once
    ''' that data has been decoded into deviceCompareSets. The second flag decides whether the
    ''' AddCompareSets methods build the sets or only update them, and PerformComparison needs both
    ''' of its entries.
    ''' </summary>
    Private configLoaded(1) As Boolean
    Private configAddedtoSets(1) As Boolean
    ''' <summary>
    ''' These indexes pick the buffer and also the slot in each set's DataList and MeaningList, so
    ''' config 1 is slot 0 and config 2 is slot 1 throughout.
    ''' </summary>
    Private CONFIG_1_INDEX As Integer = 0
    Private CONFIG_2_INDEX As Integer = 1
    ''' <summary>
    ''' Width of each of the six columns as a fraction of its list view's width. It is measured once
    ''' at load and reapplied by AdjustTabSize.
    ''' </summary>
    Private columnWidthCoefficient(5) As Single

    Private formLoaded As Boolean = False

    ''' <summary>
    ''' Filled once config 1 is added: three lists of compare sets for register map pages 32, 33 and
    ''' 34 (20h, 21h, 22h), in tab order. Each set keeps its position for the life of the form, and
    ''' the update passes depend on that.
    ''' </summary>
    Private deviceCompareSets As New List(Of List(Of I2CConfigComapreSet))
    ' variables used to process the CSV comparator
    Dim regMap(,) As String = SierraBRegisterModule.SierraBRegisterArray
    ''' <summary>
    ''' Column positions within one regMap row. Each row describes one register field.
    ''' </summary>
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
    ''' Tab captions. The number of entries decides how many tabs and list views
    ''' GenerateComparisonTab creates.
    ''' </summary>
    Dim tabName() As String = {"Loop 0 Configuration", "Loop 1 Configuration", "Global Configuration"}
    Dim recentlyLoadedExcel As String

    Private Sub ListViewConfigComparison_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        ' List view configruation table function callings
        '

        GenerateComparisonTab()
        lblDeviceInfo.Text = "Device: " + Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).DeviceText

        ' The ratios are recorded after GenerateComparisonTab has built each list at 1000 px with
        ' its fixed column widths, so the Address column at 140 px gives 0.14. The three lists
        ' share one layout, so a single coefficient array serves all of them.
        For outloop As Integer = 0 To compareSummary.Count - 1
            For i As Integer = 0 To compareSummary(outloop).Columns.Count - 1
                columnWidthCoefficient(i) = CSng(compareSummary(outloop).Columns(i).Width / compareSummary(outloop).Size.Width)
            Next
        Next


        ' Set only after the ratios exist. Otherwise AdjustTabSize, triggered by a tab resize or
        ' selection, would multiply by coefficients that are still zero and collapse the columns.
        formLoaded = True
        txtConfigPath1.ReadOnly = True
        txtConfigPath2.ReadOnly = True
        ' Only the MOUNTAIN and FAE user levels see the all/differences radio buttons here.
        If Board.UserLevel = "MOUNTAIN" Or Board.UserLevel = "FAE" Then
            ' set the option of showing all registers
            radShowAll.Visible = True
            radShowDiff.Visible = True
        Else
            radShowAll.Visible = False
            radShowDiff.Visible = False
        End If

    End Sub


    ''' <summary>
    ''' Cancels any close that does not come from Windows shutdown, an Application.Exit call or the
    ''' owner form closing, so X and Alt+F4 do not destroy the form. The form is then hidden, so its
    ''' loaded buffers and compare sets remain for the next time it is shown.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Check whether the user closes the form or not
        If ((e.CloseReason <> CloseReason.WindowsShutDown) AndAlso (e.CloseReason <> CloseReason.ApplicationExitCall) AndAlso (e.CloseReason <> CloseReason.FormOwnerClosing)) Then
            ' User clicks the 'X' button, Alt+F4, etc.
            e.Cancel = True
        End If

        MyBase.OnFormClosing(e)

        ' Hide the form if user clicks 'X' button.
        MyBase.Hide()

    End Sub


    ''' <summary>
    ''' Builds the tab control and the list views at runtime, one per tabName entry. It is called
    ''' only from Load, and each call adds another full set of tabs and lists.
    ''' </summary>
    Private Sub GenerateComparisonTab()
        '
        ' Location & Size
        '
        comparisonTab.Location = New Point(14, 116)
        comparisonTab.Size = New Drawing.Size(1008, 478)


        ' set the anchor
        comparisonTab.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right

        Me.Controls.Add(comparisonTab)

        '
        ' add tab pages
        '
        For i As Integer = 0 To tabName.Count - 1
            comparisonTab.TabPages.Add(tabName(i))
        Next

        ' The tab pages are created in the earlier loop so that TabPages(i) already exists when
        ' list i is placed into it.
        For i As Integer = 0 To tabName.Count - 1
            Dim newListView As New FlickerFreeListView
            newListView.Size = New Size(1000, 450)
            newListView.Columns.Add("Address", 140, HorizontalAlignment.Center)
            newListView.Columns.Add("GUI Control Name", 160, HorizontalAlignment.Center)
            ' The config name headers are provisional here. loadConfigDisplayName rewrites columns
            ' 2 to 5 whenever a display name is set.
            newListView.Columns.Add("Data (" + config1Name + ")", 150, HorizontalAlignment.Center)
            newListView.Columns.Add("Meaning (" + config1Name + ")", 200, HorizontalAlignment.Center)
            newListView.Columns.Add("Data (" + config2Name + ")", 150, HorizontalAlignment.Center)
            newListView.Columns.Add("Meaning (" + config2Name + ")", 200, HorizontalAlignment.Center)
            newListView.Location = New Point(0, 0)
            newListView.Name = "lvwSummary" & i
            newListView.View = View.Details
            newListView.FullRowSelect = True
            newListView.GridLines = True
            newListView.HeaderStyle = ColumnHeaderStyle.Nonclickable

            ' set the background color
            newListView.BackColor = Drawing.Color.AliceBlue

            compareSummary.Add(newListView)

            ' set the anchor
            compareSummary(i).Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right

            ' List i goes into tab page i. This pairing is what ties compareSummary(i) to
            ' deviceCompareSets(i) in every other method.
            comparisonTab.TabPages(i).Controls.Add(compareSummary(i))
        Next

    End Sub



    ''' <summary>
    ''' Tab selection changes and size changes both funnel into AdjustTabSize.
    ''' </summary>
    Private Sub comparisonTab_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comparisonTab.SelectedIndexChanged

        AdjustTabSize()

    End Sub

    Private Sub comparisonTab_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comparisonTab.SizeChanged

        AdjustTabSize()

    End Sub


    ''' <summary>
    ''' Rescales every column from its stored ratio; for example, a ratio of 0.2 on a list 1200 px
    ''' wide gives 240 px. The lists are anchored to their tab pages, so their widths already follow
    ''' the tab control.
    ''' </summary>
    Private Sub AdjustTabSize()

        If formLoaded Then
            For outloop As Integer = 0 To compareSummary.Count - 1
                For i As Integer = 0 To compareSummary(outloop).Columns.Count - 1
                    compareSummary(outloop).Columns(i).Width = CInt(columnWidthCoefficient(i) * compareSummary(outloop).Size.Width)
                Next

            Next
        End If

    End Sub

    ''' <summary>
    ''' Config 1 flow: load the file, build or refresh the sets, compare, and redraw. The comparison
    ''' does nothing until config 2 has also been added. A cancelled dialog leaves configLoaded
    ''' unchanged; a failed load clears it, and the redraw then leaves the lists as they were.
    ''' </summary>
    Private Sub btnLoadConfig1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadConfig1.Click

        LoadConfig(CONFIG_1_INDEX)

        If configLoaded(CONFIG_1_INDEX) Then
            AddCompareSetsConfig1()
        End If

        If configLoaded(CONFIG_1_INDEX) Then
            PerformComparison()
        End If

        GenerateCompareListView()

    End Sub

    ''' <summary>
    ''' AddCompareSetsConfig2 is called unconditionally because it checks configLoaded itself. These
    ''' buttons are enabled only after config 1 has built deviceCompareSets, which config 2 indexes
    ''' into.
    ''' </summary>
    Private Sub btnLoadConfig2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadConfig2.Click

        LoadConfig(CONFIG_2_INDEX)
        AddCompareSetsConfig2()

        PerformComparison()
        GenerateCompareListView()

    End Sub

    ''' <summary>
    ''' Fills configbuffer (page, index) from a single-device xsf file in two passes: first the CRC
    ''' is checked, then the config data lines are parsed. LoadConfig passes a new, empty buffer.
    ''' </summary>
    Private Sub LoadDeviceFile(ByRef systemFile As String, ByRef configbuffer(,) As String)

        Dim currentLine As String

        ' Holds the lines from after the CRC line through [End] for checksumming. A file with more
        ' than 3001 such lines raises an out-of-range exception, which the Catch below turns into
        ' a failed load.
        Dim tempArray(3000) As String
        Dim deviceAddress As Byte
        Dim addressFormat As String

        Dim filename As String
        filename = IO.Path.GetFileNameWithoutExtension(systemFile)

        Dim CRC_tocheck As String
        Dim CRC_index As Integer
        Dim CRC_read As String

        Dim page As Integer
        Dim pageIndex As Integer
        Dim data As String
        Dim dataString As String
        Dim fileptr As New System.IO.StreamReader(systemFile)

        Try

            'Verify CRC before loading to buffer
            currentLine = fileptr.ReadLine()
            ' First pass: scan to the CRC32 line. Reaching the end of the stream first rejects the
            ' file; the Finally block still runs on this Exit Sub.
            While Not currentLine.Contains("CRC32 :")
                If fileptr.EndOfStream Then
                    MsgBox("This is not a xsf file.")
                    fileptr.Close()
                    configbuffer = Nothing
                    Exit Sub
                Else
                    currentLine = fileptr.ReadLine()
                End If
            End While

            ' The stored checksum text starts at the eleventh character of that line.
            CRC_read = currentLine.Substring(10)
            CRC_index = 0

            ' Every line after the CRC line, up to and including [End], goes into the checksum.
            ' The CRC line itself is left out.
            currentLine = fileptr.ReadLine()
            While currentLine <> "[End]"
                tempArray(CRC_index) = currentLine
                CRC_index += 1
                currentLine = fileptr.ReadLine()
            End While
            'End of loop means [End] has been found
            tempArray(CRC_index) = currentLine
            CRC_index += 1

            'Once array of lines is saved into an array, calculate CRC
            CRC_tocheck = Hex(UtilityModule.CalculateCRC32(tempArray, CRC_index)).PadLeft(8, "0"c)

            ' The computed value is formatted as eight upper-case hex digits, so 1A2Bh becomes
            ' 00001A2B, and compared as text with the stored value. A mismatch fails the load
            ' unless the stored text is eight zeros.
            If CRC_read <> CRC_tocheck And CRC_read <> "00000000" Then
                MsgBox("Error: CRC32 verificatin failed.", MsgBoxStyle.Critical)
                configbuffer = Nothing
                Exit Sub
            End If

            ' Second pass, from the top. DiscardBufferedData is required because StreamReader has
            ' already read ahead into its buffer; moving only the base stream position would let
            ' those stale characters be returned next.
            fileptr.DiscardBufferedData()
            fileptr.BaseStream.Position = 0

            currentLine = fileptr.ReadLine()
            While Not currentLine.Contains("i2c Address Format")
                currentLine = fileptr.ReadLine()
            End While

            ' The value after ": " decides the format. Anything other than exactly 8-Bit is
            ' treated as 7-Bit.
            If currentLine.Substring(currentLine.IndexOf(":") + 2) = "8-Bit" Then
                addressFormat = "8-Bit"
            Else
                addressFormat = "7-Bit"
            End If

            currentLine = fileptr.ReadLine()
            ' Each iteration handles one device block: skip to its //Device header, read header
            ' lines at fixed offsets, then parse config data lines until End Config Data. The
            ' outer loop ends only when the line read after a block is exactly [End].
            While currentLine <> "[End]"
                While Not currentLine.Contains("//Device")
                    currentLine = fileptr.ReadLine()
                End While

                dataString = currentLine.Substring(currentLine.IndexOf(":") + 2)

                currentLine = fileptr.ReadLine()
                currentLine = fileptr.ReadLine()
                currentLine = fileptr.ReadLine()
                ' The third line after the header carries the address. The text starting two
                ' characters past its last space is parsed as hex, so a trailing " 0xA0" yields
                ' A0h. An 8-bit address is halved to 7-bit form, A0h to 50h.
                deviceAddress = CByte("&H" & currentLine.Substring(currentLine.LastIndexOf(" ") + 3))
                If addressFormat = "8-Bit" Then
                    deviceAddress = CByte(deviceAddress / 2)
                End If
                currentLine = fileptr.ReadLine()
                currentLine = fileptr.ReadLine()
                currentLine = fileptr.ReadLine()
                While Not currentLine.Contains("End User Properties")
                    currentLine = fileptr.ReadLine()
                End While

                ' Two reads step from the End User Properties line to the first config data line.
                currentLine = fileptr.ReadLine()
                currentLine = fileptr.ReadLine()
                While Not currentLine.Contains("End Config Data")
                    ' go to line pointing to the page
                    If currentLine.Substring(0, 2) = "20" Then
                        page = 0
                    ElseIf currentLine.Substring(0, 2) = "21" Then
                        page = 1
                    ElseIf currentLine.Substring(0, 2) = "22" Then
                        page = 2
                    Else
                        page = 6
                    End If

                    ' For example, "2110 0A0B ..." fills page 1 at indexes 16 through 31. A
                    ' starting index above F0h would pass index 255; the Catch below turns that
                    ' into a failed load.
                    pageIndex = CInt("&H" & currentLine.Substring(2, 2))
                    ' Drops the page/index prefix and its space so that the first data field
                    ' starts at position 0.
                    currentLine = currentLine.Substring(currentLine.IndexOf(" ") + 1)
                    For i As Integer = 0 To 15
                        data = currentLine.Substring(0, 4)
                        ' "----" marks an unprogrammed cell. It is skipped, so that cell stays
                        ' empty in the new buffer.
                        If data <> "----" Then
                            configbuffer(page, pageIndex) = data
                        Else
                            'pass by the page if it has not been programmed to avoid exception errors.
                        End If

                        ' Drops the field just read and its following space, so the next field
                        ' starts at position 0.
                        currentLine = currentLine.Substring(currentLine.IndexOf(" ") + 1)
                        pageIndex += 1
                    Next
                    currentLine = fileptr.ReadLine()
                End While
                currentLine = fileptr.ReadLine()
            End While

        Catch e As Exception
            ' Any parse failure ends here. The buffer is set to Nothing so the caller sees that the
            ' load did not complete.
            MsgBox(e.ToString)
            configbuffer = Nothing
        Finally
            fileptr.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Lets the user pick a file for one config slot and loads it into a freshly allocated buffer.
    ''' The previous path and display name are captured first so that a failed load can restore
    ''' them. Success is judged afterwards only by whether the buffer is still non-Nothing, so a
    ''' parser that fails has to set it to Nothing rather than leave a partial array.
    ''' </summary>
    Private Sub LoadConfig(ByVal configIndex As Integer)

        Dim dialog As New OpenFileDialog
        Dim fileptr As IO.StreamReader
        Dim currentLine As String

        Dim prevConfigPath As String = ""
        Dim prevDisplayName As String = ""

        dialog.DefaultExt = "xsf"
        dialog.Filter = "XDP System File (*.xsf)|*.xsf|Taldelix Config File (*.pcf)|*.pcf|All files (*.*)|*.*"
        dialog.FilterIndex = 1
        dialog.Title = "Open File"
        dialog.CheckFileExists = True 'only existing files can be picked

        Select Case configIndex
            Case CONFIG_1_INDEX
                prevConfigPath = txtConfigPath1.Text
                prevDisplayName = txtDisplayName1.Text
            Case CONFIG_2_INDEX
                prevConfigPath = txtConfigPath2.Text
                prevDisplayName = txtDisplayName2.Text
        End Select

        If dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            fileptr = New IO.StreamReader(dialog.FileName)

            Try
            Select Case System.IO.Path.GetExtension(dialog.FileName)
                Case ".xsf"

                    currentLine = fileptr.ReadLine
                    ' Pre-check on a separate reader: the file needs a Number of Devices line.
                    ' LoadDeviceFile later opens the file again on its own reader.
                    While currentLine IsNot Nothing AndAlso Not currentLine.Contains("Number of Devices")
                        currentLine = fileptr.ReadLine
                    End While
                    If currentLine Is Nothing Then
                        MsgBox("This is not a xsf file.")
                        fileptr.Close()
                        Return
                    End If

                    ' Only single-device files are accepted; the value after ": " must be exactly
                    ' 1.
                    If currentLine.Substring(currentLine.IndexOf(":") + 2) <> "1" Then
                        MsgBox("There are more than one device in this file.")
                        fileptr.Close()
                        Return
                    Else



                        currentLine = fileptr.ReadLine
                        Select Case configIndex
                            Case CONFIG_1_INDEX
                                ' A new array is allocated so that nothing from an earlier load
                                ' survives. LoadDeviceFile receives it ByRef and may replace it
                                ' with Nothing.
                                config1Buffer = New String(11, 255) {}
                                LoadDeviceFile(dialog.FileName, config1Buffer)
                            Case CONFIG_2_INDEX
                                config2Buffer = New String(11, 255) {}
                                LoadDeviceFile(dialog.FileName, config2Buffer)
                        End Select
                        fileptr.Close()

                    End If

                Case ".pcf"
                    ' uploaded file is PCF
                    currentLine = fileptr.ReadLine
                    ' PCF data starts at the first line containing 4001, and the loop below
                    ' processes that line itself.
                    While Not currentLine.Contains("4001")
                        currentLine = fileptr.ReadLine
                    End While

                    Dim page As Integer
                    Dim index As Integer
                    Select Case configIndex
                        Case CONFIG_1_INDEX
                            config1Buffer = New String(11, 255) {}
                        Case CONFIG_2_INDEX
                            config2Buffer = New String(11, 255) {}
                    End Select
                    ' Reads until a line that is exactly //%CONFIG_END. Lines starting with // are
                    ' skipped.
                    While currentLine <> "//%CONFIG_END"
                        If currentLine.Substring(0, 2) <> "//" Then

                            ' find which page the current line is on
                            Select Case currentLine.Substring(0, 2)
                                ' Page codes 40, 42, 44 and 80 map to buffer pages 0, 1, 2 and 6,
                                ' the same pages the xsf parser fills.
                                Case "40"
                                    page = 0
                                Case "42"
                                    page = 1
                                Case "44"
                                    page = 2
                                Case "80"
                                    page = 6
                            End Select

                            ' For example, "4012 ..." targets page 0, index 12h. The 16 characters
                            ' starting at the sixth position are converted by Bin2Hex and stored
                            ' in that cell.
                            index = CInt("&H" + currentLine.Substring(2, 2))

                            ' load the content to the buffer.  If there are more than one byte per command, load all of them into the buffer.
                            Select Case configIndex
                                Case CONFIG_1_INDEX
                                    config1Buffer(page, index) = Bin2Hex(currentLine.Substring(5, 16))
                                Case CONFIG_2_INDEX
                                    config2Buffer(page, index) = Bin2Hex(currentLine.Substring(5, 16))
                            End Select

                        End If


                        currentLine = fileptr.ReadLine

                    End While

                    fileptr.Close()
            End Select
            Finally
                fileptr.Close()
            End Try

            ' check if the file is error free
            Select Case configIndex
                ' A non-Nothing buffer counts as success, so the path and a default display name
                ' are shown. Setting the display name fires its TextChanged handler, which
                ' relabels this config's columns.
                Case CONFIG_1_INDEX
                    ' check if the file has been loaded to the buffer successfully
                    If Not config1Buffer Is Nothing Then
                        txtConfigPath1.Text = dialog.FileName
                        txtDisplayName1.Text = "Config File 1"
                        configLoaded(configIndex) = True

                    Else
                        ' On failure the earlier texts come back, but the buffer is now Nothing
                        ' and configLoaded is cleared. The previous config is therefore no longer
                        ' treated as loaded.
                        txtConfigPath1.Text = prevConfigPath
                        txtDisplayName1.Text = prevDisplayName
                        configLoaded(configIndex) = False

                    End If

                Case CONFIG_2_INDEX
                    ' check if the file has been loaded into the buffer.
                    If Not config2Buffer Is Nothing Then
                        txtConfigPath2.Text = dialog.FileName
                        txtDisplayName2.Text = "Config File 2"
                        configLoaded(configIndex) = True
                    Else
                        txtConfigPath2.Text = prevConfigPath
                        txtDisplayName2.Text = prevDisplayName
                        configLoaded(configIndex) = False
                    End If

            End Select

        End If

        dialog.Dispose()
        dialog = Nothing

    End Sub


    ''' <summary>
    ''' Uses the selected device's page buffer as config 1 instead of a file. The displayed address
    ''' is doubled when Use8BitAddress is set, so i2cAddress 50h shows as 0xA0. PadLeft keeps
    ''' single-digit addresses two characters wide.
    ''' </summary>
    Private Sub btnReadRegister1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadRegisters1.Click
        Dim addr As String


        If Use8BitAddress Then
            addr = Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
        Else
            addr = Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
        End If

        config1Buffer = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer
        ' Marked as loaded directly, because no file parse is involved here.
        configLoaded(CONFIG_1_INDEX) = True
        AddCompareSetsConfig1()
        PerformComparison()
        GenerateCompareListView()

        txtConfigPath1.Text = " 0x" & addr & " (" & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber & ") - " & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).DeviceText
        txtDisplayName1.Text = "0x" & addr & " - " & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber


    End Sub

    ''' <summary>
    ''' Same steps as the config 1 read, for slot 2. The button is enabled only once config 1 is in
    ''' the sets.
    ''' </summary>
    Private Sub btnReadRegister2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadRegisters2.Click
        Dim addr As String

        If Use8BitAddress Then
            addr = Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
        Else
            addr = Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
        End If

        config2Buffer = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer
        configLoaded(CONFIG_2_INDEX) = True
        AddCompareSetsConfig2()
        PerformComparison()
        GenerateCompareListView()

        txtConfigPath2.Text = " 0x" & addr & " (" & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber & ") - " & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).DeviceText
        txtDisplayName2.Text = "0x" & addr & " - " & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber

    End Sub

    ''' <summary>
    ''' Decodes config 1 into compare sets. The first call creates one I2CConfigComapreSet per
    ''' regMap row and puts config 1's data and meaning at slot 0. Later calls walk regMap in the
    ''' same order and overwrite slot 0 in place, which keeps any config 2 values already in slot 1.
    ''' </summary>
    Private Sub AddCompareSetsConfig1()

        If configLoaded(CONFIG_1_INDEX) Then

            If Not configAddedtoSets(CONFIG_1_INDEX) Then

                Dim outsideIndex As Integer
                ' Empties any earlier lists. deviceCompareSets is empty the first time, so this
                ' loop does not run then.
                For outsideIndex = 0 To deviceCompareSets.Count - 1
                    deviceCompareSets(outsideIndex).Clear()
                Next

                Dim cfg1List As New List(Of I2CConfigComapreSet)
                Dim cfg2List As New List(Of I2CConfigComapreSet)
                Dim cfg3List As New List(Of I2CConfigComapreSet)

                Dim i As Integer
                ' Row count is the total element count divided by 16 columns per row; 3200
                ' elements give rows 0 to 199. The update passes below use the same bound.
                For i = 0 To regMap.Length / 16 - 1
                    Dim newSet As New I2CConfigComapreSet
                    Dim RegClass As New RegisterClass("", 32, 0, 0, 0, 0, "RW_2", 0, "", False, 0, 0, 0, 0, "", "")

                    If regMap(i, REGISTER_NAME_INDEX) = "lp0_dvid_k_up" Then
                        Dim test As Single = CSng(regMap(i, OFFSET_INDEX))
                    End If

                    ' Each RegClass is filled from the text columns of one regMap row, overriding
                    ' the values passed to its constructor for every field set here.
                    RegClass.Page = CInt(regMap(i, PAGE_INDEX))
                    RegClass.PageIndex = CInt(regMap(i, PAGEINDEX_INDEX))
                    RegClass.Address = CInt(regMap(i, ADDRESS_INDEX))
                    RegClass.Register = regMap(i, REGISTER_NAME_INDEX)
                    RegClass.Start = CInt(regMap(i, START_INDEX))
                    RegClass.Length = CInt(regMap(i, LENGTH_INDEX))
                    RegClass.Signed = CBool(regMap(i, SIGNED_INDEX))
                    RegClass.Delta = CSng(regMap(i, DELTA_INDEX))
                    RegClass.Offset = CSng(regMap(i, OFFSET_INDEX))
                    RegClass.Max = CSng(regMap(i, MAX_INDEX))
                    RegClass.Min = CSng(regMap(i, MIN_INDEX))
                    RegClass.Unit = regMap(i, UNIT_INDEX)

                    ' The label is the page and address in hex plus the bit range. For example,
                    ' page 32, address 5, start 4 and length 3 give "0x2005 [6:4]".
                    newSet.RegisterAddress = "0x" + Hex(RegClass.Page) + Hex(RegClass.Address).PadLeft(2, "0"c) + " [" + (RegClass.Start + RegClass.Length - 1).ToString + ":" + RegClass.Start.ToString + "]"
                    ' The data text is GetRegisterValue's result in hex, padded to at least two
                    ' digits: 5 becomes 0x05 and 1A3h becomes 0x1A3. PerformComparison compares
                    ' these strings, so this format decides what counts as different.
                    newSet.DataList.Add("0x" + Hex(GetRegisterValue(config1Buffer, RegClass)).PadLeft(2, "0"c))


                    Dim meaning As String = ""
                    meaning = RegisterDecoder(RegClass, GetRegisterValue(config1Buffer, RegClass))
                    newSet.MeaningList.Add(meaning)

                    newSet.RegisterName = RegClass.Register

                    ' Rows are sorted into lists by register page. The first row on any other page
                    ' ends the loop, so later rows never get a set.
                    If RegClass.Page = 32 Then
                        ' page 20h
                        cfg1List.Add(newSet)

                    ElseIf RegClass.Page = 33 Then
                        ' page 21h
                        cfg2List.Add(newSet)

                    ElseIf RegClass.Page = 34 Then
                        ' page 22h
                        cfg3List.Add(newSet)
                    Else
                        Exit For
                    End If


                Next

                ' Now the page buffer has a finished loaded register map.
                deviceCompareSets.Add(cfg1List)
                ' The lists are added in page order, so lists 0, 1 and 2 line up with tabs 0, 1
                ' and 2.
                deviceCompareSets.Add(cfg2List)
                deviceCompareSets.Add(cfg3List)

                ' Config 2 can be loaded or read only once these sets exist, because
                ' AddCompareSetsConfig2 only fills slot 1 of them.
                btnLoadConfig2.Enabled = True
                btnReadRegisters2.Enabled = True
                txtConfigPath2.Enabled = True
                txtDisplayName2.Enabled = True
                configAddedtoSets(CONFIG_1_INDEX) = True

            Else
                'Update the buffer with the configfile loaded:
                Dim cfg1Index As Integer = 0
                ' Separate per-page counters give each row the same position it received when the
                ' sets were created, as long as regMap is unchanged.
                Dim cfg2Index As Integer = 0
                Dim cfg3Index As Integer = 0

                Dim i As Integer
                For i = 0 To regMap.Length / 16 - 1
                    Dim RegClass As New RegisterClass("", 32, 0, 0, 0, 0, "RW_2", 0, "", False, 0, 0, 0, 0, "", "")
                    RegClass.Page = CInt(regMap(i, PAGE_INDEX))
                    RegClass.PageIndex = CInt(regMap(i, PAGEINDEX_INDEX))
                    RegClass.Address = CInt(regMap(i, ADDRESS_INDEX))
                    RegClass.Register = regMap(i, REGISTER_NAME_INDEX)
                    RegClass.Start = CInt(regMap(i, START_INDEX))
                    RegClass.Length = CInt(regMap(i, LENGTH_INDEX))
                    RegClass.Signed = CBool(regMap(i, SIGNED_INDEX))
                    RegClass.Delta = CSng(regMap(i, DELTA_INDEX))
                    RegClass.Offset = CSng(regMap(i, OFFSET_INDEX))
                    RegClass.Max = CSng(regMap(i, MAX_INDEX))
                    RegClass.Min = CSng(regMap(i, MIN_INDEX))
                    RegClass.Unit = regMap(i, UNIT_INDEX)

                    If RegClass.Page = 32 Then
                        ' page 20h
                        deviceCompareSets(0)(cfg1Index)(0) = "0x" + Hex(GetRegisterValue(config1Buffer, RegClass)).PadLeft(2, "0"c)
                        ' Slot 0 of the set's default indexer is the config 1 value that
                        ' PerformComparison reads. The meaning is refreshed alongside it.
                        deviceCompareSets(0)(cfg1Index).MeaningList(0) = RegisterDecoder(RegClass, GetRegisterValue(config1Buffer, RegClass))
                        cfg1Index += 1
                    ElseIf RegClass.Page = 33 Then
                        ' page 21h
                        deviceCompareSets(1)(cfg2Index)(0) = "0x" + Hex(GetRegisterValue(config1Buffer, RegClass)).PadLeft(2, "0"c)
                        deviceCompareSets(1)(cfg2Index).MeaningList(0) = RegisterDecoder(RegClass, GetRegisterValue(config1Buffer, RegClass))
                        cfg2Index += 1

                    ElseIf RegClass.Page = 34 Then
                        ' page 22h
                        deviceCompareSets(2)(cfg3Index)(0) = "0x" + Hex(GetRegisterValue(config1Buffer, RegClass)).PadLeft(2, "0"c)
                        deviceCompareSets(2)(cfg3Index).MeaningList(0) = RegisterDecoder(RegClass, GetRegisterValue(config1Buffer, RegClass))
                        cfg3Index += 1
                    Else
                        Exit For
                    End If


                Next

            End If

            ' Relabels columns 2 and 3 with the current config 1 display name.
            loadConfigDisplayName(CONFIG_1_INDEX)

        End If

    End Sub

    ''' <summary>
    ''' Decodes config 2 into the sets built for config 1. The first call appends data and meaning
    ''' to every set, which makes them slot 1; later calls overwrite slot 1. It indexes lists 0 to 2
    ''' directly, so AddCompareSetsConfig1 has to have created them first.
    ''' </summary>
    Private Sub AddCompareSetsConfig2()

        If configLoaded(CONFIG_2_INDEX) Then

            If Not configAddedtoSets(CONFIG_2_INDEX) Then

                ' The counters advance per page in regMap order, matching each row to the set
                ' created for it in AddCompareSetsConfig1.
                Dim cfg1Index As Integer = 0
                Dim cfg2Index As Integer = 0
                Dim cfg3Index As Integer = 0

                Dim i As Integer
                For i = 0 To regMap.Length / 16 - 1
                    Dim RegClass As New RegisterClass("", 32, 0, 0, 0, 0, "RW_2", 0, "", False, 0, 0, 0, 0, "", "")
                    RegClass.Page = CInt(regMap(i, PAGE_INDEX))
                    RegClass.PageIndex = CInt(regMap(i, PAGEINDEX_INDEX))
                    RegClass.Address = CInt(regMap(i, ADDRESS_INDEX))
                    RegClass.Register = regMap(i, REGISTER_NAME_INDEX)
                    RegClass.Start = CInt(regMap(i, START_INDEX))
                    RegClass.Length = CInt(regMap(i, LENGTH_INDEX))
                    RegClass.Signed = CBool(regMap(i, SIGNED_INDEX))
                    RegClass.Delta = CSng(regMap(i, DELTA_INDEX))
                    RegClass.Offset = CSng(regMap(i, OFFSET_INDEX))
                    RegClass.Max = CSng(regMap(i, MAX_INDEX))
                    RegClass.Min = CSng(regMap(i, MIN_INDEX))
                    RegClass.Unit = regMap(i, UNIT_INDEX)
                    If RegClass.Page = 32 Then
                        ' page 20h
                        deviceCompareSets(0)(cfg1Index).DataList.Add("0x" + Hex(GetRegisterValue(config2Buffer, RegClass)).PadLeft(2, "0"c))
                        deviceCompareSets(0)(cfg1Index).MeaningList.Add(RegisterDecoder(RegClass, GetRegisterValue(config2Buffer, RegClass)))
                        cfg1Index += 1
                    ElseIf RegClass.Page = 33 Then
                        ' page 21h
                        deviceCompareSets(1)(cfg2Index).DataList.Add("0x" + Hex(GetRegisterValue(config2Buffer, RegClass)).PadLeft(2, "0"c))
                        deviceCompareSets(1)(cfg2Index).MeaningList.Add(RegisterDecoder(RegClass, GetRegisterValue(config2Buffer, RegClass)))
                        cfg2Index += 1

                    ElseIf RegClass.Page = 34 Then
                        ' page 22h
                        deviceCompareSets(2)(cfg3Index).DataList.Add("0x" + Hex(GetRegisterValue(config2Buffer, RegClass)).PadLeft(2, "0"c))
                        deviceCompareSets(2)(cfg3Index).MeaningList.Add(RegisterDecoder(RegClass, GetRegisterValue(config2Buffer, RegClass)))
                        cfg3Index += 1
                    Else
                        Exit For
                    End If

                Next

                ' Now the page buffer has a finished loaded register map.

                configAddedtoSets(CONFIG_2_INDEX) = True

            Else
                'Update the buffer with the configfile loaded:
                Dim cfg1Index As Integer = 0
                Dim cfg2Index As Integer = 0
                Dim cfg3Index As Integer = 0

                Dim i As Integer
                For i = 0 To regMap.Length / 16 - 1
                    Dim RegClass As New RegisterClass("", 32, 0, 0, 0, 0, "RW_2", 0, "", False, 0, 0, 0, 0, "", "")
                    If regMap(i, REGISTER_NAME_INDEX) = "lp0_dvid_k_up" Then
                        Dim test As Single = CSng(regMap(i, OFFSET_INDEX))
                    End If

                    RegClass.Page = CInt(regMap(i, PAGE_INDEX))
                    RegClass.PageIndex = CInt(regMap(i, PAGEINDEX_INDEX))
                    RegClass.Address = CInt(regMap(i, ADDRESS_INDEX))
                    RegClass.Register = regMap(i, REGISTER_NAME_INDEX)
                    RegClass.Start = CInt(regMap(i, START_INDEX))
                    RegClass.Length = CInt(regMap(i, LENGTH_INDEX))
                    RegClass.Signed = CBool(regMap(i, SIGNED_INDEX))
                    RegClass.Delta = CSng(regMap(i, DELTA_INDEX))
                    RegClass.Offset = CSng(regMap(i, OFFSET_INDEX))
                    RegClass.Max = CSng(regMap(i, MAX_INDEX))
                    RegClass.Min = CSng(regMap(i, MIN_INDEX))
                    RegClass.Unit = regMap(i, UNIT_INDEX)
                    If RegClass.Page = 32 Then
                        ' page 20h
                        deviceCompareSets(0)(cfg1Index)(1) = "0x" + Hex(GetRegisterValue(config2Buffer, RegClass)).PadLeft(2, "0"c)
                        deviceCompareSets(0)(cfg1Index).MeaningList(1) = RegisterDecoder(RegClass, GetRegisterValue(config2Buffer, RegClass))
                        cfg1Index += 1
                    ElseIf RegClass.Page = 33 Then
                        ' page 21h
                        deviceCompareSets(1)(cfg2Index)(1) = "0x" + Hex(GetRegisterValue(config2Buffer, RegClass)).PadLeft(2, "0"c)
                        deviceCompareSets(1)(cfg2Index).MeaningList(1) = RegisterDecoder(RegClass, GetRegisterValue(config2Buffer, RegClass))
                        cfg2Index += 1

                    ElseIf RegClass.Page = 34 Then
                        ' page 22h
                        deviceCompareSets(2)(cfg3Index)(1) = "0x" + Hex(GetRegisterValue(config2Buffer, RegClass)).PadLeft(2, "0"c)
                        deviceCompareSets(2)(cfg3Index).MeaningList(1) = RegisterDecoder(RegClass, GetRegisterValue(config2Buffer, RegClass))
                        cfg3Index += 1
                    Else
                        Exit For
                    End If

                Next

            End If

            loadConfigDisplayName(CONFIG_2_INDEX)

        End If

        ' The differences option becomes visible after every call, whatever the user-level setting
        ' made in Load.
        radShowDiff.Visible = True

    End Sub

    ''' <summary>
    ''' Rebuilds all three list views from deviceCompareSets and does nothing until config 1 is
    ''' loaded. In show-all mode every set is listed: config 2 columns appear only once config 2 is
    ''' in the sets, and differing rows are shaded LightCoral. Otherwise only differing sets are
    ''' listed, minus the ic_version register.
    ''' </summary>
    Private Sub GenerateCompareListView()

        Dim index As Integer
        If configLoaded(CONFIG_1_INDEX) Then

            ' clear the list
            For index = 0 To compareSummary.Count - 1
                compareSummary(index).Items.Clear()
            Next


            If radShowAll.Checked Then
                ' copy all register data to the listview
                Dim totalregClass As I2CConfigComapreSet
                For index = 0 To compareSummary.Count - 1
                    For Each totalregClass In deviceCompareSets(index)
                        Dim summaryItem As ListViewItem
                        summaryItem = compareSummary(index).Items.Add(totalregClass.RegisterAddress)
                        summaryItem.SubItems.Add(totalregClass.RegisterName)
                        summaryItem.SubItems.Add(totalregClass.DataList(CONFIG_1_INDEX))
                        summaryItem.SubItems.Add(totalregClass.MeaningList(CONFIG_1_INDEX))

                        ' Without config 2, DataList has no slot 1, so these columns and the
                        ' shading are skipped.
                        If configAddedtoSets(CONFIG_2_INDEX) Then
                            summaryItem.SubItems.Add(totalregClass.DataList(CONFIG_2_INDEX))
                            summaryItem.SubItems.Add(totalregClass.MeaningList(CONFIG_2_INDEX))

                            If totalregClass.IsDifferent = True Then
                                Dim colIndex As Integer
                                For colIndex = 0 To summaryItem.SubItems.Count - 1
                                    summaryItem.SubItems(colIndex).BackColor = Drawing.Color.LightCoral
                                Next

                            Else
                                Dim colIndex As Integer
                                For colIndex = 0 To summaryItem.SubItems.Count - 1
                                    summaryItem.SubItems(colIndex).BackColor = Drawing.Color.AliceBlue
                                Next


                            End If

                        End If

                    Next
                Next

            Else
                Dim totalregClass As I2CConfigComapreSet
                Dim register As String
                For index = 0 To compareSummary.Count - 1
                    For Each totalregClass In deviceCompareSets(index)
                        register = totalregClass.RegisterName
                        ' ic_version is left out of the differences view even when its values
                        ' differ.
                        If totalregClass.IsDifferent = True And register <> "ic_version" Then
                            Dim summaryItem As ListViewItem
                            summaryItem = compareSummary(index).Items.Add(totalregClass.RegisterAddress)
                            summaryItem.SubItems.Add(totalregClass.RegisterName)
                            summaryItem.SubItems.Add(totalregClass.DataList(CONFIG_1_INDEX))
                            summaryItem.SubItems.Add(totalregClass.MeaningList(CONFIG_1_INDEX))
                            summaryItem.SubItems.Add(totalregClass.DataList(CONFIG_2_INDEX))
                            summaryItem.SubItems.Add(totalregClass.MeaningList(CONFIG_2_INDEX))

                            Dim colIndex As Integer
                            For colIndex = 0 To summaryItem.SubItems.Count - 1
                                summaryItem.SubItems(colIndex).BackColor = Drawing.Color.AliceBlue
                            Next


                        End If
                    Next
                Next
            End If

        End If

    End Sub

    ''' <summary>
    ''' Compares slots 0 and 1 of every set through its default indexer and stores the result in
    ''' IsDifferent. Both configs must already be in the sets. Only the formatted data text is
    ''' compared, so "0x05" against "0x07" marks the set as different.
    ''' </summary>
    Private Sub PerformComparison()

        If configAddedtoSets(CONFIG_1_INDEX) And configAddedtoSets(CONFIG_2_INDEX) Then
            ' perform comparison

            For i As Integer = 0 To compareSummary.Count - 1
                For index As Integer = 0 To deviceCompareSets(i).Count - 1
                    If deviceCompareSets(i)(index)(0) <> deviceCompareSets(i)(index)(1) Then
                        deviceCompareSets(i)(index).IsDifferent = True
                    Else
                        deviceCompareSets(i)(index).IsDifferent = False

                    End If
                Next

            Next
        End If

    End Sub


    ''' <summary>
    ''' In every list view, columns 2 and 3 belong to config 1 and columns 4 and 5 to config 2.
    ''' </summary>
    Private Sub loadConfigDisplayName(ByVal configIndex As Integer)

        If configIndex = CONFIG_1_INDEX Then
            For outside As Integer = 0 To compareSummary.Count - 1
                compareSummary(outside).Columns(2).Text = "Data (" + txtDisplayName1.Text + ")"
                compareSummary(outside).Columns(3).Text = "Meaning (" + txtDisplayName1.Text + ")"
            Next
        Else
            For outside As Integer = 0 To compareSummary.Count - 1
                compareSummary(outside).Columns(4).Text = "Data (" + txtDisplayName2.Text + ")"
                compareSummary(outside).Columns(5).Text = "Meaning (" + txtDisplayName2.Text + ")"
            Next
        End If

    End Sub

    Private Sub txtDisplayName1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDisplayName1.TextChanged
        ' update the display name for both values in the list view.

        loadConfigDisplayName(CONFIG_1_INDEX)

    End Sub

    Private Sub txtDisplayName2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDisplayName2.TextChanged
        ' update the display name for both values in the list view.

        loadConfigDisplayName(CONFIG_2_INDEX)

    End Sub

    ''' <summary>
    ''' Redraws the lists when the show-all option changes, but not before Load has finished
    ''' building them.
    ''' </summary>
    Private Sub radShowAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radShowAll.CheckedChanged

        If formLoaded Then
            GenerateCompareListView()

        End If

    End Sub

    ''' <summary>
    ''' The form is hidden rather than closed, so the device read buttons are re-evaluated each time
    ''' it becomes visible, and Read 2 only once config 1 is in the sets.
    ''' </summary>
    Private Sub ListViewConfigComparator_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If TotalDevices = 0 Then
            btnReadRegisters1.Enabled = False
            btnReadRegisters2.Enabled = False
        Else
            btnReadRegisters1.Enabled = True
            btnReadRegisters2.Enabled = configAddedtoSets(CONFIG_1_INDEX)
        End If
    End Sub

    ''' <summary>
    ''' Writes a CSV with a fixed header and one line per compare set flagged IsDifferent, walking
    ''' the three page lists in tab order. Fields are joined with commas exactly as they are stored.
    ''' </summary>
    Private Sub btnExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportExcel.Click

        Dim dialog As New SaveFileDialog
        dialog.DefaultExt = "csv"
        dialog.Filter = "Comma Separated Vaule (*.csv)|*.csv|All files (*.*)|*.*"
        dialog.FilterIndex = 1
        dialog.OverwritePrompt = True
        dialog.Title = "Save File"

        If recentlyLoadedExcel <> "" Then
            ' The previous path gives the folder and file name for the dialog.
            dialog.InitialDirectory = IO.Path.GetDirectoryName(recentlyLoadedExcel)
            dialog.FileName = IO.Path.GetFileName(recentlyLoadedExcel)
        End If

        If dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim fileptr As New IO.StreamWriter(dialog.FileName)
            Dim currentLine As String
            fileptr.WriteLine("Address,Register,Config 1 Data,Config 1 Value,Config 2 Data,Config 2 Value")
            ' With config 1 not loaded, only the header line is written.
            If configLoaded(CONFIG_1_INDEX) Then
                Dim index As Integer
                If radShowAll.Checked Then
                    For index = 0 To compareSummary.Count - 1
                        Dim totalregClass As I2CConfigComapreSet
                        For Each totalregClass In deviceCompareSets(index)
                            ' A set is written only when its IsDifferent flag is set.
                            If totalregClass.IsDifferent = True Then
                                currentLine = totalregClass.RegisterAddress + "," _
                                        + totalregClass.RegisterName _
                                        + "," + totalregClass.DataList(CONFIG_1_INDEX) + "," _
                                        + totalregClass.MeaningList(CONFIG_1_INDEX) + "," _
                                        + totalregClass.DataList(CONFIG_2_INDEX) + "," _
                                        + totalregClass.MeaningList(CONFIG_2_INDEX)

                                fileptr.WriteLine(currentLine)
                            End If
                        Next
                    Next

                Else
                    Dim totalregClass As I2CConfigComapreSet
                    For index = 0 To compareSummary.Count - 1
                        For Each totalregClass In deviceCompareSets(index)
                            If totalregClass.IsDifferent = True Then
                                currentLine = totalregClass.RegisterAddress + "," _
                                        + totalregClass.RegisterName _
                                        + "," + totalregClass.DataList(CONFIG_1_INDEX) + "," _
                                        + totalregClass.MeaningList(CONFIG_1_INDEX) + "," _
                                        + totalregClass.DataList(CONFIG_2_INDEX) + "," _
                                        + totalregClass.MeaningList(CONFIG_2_INDEX)

                                fileptr.WriteLine(currentLine)
                            End If
                        Next
                    Next
                End If

            End If
            fileptr.Close()
        End If

        dialog.Dispose()
        dialog = Nothing

    End Sub

    Private Sub lblDeviceInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDeviceInfo.Click

    End Sub

    Private Sub lblPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPath.Click

    End Sub

    Private Sub lblPMBusConfigFile2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPMBusConfigFile2.Click

    End Sub

    Private Sub txtConfigPath1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtConfigPath1.TextChanged

    End Sub

    Private Sub txtConfigPath2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtConfigPath2.TextChanged

    End Sub
End Class
