Imports System.Reflection
Imports System.Windows.Forms
Imports TahoeGUI

' The WinForms tests share the program's one main form: they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Steps the tests take as a user would: the main form is the program's own (MainModule.frmMain),
''' and each step calls the routine or handler that its menu item calls.
''' </summary>
Friend Module GuiSteps

    Friend Function Run(target As Object, name As String, ParamArray args() As Object) As Object
        Dim method = target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public,
                                                Nothing, args.Select(Function(a) a.GetType()).ToArray(), Nothing)
        Return method.Invoke(target, args)
    End Function

    ''' <summary>Clicks a menu item or button of the form, as its Click event does.</summary>
    Friend Sub Click(target As Object, handlerName As String)
        Run(target, handlerName, target, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' No page open, and a board of one group with one device of the part, added as Add Device adds it,
    ''' and selected; the screen scale the pages size their controls by is the one the main form's
    ''' Load sets at start.
    ''' </summary>
    Friend Function BoardWith(partNumber As String) As MainForm
        Dim frm = BoardOfOneGroup()
        Run(frm, "AddDevice", 0, partNumber, CByte(&H40))
        SelectDevice(0, 0)
        Return frm
    End Function

    ''' <summary>
    ''' As BoardWith, the device added by its Device menu item, which loads the part's default image;
    ''' a dialog the part asks first is answered with OK, and a message the loading shows fails the test.
    ''' </summary>
    Friend Function BoardFromMenu(item As ToolStripMenuItem) As MainForm
        Dim frm = BoardOfOneGroup()
        AnswerMessages()
        Dim answer As New Timer With {.Interval = 100}
        AddHandler answer.Tick, Sub()
                                    For Each dialog In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso f.GetType().Name <> "MessageBoxForm").ToList()
                                        dialog.DialogResult = DialogResult.OK
                                    Next
                                End Sub
        answer.Start()
        ' Add Device pauses and restarts the main form's status timer and the USB timer: the tests run without them.
        UsbCommandModule.InitializeUsbTimer()
        Try
            Run(frm, "tsmAddDevice_Click", item, EventArgs.Empty)
        Finally
            answer.Stop()
            frm.Timer1.Stop()
            UsbCommandModule.StopUsbTimer()
        End Try
        ' The default image loads without a message (LoadDefaultFile shows what fails).
        Assert.Empty(Messages)
        SelectDevice(0, 0)
        Return frm
    End Function

    Private Function BoardOfOneGroup() As MainForm
        Dim frm = MainModule.frmMain
        GlobalVariables.Xscale = frm.Size.Width / 712
        GlobalVariables.Yscale = frm.Size.Height / 556
        ' Pages hide rather than close; disposing them stops their timers, and unhooking them from the
        ' main form's PropertyChanged keeps them from refreshing, as ending the program does.
        ' A hidden page may be out of OpenForms under Mono; the main form's fields still hold it.
        Dim held = GetType(MainForm).GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).Where(Function(f) GetType(Form).IsAssignableFrom(f.FieldType)).Select(Function(f) CType(f.GetValue(frm), Form))
        For Each page In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot frm).Union(held.Where(Function(f) f IsNot Nothing AndAlso Not f.IsDisposed)).ToList()
            page.GetType().GetProperty("RegisterUpdate", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)?.SetValue(page, Nothing)
            page.Dispose()
        Next
        ' A page no field or list holds any more still hears the main form until it is collected.
        GetType(MainForm).GetField("PropertyChangedEvent", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(frm, Nothing)
        GlobalVariables.Board.Group.Clear()
        Run(frm, "InitializeDevMgr")
        Run(frm, "AddGroup")
        Return frm
    End Function

    ''' <summary>
    ''' Sets every field that the register table names, on device 0 of group 0, to a value of its own that
    ''' its width holds (or to the value given for it); returns each field's value by the name the
    ''' register class declares it under.
    ''' </summary>
    Friend Function SetEveryField(table As String(,), registers As Object, Optional given As Dictionary(Of String, Integer) = Nothing) As Dictionary(Of String, Integer)
        Dim values As New Dictionary(Of String, Integer)
        For i As Integer = 0 To table.GetUpperBound(0)
            Dim name = table(i, 0).ToUpper
            Dim register = FieldOf(registers, name)
            values(name) = If(given IsNot Nothing AndAlso given.ContainsKey(name), given(name), (i * 37 + 11) Mod (1 << register.Length))
            UsbCommandModule.UpdateRegisterValue(0, 0, register, values(name))
        Next
        Return values
    End Function

    ''' <summary>The value each named field holds on device 0 of group 0.</summary>
    Friend Function ValuesOf(registers As Object, names As IEnumerable(Of String)) As Dictionary(Of String, Integer)
        Return names.ToDictionary(Function(name) name, Function(name) UsbCommandModule.GetRegisterValue(0, 0, FieldOf(registers, name)))
    End Function

    Friend Function FieldOf(registers As Object, name As String) As RegisterClass
        Return CType(registers.GetType().GetField(name).GetValue(registers), RegisterClass)
    End Function

    ''' <summary>
    ''' Opens each page of the Design menu for the selected device, each on the device's image as it was
    ''' (what an earlier page's Write changed is put back), and clicks its Write, as a user would; gives what
    ''' went wrong: an exception, an error or warning mark on a control, a list the page shows with no
    ''' selection, Write disabled (a page that refuses to open, as coded, says why in a message).
    ''' </summary>
    Friend Function DesignPageFaults(frm As MainForm) As List(Of String)
        Dim faults As New List(Of String)
        ' Offline, as the main form's status timer leaves it when no adapter answers.
        Dim onLine = GlobalVariables.OnLineMode
        Run(frm, "Timer1_Tick", frm, EventArgs.Empty)
        frm.Timer1.Stop()
        Dim image = GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PageBuffer
        Dim asAdded = CType(image.Clone(), String(,))
        For Each item In frm.mnuDesignTool.DropDownItems.OfType(Of ToolStripMenuItem)()
            If {"tsmPMBus", "tsmCopyLoopAToLoopB", "tsmCopyLoopBtoLoopA", "tsmMalibuDesignWizard"}.Contains(item.Name) Then Continue For
            Array.Copy(asAdded, image, asAdded.Length)
            AnswerMessages()
            Dim page As Form = Nothing
            Try
                Run(frm, item.Name & "_Click", item, EventArgs.Empty)
                page = Application.OpenForms.Cast(Of Form)().SingleOrDefault(Function(f) f IsNot frm AndAlso f.Visible)
                If page IsNot Nothing Then
                    ' The pages' error timers enable Write once they find no error (up to half a second).
                    Dim write = page.Controls.Find("btnWrite", True).OfType(Of Button)().FirstOrDefault()
                    For wait As Integer = 1 To 50
                        Application.DoEvents()
                        Threading.Thread.Sleep(20)
                        If wait > 10 AndAlso (write Is Nothing OrElse write.Enabled) Then Exit For
                    Next
                    faults.AddRange(Marks(page).Select(Function(m) item.Name & ": " & m))
                    faults.AddRange(AllControls(page).OfType(Of ComboBox)().Where(Function(list) list.Visible AndAlso list.SelectedIndex < 0).Select(Function(list) item.Name & ": no selection in " & list.Name))
                    If write IsNot Nothing Then
                        If Not write.Enabled Then faults.Add(item.Name & ": Write disabled")
                        Run(page, "btnWrite_Click", write, EventArgs.Empty)
                        Application.DoEvents()
                    End If
                End If
            Catch ex As Exception
                faults.Add(item.Name & ": " & ex.ToString())
            Finally
                page?.GetType().GetProperty("RegisterUpdate", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)?.SetValue(page, Nothing)
                page?.Dispose()
            End Try
            faults.AddRange(Messages.Where(Function(m) m.Contains("Exception")).Select(Function(m) item.Name & ": " & m))
        Next
        GlobalVariables.OnLineMode = onLine
        Return faults
    End Function

    ''' <summary>The error and warning marks the page's providers show, as "mark on control: text".</summary>
    Friend Function Marks(page As Form) As List(Of String)
        Dim found As New List(Of String)
        For Each provider In page.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).Where(Function(f) f.FieldType.Name = "ErrorProvider")
            Dim shown = CType(provider.FieldType.GetField("Errors", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(provider.GetValue(page)), Dictionary(Of Control, String))
            found.AddRange(shown.Where(Function(m) m.Value <> "").Select(Function(m) "mark on " & m.Key.Name & ": " & m.Value))
        Next
        Return found
    End Function

    Friend Function AllControls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(child) {child}.Concat(AllControls(child)))
    End Function

    ''' <summary>Selects a device in the tree, as a click on its node does.</summary>
    Friend Sub SelectDevice(group As Integer, device As Integer)
        Dim frm = MainModule.frmMain
        frm.trvDeviceMgr.SelectedNode = frm.trvDeviceMgr.Nodes(0).Nodes(group).Nodes(device)
        GlobalVariables.SelectedGroupIndex = group
        GlobalVariables.SelectedDeviceIndex = device
    End Sub

    ''' <summary>The adapter stand-in plugged in with the devices of the setting, as the USB timer finds it.</summary>
    Friend Sub ConnectAdapter(setting As String)
        Environment.SetEnvironmentVariable("TAHOEGUI_ADAPTER", setting)
        UsbCommandModule.InitializeUsbTimer()
        For tick As Integer = 1 To 10
            UsbCommandModule.TmrUsb_tick(Nothing, EventArgs.Empty)
        Next
    End Sub

    ''' <summary>The adapter stand-in unplugged, as the USB timer sees it gone.</summary>
    Friend Sub DisconnectAdapter()
        Environment.SetEnvironmentVariable("TAHOEGUI_ADAPTER", Nothing)
        For tick As Integer = 1 To 10
            UsbCommandModule.TmrUsb_tick(Nothing, EventArgs.Empty)
        Next
    End Sub

    ''' <summary>The open page of the type, as the program opened it.</summary>
    Friend Function OpenPage(Of T As Form)() As T
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of T)().Single()
    End Function

    ''' <summary>Answers the next file dialog the program shows with the file name, as a user typing it and pressing Save would.</summary>
    Friend Sub AnswerFileDialog(fileName As String)
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Dim watch As New Timer With {.Interval = 200}
        AddHandler watch.Tick, Sub()
                                   Dim form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "DialogForm" AndAlso f.Visible)
                                   If form Is Nothing Then Return
                                   watch.Stop()
                                   Dim dialog = form.GetType().GetField("owner", flags).GetValue(form)
                                   CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dialog), ComboBox).Text = fileName
                                   CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dialog), Button).PerformClick()
                               End Sub
        watch.Start()
    End Sub

    ''' <summary>
    ''' Save Device File for devices 0 and 1 of group 0, the two files added through the open programming-file
    ''' generator's Browse into image slots 0 and 1, and its Create: gives the device files and the .xcf's lines.
    ''' A message shown on the way fails the test.
    ''' </summary>
    Friend Function ProgrammingFileOfTwoSavedDevices(frm As MainForm, generator As Form) As (Files As String(), Xcf As String())
        Dim files = {0, 1}.Select(Function(d) IO.Path.Combine(IO.Path.GetTempPath(), generator.GetType().Name & d & ".xsf")).ToArray()
        Dim xcf = IO.Path.ChangeExtension(files(0), "xcf")
        ' New files, so that no dialog asks to overwrite one.
        For Each file In files.Append(xcf)
            IO.File.Delete(file)
        Next
        AnswerMessages()
        For d = 0 To 1
            SelectDevice(0, d)
            AnswerFileDialog(files(d))
            Run(frm, "tsmSaveDevice_Click", frm, EventArgs.Empty)
            Run(generator, "lblConfigFile_Click", generator.Controls("lblConfigFile" & d), EventArgs.Empty)
            AnswerFileDialog(files(d))
            Run(generator, "btnBrowse_Click", generator, EventArgs.Empty)
        Next
        AnswerFileDialog(xcf)
        Run(generator, "btnCreate_Click", generator, EventArgs.Empty)
        Assert.True(Messages.Count = 0, String.Join(" | ", Messages))
        Return (files, IO.File.ReadAllLines(xcf))
    End Function

    ''' <summary>Device menu › Load Device File with the file; it pauses and restarts the timers, which the tests run without.</summary>
    Friend Sub LoadDeviceFile(frm As MainForm, file As String)
        UsbCommandModule.InitializeUsbTimer()
        AnswerFileDialog(file)
        Run(frm, "tsmLoadDevice_Click", frm, EventArgs.Empty)
        frm.Timer1.Stop()
        UsbCommandModule.StopUsbTimer()
    End Sub

    Private ReadOnly Answers As New Queue(Of DialogResult)
    Friend ReadOnly Messages As New List(Of String)
    Private WithEvents DialogWatch As Timer

    ''' <summary>
    ''' Answers the message boxes that the next steps show, in turn (then OK), and keeps their texts in Messages.
    ''' </summary>
    Friend Sub AnswerMessages(ParamArray results() As DialogResult)
        Messages.Clear()
        Answers.Clear()
        For Each result In results
            Answers.Enqueue(result)
        Next
        If DialogWatch Is Nothing Then DialogWatch = New Timer With {.Interval = 200}
        DialogWatch.Start()
    End Sub

    Private Sub DialogWatch_Tick(sender As Object, e As EventArgs) Handles DialogWatch.Tick
        For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
            Messages.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box)))
            box.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
        Next
    End Sub

End Module
