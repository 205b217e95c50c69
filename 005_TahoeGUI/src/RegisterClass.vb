''' <summary>
''' Bundles the metadata for one register entry: where it sits (page, page index, address, starting
''' bit and bit length), its access type, reset value, description, signedness, delta, offset, upper
''' and lower bounds, unit and an optional customer tag. The constructor copies each argument into
''' the matching public field without checking ranges or consistency, and Customer becomes an empty
''' string when omitted. The three string constants name access-type codes that callers can compare
''' with AccessType; the class itself never reads them, and every field stays writable after
''' construction.
''' </summary>
Public Class RegisterClass

#Region "Constants"

    Public Const ACCESSTYPE_READWRITE2 As String = "RW_2"
    Public Const ACCESSTYPE_READONLY2 As String = "R_2"
    Public Const ACCESSTYPE_SEND0 As String = "SEND_0"

#End Region

#Region "Public Variables"

    Public Register As String
    Public Page As Byte
    Public PageIndex As Integer
    Public Address As Byte
    Public Start As Integer
    Public Length As Integer
    Public AccessType As String
    Public ResetValue As Integer
    Public Description As String
    Public Signed As Boolean
    Public Delta As Single
    Public Offset As Single
    Public Max As Single
    Public Min As Single
    Public Unit As String
    Public Customer As String

#End Region

#Region "Constructor"

    Public Sub New(ByVal Register As String, ByVal Page As Byte, ByVal PageIndex As Integer,
                ByVal Address As Byte, ByVal Start As Integer, ByVal Length As Integer,
                ByVal AccessType As String, ByVal ResetValue As Integer, ByVal Description As String,
                ByVal Signed As Boolean, ByVal Delta As Single, ByVal Offset As Single,
                ByVal Max As Single, ByVal Min As Single, ByVal Unit As String, Optional ByVal Customer As String = "")

        Me.Register = Register
        Me.Page = Page
        Me.PageIndex = PageIndex
        Me.Address = Address
        Me.Start = Start
        Me.Length = Length
        Me.AccessType = AccessType
        Me.ResetValue = ResetValue
        Me.Description = Description
        Me.Signed = Signed
        Me.Delta = Delta
        Me.Offset = Offset
        Me.Max = Max
        Me.Min = Min
        Me.Unit = Unit
        Me.Customer = Customer

    End Sub

#End Region

End Class
