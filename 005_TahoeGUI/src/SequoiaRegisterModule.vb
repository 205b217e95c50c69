Partial Module SequoiaRegisterModule
    ''' <summary>
    ''' The register pages of the Sequoia register tables, in the order of their page index: the
    ''' position of a page here is the first index of Device.PageBuffer (0x20 is 0, 0x40 is 6).
    ''' </summary>
    Public ReadOnly SequoiaPageList() As Integer = New Integer() {&H20, &H21, &H22, &H30, &H31, &H32, &H40, &H50, &H60, &H61, &H62, &H70}

    ''' <summary>
    ''' One row per field that SequoiaRegister declares, 16 columns as BuildSequoiaRegisterDictionary
    ''' and the tables read them: 0 name, 1 page, 2 page index, 3 address, 4 start bit, 5 bit length,
    ''' 6 access, 7 reset value, 8 description, 9 signed, 10 delta, 11 offset, 12 max, 13 min,
    ''' 14 unit, 15 customer. The device's own register map is not part of the source, so each field
    ''' is given its own 16-bit word, the fields taken in name order, 256 words to a page.
    ''' This array is built before Sequoia below, which reads it.
    ''' </summary>
    Public SequoiaRegisterArray(,) As String = BuildSequoiaRegisterArray()

    ''' <summary>
    ''' The Sony register table shows the whole Sequoia map.
    ''' </summary>
    Public SequoiaSonyRegisters(,) As String = SequoiaRegisterArray

    ''' <summary>
    ''' Registers listed only for the Briveria and Norrano customers. SequoiaRegister declares none
    ''' beyond those in SequoiaRegisterArray, so these hold no rows.
    ''' </summary>
    Public SequoiaBriveriaRegisters(,) As String = New String(-1, 15) {}
    Public SequoiaNorranoRegisters(,) As String = New String(-1, 15) {}

    ''' <summary>
    ''' Register name to register, filled by MainForm's BuildSequoia*RegisterDictionary routines.
    ''' </summary>
    Public SequoiaRegisterDictionary As New Dictionary(Of String, RegisterClass)

    Public Sequoia As New SequoiaRegister

    Private Function BuildSequoiaRegisterArray() As String(,)
        Dim fields As New List(Of String)
        For Each f As Reflection.FieldInfo In GetType(SequoiaRegister).GetFields()
            If f.FieldType Is GetType(RegisterClass) Then
                fields.Add(f.Name.ToLower)
            End If
        Next
        fields.Sort(StringComparer.Ordinal)

        Dim regArray(fields.Count - 1, 15) As String
        For i As Integer = 0 To fields.Count - 1
            regArray(i, 0) = fields(i)
            regArray(i, 1) = SequoiaPageList(i \ 256).ToString
            regArray(i, 2) = (i \ 256).ToString
            regArray(i, 3) = (i Mod 256).ToString
            regArray(i, 4) = "0"
            regArray(i, 5) = "16"
            regArray(i, 6) = RegisterClass.ACCESSTYPE_READWRITE2
            regArray(i, 7) = "0"
            regArray(i, 8) = ""
            regArray(i, 9) = "False"
            regArray(i, 10) = "1"
            regArray(i, 11) = "0"
            regArray(i, 12) = "65535"
            regArray(i, 13) = "0"
            regArray(i, 14) = ""
            regArray(i, 15) = "General"
        Next
        Return regArray
    End Function

    ''' <summary>
    ''' Makes the RegisterClass of one row of a 16-column register table.
    ''' </summary>
    Public Function NewSequoiaRegister(ByVal regArray(,) As String, ByVal i As Integer) As RegisterClass
        Return New RegisterClass(regArray(i, 0), CByte(regArray(i, 1)), CInt(regArray(i, 2)), CByte(regArray(i, 3)),
            CInt(regArray(i, 4)), CInt(regArray(i, 5)), regArray(i, 6), CInt(regArray(i, 7)), regArray(i, 8),
            CBool(regArray(i, 9)), CSng(regArray(i, 10)), CSng(regArray(i, 11)), CSng(regArray(i, 12)),
            CSng(regArray(i, 13)), regArray(i, 14), regArray(i, 15))
    End Function

    Partial Public Class SequoiaRegister
        ''' <summary>
        ''' LOOP_MODE codes in which loop B's first phases sit on CH5 and CH4 (SequoiaMisc reads
        ''' modes 3 and 7 that way).
        ''' </summary>
        Public Enum LOOP_MODE_STATES
            OLVSI = 3
            OLVPI = 7
        End Enum

        ''' <summary>
        ''' Gives every RegisterClass field the register of its row in SequoiaRegisterArray.
        ''' </summary>
        Public Sub New()
            For i As Integer = 0 To SequoiaRegisterArray.GetUpperBound(0)
                Dim f As Reflection.FieldInfo = GetType(SequoiaRegister).GetField(SequoiaRegisterArray(i, 0),
                    Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.IgnoreCase)
                f.SetValue(Me, NewSequoiaRegister(SequoiaRegisterArray, i))
            Next
        End Sub
    End Class
End Module
