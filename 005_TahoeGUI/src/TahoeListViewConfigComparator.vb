' Compares two register configurations of the selected device side by side, one tab per register
' page. Each side fills a 12-by-256 grid of four-character hex strings from an xsf file, a pcf
' file, or a copy of the device's page buffer. AddCompareSetsConfig1 and AddCompareSetsConfig2
' decode every row of TahoeRegisterArray against that grid into shared compare sets.
' PerformComparison marks the sets whose data differ, and GenerateCompareListView draws them.
' Config 1 must be processed first because it builds the sets that config 2 only fills in. Closing
' only hides the form, so both configs survive between showings.
Option Strict On
Imports System.IO

Public Class TahoeListViewConfigComparator
    ''' <summary>
    ''' One list view per tab; position m in this list matches tab m and deviceCompareSets(m).
    ''' </summary>
    Private WithEvents compareSummary As List(Of FlickerFreeListView) = New List(Of FlickerFreeListView)
    Private WithEvents comparisonTab As TabControl = New TabControl

    Dim config1Name, config2Name As String
    ''' <summary>
    ''' Indexed (page, offset): 12 pages by 256 byte offsets, each cell holding a four-character hex
    ''' string. Cells that no load has written stay Nothing, and each load overwrites only the cells
    ''' it finds.
    ''' </summary>
    Dim config1Buffer(11, 255), config2Buffer(11, 255) As String
    ''' <summary>
    ''' Both arrays are indexed by CONFIG_1_INDEX and CONFIG_2_INDEX. configAddedtoSets is never
    ''' cleared once set, so it chooses between the build path and the overwrite path in the
    ''' AddCompareSets methods.
    ''' </summary>
    Dim configLoaded(1), configAddedtoSets(1) As Boolean
    ' Set by LoadDeviceFile once the whole xsf file has been read into the buffer.
    Dim deviceFileLoaded As Boolean
    ''' <summary>
    ''' These indexes also select the data and meaning entries inside each compare set: entry 0
    ''' belongs to config 1 and entry 1 to config 2.
    ''' </summary>
    Dim CONFIG_1_INDEX As Integer = 0, CONFIG_2_INDEX As Integer = 1
    ''' <summary>
    ''' Width of each of the six columns as a fraction of its list view's width. Reapplied by
    ''' AdjustTabSize so the columns scale when the lists resize.
    ''' </summary>
    Dim columnWidthCoefficient(5) As Single
    Dim formLoaded As Boolean = False
    ''' <summary>
    ''' Three lists in tab order, holding the registers of page 32, 33 and 34 respectively. Filled
    ''' only by the first pass of AddCompareSetsConfig1.
    ''' </summary>
    Dim deviceCompareSets As New List(Of List(Of I2CConfigComapreSet))
    ''' <summary>
    ''' Each row of this table describes one register field and has 15 columns, which is why row
    ''' counts below are computed as Length / 15.
    ''' </summary>
    Dim regMap(,) As String = TahoeRegisterModule.TahoeRegisterArray
    Const REGISTER_NAME_INDEX As Integer = 0, PAGE_INDEX As Integer = 1, PAGEINDEX_INDEX As Integer = 2, ADDRESS_INDEX As Integer = 3
    Const START_INDEX As Integer = 4, LENGTH_INDEX As Integer = 5, SIGNED_INDEX As Integer = 9
    Const DELTA_INDEX As Integer = 10, OFFSET_INDEX As Integer = 11, MAX_INDEX As Integer = 12, MIN_INDEX As Integer = 13, UNIT_INDEX As Integer = 14
    ''' <summary>
    ''' The number of names sets both the number of tabs and the number of list views created.
    ''' </summary>
    Dim tabName() As String = {"Loop 0 Configuration", "Loop 1 Configuration", "Global Configuration"}

    Private Sub ListViewConfigComparison_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Must run before the width loop below, because compareSummary is empty until the list
        ' views are created here.
        GenerateComparisonTab()

        'Add Name Information
        lblDeviceInfo.Text = "Device: " & GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).DeviceText

        'Adjust Summary tab and listview size
        For m As Integer = 0 To compareSummary.Count - 1
            For i As Integer = 0 To compareSummary(m).Columns.Count - 1
                ' Each list still has its initial 1000-pixel width, so the 140-pixel Address
                ' column gives 0.14. All three lists share these six fractions, and the last list
                ' processed sets them.
                columnWidthCoefficient(i) = CSng(compareSummary(m).Columns(i).Width / compareSummary(m).Size.Width)
            Next
        Next

        ' Until this flag is set, AdjustTabSize and the Show All handler do nothing. Tab resize
        ' events raised while the controls are being built would otherwise apply zero coefficients
        ' and shrink every column to width 0.
        formLoaded = True

        'Add Information on Info tab
        txtConfigPath1.ReadOnly = True
        txtConfigPath2.ReadOnly = True

        ' Only these two user levels see the show-all / show-differences choice when the form
        ' loads; AddCompareSetsConfig2 later makes radShowDiff visible regardless.
        If GlobalVariables.Board.UserLevel = "MOUNTAIN" Or GlobalVariables.Board.UserLevel = "FAE" Then
            radShowAll.Visible = True
            radShowDiff.Visible = True
        Else
            radShowAll.Visible = False
            radShowDiff.Visible = False
        End If
    End Sub


    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        'if user didn't close form through either of these methods, then form was probably
        'closed by user clicking on the "X" closebox.  In that case, just cancel close 
        'and set form.visible to false
        If Not e.CloseReason = CloseReason.WindowsShutDown AndAlso Not e.CloseReason = CloseReason.ApplicationExitCall AndAlso Not e.CloseReason = CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        ' Runs in both cases, so a close the user started only hides the form.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Builds the tab control and puts one detail-mode list view with six columns into each tab. It
    ''' adds each list to compareSummary in the same order as the tabs.
    ''' </summary>
    Private Sub GenerateComparisonTab()
        'Loop tab
        comparisonTab.Location = New System.Drawing.Point(14, 116)
        comparisonTab.Size = New System.Drawing.Size(1008, 478)
        comparisonTab.Anchor = (AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right)
        ' The tab control has to be on the form before pages are added so that its anchoring takes
        ' effect against the form.
        Me.Controls.Add(comparisonTab)

        For Each name As String In tabName
            comparisonTab.TabPages.Add(name)
        Next

        For m As Integer = 0 To tabName.Count - 1
            Dim newListView As New FlickerFreeListView
            'add new optimized listview
            newListView.Size = New System.Drawing.Size(1000, 450)
            newListView.Columns.Add("Address", 140, HorizontalAlignment.Center)
            newListView.Columns.Add("GUI Control Name", 160, HorizontalAlignment.Center)
            ' The config names are not set yet at this point; loadConfigDisplayName later replaces
            ' headers 2 to 5 with the display-name text boxes.
            newListView.Columns.Add("Data (" & config1Name & ")", 150, HorizontalAlignment.Center)
            newListView.Columns.Add("Meaning (" & config1Name & ")", 200, HorizontalAlignment.Center)
            newListView.Columns.Add("Data (" & config2Name & ")", 150, HorizontalAlignment.Center)
            newListView.Columns.Add("Meaning (" & config2Name & ")", 200, HorizontalAlignment.Center)
            newListView.Location = New Point(0, 0)
            newListView.Name = "lvwSummary" & CStr(m)
            newListView.View = View.Details
            newListView.FullRowSelect = True
            newListView.GridLines = True
            newListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
            newListView.BackColor = Color.AliceBlue
            compareSummary.Add(newListView)

            compareSummary(m).Anchor = (AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right)

            'add controls to the tabs
            comparisonTab.TabPages(m).Controls.Add(compareSummary(m))
        Next
    End Sub

    Private Sub comparisonTab_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comparisonTab.SelectedIndexChanged
        AdjustTabSize()
    End Sub

    Private Sub comparisonTab_SizeChanged(sender As Object, e As EventArgs) Handles comparisonTab.SizeChanged
        AdjustTabSize()
    End Sub

    ''' <summary>
    ''' Rescales every column from its stored fraction. For example, a fraction of 0.14 on a list
    ''' that is now 1200 pixels wide gives a 168-pixel column.
    ''' </summary>
    Private Sub AdjustTabSize()
        If formLoaded Then
            For i As Integer = 0 To compareSummary.Count - 1
                For m As Integer = 0 To compareSummary(i).Columns.Count - 1
                    compareSummary(i).Columns(m).Width = CInt(columnWidthCoefficient(m) * compareSummary(i).Size.Width)
                Next
            Next
        End If
    End Sub


    ''' <summary>
    ''' The compare sets are updated, and the comparison run, only when the file was actually
    ''' loaded. The list is redrawn even after a cancel or a failure, and it stays unchanged until
    ''' config 1 has been loaded once.
    ''' </summary>
    Private Sub btnLoadConfig1_Click(sender As Object, e As EventArgs) Handles btnLoadConfig1.Click
        LoadConfig(CONFIG_1_INDEX)
        If configLoaded(CONFIG_1_INDEX) Then
            AddCompareSetsConfig1()
        End If
        If configLoaded(CONFIG_1_INDEX) Then
            PerformComparison()
        End If
        GenerateCompareListView()
    End Sub

    Private Sub btnLoadConfig2_Click(sender As Object, e As EventArgs) Handles btnLoadConfig2.Click
        LoadConfig(CONFIG_2_INDEX)
        ' No check is needed here: AddCompareSetsConfig2 does nothing unless config 2 is loaded,
        ' and PerformComparison does nothing unless both configs are in the sets.
        AddCompareSetsConfig2()
        PerformComparison()
        GenerateCompareListView()
    End Sub

    ''' <summary>
    ''' Makes two passes over the same file. The first pass checks the CRC32 of every line after the
    ''' CRC line, up to and including "[End]". The second pass rewinds and copies each device's
    ''' config data lines into configbuffer. deviceFileLoaded becomes True only if both passes
    ''' finish without an exception.
    ''' </summary>
    Private Sub LoadDeviceFile(ByRef systemFile As String, ByRef configbuffer(,) As String)

        Dim fileLine As String

        ' Holds the lines covered by the CRC, with room for 3001 lines.
        Dim configFileArray(3000) As String
        Dim arrayIndex As Integer

        Dim systemName = Path.GetFileNameWithoutExtension(systemFile)
        Dim deviceName As String
        Dim I2CAddress As Byte
        Dim pageIndex As Integer

        Dim crc32 As String

        Dim i2cAddressFormat As String

        Dim offset As Integer
        Dim regStr As String

        Dim calculatedCRC32 As String

        Dim SR As IO.StreamReader
        ' Cleared first so that every early exit and every exception leaves the caller seeing a
        ' failed load.
        deviceFileLoaded = False
        SR = New IO.StreamReader(systemFile)

        Try

            fileLine = SR.ReadLine
            'Read data if the xsf file is for Tahoe
            While Not fileLine.Contains("CRC32 :")
                If SR.EndOfStream Then
                    MsgBox("This is not a xsf file.")
                    SR.Close()
                    Exit Sub
                End If
                fileLine = SR.ReadLine
            End While

            ' Everything after the first 10 characters of the CRC line is taken as the stored
            ' checksum, which is compared as text with an eight-digit uppercase hex string.
            crc32 = fileLine.Substring(10)
            arrayIndex = 0

            fileLine = SR.ReadLine

            'Begin to process data
            'Load data until [End] detected
            While Not fileLine = "[End]"
                configFileArray(arrayIndex) = fileLine
                arrayIndex = arrayIndex + 1
                fileLine = SR.ReadLine
            End While

            ' The "[End]" line itself is part of the checksummed data.
            configFileArray(arrayIndex) = (fileLine)
            arrayIndex = arrayIndex + 1

            ' Validate CRC to the data saved in config file
            calculatedCRC32 = Hex(CalculateCRC32(configFileArray, arrayIndex)).PadLeft(8, "0"c)

            ' A mismatch rejects the file unless the stored field is eight zeros, which skips the
            ' check.
            If Not crc32 = calculatedCRC32 And Not crc32 = "00000000" Then
                MsgBox("Error: CRC32 verificatin failed.", vbCritical)
                Exit Sub
            End If

            'Start loading configuration to buffer
            SR.DiscardBufferedData()
            SR.BaseStream.Position = 0

            ' Read the address format
            fileLine = SR.ReadLine
            While Not fileLine.Contains("i2c Address Format")
                fileLine = SR.ReadLine
            End While

            ' Takes the text after ": ". Any value other than exactly "8-Bit" is treated as 7-Bit.
            i2cAddressFormat = fileLine.Substring(fileLine.IndexOf(":") + 2)

            If i2cAddressFormat = "8-Bit" Then
                i2cAddressFormat = "8-Bit"
            Else
                i2cAddressFormat = "7-Bit"
            End If

            fileLine = SR.ReadLine
            'start to load address and configurations
            'don't use end config data as a end of while loop: in v3 maybe there will be multiple blocks in one file
            While Not fileLine = "[End]"
                'Look for Device and its properties
                While Not fileLine.Contains("//Device")
                    fileLine = SR.ReadLine
                End While

                'device name
                deviceName = fileLine.Substring(fileLine.IndexOf(":") + 2)

                fileLine = SR.ReadLine 'read config values

                fileLine = SR.ReadLine 'reads the page count on the second page on loop0/1

                '3rd line of config data
                fileLine = SR.ReadLine

                ' The address is the hex text after the last space, skipping the space and the
                ' next two characters.
                I2CAddress = CByte("&H" & fileLine.Substring(fileLine.LastIndexOf(" ") + 3))

                If i2cAddressFormat = "8-Bit" Then
                    ' An 8-bit address is halved to its 7-bit form, for example 0xC0 becomes 0x60.
                    I2CAddress = CByte(I2CAddress / 2)
                End If

                fileLine = SR.ReadLine
                fileLine = SR.ReadLine
                fileLine = SR.ReadLine


                'start to process each line in this section
                While Not fileLine.Contains("End User Properties")
                    fileLine = SR.ReadLine
                End While

                fileLine = SR.ReadLine
                fileLine = SR.ReadLine

                While Not fileLine.Contains("End Config Data")
                    'compare the first 2 chars to decide the page
                    If fileLine.Substring(0, 2) = "20" Then
                        pageIndex = 0
                    ElseIf fileLine.Substring(0, 2) = "21" Then
                        pageIndex = 1
                    ElseIf fileLine.Substring(0, 2) = "22" Then
                        pageIndex = 2
                    Else
                        pageIndex = 6
                    End If

                    ' The next two hex characters give the starting offset of the line's 16
                    ' values.
                    offset = CInt("&H" & fileLine.Substring(2, 2))

                    fileLine = fileLine.Substring(fileLine.IndexOf(" ") + 1)

                    ' Each line carries 16 space-separated four-character values at consecutive
                    ' offsets. For example, a line "2010 ..." fills page 0, offsets 0x10 to 0x1F.
                    For I As Integer = 0 To 15
                        regStr = fileLine.Substring(0, 4)
                        ' A "----" token writes nothing, so that cell keeps whatever an earlier
                        ' load left in it.
                        If Not regStr = "----" Then
                            configbuffer(pageIndex, offset) = regStr
                        End If

                        fileLine = fileLine.Substring(fileLine.IndexOf(" ") + 1)
                        offset = offset + 1
                    Next
                    fileLine = SR.ReadLine
                End While

                'test if the next line is End of file
                fileLine = SR.ReadLine
            End While
            deviceFileLoaded = True
        Catch ex As Exception
            ' Any parse error, such as a short line, a bad hex digit, or a marker that never
            ' appears, is shown to the user. deviceFileLoaded then stays False.
            MsgBox(ex.ToString)
        Finally
            SR.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick an xsf or pcf file for one config index and loads it into that config's
    ''' buffer. It updates the path and display-name boxes and configLoaded to match the outcome.
    ''' Cancelling the dialog leaves all of these unchanged.
    ''' </summary>
    Private Sub LoadConfig(ByVal configIndex As Integer)
        Dim fcdConfig As OpenFileDialog = New OpenFileDialog
        Dim lastPath As String = ""
        Dim lastDisplayName As String = ""
        Dim fileLoaded As Boolean = False

        '- Set the DefaultExt property to a default file extension if you want to show files
        'of a certain file type, or to show an extension in the File Name, even if the user
        'doesn't type it in manually.
        fcdConfig.DefaultExt = "xsf"

        '- Set the Filter property to show only certain file types.
        fcdConfig.Filter = "XDP System File (*.xsf)|*.xsf|" & _
        "Taldelix Config File (*.pcf)|*.pcf|" & _
        "All files (*.*)|*.*"

        '- Set the FilterIndex property to the one-based file type index if you want to show
        'a particular file type when you call ShowDialog.
        fcdConfig.FilterIndex = 1

        '- Set the Title property to change the title of the dialog from the system default.
        fcdConfig.Title = "Open File"
        fcdConfig.CheckFileExists = True

        ' The current texts are saved so that a failed load can put them back.
        Select Case configIndex
            Case Is = CONFIG_1_INDEX
                lastPath = txtConfigPath1.Text
                lastDisplayName = txtDisplayName1.Text
            Case Is = CONFIG_2_INDEX
                lastPath = txtConfigPath2.Text
                lastDisplayName = txtDisplayName2.Text
        End Select

        If fcdConfig.ShowDialog() = DialogResult.OK Then
            'Do something with the file
            Using reader As New StreamReader(fcdConfig.FileName)
                Dim fileLine As String

                'From the received FileName, read either a xsf or a pcf file
                Select Case Path.GetExtension(fcdConfig.FileName)
                    Case Is = ".xsf"
                        fileLine = reader.ReadLine()

                        ' A file without a "Number of Devices" line is rejected before
                        ' LoadDeviceFile runs.
                        While fileLine IsNot Nothing AndAlso Not fileLine.Contains("Number of Devices")
                            fileLine = reader.ReadLine()
                        End While

                        If fileLine Is Nothing Then
                            MsgBox("This is not a xsf file.")
                            Exit Sub
                        End If

                        ' Only a file that declares exactly one device is accepted, since the
                        ' buffer holds a single device's pages.
                        Select Case fileLine.Substring(fileLine.IndexOf(":") + 2)
                            Case Is = "1"
                                fileLine = reader.ReadLine()
                            Case Else
                                MsgBox("There are more than one device in this file.")
                                reader.Close()
                                Exit Sub
                        End Select

                        Select Case configIndex
                            Case Is = CONFIG_1_INDEX
                                ' LoadDeviceFile opens its own reader on the same file and does
                                ' its own validation. The success flag is read back from
                                ' deviceFileLoaded.
                                LoadDeviceFile(fcdConfig.FileName, config1Buffer)
                            Case Is = CONFIG_2_INDEX
                                LoadDeviceFile(fcdConfig.FileName, config2Buffer)
                        End Select
                        fileLoaded = deviceFileLoaded

                        reader.Close()

                    Case Is = ".pcf"
                        'pcf file
                        fileLine = reader.ReadLine()

                        ' Data scanning starts at the first line containing "4001".
                        While fileLine IsNot Nothing AndAlso Not fileLine.Contains("4001")
                            fileLine = reader.ReadLine()
                        End While

                        Dim address, pageNumber As Integer

                        While fileLine IsNot Nothing AndAlso Not fileLine = "//%CONFIG_END"
                            ' Comment lines and lines shorter than 21 characters are skipped. The
                            ' shortest accepted line covers the two prefix characters, the two
                            ' address characters, one separator and a 16-character field.
                            If fileLine.Length >= 21 AndAlso Not fileLine.Substring(0, 2) = "//" Then
                                ' The prefix chooses the page: "40", "42" and "44" map to pages 0
                                ' to 2, and "80" maps to page 6. Any other prefix keeps the page
                                ' chosen for the previous line.
                                Select Case fileLine.Substring(0, 2)
                                    Case Is = "40"
                                        pageNumber = 0
                                    Case Is = "42"
                                        pageNumber = 1
                                    Case Is = "44"
                                        pageNumber = 2
                                    Case Is = "80"
                                        pageNumber = 6
                                End Select

                                ' Characters 2 and 3 give the byte offset in hex, and each line
                                ' sets just one cell.
                                address = CInt("&H" & fileLine.Substring(2, 2))

                                Select Case configIndex
                                    Case Is = CONFIG_1_INDEX
                                        ' The 16-character field starting at position 5 is
                                        ' converted by Bin2Hex before it is stored.
                                        config1Buffer(pageNumber, address) = Bin2Hex(fileLine.Substring(5, 16))
                                    Case Is = CONFIG_2_INDEX
                                        config2Buffer(pageNumber, address) = Bin2Hex(fileLine.Substring(5, 16))
                                End Select
                            End If
                            fileLine = reader.ReadLine()
                        End While

                        ' The load counts as successful only if "//%CONFIG_END" was reached before
                        ' the end of the file.
                        fileLoaded = fileLine IsNot Nothing
                        reader.Close()
                End Select
            End Using

            ' On success, the path box and a fixed display name are set; on failure, the previous
            ' texts are restored. Setting the display name raises TextChanged, which refreshes the
            ' column headers.
            Select Case configIndex
                Case Is = CONFIG_1_INDEX
                    If fileLoaded Then
                        'put your file path and name into the textbox control.
                        txtConfigPath1.Text = fcdConfig.FileName
                        txtDisplayName1.Text = "Config File 1"
                        configLoaded(configIndex) = True
                    Else
                        txtConfigPath1.Text = lastPath
                        txtDisplayName1.Text = lastDisplayName
                        configLoaded(configIndex) = False
                    End If
                Case Is = CONFIG_2_INDEX
                    If fileLoaded Then
                        'put your file path and name into the textbox control.
                        txtConfigPath2.Text = fcdConfig.FileName
                        txtDisplayName2.Text = "Config File 2"
                        configLoaded(configIndex) = True
                    Else
                        txtConfigPath2.Text = lastPath
                        txtDisplayName2.Text = lastDisplayName
                        configLoaded(configIndex) = False
                    End If
            End Select
        End If

        fcdConfig.Dispose()
        fcdConfig = Nothing
    End Sub

    ''' <summary>
    ''' Takes config 1 from the selected device's own page buffer instead of a file, then runs the
    ''' same update, compare and redraw steps as a file load.
    ''' </summary>
    Private Sub btnReadRegister1_Click(sender As Object, e As EventArgs) Handles btnReadRegisters1.Click
        Dim i2cAddress As String
        If GlobalVariables.Use8BitAddress Then
            ' The display address is doubled in 8-bit mode, for example a 7-bit 0x60 is shown as
            ' "C0".
            i2cAddress = Hex(GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
        Else
            i2cAddress = Hex(GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
        End If

        ' Clone gives this form its own array, so later changes to the device's buffer do not
        ' alter the snapshot being compared.
        config1Buffer = CType(GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PageBuffer.Clone(), String(,))
        configLoaded(CONFIG_1_INDEX) = True

        AddCompareSetsConfig1()
        PerformComparison()
        GenerateCompareListView()

        txtConfigPath1.Text = " 0x" & i2cAddress & " (" & GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PartNumber & ") - " & GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).DeviceText
        txtDisplayName1.Text = "0x" & i2cAddress & " - " & GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PartNumber

    End Sub

    Private Sub btnReadRegister2_Click(sender As Object, e As EventArgs) Handles btnReadRegisters2.Click
        Dim i2cAddress As String
        If GlobalVariables.Use8BitAddress Then
            i2cAddress = Hex(GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
        Else
            i2cAddress = Hex(GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
        End If

        config2Buffer = CType(GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PageBuffer.Clone(), String(,))
        configLoaded(CONFIG_2_INDEX) = True

        AddCompareSetsConfig2()
        PerformComparison()
        GenerateCompareListView()
        txtConfigPath2.Text = " 0x" & i2cAddress & " (" & GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PartNumber & ") - " & GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).DeviceText
        txtDisplayName2.Text = "0x" & i2cAddress & " - " & GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PartNumber
    End Sub

    ''' <summary>
    ''' The first call builds the three page lists, with one compare set per register row holding
    ''' config 1's data and meaning as entry 0. It then enables the config 2 controls. Later calls
    ''' walk the rows in the same order and overwrite entry 0 in place.
    ''' </summary>
    Private Sub AddCompareSetsConfig1()
        If configLoaded(CONFIG_1_INDEX) Then
            If Not configAddedtoSets(CONFIG_1_INDEX) Then
                For i As Integer = 0 To deviceCompareSets.Count - 1
                    deviceCompareSets(i).Clear()
                Next
                Dim registerSet1 As New List(Of I2CConfigComapreSet)
                Dim registerSet2 As New List(Of I2CConfigComapreSet)
                Dim registerSet3 As New List(Of I2CConfigComapreSet)

                ' Length / 15 is the number of rows in the register table, for example 450 cells
                ' gives rows 0 to 29.
                For I As Integer = 0 To CInt(regMap.Length / 15 - 1)
                    Dim newRegister As RegisterClass = New RegisterClass("", 32, 0, 0, 0, 0, "RW_2", 0, "", False, 0.0, 0.0, 0.0, 0.0, "", "")
                    Dim newSet As New I2CConfigComapreSet
                    newRegister.Page = CByte(CInt(regMap(I, PAGE_INDEX)))
                    newRegister.PageIndex = CInt(regMap(I, PAGEINDEX_INDEX))
                    newRegister.Address = CByte(CInt(regMap(I, ADDRESS_INDEX)))
                    newRegister.Register = regMap(I, REGISTER_NAME_INDEX)
                    newRegister.Start = CInt(regMap(I, START_INDEX))
                    newRegister.Length = CInt(regMap(I, LENGTH_INDEX))
                    newRegister.Signed = CBool(regMap(I, SIGNED_INDEX))
                    newRegister.Delta = CSng(regMap(I, DELTA_INDEX))
                    newRegister.Offset = CSng(regMap(I, OFFSET_INDEX))
                    newRegister.Max = CSng(regMap(I, MAX_INDEX))
                    newRegister.Min = CSng(regMap(I, MIN_INDEX))
                    newRegister.Unit = regMap(I, UNIT_INDEX)

                    ' The label combines page and address in hex with the bit range [msb:lsb]. For
                    ' example, page 32, address 5, start 4 and length 3 give "0x2005 [6:4]".
                    newSet.RegisterAddress = "0x" & Hex(newRegister.Page) & Hex(newRegister.Address).PadLeft(2, "0"c) & " [" & (newRegister.Start + newRegister.Length - 1).ToString & ":" & newRegister.Start.ToString & "]"
                    newSet.DataList.Add("0x" + Hex(GetRegisterValue(config1Buffer, newRegister)).PadLeft(2, "0"c))
                    Dim meaningString As String = ""
                    meaningString = TahoeRegisterDecoder(newRegister, GetRegisterValue(config1Buffer, newRegister))
                    newSet.MeaningList.Add(meaningString)
                    newSet.RegisterName = newRegister.Register
                    ' Pages 32, 33 and 34 go to tabs 0, 1 and 2. The first row on any other page
                    ' ends the loop, so rows after it are never shown.
                    If newRegister.Page = 32 Then
                        registerSet1.Add(newSet)
                    ElseIf newRegister.Page = 33 Then
                        registerSet2.Add(newSet)
                    ElseIf newRegister.Page = 34 Then
                        registerSet3.Add(newSet)
                    Else
                        Exit For
                    End If
                Next

                deviceCompareSets.Add(registerSet1)
                deviceCompareSets.Add(registerSet2)
                deviceCompareSets.Add(registerSet3)

                'Enable Config 2 buttons
                btnLoadConfig2.Enabled = True
                btnReadRegisters2.Enabled = True
                txtConfigPath2.Enabled = True
                txtDisplayName2.Enabled = True

                configAddedtoSets(CONFIG_1_INDEX) = True
            Else
                ' Separate counters per page find each existing set by position. This works
                ' because the same table is walked in the same order as when the sets were built.
                Dim loop00SetIdx As Integer = 0
                Dim loop01SetIdx As Integer = 0
                Dim globalSetIdx As Integer = 0
                For I As Integer = 0 To CInt(regMap.Length / 15 - 1)
                    Dim newRegister As RegisterClass = New RegisterClass("", 32, 0, 0, 0, 0, "RW_2", 0, "", False, 0.0, 0.0, 0.0, 0.0, "", "")

                    newRegister.Page = CByte(CInt(regMap(I, PAGE_INDEX)))
                    newRegister.PageIndex = CInt(regMap(I, PAGEINDEX_INDEX))
                    newRegister.Address = CByte(CInt(regMap(I, ADDRESS_INDEX)))
                    newRegister.Register = regMap(I, REGISTER_NAME_INDEX)
                    newRegister.Start = CInt(regMap(I, START_INDEX))
                    newRegister.Length = CInt(regMap(I, LENGTH_INDEX))
                    newRegister.Signed = CBool(regMap(I, SIGNED_INDEX))
                    newRegister.Delta = CSng(regMap(I, DELTA_INDEX))
                    newRegister.Offset = CSng(regMap(I, OFFSET_INDEX))
                    newRegister.Max = CSng(regMap(I, MAX_INDEX))
                    newRegister.Min = CSng(regMap(I, MIN_INDEX))
                    newRegister.Unit = regMap(I, UNIT_INDEX)

                    If newRegister.Page = 32 Then
                        deviceCompareSets(0)(loop00SetIdx)(CONFIG_1_INDEX) = ("0x" + Hex(GetRegisterValue(config1Buffer, newRegister)).PadLeft(2, "0"c))
                        deviceCompareSets(0)(loop00SetIdx).MeaningList(CONFIG_1_INDEX) = TahoeRegisterDecoder(newRegister, GetRegisterValue(config1Buffer, newRegister))
                        loop00SetIdx += 1
                    ElseIf newRegister.Page = 33 Then
                        deviceCompareSets(1)(loop01SetIdx)(CONFIG_1_INDEX) = ("0x" + Hex(GetRegisterValue(config1Buffer, newRegister)).PadLeft(2, "0"c))
                        deviceCompareSets(1)(loop01SetIdx).MeaningList(CONFIG_1_INDEX) = TahoeRegisterDecoder(newRegister, GetRegisterValue(config1Buffer, newRegister))
                        loop01SetIdx += 1
                    ElseIf newRegister.Page = 34 Then
                        deviceCompareSets(2)(globalSetIdx)(CONFIG_1_INDEX) = ("0x" + Hex(GetRegisterValue(config1Buffer, newRegister)).PadLeft(2, "0"c))
                        deviceCompareSets(2)(globalSetIdx).MeaningList(CONFIG_1_INDEX) = TahoeRegisterDecoder(newRegister, GetRegisterValue(config1Buffer, newRegister))
                        globalSetIdx += 1
                    Else
                        Exit For
                    End If
                Next
            End If
            loadConfigDisplayName(CONFIG_1_INDEX)
        End If
    End Sub

    ''' <summary>
    ''' Needs the sets built by AddCompareSetsConfig1, because every branch indexes into
    ''' deviceCompareSets(0) to (2). The first call appends entry 1 to each set, and later calls
    ''' overwrite entry 1 in place.
    ''' </summary>
    Private Sub AddCompareSetsConfig2()
        If configLoaded(CONFIG_2_INDEX) Then

            If Not configAddedtoSets(CONFIG_2_INDEX) Then
                Dim loop00SetIdx As Integer = 0
                Dim loop01SetIdx As Integer = 0
                Dim globalSetIdx As Integer = 0
                For I As Integer = 0 To CInt(regMap.Length / 15 - 1)
                    Dim newRegister As RegisterClass = New RegisterClass("", 32, 0, 0, 0, 0, "RW_2", 0, "", False, 0, 0, 0, 0, "", "")

                    newRegister.Page = CByte(CInt(regMap(I, PAGE_INDEX)))
                    newRegister.PageIndex = CInt(regMap(I, PAGEINDEX_INDEX))
                    newRegister.Address = CByte(CInt(regMap(I, ADDRESS_INDEX)))
                    newRegister.Register = regMap(I, REGISTER_NAME_INDEX)
                    newRegister.Start = CInt(regMap(I, START_INDEX))
                    newRegister.Length = CInt(regMap(I, LENGTH_INDEX))
                    newRegister.Signed = CBool(regMap(I, SIGNED_INDEX))
                    newRegister.Delta = CSng(regMap(I, DELTA_INDEX))
                    newRegister.Offset = CSng(regMap(I, OFFSET_INDEX))
                    newRegister.Max = CSng(regMap(I, MAX_INDEX))
                    newRegister.Min = CSng(regMap(I, MIN_INDEX))
                    newRegister.Unit = regMap(I, UNIT_INDEX)
                    If newRegister.Page = 32 Then
                        ' Adding after config 1's entry makes this entry index 1, which is
                        ' CONFIG_2_INDEX.
                        deviceCompareSets(0)(loop00SetIdx).DataList.Add("0x" + Hex(GetRegisterValue(config2Buffer, newRegister)).PadLeft(2, "0"c))
                        deviceCompareSets(0)(loop00SetIdx).MeaningList.Add(RegisterDecoder(newRegister, GetRegisterValue(config2Buffer, newRegister)))
                        loop00SetIdx += 1
                    ElseIf newRegister.Page = 33 Then
                        deviceCompareSets(1)(loop01SetIdx).DataList.Add("0x" + Hex(GetRegisterValue(config2Buffer, newRegister)).PadLeft(2, "0"c))
                        deviceCompareSets(1)(loop01SetIdx).MeaningList.Add(RegisterDecoder(newRegister, GetRegisterValue(config2Buffer, newRegister)))
                        loop01SetIdx += 1
                    ElseIf newRegister.Page = 34 Then
                        deviceCompareSets(2)(globalSetIdx).DataList.Add("0x" + Hex(GetRegisterValue(config2Buffer, newRegister)).PadLeft(2, "0"c))
                        deviceCompareSets(2)(globalSetIdx).MeaningList.Add(RegisterDecoder(newRegister, GetRegisterValue(config2Buffer, newRegister)))
                        globalSetIdx += 1
                    Else
                        Exit For
                    End If
                Next
                configAddedtoSets(CONFIG_2_INDEX) = True
            Else
                Dim loop00SetIdx As Integer = 0
                Dim loop01SetIdx As Integer = 0
                Dim globalSetIdx As Integer = 0
                For I As Integer = 0 To CInt(regMap.Length / 15 - 1)
                    Dim newRegister As RegisterClass = New RegisterClass("", 32, 0, 0, 0, 0, "RW_2", 0, "", False, 0.0, 0.0, 0.0, 0.0, "", "")

                    newRegister.Page = CByte(CInt(regMap(I, PAGE_INDEX)))
                    newRegister.PageIndex = CInt(regMap(I, PAGEINDEX_INDEX))
                    newRegister.Address = CByte(CInt(regMap(I, ADDRESS_INDEX)))
                    newRegister.Register = regMap(I, REGISTER_NAME_INDEX)
                    newRegister.Start = CInt(regMap(I, START_INDEX))
                    newRegister.Length = CInt(regMap(I, LENGTH_INDEX))
                    newRegister.Signed = CBool(regMap(I, SIGNED_INDEX))
                    newRegister.Delta = CSng(regMap(I, DELTA_INDEX))
                    newRegister.Offset = CSng(regMap(I, OFFSET_INDEX))
                    newRegister.Max = CSng(regMap(I, MAX_INDEX))
                    newRegister.Min = CSng(regMap(I, MIN_INDEX))
                    newRegister.Unit = regMap(I, UNIT_INDEX)

                    If newRegister.Page = 32 Then
                        deviceCompareSets(0)(loop00SetIdx)(CONFIG_2_INDEX) = ("0x" + Hex(GetRegisterValue(config2Buffer, newRegister)).PadLeft(2, "0"c))
                        deviceCompareSets(0)(loop00SetIdx).MeaningList(CONFIG_2_INDEX) = TahoeRegisterDecoder(newRegister, GetRegisterValue(config2Buffer, newRegister))
                        loop00SetIdx += 1
                    ElseIf newRegister.Page = 33 Then
                        deviceCompareSets(1)(loop01SetIdx)(CONFIG_2_INDEX) = ("0x" + Hex(GetRegisterValue(config2Buffer, newRegister)).PadLeft(2, "0"c))
                        deviceCompareSets(1)(loop01SetIdx).MeaningList(CONFIG_2_INDEX) = TahoeRegisterDecoder(newRegister, GetRegisterValue(config2Buffer, newRegister))
                        loop01SetIdx += 1
                    ElseIf newRegister.Page = 34 Then
                        deviceCompareSets(2)(globalSetIdx)(CONFIG_2_INDEX) = ("0x" + Hex(GetRegisterValue(config2Buffer, newRegister)).PadLeft(2, "0"c))
                        deviceCompareSets(2)(globalSetIdx).MeaningList(CONFIG_2_INDEX) = TahoeRegisterDecoder(newRegister, GetRegisterValue(config2Buffer, newRegister))
                        globalSetIdx += 1
                    Else
                        Exit For
                    End If
                Next
            End If

            loadConfigDisplayName(CONFIG_2_INDEX)
        End If
        ' After any config 2 attempt, the show-differences option becomes visible whatever the
        ' user level.
        radShowDiff.Visible = True
    End Sub

    ''' <summary>
    ''' Turns a raw field value into a display string: Delta * value + Offset followed by the unit.
    ''' A register whose Max is 0 has an empty meaning, for example Delta 0.5, Offset 0, value 10
    ''' and unit "V" give "5 V".
    ''' </summary>
    Private Function TahoeRegisterDecoder(register As RegisterClass, value As Integer) As String
        Dim meaning As String

        If register.Signed Then
            ' Signed fields are converted from their raw Length-bit form before scaling.
            value = UInt2Int(value, register.Length)
        End If

        If register Is Nothing Then
            meaning = ""
        Else
            If register.Max <> 0 Then
                meaning = (register.Delta * value + register.Offset).ToString & " " & register.Unit
            Else
                meaning = ""
            End If
        End If

        Return meaning
    End Function

    ''' <summary>
    ''' Fills every tab's list from its compare sets; nothing is drawn until config 1 is loaded.
    ''' Show All lists every register and colours each row by its IsDifferent flag once config 2 is
    ''' present. The other mode lists only the differing registers, on the normal background.
    ''' </summary>
    Private Sub GenerateCompareListView()
        'Declaration
        Dim newSummaryItem As ListViewItem

        If configLoaded(CONFIG_1_INDEX) Then
            If radShowAll.Checked Then
                For I As Integer = 0 To compareSummary.Count - 1
                    compareSummary(I).Items.Clear()
                    ' Relies on deviceCompareSets having one list per list view, in the same tab
                    ' order.
                    For Each registerSet As I2CConfigComapreSet In deviceCompareSets(I)
                        newSummaryItem = compareSummary(I).Items.Add(registerSet.RegisterAddress)
                        newSummaryItem.SubItems.Add(registerSet.RegisterName)
                        newSummaryItem.SubItems.Add(registerSet(CONFIG_1_INDEX))
                        newSummaryItem.SubItems.Add(registerSet.MeaningList(CONFIG_1_INDEX))

                        ' Config 2's columns are left empty until config 2 has entries in the
                        ' sets.
                        If configAddedtoSets(CONFIG_2_INDEX) Then
                            newSummaryItem.SubItems.Add(registerSet(CONFIG_2_INDEX))
                            newSummaryItem.SubItems.Add(registerSet.MeaningList(CONFIG_2_INDEX))
                            ' Differing registers are coloured across the whole row, so every
                            ' subitem gets the background.
                            If registerSet.IsDifferent Then
                                For m As Integer = 0 To newSummaryItem.SubItems.Count - 1
                                    newSummaryItem.SubItems(m).BackColor = Color.LightCoral
                                Next
                            Else
                                For m As Integer = 0 To newSummaryItem.SubItems.Count - 1
                                    newSummaryItem.SubItems(m).BackColor = Color.AliceBlue
                                Next
                            End If
                        End If

                    Next
                Next
            Else
                For I As Integer = 0 To compareSummary.Count - 1
                    compareSummary(I).Items.Clear()
                    For Each registerSet As I2CConfigComapreSet In deviceCompareSets(I)
                        If registerSet.IsDifferent Then
                            newSummaryItem = compareSummary(I).Items.Add(registerSet.RegisterAddress)
                            newSummaryItem.SubItems.Add(registerSet.RegisterName)
                            newSummaryItem.SubItems.Add(registerSet(CONFIG_1_INDEX))
                            newSummaryItem.SubItems.Add(registerSet.MeaningList(CONFIG_1_INDEX))
                            newSummaryItem.SubItems.Add(registerSet(CONFIG_2_INDEX))
                            newSummaryItem.SubItems.Add(registerSet.MeaningList(CONFIG_2_INDEX))
                            For m As Integer = 0 To newSummaryItem.SubItems.Count - 1
                                newSummaryItem.SubItems(m).BackColor = Color.AliceBlue
                            Next
                        End If
                    Next
                Next
            End If

        End If
    End Sub

    ''' <summary>
    ''' Sets IsDifferent on every compare set by comparing the two data strings as text; the
    ''' meanings are not compared. Both configs must be in the sets, otherwise nothing changes.
    ''' </summary>
    Private Sub PerformComparison()
        If configAddedtoSets(CONFIG_1_INDEX) And configAddedtoSets(CONFIG_2_INDEX) Then
            For m As Integer = 0 To compareSummary.Count - 1
                For I As Integer = 0 To deviceCompareSets(m).Count - 1
                    ' Both strings come from the same Hex formatting, so equal values always give
                    ' equal text, for example "0x1F" and "0x1F".
                    If Not deviceCompareSets(m)(I)(CONFIG_1_INDEX) = deviceCompareSets(m)(I)(CONFIG_2_INDEX) Then
                        deviceCompareSets(m)(I).IsDifferent = True
                    Else
                        deviceCompareSets(m)(I).IsDifferent = False
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Rewrites the Data and Meaning headers of config 1 (columns 2 and 3) or config 2 (columns 4
    ''' and 5) on every tab from the display-name box. Any index other than CONFIG_1_INDEX updates
    ''' config 2's columns.
    ''' </summary>
    Private Sub loadConfigDisplayName(ByVal configIndex As Integer)
        If configIndex = CONFIG_1_INDEX Then
            For i As Integer = 0 To compareSummary.Count - 1
                compareSummary(i).Columns(2).Text = "Data " & "(" & txtDisplayName1.Text & ")"
                compareSummary(i).Columns(3).Text = "Meaning " & "(" & txtDisplayName1.Text & ")"
            Next
        Else
            For i As Integer = 0 To compareSummary.Count - 1
                compareSummary(i).Columns(4).Text = "Data " & "(" & txtDisplayName2.Text & ")"
                compareSummary(i).Columns(5).Text = "Meaning " & "(" & txtDisplayName2.Text & ")"
            Next
        End If
    End Sub

    ''' <summary>
    ''' Keeps the headers in step with the display name, whether the user edits it or a load sets
    ''' it.
    ''' </summary>
    Private Sub txtDisplayName1_TextChanged(sender As Object, e As EventArgs) Handles txtDisplayName1.TextChanged
        loadConfigDisplayName(CONFIG_1_INDEX)
    End Sub

    Private Sub txtDisplayName2_TextChanged(sender As Object, e As EventArgs) Handles txtDisplayName2.TextChanged
        loadConfigDisplayName(CONFIG_2_INDEX)
    End Sub

    ''' <summary>
    ''' Redraws when the show-all choice changes; the formLoaded check skips events raised while the
    ''' form is still being set up.
    ''' </summary>
    Private Sub radShowAll_CheckedChanged(sender As Object, e As EventArgs) Handles radShowAll.CheckedChanged
        If formLoaded Then
            GenerateCompareListView()
        End If
    End Sub

    ''' <summary>
    ''' Runs on every show, since closing only hides the form, so the device read buttons follow the
    ''' current device count, and Read 2 waits until config 1 is in the sets.
    ''' </summary>
    Private Sub ListViewConfigComparator_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If GlobalVariables.TotalDevices = 0 Then
            btnReadRegisters1.Enabled = False
            btnReadRegisters2.Enabled = False
        Else
            btnReadRegisters1.Enabled = True
            btnReadRegisters2.Enabled = configAddedtoSets(CONFIG_1_INDEX)
        End If

    End Sub
End Class
