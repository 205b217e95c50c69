<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MalibuR2Telemetry
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TimerTelemetry = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'TimerTelemetry
        '
        Me.TimerTelemetry.Interval = 1000
        '
        'MalibuR2Telemetry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(340, 197)
        Me.Name = "MalibuR2Telemetry"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MalibuR2Telemetry"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TimerTelemetry As System.Windows.Forms.Timer
End Class
