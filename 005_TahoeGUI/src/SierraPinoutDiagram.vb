''' <summary>
''' Shows the pinout picture of the selected Sierra part; the Phase and Frequency and PWM pages set
''' PictureBox1.Image.
''' </summary>
Public Class SierraPinoutDiagram
    Inherits System.Windows.Forms.Form

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.SuspendLayout()
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.Name = "PictureBox1"
        Me.ClientSize = New System.Drawing.Size(600, 600)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "SierraPinoutDiagram"
        Me.Text = "Pinout Diagram"
        Me.ResumeLayout(False)
    End Sub

End Class
