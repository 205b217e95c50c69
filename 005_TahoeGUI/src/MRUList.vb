''' <summary>
''' The most recently used files, shown as the drop-down items of a menu item and kept in the
''' user's settings under the given key. Clicking an item raises OpenFile.
''' </summary>
Public Class MRUList
    Public Event OpenFile(ByVal file_name As String)

    Private ReadOnly _regKey As String
    Private ReadOnly _menu As ToolStripMenuItem
    Private ReadOnly _count As Integer
    Private ReadOnly _files As New List(Of String)

    Public Sub New(ByVal regKey As String, ByVal menu As ToolStripMenuItem, ByVal count As Integer)
        _regKey = regKey
        _menu = menu
        _count = count
        For i As Integer = 0 To count - 1
            Dim file As String = GetSetting(Application.ProductName, _regKey, "File" & i.ToString, "")
            If file <> "" Then _files.Add(file)
        Next
        ShowFiles()
    End Sub

    ''' <summary>
    ''' Puts the file at the top of the list, dropping any older entry of it and the oldest entry
    ''' past the count.
    ''' </summary>
    Public Sub Add(ByVal file_name As String)
        _files.RemoveAll(Function(f) String.Compare(f, file_name, True) = 0)
        _files.Insert(0, file_name)
        If _files.Count > _count Then _files.RemoveRange(_count, _files.Count - _count)
        For i As Integer = 0 To _files.Count - 1
            SaveSetting(Application.ProductName, _regKey, "File" & i.ToString, _files(i))
        Next
        ShowFiles()
    End Sub

    Private Sub ShowFiles()
        _menu.DropDownItems.Clear()
        For i As Integer = 0 To _files.Count - 1
            Dim item As New ToolStripMenuItem((i + 1).ToString & " " & _files(i))
            item.Tag = _files(i)
            AddHandler item.Click, AddressOf File_Click
            _menu.DropDownItems.Add(item)
        Next
    End Sub

    Private Sub File_Click(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent OpenFile(CStr(DirectCast(sender, ToolStripMenuItem).Tag))
    End Sub
End Class
