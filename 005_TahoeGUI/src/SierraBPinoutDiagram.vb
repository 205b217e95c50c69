''' <summary>
''' Shows the pinout picture of the selected SierraB part; the Phase and Frequency and the PWM pages
''' put the picture into PictureBox1.
''' </summary>
Public Class SierraBPinoutDiagram

End Class
