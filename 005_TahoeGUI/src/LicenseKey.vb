Imports System.IO

''' <summary>
''' The licence file: where it is kept, the check of its serial number against the licensee and
''' the split of the serial number into its fields (field 1 holds the expiry day in hex).
''' </summary>
Public Class LicenseKey
    Public Shared ReadOnly LicenseStorageLocation As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "TahoeGUI")
    Public Shared ReadOnly LicenseFullPath As String = Path.Combine(LicenseStorageLocation, "License.txt")

    ''' <summary>
    ''' True only for a serial number issued to this licensee. The issuer's key scheme is not part
    ''' of this source tree, so no serial number is accepted.
    ''' </summary>
    Public Function TestKey(ByVal serialNumber As String, ByVal userName As String) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Splits the serial number at its dashes into fields(0), fields(1), ...
    ''' </summary>
    Public Sub SplitKey(ByVal serialNumber As String, ByRef fields() As String)
        Dim parts() As String = serialNumber.Split("-"c)
        For i As Integer = 0 To Math.Min(parts.Length, fields.Length) - 1
            fields(i) = parts(i)
        Next
    End Sub
End Class
