Partial Class SierraMultiFunction
    Inherits System.Windows.Forms.Form

End Class
