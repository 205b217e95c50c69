' Compares two register configurations of one device side by side, each loaded from an .xsf or
' .pcf file or read from the selected device's page buffer. A load step fills config1Buffer or
' config2Buffer, which are indexed by page row and cell. AddCompareSetsConfig1 walks regMap to
' build one compare set per register for each of three tabs, and AddCompareSetsConfig2 adds config
' 2's entries to those same sets. PerformComparison then flags the sets whose data differs, and
' GenerateCompareListView fills the three list views in show-all or show-differences mode. Config
' 1 has to be added first, because config 2 writes into sets that config 1 creates. The differing
' rows can also be exported as CSV.
Option Explicit On

Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Drawing
Imports System.Windows.Forms
''' <summary>
''' Each button handler runs the same sequence: fill a buffer, add it to the sets, compare, then
''' redraw the lists.
''' </summary>
Public Class SierraComparator

    'Variables
    Dim config1Name As String
    Dim config2Name As String
    ''' <summary>
    ''' Register data per configuration, indexed by (page row, cell): 12 rows by 256 cells of
    ''' strings. The parsers put the three configuration pages into rows 0, 1 and 2 and other
    ''' recognised prefixes into row 6, and GetRegisterValue reads them back.
    ''' </summary>
    Dim config1Buffer(11, &HFF) As String
    Dim config2Buffer(11, &HFF) As String

    'Flags for the comparison
    Dim configLoaded(1) As Boolean
    ''' <summary>
    ''' configLoaded marks that a buffer holds data, and configAddedtoSets marks that its entries
    ''' are in deviceCompareSets. Element 0 is config 1 and element 1 is config 2.
    ''' configAddedtoSets(0) gates the config 2 controls, because config 2 writes into the sets that
    ''' config 1 builds.
    ''' </summary>
    Dim configAddedtoSets(1) As Boolean
    'Set by LoadDeviceFile when the whole file has been read
    Dim deviceFileRead As Boolean
    ''' <summary>
    ''' Position of each configuration in the flag arrays and in every compare set's data and
    ''' meaning lists. Config 1's entries are added first, so they sit at 0, and config 2's entries
    ''' are appended at 1.
    ''' </summary>
    Dim CONFIG_1_INDEX As Integer = 0 'just a place holder for the index of comparison sets.
    Dim CONFIG_2_INDEX As Integer = 1

    ''' <summary>
    ''' One width ratio for each of the six list view columns (indices 0 to 5). Each ratio is column
    ''' width over list width, and all three tabs share it because their columns are built
    ''' identically.
    ''' </summary>
    Dim columnWidthCoefficient(5) As Single

    'flag for if the form has been loaded
    Dim formLoaded As Boolean = False

    'List of Configuration Comparison sets
    Dim deviceCompareSets As New List(Of List(Of I2CConfigComapreSet))

    '//////////////////////////////////
    'Register Map Array Initialization
    '//////////////////////////////////
    Dim regMap(,) As String = SierraRegisterModule.SierraRegisterArray
    ''' <summary>
    ''' Column positions within a regMap row, used to fill a RegisterClass. UNIT_INDEX + 1 = 15 is
    ''' also taken as the row width when rows are counted.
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
    ''' One tab per entry. Tab i, compareSummary(i) and deviceCompareSets(i) share index i, and they
    ''' hold the registers of pages 32, 33 and 34 in that order.
    ''' </summary>
    Dim tabName() As String = {"Loop 0 Configuration", "Loop 1 Configuration", "Global Configuration"}
    '3 list views to hold differences
    Dim WithEvents compareSummary As New List(Of FlickerFreeListView)
    Dim WithEvents comparisonTab As New TabControl
    Dim recentlyLoadedExcel As String

    '----------------------------------
    ' MAIN FORM INITIALIZATION
    '----------------------------------
    Private Sub ListViewConfigComparison_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '---------------------------------------------------------------------------
        'Setup Start
        'Generate the comparison tabs
        Call GenerateComparisonTab()
        'Set the device info
        lblDeviceInfo.Text = "Device: " & Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).DeviceText
        'set default column width 
        For j = 0 To compareSummary.Count - 1
            ' Records each column's share of the list width: the 140-pixel Address column on a
            ' 1000-pixel list gives 0.14. AdjustTabSize multiplies this back by the current width,
            ' and the ratios must exist before formLoaded turns True.
            For col = 0 To compareSummary.Item(j).Columns.Count - 1

                columnWidthCoefficient(col) = CSng(compareSummary.Item(j).Columns.Item(col).Width / compareSummary.Item(j).Size.Width)

            Next
        Next
        'Done with the setup
        formLoaded = True
        'Set the text box readonly
        txtConfigPath1.ReadOnly = True
        txtConfigPath2.ReadOnly = True
        'Set the showall registers and show difference visibility
        If Board.UserLevel = "MOUNTAIN" Or Board.UserLevel = "FAE" Then
            ' The show-all and show-differences choice is offered at these two user levels.
            ' AddCompareSetsConfig2 later makes radShowDiff visible at every level.
            radShowAll.Visible = True
            radShowDiff.Visible = True
        Else
            radShowAll.Visible = False
            radShowDiff.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Turns a user close into a hide. Closing is cancelled unless Windows is shutting down,
    ''' Application.Exit was called or the owner form is closing. As a result, the loaded buffers
    ''' and compare sets are still there the next time the form is shown.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)

        If e.CloseReason <> CloseReason.WindowsShutDown _
        AndAlso e.CloseReason <> CloseReason.ApplicationExitCall _
        AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        ' The form is hidden after the base handler runs, whether or not the close was cancelled.
        Me.Hide()
    End Sub

    '----------------------------------------------------------------
    '   COMPARISON TAB INITIAlIZATION 
    '----------------------------------------------------------------
    Private Sub GenerateComparisonTab()

        'Add the comparison tab to the form
        comparisonTab.Location = New Point(14, 116)
        ' Setting the size can raise SizeChanged before the list views exist; AdjustTabSize does
        ' nothing until formLoaded is set, so that early call is harmless.
        comparisonTab.Size = New Size(1008, 478)
        comparisonTab.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Me.Controls.Add(comparisonTab)

        For i = 0 To tabName.Count - 1
            comparisonTab.TabPages.Add(tabName(i))
        Next
        'For page A, B, and C global configuration.
        For i = 0 To tabName.Count - 1
            ' Each list gets six columns in a fixed order: address, register name, then data and
            ' meaning for config 1 (columns 2 and 3) and for config 2 (columns 4 and 5).
            ' loadConfigDisplayName and GenerateCompareListView both depend on this order.
            Dim list As New FlickerFreeListView
            list.Size = New Size(1000, 450)
            list.Columns.Add("Address", 140, HorizontalAlignment.Center)
            list.Columns.Add("GUI Control Name", 160, HorizontalAlignment.Center)
            list.Columns.Add("Data (" & config1Name & ")", 150, HorizontalAlignment.Center)
            list.Columns.Add("Meaning (" & config1Name & ")", 200, HorizontalAlignment.Center)
            list.Columns.Add("Data (" & config2Name & ")", 150, HorizontalAlignment.Center)
            list.Columns.Add("Meaning (" & config2Name & ")", 200, HorizontalAlignment.Center)
            list.Location = New Point(0, 0)
            ' The lists are named lvwSummary0 to lvwSummary2, after their tab index.
            list.Name = "lvwSummary" + CType(i, String)
            list.View = View.Details
            list.FullRowSelect = True
            list.GridLines = True
            list.HeaderStyle = ColumnHeaderStyle.Nonclickable
            list.BackColor = System.Drawing.Color.AliceBlue
            compareSummary.Add(list)
            compareSummary.Item(i).Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            comparisonTab.TabPages.Item(i).Controls.Add(compareSummary.Item(i))

        Next

    End Sub

    Private Sub comparisonTab_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comparisonTab.SelectedIndexChanged
        Call AdjustTabSize()
    End Sub

    ''' <summary>
    ''' Switching tabs or resizing re-applies the stored column ratios.
    ''' </summary>
    Private Sub comparisonTab_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comparisonTab.SizeChanged
        Call AdjustTabSize()
    End Sub

    Private Sub AdjustTabSize()

        'Resizing the tab
        If formLoaded Then
            For page = 0 To compareSummary.Count - 1
                For col = 0 To compareSummary.Item(page).Columns.Count - 1
                    ' Width is ratio times current list width: 0.14 on a list 1200 pixels wide
                    ' gives 168 pixels. The Single product is converted to the integer Width.
                    compareSummary.Item(page).Columns.Item(col).Width = columnWidthCoefficient(col) * compareSummary.Item(page).Size.Width
                Next
            Next
        End If


    End Sub

    '----------------------------------
    '----------------------------------

    Private Sub btnLoadConfig1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadConfig1.Click

        ' The sets are refreshed and compared only while config 1 counts as loaded.
        ' GenerateCompareListView checks the same flag itself, so the redraw below is harmless
        ' when nothing is loaded.
        Call LoadConfig(CONFIG_1_INDEX)
        If configLoaded(CONFIG_1_INDEX) Then
            Call AddCompareSetsConfig1()
        End If
        If configLoaded(CONFIG_1_INDEX) Then
            Call PerformComparison()
        End If
        Call GenerateCompareListView()

    End Sub
    '----------------------------------
    '----------------------------------
    Private Sub btnLoadConfig2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadConfig2.Click

        ' Nothing is checked here because the callees check the flags themselves:
        ' AddCompareSetsConfig2 needs configLoaded(1), and PerformComparison needs both
        ' configAddedtoSets flags.
        Call LoadConfig(CONFIG_2_INDEX)
        Call AddCompareSetsConfig2()
        Call PerformComparison()
        Call GenerateCompareListView()

    End Sub
    '----------------------------------
    '----------------------------------
    Private Sub LoadDeviceFile(ByRef systemFile As String, ByRef configbuffer(,) As String)

        ' Parses an .xsf file in two passes over one reader. The first pass checks the CRC32 of
        ' the lines from after the checksum line through [End]; the second rewinds and copies each
        ' device's config rows into configbuffer. deviceFileRead stays False on every early exit
        ' or exception and becomes True only after the whole file has been walked, and LoadConfig
        ' reads it after the call.
        Dim header As String
        Dim updatedCRC32PCF As String
        Dim numOfConfigFiles As Integer
        Dim currentLine As Integer
        ' Holds the checksummed lines in 3001 slots, so the text from the CRC32 line to [End] must
        ' fit in that many lines.
        Dim constructed(3000) As String
        Dim i2cAddress As Byte
        Dim currentPage As Integer
        Dim currentPageIndex As Integer
        Dim numOfRegs As Integer
        Dim deviceSectionSize As Integer
        Dim tempPageData As String
        Dim fileNameWithoutExtension As String = Path.GetFileNameWithoutExtension(systemFile)
        Dim setAddressFormat As String

        'Load xsf file
        Dim readAllText As New StreamReader(systemFile)
        deviceFileRead = False

        Try
            'Check CRC32 checksum
            header = readAllText.ReadLine
            ' Scans to the checksum line. If the stream ends first, the file is rejected and the
            ' reader is closed here.
            Do Until (header.Contains("CRC32 :"))
                If readAllText.EndOfStream Then
                    MsgBox("This is not a xsf file.")
                    readAllText.Close()
                    Exit Sub
                End If
                header = readAllText.ReadLine
            Loop

            ' The stored checksum is the header text from character 10 on. It is compared as text
            ' with the calculated value.
            updatedCRC32PCF = header.Substring(10)
            'Obtain data before CRC32 checksum
            currentLine = 0
            header = readAllText.ReadLine
            Do Until (header = "[End]")
                constructed(currentLine) = header
                currentLine = currentLine + 1
                header = readAllText.ReadLine
            Loop

            ' The [End] line itself is stored and counted, so it is part of the checksummed text.
            constructed(currentLine) = header
            currentLine = currentLine + 1
            'Calculate the CRC32 checksum
            Dim calculatedCheckSum As String
            ' Hex gives uppercase digits with no leading zeros, so the result is padded to 8
            ' digits to match the stored form: &H1A2B3C becomes 001A2B3C.
            calculatedCheckSum = Hex(CalculateCRC32(constructed, currentLine)).PadLeft(8, CType("0", Char))
            If updatedCRC32PCF <> calculatedCheckSum And updatedCRC32PCF <> "00000000" Then
                MsgBox("Error: CRC32 verificatin failed.", MsgBoxStyle.Critical)
                Exit Sub
            End If


            '-----------------------------------
            ' Reading through file info
            '-----------------------------------
            readAllText.DiscardBufferedData()
            ' StreamReader reads ahead into its own buffer. Discarding that buffer before
            ' rewinding keeps ReadLine from returning stale lines left over from the first pass.
            readAllText.BaseStream.Position = 0

            header = readAllText.ReadLine

            ' The address-format line decides how device addresses are read below. If the text
            ' after the colon and space is 8-Bit, addresses are 8-bit; anything else means 7-bit.
            Do Until (header.Contains("i2c Address Format"))
                header = readAllText.ReadLine
            Loop

            If header.Substring(header.IndexOf(":") + 2) = "8-Bit" Then
                setAddressFormat = "8-Bit"
            Else
                setAddressFormat = "7-Bit"
            End If

            ' Each pass of the outer loop handles one device section. It finds the //Device line,
            ' skips a fixed number of lines to the address, skips to the end of the user
            ' properties, then reads config rows until End Config Data. The line after that ends
            ' the loop if it is [End]; otherwise the next pass searches on for //Device.
            numOfConfigFiles = 0
            header = readAllText.ReadLine

            'File reading should be exactly the same as xsf file creation
            Do Until (header = "[End]")
                'Device section
                Do Until (header.Contains("//Device"))
                    header = readAllText.ReadLine
                Loop

                Dim deviceInfoHeader As String = header.Substring(header.IndexOf(":") + 2)
                ' The two lines after the device header are skipped; the third line holds the
                ' address.
                header = readAllText.ReadLine
                header = readAllText.ReadLine
                '------------------------------------
                ' Read i2c Address from each Psys file
                '------------------------------------
                header = readAllText.ReadLine
                ' The address is the hex text starting two characters after the line's last space,
                ' parsed into a byte through a &H prefix.
                i2cAddress = CByte("&H" & header.Substring(header.LastIndexOf(" ") + 3))
                If setAddressFormat = "8-Bit" Then
                    ' An 8-bit address is the 7-bit address shifted left one place, so halving it
                    ' recovers the 7-bit form: &HB0 (176) gives &H58 (88).
                    i2cAddress = CByte(i2cAddress / 2)
                End If

                header = readAllText.ReadLine
                header = readAllText.ReadLine
                header = readAllText.ReadLine
                Dim enLineFlag As Boolean = False
                ' The user properties up to this marker are skipped; none of them are kept.
                Do Until (header.Contains("End User Properties"))
                    header = readAllText.ReadLine
                Loop

                ' Two lines after End User Properties are skipped before the first config row.
                header = readAllText.ReadLine
                header = readAllText.ReadLine
                Do Until (header.Contains("End Config Data"))
                    ' A row's first two characters pick the buffer row: 20, 21 and 22 go to rows
                    ' 0, 1 and 2, and any other prefix goes to row 6.
                    If header.Substring(0, 2) = "20" Then

                        currentPage = 0

                    ElseIf header.Substring(0, 2) = "21" Then

                        currentPage = 1

                    ElseIf header.Substring(0, 2) = "22" Then

                        currentPage = 2

                    Else

                        currentPage = 6
                    End If
                    ' The next two characters are the row's first cell index in hex, so 1F gives
                    ' 31.
                    currentPageIndex = CInt("&H" & header.Substring(2, 2))
                    header = header.Substring(header.IndexOf(" ") + 1)

                    ' Each row carries 16 four-character words separated by single spaces, stored
                    ' in consecutive cells. A row starting 2110 fills buffer row 1, cells 16
                    ' through 31. Because the second dimension ends at 255, a row can start at
                    ' &HF0 at most.
                    For j As Integer = 0 To 15
                        tempPageData = header.Substring(0, 4)
                        ' A ---- word carries no data, and the cell keeps whatever it held before.
                        If tempPageData <> "----" Then
                            configbuffer(currentPage, currentPageIndex) = tempPageData
                        End If
                        header = header.Substring(header.IndexOf(" ") + 1)
                        currentPageIndex = currentPageIndex + 1
                    Next
                    header = readAllText.ReadLine
                Loop

                header = readAllText.ReadLine
            Loop
            deviceFileRead = True

        Catch ex As Exception
            ' Any parse error shows the full exception text and leaves deviceFileRead False. An
            ' example is ReadLine returning Nothing at end of file, which makes the next Contains
            ' call throw. Finally closes the reader on every path out of the Try, including the
            ' Exit Sub statements.
            MsgBox(ex.ToString)
        Finally
            readAllText.Close()
        End Try

    End Sub

    '----------------------------------
    '----------------------------------
    '----------------------------------
    '----------------------------------
    Private Sub LoadConfig(ByVal configIndex As Integer)

        ' Lets the user pick a file for the given configuration and fills that configuration's
        ' buffer from it: .xsf files go through LoadDeviceFile, and .pcf files are parsed here. On
        ' success the path box and a default display name are set and configLoaded goes True. On a
        ' failed parse the earlier path and name come back and configLoaded goes False. Cancelling
        ' the dialog changes nothing.
        Dim OpenFileDialog1 As New OpenFileDialog()
        Dim holdConfig As String = ""
        Dim holdName As String = ""
        Dim configNum As Integer
        OpenFileDialog1.DefaultExt = "xsf"
        OpenFileDialog1.Filter = "XDP System File (*.xsf)|*.xsf|Taldelix Config File (*.pcf)|*.pcf|All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.Title = "Open File"
        OpenFileDialog1.CheckFileExists = True

        'Save the path in case there is no file selected (or cancel button is clicked.)
        Select Case configIndex
            ' The current texts are kept so that a failed parse can put them back.
            Case CONFIG_1_INDEX

                holdConfig = txtConfigPath1.Text
                holdName = txtDisplayName1.Text

            Case CONFIG_2_INDEX

                holdConfig = txtConfigPath2.Text
                holdName = txtDisplayName2.Text

        End Select

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim whichPage As Integer
            Dim currentRegister As String
            Dim regIndex As Integer
            Dim streamReader As New StreamReader(OpenFileDialog1.FileName)
            Dim extension As String = System.IO.Path.GetExtension(OpenFileDialog1.FileName)
            Dim header, strHoldData As String
            Dim n1 As Integer
            Dim fileRead As Boolean = False

            If extension = ".xsf" Then 'XSF file

                'Read File header
                header = streamReader.ReadLine

                'Read file properties and device information
                Do Until header Is Nothing OrElse header.Contains("Number of Devices")
                    header = streamReader.ReadLine
                Loop
                ' Nothing from ReadLine means the file ended without a Number of Devices line.
                If header Is Nothing Then
                    MsgBox("This is not a xsf file.")
                    streamReader.Close()
                    Exit Sub
                End If

                ' Only a file whose device count, read as text after the colon and space, is
                ' exactly 1 is accepted.
                If header.Substring(header.IndexOf(":") + 2) = "1" Then
                Else
                    MsgBox("There are more than one device in this file.")
                    streamReader.Close()
                    Exit Sub
                End If

                header = streamReader.ReadLine

                Select Case configIndex

                    Case CONFIG_1_INDEX
                        ' LoadDeviceFile opens the file again with its own reader and starts from
                        ' the top, so the position reached here does not matter. The ByRef buffer
                        ' is filled in place.
                        LoadDeviceFile(OpenFileDialog1.FileName, config1Buffer)
                    Case CONFIG_2_INDEX
                        LoadDeviceFile(OpenFileDialog1.FileName, config2Buffer)

                End Select
                ' The result of the .xsf branch is whatever LoadDeviceFile left in deviceFileRead.
                fileRead = deviceFileRead

            ElseIf extension = ".pcf" Then ' PCF file.

                'Read the first unecessary portion.
                header = streamReader.ReadLine()

                ' Lines before the first one containing 4001 are skipped; that line is the first
                ' one parsed.
                Do Until header.Contains("4001")
                    header = streamReader.ReadLine()
                Loop


                ' Rows are read until the exact line //%CONFIG_END. A file without that line makes
                ' ReadLine return Nothing, and the Substring call then throws.
                Do Until header = "//%CONFIG_END"

                    'If it's a comment in the pcf file just ignore those lines.
                    If header.Substring(0, 2) <> "//" Then


                        ' Prefixes 40, 42, 44 and 80 map to buffer rows 0, 1, 2 and 6. Any other
                        ' prefix leaves whichPage at its value from the previous row, which is 0
                        ' before the first row.
                        Select Case (header.Substring(0, 2))

                            Case "40"
                                whichPage = 0
                            Case "42"
                                whichPage = 1
                            Case "44"
                                whichPage = 2
                            Case "80"
                                whichPage = 6

                        End Select
                        'get the padded register number.
                        currentRegister = header.Substring(2, 2)

                        'Convert that register number padded to a int.
                        regIndex = CInt(("&H" & currentRegister))

                        'Start reading data in correct order.
                        Select Case configIndex
                            Case CONFIG_1_INDEX
                                ' Characters 2 and 3 give the cell in hex, so a line starting 4012
                                ' writes row 0, cell 18. Characters 5 to 20 are the register's 16
                                ' bits as binary digits, and Bin2Hex turns them into hex text.
                                config1Buffer(whichPage, regIndex) = Bin2Hex(header.Substring(5, 16))
                            Case CONFIG_2_INDEX
                                config2Buffer(whichPage, regIndex) = Bin2Hex(header.Substring(5, 16))
                        End Select


                    End If
                    'Get the next line.
                    header = streamReader.ReadLine()

                Loop
                streamReader.Close()
                fileRead = True
            End If
            streamReader.Close()

            Select Case configIndex
                Case CONFIG_1_INDEX
                    ' fileRead is True for a .pcf that reached its end marker or an .xsf that
                    ' LoadDeviceFile finished. Any other extension leaves it False, so the old
                    ' path and name are restored.
                    If fileRead AndAlso config1Buffer IsNot Nothing Then
                        txtConfigPath1.Text = OpenFileDialog1.FileName
                        txtDisplayName1.Text = "Config File 1"
                        configLoaded(configIndex) = True
                    Else
                        txtConfigPath1.Text = holdConfig
                        txtDisplayName1.Text = holdName
                        configLoaded(configIndex) = False
                    End If
                Case CONFIG_2_INDEX
                    If fileRead AndAlso config2Buffer IsNot Nothing Then
                        txtConfigPath2.Text = OpenFileDialog1.FileName
                        txtDisplayName2.Text = "Config File 2"
                        configLoaded(configIndex) = True
                    Else
                        txtConfigPath2.Text = holdConfig
                        txtDisplayName2.Text = holdName
                        configLoaded(configIndex) = False
                    End If
            End Select

        End If
        OpenFileDialog1.Dispose()
        OpenFileDialog1 = Nothing
    End Sub
    '----------------------------------
    '----------------------------------
    '----------------------------------
    '----------------------------------
    Private Sub btnReadRegister1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadRegisters1.Click

        ' The shown address is doubled in 8-bit mode and padded to two hex digits: &H58 shows as
        ' B0 in 8-bit form and as 58 otherwise.
        Dim addressString As String
        If Use8BitAddress Then
            addressString = Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, CType("0", Char))
        Else
            addressString = Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, CType("0", Char))
        End If

        'set config in buffer
        config1Buffer = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer
        ' The device's page buffer becomes config 1's data and is marked loaded without a file, so
        ' the steps below run just as they do after a file load.
        configLoaded(CONFIG_1_INDEX) = True
        'Add config to the comparison sets. 
        Call AddCompareSetsConfig1()

        'Perform comparison (If both configs are loaded)
        Call PerformComparison()

        'Generate the compare tab
        Call GenerateCompareListView()

        'Display the path
        txtConfigPath1.Text = " " + "0x" + addressString + " (" + Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber + ") - " + Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).DeviceText
        ' Setting the display name raises TextChanged, which renames the config 1 column headers
        ' through loadConfigDisplayName.
        txtDisplayName1.Text = "0x" + addressString + " - " + Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber

    End Sub

    ''' <summary>
    ''' Runs the same steps as the config 1 read, for config 2. The button is enabled only after
    ''' config 1's sets exist, because AddCompareSetsConfig2 indexes into them.
    ''' </summary>
    Private Sub btnReadRegister2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadRegisters2.Click

        Dim addressString As String
        If Use8BitAddress Then
            addressString = Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, CType("0", Char))
        Else
            addressString = Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, CType("0", Char))
        End If

        'set config in buffer
        config2Buffer = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PageBuffer
        configLoaded(CONFIG_2_INDEX) = True

        'Add compare sets
        Call AddCompareSetsConfig2()

        'Perform comparison (If both configs are loaded)
        Call PerformComparison()

        'Generate the compare tab
        Call GenerateCompareListView()

        'Display the path
        txtConfigPath2.Text = " " + "0x" + addressString + " (" + Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber + ") - " + Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).DeviceText
        txtDisplayName2.Text = "0x" + addressString + " - " + Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber

    End Sub

    '----------------------------------------------------
    'AddCompareSetsConfig1 = Add Configuration 1 to the list of comparison sets.
    ' If Config1 has already been added it will simply update the buffer in compareSet
    ' without generating new items.  This saves time on regeneratinging the compare set which contains all
    ' the register and places. 
    '----------------------------------------------------
    Private Sub AddCompareSetsConfig1()
        'Exit if config is not loaded

        If configLoaded(CONFIG_1_INDEX) Then
            'If config is not added, update the register data for config 1 
            'else, insert items into the list (create new set)
            If configAddedtoSets(CONFIG_1_INDEX) = False Then
                'Clear the lists and recreate it
                For i = 0 To deviceCompareSets.Count - 1
                    ' First build: any old inner lists are emptied before three fresh lists for
                    ' tabs 0, 1 and 2 are filled with one compare set per regMap row.
                    deviceCompareSets(i).Clear()
                Next

                Dim listA As New List(Of I2CConfigComapreSet)
                Dim listB As New List(Of I2CConfigComapreSet)
                Dim listC As New List(Of I2CConfigComapreSet)

                ' regMap.Length counts every cell, so dividing by the 15 columns gives the row
                ' count: 1500 cells give rows 0 to 99.
                For k As Integer = 0 To (regMap.Length / (UNIT_INDEX + 1)) - 1
                    Dim holdSet As New I2CConfigComapreSet
                    'Create a register object for temp
                    'initialize register object
                    Dim regHold As New RegisterClass("", 32, 0, 0, 0, 0, "RW_2", 0, "", False, 0, 0, 0, 0, "", "")

                    regHold.Page = CInt(regMap(k, PAGE_INDEX))
                    regHold.PageIndex = CInt(regMap(k, PAGEINDEX_INDEX))
                    regHold.Address = CInt(regMap(k, ADDRESS_INDEX))
                    regHold.Register = regMap(k, REGISTER_NAME_INDEX)
                    regHold.Start = CInt(regMap(k, START_INDEX))
                    regHold.Length = CInt(regMap(k, LENGTH_INDEX))
                    regHold.Signed = CBool(regMap(k, SIGNED_INDEX))
                    regHold.Delta = CSng(regMap(k, DELTA_INDEX))
                    regHold.Offset = CSng(regMap(k, OFFSET_INDEX))
                    regHold.Max = CSng(regMap(k, MAX_INDEX))
                    regHold.Min = CSng(regMap(k, MIN_INDEX))
                    regHold.Unit = regMap(k, UNIT_INDEX)

                    ' The label joins page and address in hex with the bit range written high:low.
                    ' Page 32, address 5, start 4 and length 3 give 0x2005 [6:4].
                    holdSet.RegisterAddress = "0x" & Hex(regHold.Page) & Hex(regHold.Address).PadLeft(2, CType("0", Char)) &
                        " [" & (regHold.Start + regHold.Length - 1).ToString & ":" & regHold.Start.ToString & "]"

                    ' Config 1's value is the first DataList entry, written as 0x plus at least
                    ' two hex digits, so 3 becomes 0x03. Its meaning is likewise the first
                    ' MeaningList entry.
                    holdSet.DataList.Add("0x" & Hex(GetRegisterValue(config1Buffer, regHold)).PadLeft(2, CType("0", Char)))

                    Dim meaning As String
                    meaning = ""

                    meaning = RegisterDecoder(regHold, GetRegisterValue(config1Buffer, regHold))

                    holdSet.MeaningList.Add(meaning)
                    holdSet.RegisterName = regHold.Register

                    ' Pages 32, 33 and 34 go to the lists for tabs 0, 1 and 2. The walk stops at
                    ' the first row on any other page, so rows of these pages must come before
                    ' every other row in regMap.
                    If regHold.Page = 32 Then
                        listA.Add(holdSet)
                    ElseIf regHold.Page = 33 Then
                        listB.Add(holdSet)
                    ElseIf regHold.Page = 34 Then
                        listC.Add(holdSet)

                    Else
                        Exit For
                    End If
                Next

                ' The lists are appended in tab order, so deviceCompareSets(0) to (2) line up with
                ' compareSummary(0) to (2).
                deviceCompareSets.Add(listA)
                deviceCompareSets.Add(listB)
                deviceCompareSets.Add(listC)

                ' Config 2 can be loaded or read from now on, because its step adds to the sets
                ' built above.
                btnLoadConfig2.Enabled = True
                btnReadRegisters2.Enabled = True
                txtConfigPath2.Enabled = True
                txtDisplayName2.Enabled = True

                configAddedtoSets(CONFIG_1_INDEX) = True

            Else
                'Compare Sets already exist.  Just need to overwrite the data without the generation of the items.
                'Insert data only.  Don't add new list item, update old list item instead.
                Dim CONFIG_1_INDEX As Integer = 0
                Dim CONFIG_2_INDEX As Integer = 1
                ' Refresh path: this walks regMap in the same order as the build, so each per-tab
                ' counter reaches the set it created. It then overwrites position 0 through the
                ' set's Item indexer and MeaningList, in place.
                Dim listA_indx As Integer = 0
                Dim listB_indx As Integer = 0
                Dim listC_indx As Integer = 0
                For k As Integer = 0 To (regMap.Length / (UNIT_INDEX + 1)) - 1
                    Dim regHold As New RegisterClass("", 32, 0, 0, 0, 0, "RW_2", 0, "", False, 0, 0, 0, 0, "", "")

                    regHold.Page = CInt(regMap(k, PAGE_INDEX))
                    regHold.PageIndex = CInt(regMap(k, PAGEINDEX_INDEX))
                    regHold.Address = CInt(regMap(k, ADDRESS_INDEX))
                    regHold.Register = regMap(k, REGISTER_NAME_INDEX)
                    regHold.Start = CInt(regMap(k, START_INDEX))
                    regHold.Length = CInt(regMap(k, LENGTH_INDEX))
                    regHold.Signed = CBool(regMap(k, SIGNED_INDEX))
                    regHold.Delta = CSng(regMap(k, DELTA_INDEX))
                    regHold.Offset = CSng(regMap(k, OFFSET_INDEX))
                    regHold.Max = CSng(regMap(k, MAX_INDEX))
                    regHold.Min = CSng(regMap(k, MIN_INDEX))
                    regHold.Unit = regMap(k, UNIT_INDEX)

                    If regHold.Page = 32 Then
                        deviceCompareSets.Item(0).Item(listA_indx).Item(CONFIG_1_INDEX) = "0x" & Hex(GetRegisterValue(config1Buffer, regHold)).PadLeft(2, CType("0", Char))
                        deviceCompareSets.Item(0).Item(listA_indx).MeaningList(CONFIG_1_INDEX) = RegisterDecoder(regHold, GetRegisterValue(config1Buffer, regHold))
                        listA_indx = listA_indx + 1

                    ElseIf regHold.Page = 33 Then
                        deviceCompareSets.Item(1).Item(listB_indx).Item(CONFIG_1_INDEX) = "0x" & Hex(GetRegisterValue(config1Buffer, regHold)).PadLeft(2, CType("0", Char))
                        deviceCompareSets.Item(1).Item(listB_indx).MeaningList(CONFIG_1_INDEX) = RegisterDecoder(regHold, GetRegisterValue(config1Buffer, regHold))
                        listB_indx = listB_indx + 1
                    ElseIf regHold.Page = 34 Then
                        deviceCompareSets.Item(2).Item(listC_indx).Item(CONFIG_1_INDEX) = "0x" & Hex(GetRegisterValue(config1Buffer, regHold)).PadLeft(2, CType("0", Char))
                        deviceCompareSets.Item(2).Item(listC_indx).MeaningList(CONFIG_1_INDEX) = RegisterDecoder(regHold, GetRegisterValue(config1Buffer, regHold))
                        listC_indx = listC_indx + 1
                    Else
                        Exit For
                    End If


                Next

            End If
            'Pass the displaying config buffer into the diaplay name for the list view.
            Call loadConfigDisplayName(CONFIG_1_INDEX)
        End If

    End Sub

    '----------------------------------------------------
    '----------------------------------------------------
    Private Sub AddCompareSetsConfig2()
        'Exit if config is not loaded
        If configLoaded(CONFIG_2_INDEX) Then
            ' First add of config 2: its data and meaning are appended to each existing set at
            ' position 1. The per-tab counters land on the right sets only because this is the
            ' same regMap walk, with the same stop, that built them.
            If configAddedtoSets(CONFIG_2_INDEX) = False Then
                Dim CONFIG_2_INDEX As Integer = 1
                Dim listA_indx As Integer = 0
                Dim listB_indx As Integer = 0
                Dim listC_indx As Integer = 0
                For k As Integer = 0 To (regMap.Length / (UNIT_INDEX + 1)) - 1
                    Dim regHold As New RegisterClass("", 32, 0, 0, 0, 0, "RW_2", 0, "", False, 0, 0, 0, 0, "", "")

                    regHold.Page = CInt(regMap(k, PAGE_INDEX))
                    regHold.PageIndex = CInt(regMap(k, PAGEINDEX_INDEX))
                    regHold.Address = CInt(regMap(k, ADDRESS_INDEX))
                    regHold.Register = regMap(k, REGISTER_NAME_INDEX)
                    regHold.Start = CInt(regMap(k, START_INDEX))
                    regHold.Length = CInt(regMap(k, LENGTH_INDEX))
                    regHold.Signed = CBool(regMap(k, SIGNED_INDEX))
                    regHold.Delta = CSng(regMap(k, DELTA_INDEX))
                    regHold.Offset = CSng(regMap(k, OFFSET_INDEX))
                    regHold.Max = CSng(regMap(k, MAX_INDEX))
                    regHold.Min = CSng(regMap(k, MIN_INDEX))
                    regHold.Unit = regMap(k, UNIT_INDEX)

                    If regHold.Page = 32 Then
                        ' This uses the same hex form as config 1, so equal register values give
                        ' equal text for PerformComparison.
                        deviceCompareSets.Item(0).Item(listA_indx).DataList.Add("0x" & Hex(GetRegisterValue(config2Buffer, regHold)).PadLeft(2, CType("0", Char)))
                        deviceCompareSets.Item(0).Item(listA_indx).MeaningList.Add(RegisterDecoder(regHold, GetRegisterValue(config2Buffer, regHold)))
                        listA_indx = listA_indx + 1
                    ElseIf regHold.Page = 33 Then
                        deviceCompareSets.Item(1).Item(listB_indx).DataList.Add("0x" & Hex(GetRegisterValue(config2Buffer, regHold)).PadLeft(2, CType("0", Char)))
                        deviceCompareSets.Item(1).Item(listB_indx).MeaningList.Add(RegisterDecoder(regHold, GetRegisterValue(config2Buffer, regHold)))
                        listB_indx = listB_indx + 1
                    ElseIf regHold.Page = 34 Then
                        deviceCompareSets.Item(2).Item(listC_indx).DataList.Add("0x" & Hex(GetRegisterValue(config2Buffer, regHold)).PadLeft(2, CType("0", Char)))
                        deviceCompareSets.Item(2).Item(listC_indx).MeaningList.Add(RegisterDecoder(regHold, GetRegisterValue(config2Buffer, regHold)))
                        listC_indx = listC_indx + 1
                    Else
                        Exit For
                    End If
                Next

                configAddedtoSets(CONFIG_2_INDEX) = True
            Else
                'Compare Sets already exist.  Just need to overwrite the data without the generation of the items.
                'Insert data only.  Don't add new list item, update old list item instead.

                Dim CONFIG_2_INDEX As Integer = 1
                Dim listA_indx As Integer = 0
                Dim listB_indx As Integer = 0
                Dim listC_indx As Integer = 0
                ' Refresh path: this is the same walk, but it overwrites position 1 of each set
                ' instead of appending.
                For k As Integer = 0 To (regMap.Length / (UNIT_INDEX + 1)) - 1
                    Dim regHold As New RegisterClass("", 32, 0, 0, 0, 0, "RW_2", 0, "", False, 0, 0, 0, 0, "", "")

                    regHold.Page = CInt(regMap(k, PAGE_INDEX))
                    regHold.PageIndex = CInt(regMap(k, PAGEINDEX_INDEX))
                    regHold.Address = CInt(regMap(k, ADDRESS_INDEX))
                    regHold.Register = regMap(k, REGISTER_NAME_INDEX)
                    regHold.Start = CInt(regMap(k, START_INDEX))
                    regHold.Length = CInt(regMap(k, LENGTH_INDEX))
                    regHold.Signed = CBool(regMap(k, SIGNED_INDEX))
                    regHold.Delta = CSng(regMap(k, DELTA_INDEX))
                    regHold.Offset = CSng(regMap(k, OFFSET_INDEX))
                    regHold.Max = CSng(regMap(k, MAX_INDEX))
                    regHold.Min = CSng(regMap(k, MIN_INDEX))
                    regHold.Unit = regMap(k, UNIT_INDEX)

                    If regHold.Page = 32 Then
                        deviceCompareSets.Item(0).Item(listA_indx).Item(CONFIG_2_INDEX) = "0x" & Hex(GetRegisterValue(config2Buffer, regHold)).PadLeft(2, CType("0", Char))
                        deviceCompareSets.Item(0).Item(listA_indx).MeaningList(CONFIG_2_INDEX) = RegisterDecoder(regHold, GetRegisterValue(config2Buffer, regHold))
                        listA_indx = listA_indx + 1
                    ElseIf regHold.Page = 33 Then
                        deviceCompareSets.Item(1).Item(listB_indx).Item(CONFIG_2_INDEX) = "0x" & Hex(GetRegisterValue(config2Buffer, regHold)).PadLeft(2, CType("0", Char))
                        deviceCompareSets.Item(1).Item(listB_indx).MeaningList(CONFIG_2_INDEX) = RegisterDecoder(regHold, GetRegisterValue(config2Buffer, regHold))
                        listB_indx = listB_indx + 1
                    ElseIf regHold.Page = 34 Then
                        deviceCompareSets.Item(2).Item(listC_indx).Item(CONFIG_2_INDEX) = "0x" & Hex(GetRegisterValue(config2Buffer, regHold)).PadLeft(2, CType("0", Char))
                        deviceCompareSets.Item(2).Item(listC_indx).MeaningList(CONFIG_2_INDEX) = RegisterDecoder(regHold, GetRegisterValue(config2Buffer, regHold))
                        listC_indx = listC_indx + 1
                    Else
                        Exit For
                    End If


                Next
            End If
            'Pass the displaying config buffer into the diaplay name for the list view.
            Call loadConfigDisplayName(CONFIG_2_INDEX)
        End If

        'turn on show difference option
        radShowDiff.Visible = True

    End Sub

    '----------------------------------------------------
    'GenerateCompareListView - Generate the listview for differences based on radio button.
    '
    '----------------------------------------------------
    Private Sub GenerateCompareListView()
        'If radShowAll is selected populate all the compare sets data all the 3 list views
        'Else, only populate the items if there is a difference in the two configs. 
        'Show all means, populate all data regardless if there is difference.
        If configLoaded(CONFIG_1_INDEX) Then
            ' Show-all mode lists every set. The config 2 columns and the colouring appear only
            ' once config 2 is in the sets; differing rows are painted LightCoral and the rest
            ' AliceBlue.
            If radShowAll.Checked Then
                'Clear the existing data inside the listview
                For k As Integer = 0 To compareSummary.Count - 1
                    compareSummary(k).Items.Clear()
                    'If there is difference, setup color.
                    For Each currentItem In deviceCompareSets(k)
                        Dim listItems As ListViewItem
                        listItems = compareSummary(k).Items.Add(currentItem.RegisterAddress)
                        listItems.SubItems.Add(currentItem.RegisterName)
                        listItems.SubItems.Add(currentItem.Item(CONFIG_1_INDEX))
                        listItems.SubItems.Add(currentItem.MeaningList(CONFIG_1_INDEX))
                        If configAddedtoSets(CONFIG_2_INDEX) Then
                            listItems.SubItems.Add(currentItem.Item(CONFIG_2_INDEX))
                            listItems.SubItems.Add(currentItem.MeaningList(CONFIG_2_INDEX))
                            If currentItem.IsDifferent Then

                                For n As Integer = 0 To listItems.SubItems.Count - 1
                                    listItems.SubItems.Item(n).BackColor = System.Drawing.Color.LightCoral
                                Next

                            Else
                                For n As Integer = 0 To listItems.SubItems.Count - 1
                                    listItems.SubItems.Item(n).BackColor = System.Drawing.Color.AliceBlue
                                Next
                            End If
                        End If

                    Next

                Next
            Else

                'Clear the existing data inside the listview
                For k As Integer = 0 To compareSummary.Count - 1
                    compareSummary(k).Items.Clear()
                    'If there is difference, setup color.
                    For Each currentItem In deviceCompareSets(k)
                        ' Difference mode skips ic_version and lists only sets flagged
                        ' IsDifferent, all in AliceBlue.
                        If currentItem.RegisterName = "ic_version" Then Continue For
                        If currentItem.IsDifferent Then
                            Dim listItems As ListViewItem
                            listItems = compareSummary(k).Items.Add(currentItem.RegisterAddress)
                            listItems.SubItems.Add(currentItem.RegisterName)
                            listItems.SubItems.Add(currentItem.Item(CONFIG_1_INDEX))
                            listItems.SubItems.Add(currentItem.MeaningList(CONFIG_1_INDEX))
                            listItems.SubItems.Add(currentItem.Item(CONFIG_2_INDEX))
                            listItems.SubItems.Add(currentItem.MeaningList(CONFIG_2_INDEX))

                            For n As Integer = 0 To listItems.SubItems.Count - 1
                                listItems.SubItems.Item(n).BackColor = System.Drawing.Color.AliceBlue
                            Next

                        Else

                            'Do nothing.

                        End If
                    Next
                Next
            End If
        End If
    End Sub


    '----------------------------------------------------
    'PerformComparison
    '----------------------------------------------------
    Private Sub PerformComparison()

        'Only continue if both configs are loaded 
        If configAddedtoSets(CONFIG_1_INDEX) = True And configAddedtoSets(CONFIG_2_INDEX) = True Then

            'Perform comparison  
            For i = 0 To compareSummary.Count - 1
                ' Covers the three tabs. Only the data text at positions 0 and 1 is compared, as
                ' strings, so 0x0A against 0x0A counts as equal and 0x0A against 0x0B counts as
                ' different.
                For j As Integer = 0 To deviceCompareSets(i).Count - 1

                    If deviceCompareSets(i).Item(j).Item(0) <> deviceCompareSets(i).Item(j).Item(1) Then

                        deviceCompareSets(i).Item(j).IsDifferent = True
                    Else
                        deviceCompareSets(i).Item(j).IsDifferent = False

                    End If
                Next
            Next

        End If

    End Sub
    '----------------------------------------------------
    '----------------------------------------------------
    'loadConfigDisplayName - 
    'Load the diaply name to lvwSummary 
    '----------------------------------------------------
    Private Sub loadConfigDisplayName(ByVal configIndex As Integer)
        'just updating the text value for display.
        If configIndex = CONFIG_1_INDEX Then
            ' Columns 2 and 3 take config 1's display name, and columns 4 and 5 take config 2's.
            For j = 0 To compareSummary.Count - 1
                compareSummary.Item(j).Columns.Item(2).Text = "Data (" + txtDisplayName1.Text + ")"
                compareSummary.Item(j).Columns.Item(3).Text = "Meaning (" + txtDisplayName1.Text + ")"
            Next

        Else
            For j = 0 To compareSummary.Count - 1
                compareSummary.Item(j).Columns.Item(4).Text = "Data (" + txtDisplayName2.Text + ")"
                compareSummary.Item(j).Columns.Item(5).Text = "Meaning (" + txtDisplayName2.Text + ")"
            Next
        End If

    End Sub

    ''' <summary>
    ''' Editing a display name renames the matching column headers immediately.
    ''' </summary>
    Private Sub txtDisplayName1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDisplayName1.TextChanged
        Call loadConfigDisplayName(CONFIG_1_INDEX)

    End Sub

    Private Sub txtDisplayName2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDisplayName2.TextChanged
        Call loadConfigDisplayName(CONFIG_2_INDEX)
    End Sub

    '----------------------------------------------------
    'If the option is changed, re-generate the list view accordingly.  
    '----------------------------------------------------
    Private Sub radShowAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radShowAll.CheckedChanged
        'Let the list if reset and populated.
        If formLoaded Then
            ' Radio buttons raise CheckedChanged when they are unchecked as well, so this handler
            ' also runs when show-differences is chosen. The formLoaded check skips rebuilding
            ' during start-up.
            Call GenerateCompareListView()
        End If
    End Sub

    Private Sub ListViewConfigComparator_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        ' Each time the form is shown or hidden, the read buttons follow the device count. Reading
        ' into config 2 still waits until config 1 is in the sets.
        If TotalDevices = 0 Then
            'Disable all items
            btnReadRegisters1.Enabled = False
            btnReadRegisters2.Enabled = False
        Else

            btnReadRegisters1.Enabled = True
            btnReadRegisters2.Enabled = configAddedtoSets(CONFIG_1_INDEX)

        End If

    End Sub

    '----------------------------------------------------
    'Export to excel
    '----------------------------------------------------
    Private Sub btnExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportExcel.Click

        ' Exports the comparison as CSV: a header line, then rows taken from the compare sets of
        ' all three tabs, with fields joined by commas as they stand.
        Dim saveFileDialog As New SaveFileDialog()

        'Initialize save file dialog properties
        With saveFileDialog
            .DefaultExt = "csv"
            .Filter = "Comma Separated Vaule (*.csv)|*.csv|All files (*.*)|*.*"
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "Save File"
        End With

        'use the recent path for the dialog box
        If recentlyLoadedExcel <> "" Then

            ' The recent path gives the folder and file name, so "a\b.csv" gives "a" and "b.csv".
            saveFileDialog.InitialDirectory = Path.GetDirectoryName(recentlyLoadedExcel)
            saveFileDialog.FileName = Path.GetFileName(recentlyLoadedExcel)
        End If

        If saveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' Creating the writer replaces any existing file; the dialog has already asked first
            ' because OverwritePrompt is set.
            Dim newExcel As New StreamWriter(saveFileDialog.FileName)

            '''''''''''''''''
            'CSV Export
            '''''''''''''''''

            newExcel.WriteLine("Address,Register,Config 1 Data,Config 1 Value,Config 2 Data,Config 2 Value")
            ' Rows are written only while config 1 is loaded; otherwise the file holds just the
            ' header line.
            If configLoaded(CONFIG_1_INDEX) Then
                If radShowAll.Checked Then
                    For i = 0 To compareSummary.Count - 1
                        For Each currentItem In deviceCompareSets(i)
                            If currentItem.IsDifferent Then
                                Dim rowDataCSV As String = currentItem.RegisterAddress + "," +
                                                            currentItem.RegisterName + "," +
                                                            currentItem.Item(CONFIG_1_INDEX) + "," +
                                                            currentItem.MeaningList(CONFIG_1_INDEX) + "," +
                                                            currentItem.Item(CONFIG_2_INDEX) + "," +
                                                            currentItem.MeaningList(CONFIG_2_INDEX)

                                newExcel.WriteLine(rowDataCSV)
                            End If
                        Next
                    Next

                Else

                    For i = 0 To compareSummary.Count - 1
                        For Each currentItem In deviceCompareSets(i)
                            ' A set becomes a row only if it is flagged IsDifferent. The row uses
                            ' the same six fields as a list view row.
                            If currentItem.IsDifferent Then
                                Dim rowDataCSV As String = currentItem.RegisterAddress + "," +
                                                                            currentItem.RegisterName + "," +
                                                                            currentItem.Item(CONFIG_1_INDEX) + "," +
                                                                            currentItem.MeaningList(CONFIG_1_INDEX) + "," +
                                                                            currentItem.Item(CONFIG_2_INDEX) + "," +
                                                                            currentItem.MeaningList(CONFIG_2_INDEX)
                                newExcel.WriteLine(rowDataCSV)
                            Else
                                'Do nothing.
                            End If

                        Next

                    Next
                End If
            End If
            ' Closing flushes the writer and releases the file.
            newExcel.Close()

        End If

        saveFileDialog.Dispose()
        saveFileDialog = Nothing

    End Sub
End Class
