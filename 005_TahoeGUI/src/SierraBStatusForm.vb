''' <summary>
''' Declares a public class that adds no members or behavior itself.
''' </summary>
Public Class SierraBStatusForm

End Class
