' Refreshes the form when the RegisterUpdate object raises PropertyChanged for its Tahoe property.
Imports System.ComponentModel


Partial Public Class TahoePowerStateTransition
    Inherits System.Windows.Forms.Form

#Region "Data Binding"

    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Any other property name leaves the form unchanged.
        If e.PropertyName = "Tahoe" Then
            RefreshForm()
        End If
    End Sub


#End Region

End Class
