Partial Module MalibuR2RegisterModule
    Partial Public Class MalibuR2Register

        ''' <summary>
        ''' These public fields are declared without New, so each gets its register object only
        ''' where other code assigns it.
        ''' </summary>
        Public DRV_SLICE_EN_HS As MalibuRegisterClass
        ''' <summary>
        ''' The OSC_ fields below form one group of register entries in this part of the partial
        ''' class.
        ''' </summary>
        Public OSC_TCC_MODE As MalibuRegisterClass
        Public OSC_TCC_SEL As MalibuRegisterClass
        Public OSC_TCC_EN As MalibuRegisterClass
        Public OSC_FINE_SEL As MalibuRegisterClass
        Public OSC_COARSE_SEL As MalibuRegisterClass


        'MISC_ADC


    End Class

End Module
