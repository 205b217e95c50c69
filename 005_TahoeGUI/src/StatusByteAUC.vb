''' <summary>
''' Declares a public class that currently has no members or behavior.
''' </summary>
Public Class StatusByteAUC

End Class
