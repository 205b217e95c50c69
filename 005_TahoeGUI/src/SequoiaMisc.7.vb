Partial Public Class SequoiaMisc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column positions of dgvBaseAddress: XADDR resistance first, then the I2C/PMBus address.
    ''' </summary>
    Private Enum BaseAddressColumnIndex
        Resistance
        Address
    End Enum
End Class
