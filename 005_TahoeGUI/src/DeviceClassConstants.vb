''' <summary>
''' Holds the shared string and integer constants that other code compares against or shows: device
''' family names, part numbers, data-mode and VR protocol names, family verify modes, fixed indexes
''' into a loop-status array, switcher types and operating modes. Nothing here runs; each value is
''' matched as exact text, so under the default binary Option Compare a caller's string must equal
''' the constant in case and suffix. Most members are Const, but the PXC, PXE, PXM and TDA part
''' numbers and the two switcher-type strings are plain public fields.
''' </summary>
Public Module DeviceClassConstants
    ''' <summary>
    ''' Revision variants are separate strings, so "Acadia" and "AcadiaR1" never compare equal with
    ''' =, while a prefix test such as StartsWith("Acadia") would match both; the same holds for
    ''' Lucas/LucasB, Rocky/RockyR2, Sierra/SierraB and the Malibu group.
    ''' </summary>
    Public Const DEVICE_ACADIA As String = "Acadia"
    Public Const DEVICE_ACADIAR1 As String = "AcadiaR1"
    Public Const DEVICE_MIVOLIN As String = "Mivolin"
    Public Const DEVICE_COMANCHE As String = "Comanche"
    Public Const DEVICE_KATAHDIN As String = "Katahdin"
    Public Const DEVICE_LUCAS As String = "Lucas"
    Public Const DEVICE_LUCASB As String = "LucasB"
    Public Const DEVICE_M2 As String = "M2"
    Public Const DEVICE_PEARSON As String = "Pearson"
    Public Const DEVICE_ROCKY As String = "Rocky"
    Public Const DEVICE_ROCKYR2 As String = "RockyR2"
    Public Const DEVICE_SALEM As String = "Salem"
    Public Const DEVICE_TAHOE As String = "Tahoe"
    Public Const DEVICE_SIERRA As String = "Sierra"
    Public Const DEVICE_SIERRAB As String = "SierraB"
    Public Const DEVICE_SEQUOIA As String = "Sequoia"
    Public Const DEVICE_OPUS As String = "Opus"
    Public Const DEVICE_MANHATTANSVID As String = "ManhattanSVID"
    Public Const DEVICE_MALIBU As String = "Malibu"
    Public Const DEVICE_MALIBUR1 As String = "MalibuR1"
    Public Const DEVICE_MALIBUR2 As String = "MalibuR2"

    Public Const DEVICE_MCKINLEY As String = "McKinley"

    ''' <summary>
    ''' Base part numbers and their R1 revisions below are distinct values, so code that handles
    ''' both must test each one; "IR35207" does not equal "IR35207R1".
    ''' </summary>
    Public Const PN_IR35207 As String = "IR35207"
    Public Const PN_IR35209 As String = "IR35209"
    Public Const PN_IR35210 As String = "IR35210"
    Public Const PN_IR35212 As String = "IR35212"
    Public Const PN_IR35215 As String = "IR35215"

    Public Const PN_IR35207R1 As String = "IR35207R1"
    Public Const PN_IR35208R1 As String = "IR35208R1"
    Public Const PN_IR35209R1 As String = "IR35209R1"
    Public Const PN_IR35210R1 As String = "IR35210R1"
    Public Const PN_IR35212R1 As String = "IR35212R1"
    Public Const PN_IR35215R1 As String = "IR35215R1"

    Public Const PN_IR3580 As String = "IR3580"
    Public Const PN_IR3581 As String = "IR3581"
    Public Const PN_ASP1257 As String = "ASP1257"
    Public Const PN_IR3584 As String = "IR3584"
    Public Const PN_IR3594 As String = "IR3594"
    Public Const PN_IR3591 As String = "IR3591"
    Public Const PN_IR3592 As String = "IR3592"
    Public Const PN_IR36021 As String = "IR36021"
    Public Const PN_IR3585A As String = "IR3585A"
    Public Const PN_IR3563B As String = "IR3563B"
    Public Const PN_IR3564B As String = "IR3564B"
    Public Const PN_IR3565B As String = "IR3565B"
    Public Const PN_IR3566B As String = "IR3566B"
    Public Const PN_IR3567B As String = "IR3567B"
    Public Const PN_IR3570B As String = "IR3570B"

    Public Const PN_IR3585B As String = "IR3585B"
    Public Const PN_IR35211 As String = "IR35211"
    Public Const PN_IR35218 As String = "IR35218"
    Public Const PN_IR35211A As String = "IR35211A"

    Public Const PN_IR3588 As String = "IR3588"

    Public Const PN_IR3596 As String = "IR3596"
    Public Const PN_IR3590 As String = "IR3590"
    Public Const PN_IR3595 As String = "IR3595"

    Public Const PN_IR3590B As String = "IR3590B"
    Public Const PN_IR3595B As String = "IR3595B"
    Public Const PN_CHL8225G As String = "CHL8225G"
    Public Const PN_CHL8228G As String = "CHL8228G"
    Public Const PN_IR35221 As String = "IR35221"
    Public Const PN_IRPS5401 As String = "IRPS5401"
    Public Const PN_IRPS5401R2 As String = "IRPS5401R2"
    Public Const PN_IR35201 As String = "IR35201"
    Public Const PN_IR35203 As String = "IR35203"
    Public Const PN_IR35204 As String = "IR35204"
    Public Const PN_IR35217 As String = "IR35217"
    Public Const PN_ASP1405I As String = "ASP1405I"
    Public Const PN_IR38060 As String = "IR38060"
    Public Const PN_IR38062 As String = "IR38062"
    Public Const PN_IR38063 As String = "IR38063"
    Public Const PN_IR38064 As String = "IR38064"
    Public Const PN_IR38163 As String = "IR38163"
    Public Const PN_IR38165 As String = "IR38165"
    Public Const PN_IR38263 As String = "IR38263"
    Public Const PN_IR38265 As String = "IR38265"
    Public Const PN_IR38363 As String = "IR38363"
    Public Const PN_IR38365 As String = "IR38365"
    Public Const PN_IR38163R1 As String = "IR38163R1"
    Public Const PN_IR38165R1 As String = "IR38165R1"
    Public Const PN_IR38263R1 As String = "IR38263R1"
    Public Const PN_IR38265R1 As String = "IR38265R1"
    Public Const PN_IR38363R1 As String = "IR38363R1"
    Public Const PN_IR38365R1 As String = "IR38365R1"
    Public Const PN_IR38060R3 As String = "IR38060R3"
    Public Const PN_IR38062R3 As String = "IR38062R3"
    Public Const PN_IR38063R3 As String = "IR38063R3"
    Public Const PN_IR38064R3 As String = "IR38064R3"
    Public Const PN_IR38164 As String = "IR38164"
    Public Const PN_IR38263Z As String = "IR38263Z"
    ''' <summary>
    ''' These six names end in A but their values carry no A, so PN_XDPE10280A holds "XDPE10280" and
    ''' a part string "XDPE10280A" would not match it, while the B group below keeps the B in its
    ''' values.
    ''' </summary>
    Public Const PN_XDPE10280A As String = "XDPE10280"
    Public Const PN_XDPE10281A As String = "XDPE10281"
    Public Const PN_XDPE10282A As String = "XDPE10282"
    Public Const PN_XDPE10283A As String = "XDPE10283"
    Public Const PN_XDPE10250A As String = "XDPE10250"
    Public Const PN_XDPE10251A As String = "XDPE10251"
    Public Const PN_XDPE10280B As String = "XDPE10280B"
    Public Const PN_XDPE10281B As String = "XDPE10281B"
    Public Const PN_XDPE10282B As String = "XDPE10282B"
    Public Const PN_XDPE10283B As String = "XDPE10283B"
    Public Const PN_XDPE10250B As String = "XDPE10250B"
    Public Const PN_XDPE10251B As String = "XDPE10251B"
    ''' <summary>
    ''' In the XDPE122xx, 142xx and 182xx groups the A, B or C in the name is also in the value,
    ''' unlike the XDPE102xx A group above.
    ''' </summary>
    Public Const PN_XDPE12250A As String = "XDPE12250A"
    Public Const PN_XDPE12283A As String = "XDPE12283A"
    Public Const PN_XDPE12284A As String = "XDPE12284A"
    Public Const PN_XDPE12286A As String = "XDPE12286A"
    Public Const PN_XDPE12254A As String = "XDPE12254A"
    Public Const PN_XDPE12250B As String = "XDPE12250B"
    Public Const PN_XDPE12283B As String = "XDPE12283B"
    Public Const PN_XDPE12284B As String = "XDPE12284B"
    Public Const PN_XDPE12286B As String = "XDPE12286B"
    Public Const PN_XDPE12254B As String = "XDPE12254B"
    Public Const PN_XDPE12250C As String = "XDPE12250C"
    Public Const PN_XDPE12283C As String = "XDPE12283C"
    Public Const PN_XDPE12284C As String = "XDPE12284C"
    Public Const PN_XDPE12286C As String = "XDPE12286C"
    Public Const PN_XDPE12254C As String = "XDPE12254C"
    Public Const PN_XDPE14283A As String = "XDPE14283A"
    Public Const PN_XDPE14284A As String = "XDPE14284A"
    Public Const PN_XDPE14286A As String = "XDPE14286A"
    Public Const PN_XDPE14243A As String = "XDPE14243A"
    Public Const PN_XDPE18284A As String = "XDPE18284A"
    Public Const PN_XDPE18287A As String = "XDPE18287A"
    Public Const PN_XDPE15286 As String = "XDPE15286"
    Public Const PN_XDPE15285 As String = "XDPE15285"
    Public Const PN_XDPE152C6 As String = "XDPE152C6"
    Public Const PN_IRPS5402 As String = "IRPS5402"
    ''' <summary>
    ''' From here to the end of the part numbers the members lack Const, so they are public module
    ''' fields: any code can reassign them at run time, and they cannot be used where a constant
    ''' expression is required, such as a Const initializer or an optional parameter default.
    ''' </summary>
    Public PN_PXC1331C As String = "PXC1331C"
    Public PN_PXC1410C As String = "PXC1410C"
    Public PN_PXE1100C As String = "PXE1100C"
    Public PN_PXE1110C As String = "PXE1110C"
    Public PN_PXE1211C As String = "PXE1211C"
    Public PN_PXE1331C As String = "PXE1331C"
    Public PN_PXE1410C As String = "PXE1410C"
    Public PN_PXE1610C As String = "PXE1610C"
    Public PN_PXE1520C As String = "PXE1520C"
    Public PN_PXM1200C As String = "PXM1200C"
    Public PN_PXM1310C As String = "PXM1310C"
    Public PN_PXM1311C As String = "PXM1311C"
    Public PN_PXM1330C As String = "PXM1330C"
    Public PN_TDA38640 As String = "TDA38640"
    Public PN_TDA38641 As String = "TDA38641"
    Public PN_TDA38740 As String = "TDA38740"
    Public PN_TDA38640R1 As String = "TDA38640R1"
    Public PN_TDA38641R1 As String = "TDA38641R1"
    Public PN_TDA38740R1 As String = "TDA38740R1"
    Public PN_TDA38640R2 As String = "TDA38640R2"
    Public PN_TDA38641R2 As String = "TDA38641R2"
    Public PN_TDA38740R2 As String = "TDA38740R2"

    ''' <summary>
    ''' Data-mode names mix casing ("MPOL", "PMBus", "SVIDPmbus"), so the exact case matters in any
    ''' case-sensitive comparison.
    ''' </summary>
    Public Const DM_INTEL As String = "Intel"
    Public Const DM_MPOL As String = "MPOL"
    Public Const DM_LANLETRA As String = "LANLETRA"
    Public Const DM_GPU As String = "GPU"
    Public Const DM_NVIDIA As String = "NVIDIA"
    Public Const DM_IBM As String = "IBM"
    Public Const DM_PMBUS As String = "PMBus"
    ''' <summary>
    ''' DM_INVALID and VR_INVALID hold the same text "Invalid", so a string equal to one also equals
    ''' the other and the value alone does not show which group it came from.
    ''' </summary>
    Public Const DM_INVALID As String = "Invalid"
    'VR TYPES~~
    Public Const DM_SVID As String = "SVID"
    Public Const DM_PVID As String = "PVID"
    Public Const DM_SVIDPMBUS As String = "SVIDPmbus"
    Public Const DM_PVIDPMBUS As String = "PVIDPmbus"
    ''' <summary>
    ''' The dot is part of the text, so these compare as strings only; "VR12.5" does not equal
    ''' "VR12.50" even though the numbers are equal.
    ''' </summary>
    Public Const VR_VR120 As String = "VR12.0"
    Public Const VR_VR125 As String = "VR12.5"
    Public Const VR_VR126 As String = "VR12.6"
    Public Const VR_VR130 As String = "VR13.0"
    Public Const VR_VR140 As String = "VR14.0"
    Public Const VR_IMVP8 As String = "IMVP8"
    Public Const VR_INVALID As String = "Invalid"

    'this is the current device fixture support. required here due to limitation legacy code~~
    Public Const VR_SVI10 As String = "SVI1"
    Public Const VR_SVI20 As String = "SVI2"

    '   FAMILY_MODE_VERIFY_PARAMETER_TYPE~~~~~~
    Public Const FM_MODE1 As String = "MODE1"
    ''' <summary>
    ''' Mode names are plain labels that differ only in the trailing digit, from MODE1 to MODE4.
    ''' </summary>
    Public Const FM_MODE2 As String = "MODE2"
    Public Const FM_MODE3 As String = "MODE3"
    Public Const FM_MODE4 As String = "MODE4"

    ' Continuous Status Read Actions
    ' Matches LoopStatus Array
    Public Const LOOPSTATUS_VIN As Integer = 0
    ''' <summary>
    ''' The indexes run 0 through 5 without gaps, so an array addressed by them needs at least six
    ''' elements; a new status read would take index 6 and needs the array grown to match.
    ''' </summary>
    Public Const LOOPSTATUS_IIN As Integer = 1
    Public Const LOOPSTATUS_VOUT As Integer = 2
    Public Const LOOPSTATUS_IOUT As Integer = 3
    Public Const LOOPSTATUS_TEMP As Integer = 4
    Public Const LOOPSTATUS_VCC As Integer = 5
    ' End Continuous Status Read

    'IR Switcher types~~~~~  
    Public CONST_SWITCHERTYPE_SWITCHER as string = "Switcher"
    ''' <summary>
    ''' Like CONST_SWITCHERTYPE_SWITCHER above, this lacks Const despite its name, so it is a
    ''' reassignable public field rather than a compile-time constant.
    ''' </summary>
    Public CONST_SWITCHERTYPE_LDO as string = "LDO"


    ''' <summary>
    ''' Mode strings are uppercase, so under binary comparison "hp" or "Standard" would not match.
    ''' </summary>
    Public Const CONST_HP_MODE As String = "HP"
    Public Const CONST_TORRITIX_MODE As String = "TORRITIX"
    Public Const CONST_STANDARD_MODE As String = "STANDARD"


End Module
