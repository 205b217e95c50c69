''' <summary>
''' Declares an empty public class that defines no fields, methods or state.
''' </summary>
Public Class OpusControlBitsUC

End Class
