''' <summary>
''' Declares a public class whose body here holds no fields, methods, events or state.
''' </summary>
Public Class OpusStatusForm

End Class
