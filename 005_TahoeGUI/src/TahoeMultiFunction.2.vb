' Shows and edits one device's multi-function register settings, with the controls spread across
' owner-drawn tabs. Load builds the control dictionary, fills the controls, starts a polling timer
' and only then sets FormLoaded, so that later showings and "Tahoe" property changes redraw the
' controls. On each tick the timer reads the globally selected device, retitles the form with its
' I2C address and enables or warns controls based on validation and link state. CheckErrors marks
' each tab page's Tag, and the DrawItem handler colours that tab red.
Imports System.ComponentModel

Partial Public Class TahoeMultiFunction
    Inherits System.Windows.Forms.Form

    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Other property names are ignored, so unrelated notifications do not cause a full
        ' refresh.
        If e.PropertyName = "Tahoe" Then RefreshForm()
    End Sub

    '  Purpose: This sub allows the form to be refreshed when displayed so new values are displayed
    Private Sub TahoeOnOffSettings_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Exit immediately if form is not visible
        If Me.Visible And FormLoaded Then RefreshForm()
    End Sub

    Private Sub TahoeMultiFunction_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)

        ' Set up tab control owner-draw
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed

        ' Create the control dictionary (the dictionary sets all the Tag properties also)
        BuildControlDictionary()
        RefreshForm()
        tmrErrorProvider.Start()
        ' FormLoaded is set only after the dictionary exists and the first refresh is done, so
        ' VisibleChanged during the initial show does not refresh early.
        FormLoaded = True
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' Adds one extended style bit to the window styles the base class already produces,
            ' keeping all of them.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Only a shutdown, an application exit call or the owner closing lets the close proceed. A
    ''' user close is cancelled, and in every case the form is hidden, so it can be shown again with
    ''' its state intact.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Cancel close if closed by mouse or keyboard
        If Not (e.CloseReason = CloseReason.WindowsShutDown Or _
                e.CloseReason = CloseReason.ApplicationExitCall Or _
                e.CloseReason = CloseReason.FormOwnerClosing) Then e.Cancel = True
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(sender As Object, e As EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("Tahoe")
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        RefreshForm()
        ' Passing an empty string to SetError removes the icon from the Write button.
        errWriteButton.SetError(btnWrite, "")   ' Clear any errors after a refresh is clicked
        btnWrite.Text = "Write to device"
    End Sub


#Region " Tab Control Drawing "

    'Purpose: This procedure is an event handler for DrawItem of TabControl.
    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem
        Dim tbc As TabControl = CType(sender, TabControl)
        Dim g As Graphics = e.Graphics
        Dim tFont As Font = tbc.Font
        Dim bFont As SolidBrush = New SolidBrush(Color.Black)
        ' GetTabRect returns an integer Rectangle, and it is widened to RectangleF for the
        ' DrawString layout overload.
        Dim tabArea As RectangleF = CType(tbc.GetTabRect(e.Index), RectangleF)
        ' Make the font bold if the tab is selected.
        If tbc.SelectedIndex = e.Index Then
            ' A new Font is made in both branches, so the Dispose at the end never disposes the
            ' TabControl's own font.
            tFont = New Font(tFont, FontStyle.Bold)
            bFont.Color = Color.Blue
        Else
            tFont = New Font(tFont, FontStyle.Regular)
        End If

        ' Make the font red if there is an error on the page
        If tbc.TabPages(e.Index).Tag > 0 Then bFont.Color = Color.Red

        ' Draw the tab.
        Dim s As New StringFormat
        s.Alignment = StringAlignment.Center
        s.LineAlignment = StringAlignment.Center
        g.DrawString(tbc.TabPages(e.Index).Text, tFont, bFont, tabArea, s)
        s.Dispose()
        bFont.Dispose()
        tFont.Dispose()
    End Sub
#End Region

#Region " Error Provider methods "

    Private Sub tmrErrorProvider_Tick(sender As Object, e As EventArgs) Handles tmrErrorProvider.Tick
        ' Stopping here and restarting at the end makes the interval count from the end of each
        ' pass rather than its start.
        tmrErrorProvider.Stop()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            If Use8BitAddress Then
                ' In 8-bit mode the 7-bit address is doubled, so 0x20 shows as "0x40". PadLeft
                ' keeps two digits, so 0x5 shows as "0x05".
                Me.Text = "Multi Function - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
            Else
                Me.Text = "Multi Function - 0x" & Hex((Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress)).PadLeft(2, "0"c)
            End If
        End If


        ' Disable all controls if the device is invalid
        If SelectedDeviceIndex = -1 Then
            ' Disable all controls
            For Each TC As Control In Me.Controls
                TC.Enabled = False
            Next

            ' Display warning on Write and Refresh buttons
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")

        ElseIf CheckErrors() Then
            For Each TC As Control In Me.Controls
                TC.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")

            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)

        ElseIf OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            For Each TC As Control In Me.Controls
                TC.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

        Else
            For Each TC As Control In Me.Controls
                TC.Enabled = True
            Next

            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If

        ' Repaints the tab headers so the colours match the Tag values that CheckErrors just set.
        tbcTopLevel.Refresh()

        tmrErrorProvider.Start()
    End Sub

    Private Function CheckErrors() As Boolean
        Dim tp As TabPage
        Dim Error1, CheckMode As Boolean

        Error1 = False
        CheckMode = False

        ' Check each tab page
        For Each tp In tbcTopLevel.TabPages
            ' Every page starts unmarked on each pass, so a cleared error stops showing red on the
            ' next tick.
            tp.Tag = 0

            ' Check every control on the page for errors
            For Each c As Control In tp.Controls
                CheckErrors(c, Error1, CheckMode)

                ' A page is marked once any of its controls leaves CheckMode True. CheckMode is
                ' reset before the next control, but Error1 is never reset, so it collects errors
                ' across all pages.
                If CheckMode Then tp.Tag = 1
                CheckMode = False
            Next
        Next

        Return Error1
    End Function
#End Region

End Class
