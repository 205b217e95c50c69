Option Explicit On
Imports TahoeGUI.MiscFunctions
Imports PowerClient
Imports TahoeGUI.VersionControl
Imports System.Windows.Forms.DataVisualization.Charting 'For ThermalMonitor

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
    Implements System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' Plain holder of public fields with no logic; each instance groups one part number, one I2C
    ''' address, two pmbAddress bytes and one silicon version byte.
    ''' </summary>
    Private Class ScanDevices
        Public PartNumber As String
        Public i2cAddress As Byte
        Public pmbAddress1 As Byte
        Public pmbAddress2 As Byte
        Public siliconVersion As Byte
    End Class
End Class
