''' <summary>
''' Register field values the Sierra pages name instead of numbers.
''' </summary>
Module RegisterEnums

    Public Enum Disable_Enable
        Disable = 0
        Enable = 1
    End Enum

    ''' <summary>
    ''' The open loop behaviour choices; Off is the first item of the open loop behaviour lists.
    ''' </summary>
    Public Enum OpenLoopBehaviorSelect
        Off = 0
        Disable_Duty_Cycle_Drive_State_Machine_Updates = 1
        Duty_Cycle_Selects_Minimum_Pulse_Width = 2
        Duty_Cycle_Selects_Maximum_Pulse_Width = 3
    End Enum

    Public Enum PWM_FORCE_SOURCE
        Closed_Loop_Control_Value = 0
        Minimum_Pulse_Width_Value = 1
    End Enum

End Module
