''' <summary>
''' Declares a public class that defines no fields, properties or methods.
''' </summary>
Public Class StatusWordUC

End Class
