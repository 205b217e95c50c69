Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ClosedXML.Excel
Imports TahoeGUI

''' <summary>
''' The Excel exports: the configuration summary (toolbar Summary) and the configuration comparator
''' (toolbar Config Comparator), each a workbook next to the program, read back with ClosedXML.
''' </summary>
Public Class ExcelTests

    Private ReadOnly ProgramFolder As String = Path.GetDirectoryName(GetType(MainForm).Assembly.Location)
    Private ReadOnly FileFolder As String = Path.Combine(Path.GetTempPath(), "exceltests")

    ''' <summary>The newest workbook of that name pattern, written since the step began.</summary>
    Private Function WrittenBook(pattern As String, since As DateTime) As XLWorkbook
        Dim file = New DirectoryInfo(ProgramFolder).GetFiles(pattern).Where(Function(f) f.LastWriteTimeUtc >= since) _
            .OrderBy(Function(f) f.LastWriteTimeUtc).Last()
        Return New XLWorkbook(file.FullName)
    End Function

    ''' <summary>The open Excel page of the program, whatever its family.</summary>
    Private Function ExcelPage(nameEnd As String) As Form
        Application.DoEvents()
        Return Application.OpenForms.Cast(Of Form)().Single(Function(f) f.GetType().Name.EndsWith(nameEnd))
    End Function

    Private Shared Sub PressOK(page As Form)
        CType(page.Controls.Find("btnOK", True).Single(), Button).PerformClick()
    End Sub

    Private Function Register(name As String) As RegisterClass
        Dim registers = If(GlobalVariables.Board.Group(0).Device(0).Family = "SierraB", CObj(SierraBRegisterModule.SierraB), SequoiaRegisterModule.Sequoia)
        Return CType(registers.GetType().GetField(name, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase).GetValue(registers), RegisterClass)
    End Function

    <Theory>
    <InlineData("XDPE12284B")>
    <InlineData("XDPE14284A")>
    Public Sub SummaryListsTheDevicesRegistersAndValues(partNumber As String)
        Dim frm = BoardWith(partNumber)
        UsbCommandModule.UpdateRegisterValue(0, 0, Register("ch1_ioffset"), &H12)
        Dim since = DateTime.UtcNow.AddSeconds(-1)
        Click(frm, "tsbSummary_Click")
        PressOK(ExcelPage("SummaryExcel"))
        Using book = WrittenBook("Config_Summary_*.xlsx", since)
            Dim row = book.Worksheet(1).RowsUsed().Single(Function(r) r.Cell(5).GetString() = "ch1_ioffset")
            Assert.Equal("Phase 1 Ioffset - Loop A", row.Cell(3).GetString())
            Assert.Equal("0x12", row.Cell(8).GetString())
        End Using
    End Sub

    ''' <summary>
    ''' Two board files saved as the program saves them, differing in three registers, compared
    ''' through the comparator the toolbar opens. The file dialog of Load Config is not shown: the
    ''' files go to the form's own loader, and the path boxes get their names, as Load Config does.
    ''' </summary>
    <Theory>
    <InlineData("XDPE12284B", "radSierraB", "lp0_atr_ps1_en", "lp0_atr_ps2_en", "lp0_atrl_en")>
    <InlineData("XDPE14284A", "radSequoia", "alt_vboot_en", "atsen_meas_en", "auto_ph_detect_en")>
    Public Sub ComparatorShowsOnlyTheThreeDifferences(partNumber As String, choice As String, ParamArray registers() As String)
        Dim frm = BoardWith(partNumber)
        Directory.CreateDirectory(FileFolder)
        Dim files(1) As String
        For config As Integer = 0 To 1
            For Each name In registers
                UsbCommandModule.UpdateRegisterValue(0, 0, Register(name), config)
            Next
            Dim saved = CStr(Run(frm, "SaveSystemFile", Path.Combine(FileFolder, $"config{config + 1}.xsf")))
            files(config) = Path.Combine(FileFolder, Path.GetFileName(saved))
        Next

        Dim chooser As New Timer With {.Interval = 200}
        AddHandler chooser.Tick, Sub()
                                     For Each dialog In Application.OpenForms.OfType(Of SelectComparator)().ToList()
                                         CType(dialog.Controls.Find(choice, True).Single(), RadioButton).Checked = True
                                         dialog.btnOK.PerformClick()
                                         chooser.Stop()
                                     Next
                                 End Sub
        chooser.Start()
        Assert.Contains(frm.tsbConfigComparator, frm.ToolStrip1.Items.Cast(Of ToolStripItem)())
        Click(frm, "tsbConfigComparator_Click")
        Dim page = ExcelPage("ComparatorExcel")
        For config As Integer = 0 To 1
            Dim buffer = page.GetType().GetField($"configBuffer{config + 1}", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(page)
            page.GetType().GetMethod("LoadDeviceFile", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(page, {files(config), buffer})
            page.Controls.Find($"txtConfigPath{config + 1}", True).Single().Text = Path.GetFileName(files(config))
        Next
        Dim since = DateTime.UtcNow.AddSeconds(-1)
        PressOK(page)

        Using book = WrittenBook("Config_Comparison_*.xlsx", since)
            Dim shown = book.Worksheet(1).RowsUsed().Skip(1).Where(Function(r) Not r.IsHidden).ToList()
            Assert.Equal(registers.OrderBy(Function(n) n), shown.Select(Function(r) r.Cell(8).GetString()).Distinct().OrderBy(Function(n) n))
            Assert.All(shown, Sub(r) Assert.Equal({"0x0", "0x1"}, {r.Cell(4).GetString(), r.Cell(6).GetString()}))
        End Using
    End Sub

    <Fact>
    Public Sub ComparatorAsksForTwoConfigurations()
        BoardWith("XDPE12284B")
        Run(MainModule.frmMain, "SierraBConfigComparator")
        Dim page = ExcelPage("ComparatorExcel")
        AnswerMessages()
        PressOK(page)
        Assert.Equal({"Please load a configuration file or read from a selected device."}, Messages)
        Assert.True(page.Visible)
    End Sub

    ''' <summary>
    ''' Load Config of either slot, given a file with no device-count line, says it is not a system
    ''' file and leaves the slot empty.
    ''' </summary>
    <Theory>
    <InlineData("XDPE12284B", "SierraBConfigComparator")>
    <InlineData("XDPE14284A", "SequoiaConfigComparator")>
    Public Sub ComparatorRefusesAFileWithoutTheDeviceCount(partNumber As String, opener As String)
        BoardWith(partNumber)
        Run(MainModule.frmMain, opener)
        Dim page = ExcelPage("ComparatorExcel")
        Dim file = Path.Combine(Path.GetTempPath(), "comparator-no-count.xsf")
        System.IO.File.WriteAllText(file, "Not a system file" & vbCrLf)
        For slot As Integer = 1 To 2
            AnswerMessages()
            AnswerFileDialog(file)
            Click(page, $"btnLoadConfig{slot}_Click")
            Assert.Equal({"This is not a xsf file."}, Messages)
            Assert.Equal("", page.Controls.Find($"txtConfigPath{slot}", True).Single().Text)
        Next
    End Sub

    ''' <summary>
    ''' Load Config of either slot, given a one-device file whose checksum does not match, says so
    ''' and leaves the slot empty, so OK does not compare it.
    ''' </summary>
    <Theory>
    <InlineData("XDPE12284B", "SierraBConfigComparator")>
    <InlineData("XDPE14284A", "SequoiaConfigComparator")>
    Public Sub ComparatorRefusesAFileThatFailsItsChecksum(partNumber As String, opener As String)
        BoardWith(partNumber)
        Run(MainModule.frmMain, opener)
        Dim page = ExcelPage("ComparatorExcel")
        Dim file = Path.Combine(Path.GetTempPath(), "comparator-bad-crc.xsf")
        System.IO.File.WriteAllLines(file, {"Number of Devices : 1", "CRC32 :   12345678", "[End]"})
        For slot As Integer = 1 To 2
            AnswerMessages()
            AnswerFileDialog(file)
            Click(page, $"btnLoadConfig{slot}_Click")
            Assert.Equal({"Error: CRC32 verificatin failed."}, Messages)
            Assert.Equal("", page.Controls.Find($"txtConfigPath{slot}", True).Single().Text)
        Next
    End Sub

End Class
