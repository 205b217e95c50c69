Partial Class TDA38640R1Wizard
    Inherits System.Windows.Forms.Form

End Class
