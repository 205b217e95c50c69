''' <summary>
''' The Malibu register map: the MalibuR1 register table form over the Malibu register set.
''' </summary>
Public Class MalibuRegisterTable
    Inherits MalibuR1RegisterTable

    Public Sub New()
        MyBase.New()
        RegisterDictionary = MalibuRegisterModule.MalibuRegisterDictionary
        RegisterArray = MalibuRegisterModule.MalibuRegisterArray
        RegisterSet = MalibuRegisterModule.Malibu
        RegisterSetName = "Malibu"
        Name = "MalibuRegisterTable"
        Text = "Malibu Register Map"
    End Sub

End Class
