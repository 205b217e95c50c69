''' <summary>
''' Defines the Sierra B help topics as enum values, which callers such as the mic file generator's
''' Help button pass to LaunchHelpFile to choose a topic, so code that looks up topics by number
''' depends on the order of the members.
''' </summary>
Module SierraBHelpDocumentsModule
#Region "Sierra B Help Topics"
    ''' <summary>
    ''' Members are numbered from 0 in order; inserting one shifts later values.
    ''' </summary>
    Public Enum SierraBHelpDocuments
        DeviceInfo
        FreeRunningMode
        FreeRunningModeFiles
        MasterMode
        MasterModeFiles
        SlaveMode
        SlaveModeFiles
        XproMQ
        MicFileGenerator
        I2CHelp
        ConfigFiles
        RegisterMap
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
        Misc
        MultiFunction
        NonLinearControl
        Norrano
        OnOffSettings
        Overclocking
        PhaseAndFrequency
        PowerStateTransition
        SVI2
        SVID
        Telemetry
        TemperatureSettings
        VoutControl
    End Enum
#End Region
End Module
