''' <summary>
''' The LANLETRA SVI3 Emulator window that Emulators > LANLETRA SVI3 Emulator opens. The tree holds
''' no SVI3 command set for it to send, so it is an empty window under that title.
''' </summary>
Public Class LanletraSvi3Emulator
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "LANLETRA SVI3 Emulator"
    End Sub

End Class
