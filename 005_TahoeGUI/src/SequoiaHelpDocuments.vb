Module SequoiaHelpDocumentsModule
#Region "Sequoia Help Topics"
    ''' <summary>
    ''' One topic per Sequoia page that opens a help document.
    ''' </summary>
    Public Enum SequoiaHelpDocuments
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
        NonLinearControl
        Norrano
        OnOffSettings
        Overclocking
        PhaseAndFrequency
        PMBus
        PowerStateTransition
        SVI2
        SVID
        SVIDSequoia
        Telemetry
        TemperatureSettings
        VoutControl
    End Enum
#End Region
End Module
