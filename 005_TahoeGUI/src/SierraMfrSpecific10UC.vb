''' <summary>
''' Declares a public class that has no members and no behavior in this declaration.
''' </summary>
Public Class SierraMfrSpecific10UC
End Class
