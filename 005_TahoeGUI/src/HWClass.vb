''' <summary>
''' MrwClass collects I2C read and write requests as encoded bytes in a private command buffer, and
''' counts the commands and the total number of bytes to be read. Execute then copies them behind a
''' five-byte header into the shared USB buffer, sends them in one transfer, and copies any returned
''' bytes into the caller's array. Read and Write calls must come before Execute. The counters and
''' buffer index are zeroed only in the constructor, so one instance keeps accumulating across
''' calls. BufferClass holds a page, an address and a two-byte value, and GroupClass holds a named
''' list of devices.
''' </summary>
Public Class MrwClass
    Private _NumberOfCommand As UInt32

    Private _NumberOfReadByte As Integer
    ''' <summary>
    ''' Next free slot in _CmdBuffer. It also serves as the byte count that Execute sends.
    ''' </summary>
    Private _BufferIndex As Integer
    Private _CmdBuffer(2000) As Byte

    ''' <summary>
    ''' I2C clock speed that a caller asks for; the adapter runs at its own clock.
    ''' </summary>
    Public Enum I2CClockSpeed
        e_100k
    End Enum
    Public ClockMode As I2CClockSpeed

    Public Sub New()
        _NumberOfCommand = 0
        _NumberOfReadByte = 0
        _BufferIndex = 0
    End Sub

    Public Sub Read(ByVal i2cAddress As Byte, ByVal registerAddress As Byte, ByVal noOfReadByte As Byte)

        ' A read request takes four bytes: the 7-bit address shifted left with the low bit set
        ' (0x50 becomes 0xA1), a length of 1, the register, and the read count.
        _CmdBuffer(_BufferIndex) = i2cAddress * 2 + 1
        _BufferIndex += 1

        _CmdBuffer(_BufferIndex) = &H1
        _BufferIndex += 1

        _CmdBuffer(_BufferIndex) = registerAddress
        _BufferIndex += 1

        _CmdBuffer(_BufferIndex) = noOfReadByte
        _BufferIndex += 1

        _NumberOfCommand += 1
        _NumberOfReadByte += noOfReadByte
    End Sub

    Public Sub Write(ByVal i2cAddress As Byte, ByVal register As Byte, ByVal dataString As String)

        ' Odd-length hex is padded on the left, so "ABC" becomes "0ABC" and gives two data bytes.
        If dataString.Length Mod 2 = 1 Then dataString = "0" & dataString
        Dim noOfByte As Byte = dataString.Length \ 2

        ' For a write, the address byte has its low bit clear (0x50 becomes 0xA0), and the length
        ' byte counts the register byte plus the data bytes.
        _CmdBuffer(_BufferIndex) = i2cAddress * 2
        _BufferIndex += 1

        _CmdBuffer(_BufferIndex) = &H1 + noOfByte
        _BufferIndex += 1

        _CmdBuffer(_BufferIndex) = register
        _BufferIndex += 1


        ' Bytes are taken from the end of the string, so "1234" is sent as 0x34 and then 0x12,
        ' least significant first.
        For i As Integer = 0 To noOfByte - 1
            _CmdBuffer(_BufferIndex) = CByte("&H" & dataString.Substring(((noOfByte - 1 - i) * 2), 2))
            _BufferIndex += 1
        Next

        _NumberOfCommand += 1

    End Sub

 
    Public Function Execute(ByVal mode As Byte, Optional ByRef readData() As Byte = Nothing, Optional ByVal command As Byte = &H23) As Integer

        ' The first check rejects a packet longer than 2000 bytes with -3. The second rejects more
        ' than 1999 read bytes with -4, since the reply needs one extra byte.
        If (_BufferIndex + 3) > 2000 Then Return -3
        If (_NumberOfReadByte + 1) > 2000 Then Return -4

        ' The packet length (commands plus three) is split into low and high bytes, so 10 command
        ' bytes give 0x0D, 0x00.
        UsbIOBuffer(0) = (_BufferIndex + 3) Mod &H100
        UsbIOBuffer(1) = (_BufferIndex + 3) \ &H100
        UsbIOBuffer(2) = command
        UsbIOBuffer(3) = mode
        UsbIOBuffer(4) = _NumberOfCommand - 1

        For i As Integer = 0 To _BufferIndex - 1
            UsbIOBuffer(5 + i) = _CmdBuffer(i)
        Next

        ' Reply data is copied only when the transfer returns 0 and a read was queued. It is taken
        ' from index 1 onward, so the first byte of the reply buffer is skipped.
        If (UsbTxRequestDirect(_BufferIndex + 5, _NumberOfReadByte + 1, 150) = 0) And (_NumberOfReadByte > 0) Then
            Array.Copy(UsbIOBuffer, 1, readData, 0, _NumberOfReadByte)

        End If

        Return UsbError

    End Function

    Public ReadOnly Property NumberOfReadData() As Integer
        Get
            Return _NumberOfReadByte
        End Get
    End Property
End Class

Public Class BufferClass
    Public PageIndex As Byte
    Public Address As Byte
    Public HighByte As Byte
    Public LowByte As Byte
End Class

Public Class GroupClass : Implements IDisposable
    Private disposedValue As Boolean 'To detect redundant calls

    Private _groupName As String
    Private _numberOfDevices As Integer
    Public Device As New List(Of DeviceClass)

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then

            End If

        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub


    Property GroupName() As String
        Get
            Return _groupName
        End Get
        Set(ByVal value As String)
            _groupName = value
        End Set
    End Property

    Property NumberOfDevices() As String
        Get
            Return _numberOfDevices
        End Get
        Set(ByVal value As String)
            _numberOfDevices = value
        End Set
    End Property

  
End Class
