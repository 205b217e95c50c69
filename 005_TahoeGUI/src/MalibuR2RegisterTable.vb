''' <summary>
''' The MalibuR2 register map: the MalibuR1 register table form over the MalibuR2 register set.
''' </summary>
Public Class MalibuR2RegisterTable
    Inherits MalibuR1RegisterTable

    Public Sub New()
        MyBase.New()
        RegisterDictionary = MalibuR2RegisterModule.MalibuR2RegisterDictionary
        RegisterArray = MalibuR2RegisterModule.MalibuR2RegisterArray
        RegisterSet = MalibuR2RegisterModule.MalibuR2
        RegisterSetName = "MalibuR2"
        Name = "MalibuR2RegisterTable"
        Text = "MalibuR2 Register Map"
    End Sub

End Class
