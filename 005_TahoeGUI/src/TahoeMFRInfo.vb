''' <summary>
''' The manufacturer information registers, one row each on the Loop A tab (they are shared by both
''' loops, so the Loop B tab stays empty). Write sends the rows whose value was changed and
''' refreshes the other open pages.
''' </summary>
Public Class TahoeMFRInfo
    ''' <summary>
    ''' Holding frmMain WithEvents routes its PropertyChanged events to RegisterUpdate_Event, so a
    ''' write made here or on another page that raises "Tahoe" refreshes this grid.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    Public Sub New()
        InitializeComponent()
        dgvLoopA.Columns.Add("colRegister", "Register")
        dgvLoopA.Columns.Add("colValue", "Value")
        dgvLoopA.Columns(0).ReadOnly = True
        dgvLoopA.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        tabLoopA.Text = "MFR Info"
        ' Only the Loop A tab is left, so dgvLoopA is the one grid that RefreshForm and
        ' btnWrite_Click use.
        tbcTopLevel.TabPages.Remove(tabLoopB)
    End Sub

    Private Sub TahoeMFRInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RefreshForm()
    End Sub

    Private Sub RegisterUpdate_Event(ByVal sender As System.Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' The handler stays attached to frmMain after the form is closed, so a disposed form skips
        ' the refresh instead of touching its grid.
        If e.PropertyName = "Tahoe" AndAlso Not IsDisposed Then RefreshForm()
    End Sub

    Private Sub RefreshForm()
        If SelectedDeviceIndex = -1 Then Exit Sub
        dgvLoopA.Rows.Clear()
        ' Each register's name goes into column 0 and is the key btnWrite_Click looks up in
        ' TahoeRegisterDictionary, so every register listed here must be in that dictionary under
        ' that name.
        For Each reg As RegisterClass In {Tahoe.MFR_ID, Tahoe.MFR_MODEL_15_0, Tahoe.MFR_MODEL_31_16, Tahoe.MFR_MODEL_39_32, Tahoe.MFR_REVISION, Tahoe.MFR_LOCATION,
                                          Tahoe.MFR_DATE_15_0, Tahoe.MFR_DATE_31_16, Tahoe.IC_SERIAL_15_0, Tahoe.IC_SERIAL_31_16, Tahoe.USER_DATA0, Tahoe.USER_DATA1}
            dgvLoopA.Rows.Add(reg.Register, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
        Next
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        Dim CommandList As New List(Of RegisterClass)
        If SelectedDeviceIndex = -1 Then Exit Sub
        For Each row As DataGridViewRow In dgvLoopA.Rows
            Dim reg As RegisterClass = TahoeRegisterDictionary(CStr(row.Cells(0).Value))
            ' Only edited rows are sent: if a cell holds 5 while the stored value is 3, the stored
            ' value is set to 5 before the register joins CommandList, and a row still at 3 is
            ' skipped.
            If CInt(row.Cells(1).Value) <> GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) Then
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, CInt(row.Cells(1).Value))
                CommandList.Add(reg)
            End If
        Next
        WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, CommandList)
        ' Raising "Tahoe" also reaches this form's own handler, which rebuilds the grid from the
        ' stored values.
        frmMain.NotifyPropertyChanged("Tahoe")
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
