''' <summary>
''' The pinout picture is set by the page that opens this form.
''' </summary>
Public Class SequoiaPinoutDiagram

End Class
