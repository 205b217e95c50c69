''' <summary>
''' ListView that suppresses flicker by painting itself off-screen. It also drops notify messages
''' with code &amp;H14 instead of passing them to the base handler.
''' </summary>
Public Class FlickerFreeListView : Inherits ListView

    Public Sub New()

        ' Opaque plus AllPaintingInWmPaint makes the control paint its whole area in a single
        ' paint pass. Double buffering then draws that pass off-screen first.
        Me.SetStyle(ControlStyles.Opaque, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.EnableNotifyMessage, True)

    End Sub

    Protected Overrides Sub OnNotifyMessage(m As System.Windows.Forms.Message)

        If m.Msg <> &H14 Then
            MyBase.OnNotifyMessage(m)
        End If

    End Sub

End Class
