''' <summary>
''' Declares TahoePinoutDiagram, whose body here adds no members.
''' </summary>
Public Class TahoePinoutDiagram

End Class
