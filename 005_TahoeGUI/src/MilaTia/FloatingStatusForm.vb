' Shows one device's status control in a small window that the user can drag by its body and
' minimize with a gray button at the top. AddDeviceStatus rebuilds the window's contents, sizes it
' from the device's loop count, copies titles from Board into the status control and then starts
' Timer1. EnableTimer and DisableTimer let callers switch Timer1 afterwards.
Imports TahoeGUI
Namespace Global.MilaTia
Public Class FloatingStatusForm
    Private drag As Boolean
    Private MinButton As Button
    Private mousex As Integer
    Private mousey As Integer
    Public DeviceStatusAdded As Boolean = False
    ''' <summary>
    ''' Read from SelectedDeviceIndex when the form is created, not when AddDeviceStatus runs.
    ''' </summary>
    Private currentDeviceStatus As DeviceStatusUC = DeviceStatus(SelectedDeviceIndex)
    Private formx As Integer = 146
    Private formy As Integer = 49
    Private loopy As Integer = 130
    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        drag = True  'Sets drag to true
        ' Keeps the cursor's offset from the form's corner, so the form does not jump to the
        ' cursor while it is dragged.
        mousex = Windows.Forms.Cursor.Position.X - Me.Left  'Sets mousex to the mouse's location in the X axis
        mousey = Windows.Forms.Cursor.Position.Y - Me.Top  'Sets mousey to the mouse's location in the Y axis
    End Sub

    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If drag Then   'Make sure we are dragging
            Me.Top = Windows.Forms.Cursor.Position.Y - mousey  'Move form to the mouse's location set by mousex and mousey
            Me.Left = Windows.Forms.Cursor.Position.X - mousex
        End If
    End Sub

    Private Sub Form1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        drag = False  'Stops dragging the form
    End Sub

    Private Sub MinButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Public Sub AddDeviceStatus(ByVal deviceIterator As Integer)
        ' Controls.Clear removes controls without disposing them, so the previous button is
        ' disposed first.
        If MinButton IsNot Nothing Then MinButton.Dispose()
        Controls.Clear()

        Dim minbutt As New Button()

        minbutt.Size = New Size(25 * Xscale, 12 * Yscale) '12x25: the size of the minimize button
        minbutt.Location = New Point(120 * Xscale, 2 * Yscale)
        minbutt.BackColor = Color.LightGray
        MinButton = minbutt

        AddHandler minbutt.Click, AddressOf MinButton_Click
        Me.Controls.Add(minbutt)

        ' Starts at 15 units, just below the button, which spans 2 to 14.
        DeviceStatus(deviceIterator).Location = New Point(0, 15 * Yscale)
        Me.Controls.Add(DeviceStatus(deviceIterator))

        ' For example, 2 loops give a height of (49 + 130 * 2) * Yscale = 309 * Yscale.
        Me.Size = New Size(formx * Xscale, (formy + loopy * Board.Group(SelectedGroupIndex).Device(deviceIterator).NumberOfLoops) * Yscale)
        DeviceStatus(deviceIterator).lblTitle.Text = Board.Group(SelectedGroupIndex).Device(deviceIterator).DeviceText

        ' With zero loops, the loop body never runs.
        For iterator = 0 To Board.Group(SelectedGroupIndex).Device(deviceIterator).NumberOfLoops - 1
            DeviceStatus(deviceIterator).LoopStatus(iterator).Title = Board.Group(SelectedGroupIndex).Device(deviceIterator).LoopNumber(iterator).LoopText
        Next

        Timer1.Enabled = True
        DeviceStatusAdded = True
    End Sub
    Private Sub DeviceStatusForm_Load(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
    Public Sub EnableTimer()
        Timer1.Enabled = True
    End Sub
    Public Sub DisableTimer()
        Timer1.Enabled = False
    End Sub
End Class
End Namespace
