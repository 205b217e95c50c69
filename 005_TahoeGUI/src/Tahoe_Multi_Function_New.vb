''' <summary>
''' Declares a public class with no members, so it holds no state or behavior.
''' </summary>
Public Class Tahoe_Multi_Function_New

End Class
