''' <summary>
''' Declares a public class whose body here likewise holds no members or logic.
''' </summary>
Public Class OpusOnOffConfigUC

End Class
