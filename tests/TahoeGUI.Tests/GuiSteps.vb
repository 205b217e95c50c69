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
        Dim frm = MainModule.frmMain
        GlobalVariables.Xscale = frm.Size.Width / 712
        GlobalVariables.Yscale = frm.Size.Height / 556
        ' Pages hide rather than close; disposing them stops their timers, and unhooking them from the
        ' main form's PropertyChanged keeps them from refreshing, as ending the program does.
        For Each page In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot frm).ToList()
            page.GetType().GetProperty("RegisterUpdate", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)?.SetValue(page, Nothing)
            page.Dispose()
        Next
        GlobalVariables.Board.Group.Clear()
        Run(frm, "InitializeDevMgr")
        Run(frm, "AddGroup")
        Run(frm, "AddDevice", 0, partNumber, CByte(&H40))
        SelectDevice(0, 0)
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
