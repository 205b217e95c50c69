Partial Public Class TahoeMisc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the "Tahoe" property name triggers a reload. btnWrite_Click raises that same name on
    ''' frmMain.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "Tahoe" Then RefreshForm()
    End Sub

#Region "Form Code"
    ''' <summary>
    ''' FormLoaded stays False until Load has finished, and Load does its own refresh, so a show
    ''' during loading does not refresh twice.
    ''' </summary>
    Private Sub TahoeOnOffSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        'If the form is shown, refresh the data
        If Me.Visible And FormLoaded Then RefreshForm()
    End Sub

    Private Sub TahoeMisc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'This adjusts the location of the error icon so it doesn't interfere with the component
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)

        ' The warning icons use the same controls as ErrorProvider1, so both icon sets get the
        ' same padding.
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)

        ' Padding of 5 keeps the error icon clear of the write button.
        errWriteButton.SetIconPadding(btnWrite, 5)

        'Allow owner drawing on the tab control
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed

        'Build the control array for use later
        BuildControlDictionary()

        'Refresh the form
        RefreshForm()

        'Start the error provider timer
        tmrErrorProvider.Start()

        'Set form loading to complete
        FormLoaded = True

    End Sub

    Private Sub TahoeSVID_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        'If the form is shown, refresh the data
        If FormLoaded And Me.Visible Then RefreshForm()
    End Sub

    Protected Overrides ReadOnly Property CreateParams As System.Windows.Forms.CreateParams
        Get
            ' &H2000000 is WS_EX_COMPOSITED, which paints the window and its child controls
            ' together with double buffering.
            Dim cp As CreateParams = MyBase.CreateParams
            'Reduces flicker
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Closing by the user is cancelled so the window is only hidden and keeps its state. Windows
    ''' shutdown, Application.Exit and the owner closing still close it. Any other close reason
    ''' counts as a user close.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso _
           e.CloseReason <> CloseReason.ApplicationExitCall AndAlso _
           e.CloseReason <> CloseReason.FormOwnerClosing Then
            ' form unload, close is being invoked by user
            ' cancel the unload operation for the form by setting the e.cancel
            ' to true.
            e.Cancel = True
        End If

        ' Cancel is set before the base call, so FormClosing handlers see the cancelled state.
        ' Hide runs even when the close goes ahead.
        MyBase.OnFormClosing(e)
        Me.Hide()

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

#End Region

    ''' <summary>
    ''' The notification comes after the write, so anything listening reloads values that already
    ''' include this write.
    ''' </summary>
    Private Sub btnWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("Tahoe")
    End Sub

#Region "Refresh Output Button"
    ''' <summary>
    ''' Reloading replaces edited values with the device's values, so the write button's error text
    ''' and caption go back to their defaults.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        RefreshForm()
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub
#End Region


End Class
