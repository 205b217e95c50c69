Partial Public Class SequoiaSVID
    Inherits System.Windows.Forms.Form

End Class
