''' <summary>
''' Declares another public class with an empty body, so it defines no members or logic.
''' </summary>
Public Class SequoiaMfrSpecific44UC

End Class
