Imports System.Threading
Imports PowerTools
Imports LibTahoeComm
Imports LibTahoeGUI
Imports PowerClient
Imports LibPowerCommands

Partial Public Class SequoiaInputSettings
    Inherits System.Windows.Forms.Form

End Class
