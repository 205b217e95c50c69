''' <summary>
''' The output (Vout) registers of each loop, one row per register of TahoeRegisterDictionary whose
''' name starts with the loop's prefix (lp0_ Loop A, lp1_ Loop B) and holds vout or vid. Write
''' sends the rows whose value was changed and refreshes the other open pages.
''' </summary>
Public Class TahoeOutputSettings
    ''' <summary>
    ''' As on the other Tahoe pages, frmMain's "Tahoe" notifications reach RegisterUpdate_Event
    ''' through this field.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    ''' <summary>
    ''' LoopNumber picks the tab shown first; leaving it out opens Loop A.
    ''' </summary>
    Public Sub New(Optional ByVal LoopNumber As Integer = 0)
        InitializeComponent()
        For Each dgv As DataGridView In {dgvLoopA, dgvLoopB}
            dgv.Columns.Add("colRegister", "Register")
            dgv.Columns.Add("colValue", "Value")
            ' The name column stays read-only because btnWrite_Click uses its text as the key into
            ' TahoeRegisterDictionary.
            dgv.Columns(0).ReadOnly = True
            dgv.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Next
        SetTopLevelTab(LoopNumber)
    End Sub

    Public Sub SetTopLevelTab(ByVal LoopNumber As Integer)
        tbcTopLevel.SelectedIndex = LoopNumber
    End Sub

    Private Sub TahoeOutputSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RefreshForm()
    End Sub

    Private Sub RegisterUpdate_Event(ByVal sender As System.Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Skipped once disposed, since a closed form stays subscribed to frmMain.
        If e.PropertyName = "Tahoe" AndAlso Not IsDisposed Then RefreshForm()
    End Sub

    Private Sub RefreshForm()
        If SelectedDeviceIndex = -1 Then Exit Sub
        For Each dgv As DataGridView In {dgvLoopA, dgvLoopB}
            ' Loop A's grid takes the lp0_ registers and Loop B's the lp1_ ones; rows follow the
            ' dictionary's enumeration order.
            Dim prefix As String = If(dgv Is dgvLoopA, "lp0_", "lp1_")
            dgv.Rows.Clear()
            For Each reg As RegisterClass In TahoeRegisterDictionary.Values
                ' The match is case-sensitive: lp1_vout_max would go to Loop B, while lp0_iout_max
                ' or lp0_VOUT would appear on neither tab.
                If reg.Register.StartsWith(prefix) AndAlso (reg.Register.Contains("vout") Or reg.Register.Contains("vid")) Then
                    dgv.Rows.Add(reg.Register, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
                End If
            Next
        Next
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        Dim CommandList As New List(Of RegisterClass)
        If SelectedDeviceIndex = -1 Then Exit Sub
        ' Both grids are scanned, so edits on either tab go out together in one WriteRegisterList
        ' call, Loop A's changes first.
        For Each dgv As DataGridView In {dgvLoopA, dgvLoopB}
            For Each row As DataGridViewRow In dgv.Rows
                Dim reg As RegisterClass = TahoeRegisterDictionary(CStr(row.Cells(0).Value))
                If CInt(row.Cells(1).Value) <> GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) Then
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, CInt(row.Cells(1).Value))
                    CommandList.Add(reg)
                End If
            Next
        Next
        ' Called even when nothing changed, with an empty list.
        WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, CommandList)
        frmMain.NotifyPropertyChanged("Tahoe")
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
