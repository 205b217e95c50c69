''' <summary>
''' The adapter's bootloader and firmware versions, signature and device code as GetDeviceInfo
''' reads them (DownloadForm).
''' </summary>
Public Class DeviceInfo
    Public BL_FW_ver_high As Byte
    Public BL_FW_ver_low As Byte
    Public USBX_FWLib_ver_high As Byte
    Public USBX_FWLib_ver_low As Byte
    Public App_FW_ver_high As Byte
    Public App_FW_ver_low As Byte
    Public signature As Integer
    Public devCode As Byte
End Class
