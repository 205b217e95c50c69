''' <summary>
''' Declares a public class whose body is empty here, adding no state or behavior.
''' </summary>
Public Class SequoiaMfrSpecific10UC

End Class
