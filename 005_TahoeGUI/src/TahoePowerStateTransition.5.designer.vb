Partial Class TahoePowerStateTransition
    Inherits System.Windows.Forms.Form

End Class
