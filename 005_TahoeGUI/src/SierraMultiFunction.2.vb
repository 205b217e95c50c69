Imports System.ComponentModel
Imports System.Threading

Partial Public Class SierraMultiFunction
    Inherits System.Windows.Forms.Form

    'Whether the form has completed its initial loading presently.

    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Only "Sierra" notifications refresh this window; other property names are ignored.
        If (e.PropertyName = "Sierra") Then
            RefreshForm()
        End If
    End Sub

    Private Sub SierraOnOffSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        ' The FormLoaded guard keeps this from refreshing before Load has built the control
        ' dictionary and done its own first refresh.
        If Me.Visible And FormLoaded Then RefreshForm()

    End Sub

    Private Sub SierraMultiFunction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Force a more reasonable mapping of button padding for error provider near the controls
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        ' Both providers get the same padding for the same set of controls, so error and warning
        ' icons line up.
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)

        'Do explicit owner draw to handle tab control text on colored background when tab is selected
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed

        'Scan all WinForm Controls and build dictionary, for easy data binding
        BuildControlDictionary()

        ' Must follow BuildControlDictionary, since the refresh fills controls through that
        ' dictionary.
        RefreshForm()

        'Enable the error update function (this needs to be done once)
        tmrErrorProvider.Start()

        'Indicate the form has completed its loading process
        FormLoaded = True
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' Sets WS_EX_COMPOSITED so the window and all its child controls paint
            ' double-buffered, which reduces flicker during redraws such as the owner-drawn tabs.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    'Do not allow user to close, just hide
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)

        ' Closing is cancelled unless Windows is shutting down, Application.Exit was called or the
        ' owner form is closing, so the form instance and its control state survive for the next
        ' Show.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall _
        AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            ' Cancel the Closing event from closing the form.
            e.Cancel = True
        End If

        ' Called after Cancel is set so FormClosing handlers see the final decision.
        MyBase.OnFormClosing(e)

        Me.Hide()

    End Sub

    ''' <summary>
    ''' Hides rather than closes, matching OnFormClosing, so the same instance can be shown again.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Me.Hide()

    End Sub

    Private Sub btnWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWrite.Click

        UpdateRegisters()
        ' Raises the same "Sierra" notification that RegisterUpdate_Event listens for, so any
        ' window watching the main form re-reads its values after a write.
        MainModule.frmMain.NotifyPropertyChanged("Sierra")

    End Sub


    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        'Update the form (thus refreshing the data based on visible registers)
        RefreshForm()

        'Reset the write button's status
        errWriteButton.SetError(btnWrite, "")
        ' Restores the default caption and, with the cleared error above, resets the write
        ' button's state after a refresh.
        btnWrite.Text = "Write to device"

    End Sub

    ' Do explicit owner draw to handle tab control text on colored background when tab is selected
    ' Selected tab: Colors text blue (for backgroud color red if tab text represents a control
    ' on a tab with errors)
    ' Un-selected tabs: Color text black
    Private Sub TabControl_DrawItem(sender As Object, e As DrawItemEventArgs) Handles tbcTopLevel.DrawItem
        Dim g As Graphics = e.Graphics
        Dim br As System.Drawing.SolidBrush
        Dim r As RectangleF
        Dim sf As StringFormat

        Dim mainFont As Font = tbcTopLevel.Font
        ' Brush order: black by default, blue for the selected tab, and red overrides both when
        ' the page's Tag is above zero, so a tab with errors shows red even when selected.
        br = New SolidBrush(Color.Black)

        'Cast the sender object back to TabControl type.
        Dim tc As TabControl
        tc = DirectCast(sender, TabControl)

        ' Text is centred within this header rectangle by the StringFormat below.
        r = tc.GetTabRect(e.Index)

        ' Set up the fonts to draw the tab text:
        If tc.SelectedIndex = e.Index Then
            ' This is the selected tab -- bold font, dark blue
            mainFont = New Font(mainFont, FontStyle.Bold)
            br.Color = Color.Blue
        Else
            mainFont = New Font(mainFont, FontStyle.Regular)
        End If

        'Switch to red color tab text if any of the child controls have errors
        If tc.TabPages.Item(e.Index).Tag > 0 Then br.Color = Color.Red

        ' Draw tab text:
        sf = New StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        'Draw the selected tab TEXT with the bold font
        g.DrawString(tc.TabPages.Item(e.Index).Text, mainFont, br, r, sf)
        sf.Dispose()
        br.Dispose()
        mainFont.Dispose()

    End Sub

End Class
