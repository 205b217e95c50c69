' Dialog for viewing and writing the SierraB register settings. Every display update goes through
' RefreshForm: once on Load, whenever the form becomes visible again after loading, and whenever a
' "SierraB" property change is announced. The form is hidden rather than closed, so one instance
' keeps its state between showings. Writing calls UpdateRegisters and then announces "SierraB"
' itself. The tab strip is owner-drawn so that the selected tab shows bold blue and any tab with a
' positive Tag shows red.
Partial Public Class SierraBMultiFunction
    Inherits System.Windows.Forms.Form

    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Only the "SierraB" property name triggers a refresh; any other name is ignored.
        If e.PropertyName = "SierraB" Then
            RefreshForm()
        End If
    End Sub

    Private Sub SierraBOnOffSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' FormLoaded is set only at the end of Load, so a visibility change before that does not
        ' refresh; Load performs the first refresh itself.
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub

    Private Sub SierraBMultiFunction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        Call setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)

        'Customize Tab display
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed

        'Setup error provider warnings
        BuildControlDictionary()

        'Update form
        RefreshForm()

        'Start error provider timer
        tmrErrorProvider.Start()

        'Flag form has been loaded
        FormLoaded = True
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            ' ORs one extra extended window style bit onto the base parameters, keeping all other
            ' styles.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Only a Windows shutdown, an application exit call or the owner closing can close the
        ' form; a user close is cancelled. The form is hidden in every case, so its state survives
        ' until the next Show.
        If Not (e.CloseReason = CloseReason.WindowsShutDown Or e.CloseReason = CloseReason.ApplicationExitCall Or e.CloseReason = CloseReason.FormOwnerClosing) Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        'Hide the form
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        ' Announces "SierraB" after writing, which is the same name RegisterUpdate_Event listens
        ' for.
        Call frmMain.NotifyPropertyChanged("SierraB")
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        'Reload the form
        RefreshForm()

        'Set write button back to original status
        errWriteButton.SetError(btnWrite, "")
        ' Restores the write button's caption and clears its error icon after the reload.
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub TabControl_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem
        Dim objTabControl As TabControl = CType(sender, TabControl)
        Dim objGraphics As Graphics = e.Graphics
        Dim objFont As Font = objTabControl.Font
        Dim objBrush As Brush = Brushes.Black
        Dim objTab As RectangleF = CType(objTabControl.GetTabRect(e.Index), RectangleF)

        If objTabControl.SelectedIndex = e.Index Then
            ' A new Font is built in both branches, so the Dispose at the end never frees the tab
            ' control's own Font. The stock Brushes are shared objects and are not disposed.
            objFont = New Font(objFont, FontStyle.Bold)
            objBrush = Brushes.Blue
        Else
            objFont = New Font(objFont, FontStyle.Regular)
        End If

        ' A positive Tag overrides the selection colour, so even the selected tab draws red. Tag
        ' is compared late-bound, and a Tag left as Nothing compares as zero.
        If objTabControl.TabPages(e.Index).Tag > 0 Then
            objBrush = Brushes.Red
        End If

        Dim objStringFormat As New StringFormat
        objStringFormat.Alignment = StringAlignment.Center
        objStringFormat.LineAlignment = StringAlignment.Center

        ' The text is centred both horizontally and vertically within the tab's rectangle.
        objGraphics.DrawString(objTabControl.TabPages(e.Index).Text, objFont, objBrush, objTab, objStringFormat)
        objStringFormat.Dispose()
        objFont.Dispose()
    End Sub

End Class
