Module SierraHelpDocumentsModule
#Region "Sierra Help Topics"
    ''' <summary>
    ''' The help topics of the Sierra pages. Members are numbered from 0 in order; inserting one
    ''' shifts later values.
    ''' </summary>
    Public Enum SierraHelpDocuments
        Briveria
        CurrentBalance
        CurrentSense
        CurrentSenseDesignTool
        CurrentSenseEstimator
        Engineering
        FeedbackLoop
        InputSenseDesignTool
        InputSettings
        MFRInfo
        MicFileGenerator
        Misc
        MultiFunction
        Norrano
        OnOffSettings
        Overclocking
        PhaseAndFrequency
        PMBusConfiguration
        PowerStateTransition
        PWM
        SVI2
        SVID
        Telemetry
        TemperatureSettings
        VoutControl
        NonLinearControl
    End Enum
#End Region
End Module
