''' <summary>
''' Holds a board's user level and customer strings, which default to "DESIGNER" and "GENERAL", plus
''' a list of GroupClass entries that the constructor creates empty and ClearGrounp empties.
''' </summary>
Public Class BoardClass
    Private _userLevel As String = "DESIGNER"
    Private _customer As String = "GENERAL"
    Public Group As List(Of GroupClass)

    Public Sub New()
        Group = New List(Of GroupClass)
    End Sub

    Public Property UserLevel As String
        Get
            Return Me._userLevel
        End Get
        Set(value As String)
            Me._userLevel = value
        End Set
    End Property

    Public Property Customer As String
        Get
            Return Me._customer
        End Get
        Set(value As String)
            Me._customer = value
        End Set
    End Property

    Public Sub ClearGrounp()
        Me.Group.Clear()
    End Sub
End Class

''' <summary>
''' String constants for user levels; "DESIGNER" matches the default UserLevel in BoardClass.
''' </summary>
Public Class UserLevel
    Public Const Designer = "DESIGNER"
    Public Const FAE = "FAE"
    Public Const Mountain = "MOUNTAIN"
    Public Const PowerUser = "POWERUSER"
    Public Const User = "USER"

End Class

''' <summary>
''' Values are used exactly as written, mixed case included, so "General" here and the "GENERAL"
''' default in BoardClass are unequal under ordinary string comparison.
''' </summary>
Public Class Customer
    Public Const Cysadex = "CYSADEX"
    Public Const BRIVERIA = "BRIVERIA"
    Public Const NorraNo = "NORRANO"
    Public Const Sony = "Sony"
    Public Const Torritix = "Torritix"
    Public Const HP = "HP"
    Public Const General = "General"
    Public Const Oracle = "Oracle"
    Public Const IBM = "IBM"
End Class
