''' <summary>
''' Declares a public class; its body here adds no fields, properties, methods or events.
''' </summary>
Public Class SierraBMfrSpecific44UC

End Class
