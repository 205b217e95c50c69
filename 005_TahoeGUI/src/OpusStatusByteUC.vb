' Declares the class with an empty body, adding no members here.
Imports System.Windows.Forms

Public Class OpusStatusByteUC

End Class
