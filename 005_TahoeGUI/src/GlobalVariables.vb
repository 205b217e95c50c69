''' <summary>
''' Holds process-wide state for the GUI: limits, the board and device lists, selection indexes,
''' telemetry counters, scaling and divider values, option flags and analyzer results. A Module's
''' members are shared, so any code in the project reads and writes one single copy, and a change
''' made anywhere is seen everywhere without being passed along. It also defines value-type records
''' for PMBus commands, register fields, checker entries and detected devices, plus enums for
''' min/max channels and tree node colours. Fixed-size arrays hold per-index register strings and
''' checker entries.
''' </summary>
Module GlobalVariables

    ''' <summary>
    ''' The per-loop register arrays below declare an upper bound of 4 in their second dimension, so
    ''' indexes 0 to 4 are valid there.
    ''' </summary>
    Public Const MAXLOOPS As Integer = 4
    Public Const MAXDEVICE As Integer = 99

    Public RegisterModified As Boolean = False
    Public ShowFloatingStatus As Boolean = False

    ''' <summary>
    ''' Created when the module is first used, so Board and both lists exist from the start, and the
    ''' lists begin empty.
    ''' </summary>
    Public Board As New BoardClass
    Public Device As New List(Of DeviceClass)
    Public DeviceStatus As New List(Of DeviceStatusUC)

    ''' <summary>
    ''' An upper bound of 15 gives 16 slots, indexed 0 to 15, and each slot is Nothing until it is
    ''' assigned.
    ''' </summary>
    Public ConfigFile(15) As DeviceClass

    Public OnLineMode As Boolean = True
    Public StatusBarOnlineMode As Boolean = True
    Public Use8BitAddress As Boolean = True
    Public TotalDevices As Integer = 0
    Public TotalGroups As Integer = 0
    Public SelectedGroupIndex As Integer = 0
    Public SelectedDeviceIndex As Integer = 0
    Public SelectedLoopIndex As Integer = 0
    Public CsvSeparator As String = ","
    Public StartupMainUI As String = "GUI Design"
    Public Xscale, Yscale As Single
    ''' <summary>
    ''' The ratio is stored as its own value, apart from the two resistor values, so changing a
    ''' resistor does not update the ratio.
    ''' </summary>
    Public VauxDividerRatio As Single = 0.071F
    Public VauxResistorHigh As Single = 13000
    Public VauxResistorLow As Single = 1000
    Public OTFaultLimit, OTWarnLimit As Integer
    Public VR1256Mode As Boolean = False

    Public LastEnergyCountIn As Single = 0.0F
    Public LastEnergyCountOut As Single = 0.0F
    Public LastSampleCountIn As Integer = 0
    Public LastSampleCountOut As Integer = 0
    Public MaxDirectFormatValue As Single = 83804160000.0F
    ''' <summary>
    ''' &amp;HFFFFFF is 16777215, the largest value that fits in 24 bits.
    ''' </summary>
    Public MaxSampleCount As Integer = &HFFFFFF

    Public PowerStage As String
    Public AutoWrite As Boolean
    Public AutoLoadFormerDesign As Boolean
    Public ShowRegisterMapFirst As Boolean = True
    Public EnableTelemetryUpdate As Boolean = True
    Public ValidValue As Boolean = True
    Public ActiveDesign As String = ""

    Public SalemPH7PH8Update As Boolean = False
    Public ValidLicense As Boolean = False
    Public DoThisforAllDevices As Integer = 0

    ''' <summary>
    ''' This is a value type, so assigning it to SelectedPMBusCommand or passing it ByVal copies
    ''' every field, and edits to the copy do not reach the source.
    ''' </summary>
    Public Structure stPMBusCommand
        Public Command As String
        Public Code As Byte
        Public NumberOfBytes As Integer
        Public Type As String
        Public Description As String
        Public Signed As Boolean
        Public Delta As Single
        Public Offset As Single
        Public Max As Single
        Public Min As Single
        Public DecimalPlaces As Integer
        Public Unit As String
        Public Format As String
        Public Customer As String
        Public Common As String

        ''' <summary>
        ''' The arguments come in a different order from the field declarations: Signed follows
        ''' Type, and Description comes last even though it is declared fifth, so positional calls
        ''' must follow this list.
        ''' </summary>
        Public Sub New(ByVal Command As String, ByVal Code As Byte, ByVal NumberOfBytes As Integer, ByVal Type As String, ByVal Signed As Boolean, ByVal Delta As Single, ByVal Offset As Single, ByVal Max As Single, ByVal Min As Single, ByVal DecimalPlaces As Integer, ByVal Unit As String, ByVal Format As String, ByVal Customer As String, ByVal Common As String, ByVal Description As String)
            Me.Command = Command
            Me.Code = Code
            Me.NumberOfBytes = NumberOfBytes
            Me.Type = Type
            Me.Signed = Signed
            Me.Delta = Delta
            Me.Offset = Offset
            Me.Max = Max
            Me.Min = Min
            Me.DecimalPlaces = DecimalPlaces
            Me.Unit = Unit
            Me.Format = Format
            Me.Customer = Customer
            Me.Common = Common
            Me.Description = Description
        End Sub
    End Structure

    Public SelectedPMBusCommand As stPMBusCommand
    Public ActivePanel As String
    Public EnableMouseOverTip As Boolean
    Public SvidTxLoopEn As Boolean

    Public Structure stRegisterList
        Public Address As Integer
        Public Offset As Integer
        Public Length As Integer
        Public Name As String
        ''' <summary>
        ''' Name is the first argument even though Address is the first field.
        ''' </summary>
        Public Sub New(ByVal name As String, ByVal address As Integer, ByVal offset As Integer, ByVal length As Integer)
            Me.Address = address
            Me.Offset = offset
            Me.Length = length
            Me.Name = name
        End Sub
    End Structure

    ''' <summary>
    ''' Holds its stRegisterList by value, so each entry keeps its own copy of the register's name,
    ''' address, offset and length. stManhattanCheckerList keeps the same value pair as hex strings
    ''' instead of integers.
    ''' </summary>
    Public Structure stCheckerList
        Public Register As stRegisterList
        Public Value As Integer
        Public NewValue As Integer
        Public Explained As String
        Public Warning As String
        Public Sub New(ByVal register As stRegisterList, ByVal value As Integer, ByVal newValue As Integer, ByVal explained As String, ByVal warning As String)
            Me.Register = register
            Me.Value = value
            Me.NewValue = newValue
            Me.Explained = explained
            Me.Warning = warning
        End Sub
    End Structure

    Public Structure stManhattanCheckerList
        Public Register As stRegisterList
        Public ValueHex As String
        Public NewValueHex As String
        Public Explained As String
        Public Warning As String
        Public Sub New(ByVal register As stRegisterList, ByVal valueHex As String, ByVal newValueHex As String, ByVal explained As String, ByVal warning As String)
            Me.Register = register
            Me.ValueHex = valueHex
            Me.NewValueHex = newValueHex
            Me.Explained = explained
            Me.Warning = warning
        End Sub
    End Structure

    Public Structure DetectedDevice
        Public i2cAddress As String
        Public pmbusAddress1 As String
        Public pmbusAddress2 As String
        Public partNumber As String
        Public siliconVersion As String
        Public Sub New(ByVal i2cAddress As String, ByVal pmbusAddress1 As String, ByVal pmbusAddress2 As String, ByVal partNumber As String, ByVal siliconVersion As String)
            Me.i2cAddress = i2cAddress
            Me.pmbusAddress1 = pmbusAddress1
            Me.pmbusAddress2 = pmbusAddress2
            Me.partNumber = partNumber
            Me.siliconVersion = siliconVersion
        End Sub
    End Structure

    ''' <summary>
    ''' Values come in min/max pairs: each even number is a minimum and the next odd number is its
    ''' maximum. For example, LOOP_2_INPUT_CURRENT_MAX is 7, so 7 \ 2 = 3 selects the fourth pair
    ''' and 7 Mod 2 = 1 marks it as the maximum.
    ''' </summary>
    Public Enum MuxedMinMax
        LOOP_1_CURRENT_MIN = 0
        LOOP_1_CURRENT_MAX = 1
        LOOP_2_CURRENT_MIN = 2
        LOOP_2_CURRENT_MAX = 3
        LOOP_1_INPUT_CURRENT_MIN = 4
        LOOP_1_INPUT_CURRENT_MAX = 5
        LOOP_2_INPUT_CURRENT_MIN = 6
        LOOP_2_INPUT_CURRENT_MAX = 7
        LOOP_1_OUTPUT_VOLTAGE_MIN = 8
        LOOP_1_OUTPUT_VOLTAGE_MAX = 9
        LOOP_2_OUTPUT_VOLTAGE_MIN = 10
        LOOP_2_OUTPUT_VOLTAGE_MAX = 11
        INPUT_VOLTAGE_MIN = 12
        INPUT_VOLTAGE_MAX = 13
        TEMP1_MIN = 14
        TEMP1_MAX = 15
        TEMP2_MIN = 16
        TEMP2_MAX = 17
    End Enum

    ''' <summary>
    ''' No values are given, so Grey is 0, rising in steps of one to Blue at 4.
    ''' </summary>
    Public Enum TreeNodeColor
        Grey
        Yellow
        Green
        Red
        Blue
    End Enum

    ''' <summary>
    ''' An upper bound of 400 gives 401 entries, and any entry not filled keeps zero and Nothing in
    ''' its fields.
    ''' </summary>
    Public CheckerList(400) As stCheckerList
    Public ManhattanCheckerList(400) As stManhattanCheckerList

    'Background warning
    Public VccRegister(7) As String
    Public VdrvRegister(7) As String
    Public TempRegister0(7) As String
    Public TempRegister1(7) As String
    ''' <summary>
    ''' First index runs 0 to 7 and second index 0 to 4, giving 40 strings per array, each Nothing
    ''' until written.
    ''' </summary>
    Public VinRegister(7, 4) As String
    Public VoutModeRegister(7, 4) As String
    Public VoutRegister(7, 4) As String
    Public IoutRegister(7, 4) As String
    Public FaultRegister(7, 4) As String

    ''' <summary>
    ''' Three distinct integer codes for the file kinds; as Const values they are fixed at compile
    ''' time and can be used as Select Case labels.
    ''' </summary>
    Public Const CONST_CONFIG_FILE As Integer = 1
    Public Const CONST_ATE_FILE As Integer = 2
    Public Const CONST_INTEL_HEX_FILE As Integer = 3

    'Background bus analyzer
    Public TotalCheckerList As Integer
    Public NackPosition As Integer
    Public ReceivedPEC As String
    Public CalculatedPEC As String
    Public CorrectTxPEC As String
    Public TransmittedPEC As String
    Public ClearFaultsGo As Boolean

    ''' <summary>
    ''' Starts as an empty string, unlike PowerStage and ActivePanel, which start as Nothing.
    ''' </summary>
    Public VALID_VALUE_STRING As String = ""
End Module
