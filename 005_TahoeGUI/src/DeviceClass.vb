''' <summary>
''' One device on the board: its part number, family, addresses, the register images read from or
''' written to it, the telemetry last read and the user properties of the design tools.
''' </summary>
Public Class DeviceClass
    Public Property PartNumber As String = ""
    Public Family As String = ""
    Public DeviceText As String = ""
    Public DeviceMode As String = ""
    Public VRMode As String = ""
    Public ProductID As Byte
    Public FamilyCode As Byte
    Public SiliconVersion As Byte
    Public NumberOfLoops As Integer

    Public i2cAddress As Byte
    Public I2CAddressOffset As Byte
    Public PMBusAddressOffset As Byte
    Public i2cOK As Integer
    Public LoopNumber(MAXLOOPS) As LoopClass

    ' Register images as hex text: Buffer by byte address, PageBuffer by page and address,
    ' PMBusData by loop page and command code.
    Public Buffer(1023) As String
    Public PageBuffer(15, 255) As String
    Public PMBusData(3, 255) As String
    Public MuxedReadOnly(31) As String

    ' Telemetry
    Public Vin As Single
    Public Iin As Single
    Public Pin As Single
    Public Vsys As Single
    Public LoopAVout As Single
    Public LoopAIout As Single
    Public LoopATemp As Single
    Public LoopAPout As Single
    Public LoopAVaux As Single
    Public LoopBVout As Single
    Public LoopBIout As Single
    Public LoopBTemp As Single
    Public LoopBPout As Single
    Public LoopBVaux As Single
    Public LoopCVout As Single
    Public LoopCIout As Single
    Public LoopCTemp As Single
    Public LoopCPout As Single
    Public LoopAPhaseCurrent(31) As Single
    Public LoopBPhaseCurrent(31) As Single
    Public LoopCPhaseCurrent(31) As Single
    Public PhaseCurrent(31) As Integer
    Public LoopAFault(127) As Integer
    Public LoopBFault(127) As Integer
    Public LoopCFault(127) As Integer
    Public LoopAVoutMode As Integer
    Public LoopAMax As String = ""
    Public LoopAMin As String = ""
    Public LoopBMax As String = ""
    Public LoopBMin As String = ""
    Public InputMax As String = ""
    Public InputMin As String = ""

    ' User properties (saved by name in the [User Properties] section of device files)
    Public PidLoopAVinNormal As Single
    Public PidLoopAVout As Single
    Public PidLoopARL2 As Single
    Public PidLoopAL2 As Single
    Public PidLoopAExtRfb As Single
    Public PidLoopAExtCfb As Single
    Public PidLoopALbuckDCR As Single
    Public PidLoopALbuck As Single
    Public PidLoopABank1Ncap As Single
    Public PidLoopABank1RC1 As Single
    Public PidLoopABank1C1 As Single
    Public PidLoopABank2Ncap As Single
    Public PidLoopABank2RC1 As Single
    Public PidLoopABank2C1 As Single
    Public PidLoopABank3Ncap As Single
    Public PidLoopABank3RC1 As Single
    Public PidLoopABank3C1 As Single
    Public PidLoopABank4Ncap As Single
    Public PidLoopABank4RC1 As Single
    Public PidLoopABank4C1 As Single
    Public PidLoopBVinNormal As Single
    Public PidLoopBVout As Single
    Public PidLoopBRL2 As Single
    Public PidLoopBL2 As Single
    Public PidLoopBExtRfb As Single
    Public PidLoopBExtCfb As Single
    Public PidLoopBLbuckDCR As Single
    Public PidLoopBLbuck As Single
    Public PidLoopBBank1Ncap As Single
    Public PidLoopBBank1RC1 As Single
    Public PidLoopBBank1C1 As Single
    Public PidLoopBBank2Ncap As Single
    Public PidLoopBBank2RC1 As Single
    Public PidLoopBBank2C1 As Single
    Public PidLoopBBank3Ncap As Single
    Public PidLoopBBank3RC1 As Single
    Public PidLoopBBank3C1 As Single
    Public PidLoopBBank4Ncap As Single
    Public PidLoopBBank4RC1 As Single
    Public PidLoopBBank4C1 As Single
    Public LoopAUseRc As Boolean
    Public LoopARb As Single
    Public LoopARc As Single
    Public LoopACb As Integer
    Public LoopAMismatch As Single
    Public LoopBUseRc As Boolean
    Public LoopBRb As Single
    Public LoopBRc As Single
    Public LoopBCb As Integer
    Public LoopBMismatch As Single
    Public VinSenseR1 As Single
    Public VinSenseR2 As Single
    Public VauxSenseR1 As Single
    Public VauxSenseR2 As Single
    Public VsysSenseR1 As Single
    Public VsysSenseR2 As Single
    Public trkLoopAOvershoot As Integer
    Public trkLoopAundershoot As Integer
    Public trkloopBOvershoot As Integer
    Public trkloopBundershoot As Integer

    ' Tool values of the TOB form
    Public TOBnudPhaseCurrent As Decimal
    Public TOBnudOCP As Decimal
    Public TOBnudAdcGainError As Decimal
    Public TOBnudNtcTol As Decimal
    Public TOBnudIsenseOffset As Decimal
    Public TOBnudDcrLotTol As Decimal
    Public TOBnudVID As Decimal
    Public TOBnudLoadline As Decimal
    Public TOBnudNphase As Decimal
    Public TOBnudTchange As Decimal
    Public TOBnudRipple As Decimal
    Public TOBnudDCR As Decimal
    Public TOBnudIoutMax As Decimal
    Public TOBnudTmismatch As Decimal
    Public TOBnudDcrUnitTol As Decimal
    Public TOBcboDevicePersonality As Integer

    ''' <summary>
    ''' The part number decides the family (see AddDevice in MainForm). The product ID and silicon
    ''' version are the ones IDtoPN maps to this part number.
    ''' </summary>
    Public Sub New(ByVal partNumber As String)
        Me.PartNumber = partNumber
        For i As Integer = 0 To MAXLOOPS
            LoopNumber(i) = New LoopClass
        Next
        ' The device image starts cleared: every register word, every byte of the byte image
        ' (Malibu and Manhattan) and every PMBus command's data (up to a word; the Malibu status
        ' entries 7Ah-7Eh hold mask and status) reads 0 until it is loaded or written.
        For page As Integer = 0 To PageBuffer.GetUpperBound(0)
            For address As Integer = 0 To PageBuffer.GetUpperBound(1)
                PageBuffer(page, address) = "0000"
            Next
        Next
        For address As Integer = 0 To Buffer.GetUpperBound(0)
            Buffer(address) = "00"
        Next
        For page As Integer = 0 To PMBusData.GetUpperBound(0)
            For code As Integer = 0 To PMBusData.GetUpperBound(1)
                PMBusData(page, code) = "0000"
            Next
        Next
        Select Case partNumber
            Case PN_XDPE10250A, PN_XDPE10251A, PN_XDPE10280A, PN_XDPE10281A, PN_XDPE10282A, PN_XDPE10283A
                Family = DEVICE_TAHOE
            Case PN_XDPE12254A, PN_XDPE12250A, PN_XDPE12283A, PN_XDPE12284A, PN_XDPE12286A
                Family = DEVICE_SIERRA
            Case PN_XDPE12254B, PN_XDPE12250B, PN_XDPE12283B, PN_XDPE12284B, PN_XDPE12286B,
                 PN_XDPE12254C, PN_XDPE12250C, PN_XDPE12283C, PN_XDPE12284C, PN_XDPE12286C
                Family = DEVICE_SIERRAB
            Case PN_XDPE14283A, PN_XDPE14284A, PN_XDPE14286A, PN_XDPE14243A, PN_XDPE18284A, PN_XDPE18287A
                Family = DEVICE_SEQUOIA
            Case PN_IR38163, PN_IR38165, PN_IR38263, PN_IR38265, PN_IR38363, PN_IR38365
                Family = DEVICE_MANHATTANSVID
            Case PN_TDA38640, PN_TDA38641, PN_TDA38740
                Family = DEVICE_MALIBU
            Case PN_TDA38640R1, PN_TDA38641R1, PN_TDA38740R1
                Family = DEVICE_MALIBUR1
            Case PN_TDA38640R2, PN_TDA38641R2, PN_TDA38740R2
                Family = DEVICE_MALIBUR2
            Case PN_PXC1331C, PN_PXC1410C, PN_PXE1100C, PN_PXE1110C, PN_PXE1211C, PN_PXE1331C, PN_PXE1410C,
                 PN_PXE1610C, PN_PXE1520C, PN_PXM1200C, PN_PXM1310C, PN_PXM1311C, PN_PXM1330C
                Family = DEVICE_OPUS
        End Select
        Select Case Family
            Case DEVICE_TAHOE, DEVICE_SIERRA, DEVICE_SIERRAB, DEVICE_SEQUOIA, DEVICE_OPUS
                NumberOfLoops = 2
            Case DEVICE_MANHATTANSVID, DEVICE_MALIBU, DEVICE_MALIBUR1, DEVICE_MALIBUR2
                NumberOfLoops = 1
        End Select
        For id As Integer = 1 To 254
            For version As Byte = 0 To 2
                If IDtoPN(CByte(id), version) = partNumber Then
                    ProductID = CByte(id)
                    SiliconVersion = version
                    Exit Sub
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' A member by its name, as the device files store the user properties.
    ''' </summary>
    Default Public Property Item(ByVal name As String) As Object
        Get
            Return Me.GetType().GetField(name).GetValue(Me)
        End Get
        Set(ByVal value As Object)
            Dim field As Reflection.FieldInfo = Me.GetType().GetField(name)
            field.SetValue(Me, Convert.ChangeType(value, field.FieldType))
        End Set
    End Property

    Public ReadOnly Property UserProperty(ByVal name As String) As Object
        Get
            Return Item(name)
        End Get
    End Property
End Class

''' <summary>
''' One output loop (PMBus page) of a device.
''' </summary>
Public Class LoopClass
    Public LoopText As String = ""
    Public PMBusAddress As Byte
    Public PMBusOK As Integer
    Public Operation As Byte
    Public OnOffConfig As Byte
    Public StatusWord As Integer
    Public SwitchFrequency As Single
    Public nudVin As Decimal
End Class
