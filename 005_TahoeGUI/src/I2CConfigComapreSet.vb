''' <summary>
''' One register row of a configuration comparison: the data and decoded meaning of each
''' configuration in load order (index 0 = config 1, 1 = config 2) and whether they differ.
''' </summary>
Public Class I2CConfigComapreSet
    Public RegisterName As String = ""
    Public RegisterAddress As String = ""
    Public DataList As New List(Of String)
    Public MeaningList As New List(Of String)
    Public IsDifferent As Boolean

    ''' <summary>
    ''' The data of one configuration.
    ''' </summary>
    Default Public Property Item(ByVal index As Integer) As String
        Get
            Return DataList(index)
        End Get
        Set(ByVal value As String)
            DataList(index) = value
        End Set
    End Property
End Class
