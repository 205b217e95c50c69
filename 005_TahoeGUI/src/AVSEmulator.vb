''' <summary>
''' The AVS bus emulator window MainForm keeps a field for (frmAVSBus). No menu opens it and the
''' tree holds no AVS command set for it, so it is an empty window under that title.
''' </summary>
Public Class AVSEmulator
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "AVS Emulator"
    End Sub

End Class
