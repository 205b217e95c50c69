' Stand-in for the USB adapter's driver wrapper: the calls the program makes into the vendor's
' USBXpress driver DLL (SiUSBXp.dll), which can't be had here. They are served by the stand-in
' adapter in UsbAdapterStandIn.vb. With no adapter configured (environment variable
' TAHOEGUI_ADAPTER not set), SI_GetNumDevices reports no device and the program runs offline.

Option Strict Off
Option Explicit On

Imports System.Runtime.CompilerServices

Public Module USBXpressModule

    Public hUSBDevice As IntPtr

    ' Status codes, as the driver returns them.
    Public Const SI_SUCCESS As Integer = &H0
    Public Const SI_INVALID_HANDLE As Integer = &H1
    Public Const SI_INVALID_PARAMETER As Integer = &H6
    Public Const SI_DEVICE_NOT_FOUND As Integer = &HFF

    Public Const SI_RETURN_SERIAL_NUMBER As Integer = 0

    Private OpenAdapter As UsbAdapterStandIn

    Public Function SI_GetNumDevices(ByRef numDevices As Integer) As Integer
        numDevices = If(UsbAdapterStandIn.FromSetting() Is Nothing, 0, 1)
        Return SI_SUCCESS
    End Function

    ' Copies the NUL-terminated product string of a device into the caller's buffer, starting at
    ' the element passed (as the driver writes through the buffer's address).
    Public Function SI_GetProductString(ByVal deviceNum As Integer, ByRef productString As Byte, ByVal options As Integer) As Integer
        Dim adapter As UsbAdapterStandIn = UsbAdapterStandIn.FromSetting()
        If adapter Is Nothing Or deviceNum <> 0 Then Return SI_DEVICE_NOT_FOUND
        If options <> SI_RETURN_SERIAL_NUMBER Then Return SI_INVALID_PARAMETER
        Dim text() As Byte = System.Text.Encoding.ASCII.GetBytes(adapter.SerialNumber)
        For i = 0 To text.Length - 1
            Unsafe.Add(productString, i) = text(i)
        Next
        Unsafe.Add(productString, text.Length) = 0
        Return SI_SUCCESS
    End Function

    Public Function SI_Open(ByVal deviceNum As Integer, ByRef handle As IntPtr) As Integer
        OpenAdapter = UsbAdapterStandIn.FromSetting()
        If OpenAdapter Is Nothing Or deviceNum <> 0 Then
            OpenAdapter = Nothing
            Return SI_DEVICE_NOT_FOUND
        End If
        handle = New IntPtr(1)
        Return SI_SUCCESS
    End Function

    Public Function SI_Close(ByVal handle As IntPtr) As Integer
        If OpenAdapter Is Nothing Then Return SI_INVALID_HANDLE
        OpenAdapter = Nothing
        Return SI_SUCCESS
    End Function

    Public Function SI_SetTimeouts(ByVal readTimeout As Integer, ByVal writeTimeout As Integer) As Integer
        Return SI_SUCCESS
    End Function

    Public Function SI_FlushBuffers(ByVal handle As IntPtr, ByVal flushTransmit As Byte, ByVal flushReceive As Byte) As Integer
        If OpenAdapter Is Nothing Then Return SI_INVALID_HANDLE
        If flushReceive <> 0 Then OpenAdapter.FlushReply()
        Return SI_SUCCESS
    End Function

    ' Sends bytesToWrite bytes, read from the element passed onward, to the adapter.
    Public Function SI_Write(ByVal handle As IntPtr, ByRef buffer As Byte, ByVal bytesToWrite As Integer, ByRef bytesWritten As Integer, ByVal overlapped As Integer) As Integer
        bytesWritten = 0
        If OpenAdapter Is Nothing Then Return SI_INVALID_HANDLE
        Dim frame(bytesToWrite - 1) As Byte
        For i = 0 To bytesToWrite - 1
            frame(i) = Unsafe.Add(buffer, i)
        Next
        OpenAdapter.Receive(frame)
        bytesWritten = bytesToWrite
        Return SI_SUCCESS
    End Function

    ' Reads up to bytesToRead bytes of the adapter's reply into the element passed onward.
    Public Function SI_Read(ByVal handle As IntPtr, ByRef buffer As Byte, ByVal bytesToRead As Integer, ByRef bytesReturned As Integer, ByVal overlapped As Integer) As Integer
        bytesReturned = 0
        If OpenAdapter Is Nothing Then Return SI_INVALID_HANDLE
        Dim reply() As Byte = OpenAdapter.Reply(bytesToRead)
        For i = 0 To reply.Length - 1
            Unsafe.Add(buffer, i) = reply(i)
        Next
        bytesReturned = reply.Length
        Return SI_SUCCESS
    End Function

    ' The driver's strings are NUL-terminated ASCII.
    Public Function ConvertToVBString(ByVal bytes() As Byte) As String
        Dim length As Integer = Array.IndexOf(bytes, CByte(0))
        If length < 0 Then length = bytes.Length
        Return System.Text.Encoding.ASCII.GetString(bytes, 0, length)
    End Function

End Module
