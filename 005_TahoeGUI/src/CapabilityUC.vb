''' <summary>
''' Declares a public class whose body is empty, so it adds no members or behavior of its own.
''' </summary>
Public Class CapabilityUC

End Class
