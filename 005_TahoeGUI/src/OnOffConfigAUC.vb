''' <summary>
''' Declares a public class whose body here defines no fields, methods or other behavior.
''' </summary>
Public Class OnOffConfigAUC

End Class
