''' <summary>
''' Declares a public class with no members, so it adds no behaviour.
''' </summary>
Public Class PicSVIDR1FCCMUC

End Class
