Option Explicit On

Module ManhattanSvidModule
    Public Function ReadManhattanSVID(groupIndex As Integer, deviceIndex As Integer, Optional writePassword As Boolean = False)
        Dim i As Integer
        Dim j As Integer
        'create a manhattan svid package inst
        Dim man = New MrwClass()

        man.ClockMode = MrwClass.I2CClockSpeed.e_100k

        'i2c address declaration
        Dim manI2cAddress As Byte = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cAddress

        'queue a read of every register
        For i = 0 To &HFF
            ' This only queues a one-byte read of register i; nothing reaches the bus until
            ' Execute runs.
            man.Read(manI2cAddress, i, 1)
        Next i

        'declare an array to store the register data
        Dim vBuffer(man.NumberOfReadData) As Byte

        'run the queued reads
        j = man.Execute(0, vBuffer, 35)

        'check pass/fail
        If j = 0 Then
            ' Only a zero status updates the GUI buffer; on failure it keeps its old values. Each
            ' byte is padded to two hex digits, e.g. 10 gives "A", stored as "0A".
            For i = 0 To 255
                'store the registers to the GUI
                GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer(i) = Hex(CInt(vBuffer(i))).PadLeft(2, "0")
            Next
        End If

        Return j
    End Function

    Public Function WriteManhattanSVID(groupIndex As Integer, deviceIndex As Integer, Optional writePassword As Boolean = False) As Integer    'create the manhattan svid package inst
        Dim man = New MrwClass
        man.ClockMode = MrwClass.I2CClockSpeed.e_100k

        'i2c address declaration
        Dim manI2cAddress As Byte = GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).i2cAddress

        'put the settable data into the queue
        For i As Integer = &H20 To &H87
            ' Only registers 0x20 through 0x87 are sent; others are never written.
            man.Write(manI2cAddress, i, GlobalVariables.Board.Group(groupIndex).Device(deviceIndex).Buffer(i))
        Next

        'write the settable data
        Return man.Execute(0, Nothing, 35)
    End Function
End Module
