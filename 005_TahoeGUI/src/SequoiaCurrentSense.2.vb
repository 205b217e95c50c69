' Shows and writes a device's current-sense register settings while staying in step with the main
' form through its PropertyChanged notification. Load builds the control array and dictionary,
' refreshes once, then sets FormLoaded so that later visibility changes also refresh. Writing
' pushes the register values and raises "Sequoia" on the main form, which comes back through
' RegisterUpdate_Event and refreshes this form. A user close only hides the form.
Option Strict Off
Option Explicit On

Partial Public Class SequoiaCurrentSense
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' WithEvents lets the Handles clause below subscribe to the main form's PropertyChanged event.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    Private Sub RegisterUpdate_Event(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "Sequoia" Then
            'this checks to see if this event is the one we're interested in
            RefreshForm()
        End If
    End Sub
    Private Sub DesignTool_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' FormLoaded is only set at the end of Load, so visibility changes before then do not
        ' refresh.
        If Me.Visible = True And FormLoaded = True Then
            RefreshForm()
        End If
    End Sub
    Private Sub SequoiaCurrentSense_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        setIconPadding(Me.ErrorProvider1, Me.ErrorProvider1.ContainerControl.Controls)
        setIconPadding(Me.WarningProvider, Me.ErrorProvider1.ContainerControl.Controls)
        Me.errWriteButton.SetIconPadding(btnWrite, 5)

        ' Both control collections are built before the first RefreshForm call below.
        BuildControlArray()
        tbcTopLevel.DrawMode = Windows.Forms.TabDrawMode.OwnerDrawFixed

        BuildControlDictionary()

        'set up form
        RefreshForm()

        tmrErrorProvider.Start()

        FormLoaded = True
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            ' Adds the composited extended window style, so the form and its children paint
            ' double-buffered and flicker less.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Only Windows shutdown, Application.Exit or the owner closing let the form really close;
        ' any other close is cancelled.
        If Not (e.CloseReason = CloseReason.WindowsShutDown _
            Or e.CloseReason = CloseReason.ApplicationExitCall _
            Or e.CloseReason = CloseReason.FormOwnerClosing) Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        ' Hide runs even when the close is allowed to go ahead.
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        ' Raising "Sequoia" also reaches RegisterUpdate_Event here, so this form refreshes after
        ' the write.
        MainModule.frmMain.NotifyPropertyChanged("Sequoia")
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        Me.errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' Owner-draws each tab header with centred text: bold blue when selected, and red whenever the
    ''' page's Tag is above zero, even on the selected tab.
    ''' </summary>
    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem
        Dim g As Graphics = e.Graphics
        Dim _TabFont As Font
        Dim _TabBrush As Brush
        Dim tab As TabControl = sender

        _TabFont = tab.Font

        _TabBrush = New SolidBrush(Color.Black)

        ' Draw string. Center the text.
        If e.Index < tbcTopLevel.TabPages.Count Then

            'setting the font to bold and selecting blue text so that the UI can indicate what tab is active
            Dim tabRec As RectangleF

            tabRec = tab.GetTabRect(e.Index)
            If tab.SelectedIndex = e.Index Then
                _TabFont = New Font(_TabFont, FontStyle.Bold)
                _TabBrush.Dispose()
                _TabBrush = New SolidBrush(Color.Blue)
            Else
                _TabFont = New Font(_TabFont, FontStyle.Regular)
            End If
            If tab.TabPages.Item(e.Index).Tag > 0 Then
                _TabBrush.Dispose()
                _TabBrush = New SolidBrush(Color.Red)
            End If
            Dim _StringFlags As New StringFormat
            _StringFlags.Alignment = StringAlignment.Center
            _StringFlags.LineAlignment = StringAlignment.Center

            g.DrawString(tab.TabPages.Item(e.Index).Text, _TabFont, _TabBrush, tabRec, _StringFlags)
            _StringFlags.Dispose()
            ' Only the font made in this call is disposed, never tab.Font itself.
            _TabFont.Dispose()
        End If
        ' The brush exists before the index check, so it is disposed outside it.
        _TabBrush.Dispose()
    End Sub

End Class
