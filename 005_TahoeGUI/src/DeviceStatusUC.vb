''' <summary>
''' The status panel of one device on the board status page: its title above one LoopStatusUC per
''' loop of the device.
''' </summary>
Public Class DeviceStatusUC
    Inherits System.Windows.Forms.UserControl

    Public lblTitle As New Label
    Public LoopStatus(MAXLOOPS) As LoopStatusUC

    ''' <summary>
    ''' index is the device's place in GlobalVariables.Device.
    ''' </summary>
    Public Sub New(ByVal index As Integer)
        Dim loops As Integer = 0
        If index < Device.Count Then loops = Device(index).NumberOfLoops
        lblTitle.Location = New Point(0, 0)
        lblTitle.Size = New Size(140, 15)
        lblTitle.TextAlign = ContentAlignment.MiddleCenter
        Me.Controls.Add(lblTitle)
        For m As Integer = 0 To MAXLOOPS
            LoopStatus(m) = New LoopStatusUC
            LoopStatus(m).Location = New Point(0, 15 + 130 * m)
            If m < loops Then Me.Controls.Add(LoopStatus(m))
        Next
        Me.Size = New Size(140, 15 + 130 * loops)
    End Sub
End Class
