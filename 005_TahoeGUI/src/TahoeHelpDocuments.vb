''' <summary>
''' Lists the Tahoe help topics as an enumeration whose members take the values 0 upward in the
''' order written, from Main at 0 to VoutControl at 24, so inserting a member renumbers all after
''' it.
''' </summary>
Module TahoeHelpDocumentsModule
#Region "Tahoe Help Topics"
    Public Enum TahoeHelpDocuments
        Main
        Briveria
        CurrentBalance
        CurrentSense
        CurrentSenseDesignTool
        CurrentSenseEstimator
        Engineering
        FeedbackLoop
        InputSenseDesignTool
        InputSettings
        MicFileGenerator
        Misc
        MultiFunction
        NonLinearControl
        Norrano
        OnOffSettings
        Overclocking
        PhaseAndFrequency
        PowerStateTransition
        PWM
        SVI2
        SVID
        Telemetry
        TemperatureSettings
        VoutControl
    End Enum
#End Region
End Module
