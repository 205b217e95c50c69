' Defines a DataGridView column whose cells are NumericUpDownCell, and its template setter rejects
' any non-null cell whose type cannot accept a NumericUpDownCell.
Imports System.Windows.Forms

Public Class NumericUpDownColumn
    Inherits DataGridViewColumn

    Public Sub New()
        MyBase.New(New NumericUpDownCell)
    End Sub

    Public Overrides Property CellTemplate() As DataGridViewCell
        Get
            Return MyBase.CellTemplate
        End Get
        Set(ByVal value As DataGridViewCell)
            ' A Nothing template passes, and so does NumericUpDownCell or any class it derives
            ' from.
            If (value IsNot Nothing) AndAlso _
               Not value.GetType().IsAssignableFrom(GetType(NumericUpDownCell)) Then
                Throw New InvalidCastException("Must be a CalendarCell")
            End If
            MyBase.CellTemplate = value
        End Set
    End Property

End Class
