' Drives a VRTT tool through its native library: each request is a text command, and the library
' answers with a numeric status plus a text reply. GeneralAccess is the single path for those
' calls; it prepares a fixed-size reply buffer, calls the library and keeps only the low 32 bits
' of the status. InitializeVRTT sends a fixed sequence through it, configuring the library's own
' logging, pinging and initialising the tool, reading driver, board and USB identity, then
' switching tracking mode on, and records each command and reply in GardeTo.log beside the
' executable. The sequence halts at the first unexpected status and reports -1, or 0 once every
' step has passed.
Imports System.Runtime.InteropServices

Module IntelVRTTControl

    Public Const CONST_VTT_TOOL_DELAY As Integer = 1000
    Public Const ERROR_VRTT_COMMUNICATION_LOST As String = "Communication with VRTT lost. Aborting Phase Current Calibration."

    ''' <summary>
    ''' VBByRefStr with ByRef hands the library the string as a writable buffer and copies the
    ''' result back, so the caller must supply a return buffer already at least SizeOfReturnBuffer
    ''' characters long, which GeneralAccess does with Space.
    ''' </summary>
    Public Declare Function ulGeneralAccessStd Lib "VRTT" (<MarshalAs(UnmanagedType.VBByRefStr)> ByRef CommandBuffer As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef ReturnBuffer As String, ByVal SizeOfReturnBuffer As UInt16) As ULong
    ''' <summary>
    ''' Both return buffers and SizeOfReturnBuffer are passed ByRef, so the library can replace the
    ''' reply strings and update the size; strings cross as ANSI BSTRs here rather than the VB
    ''' by-ref buffers used above.
    ''' </summary>
    Public Declare Function ulExtendedAccessStd Lib "VRTT" (<MarshalAs(UnmanagedType.AnsiBStr)> ByRef CommandBuffer1 As String, <MarshalAs(UnmanagedType.AnsiBStr)> ByRef Commandbuffer2 As String, ByRef SizeOfReturnBuffer As Integer, <MarshalAs(UnmanagedType.AnsiBStr)> ByRef ReturnBuffer1 As String, <MarshalAs(UnmanagedType.AnsiBStr)> ByRef ReturnBuffer2 As String) As Integer

    ''' <summary>
    ''' The Integer size is narrowed to UInt16 for the native call, so a size below 0 or above 65535
    ''' raises an exception instead of reaching the library; Space also rejects a negative size.
    ''' </summary>
    Public Function GeneralAccess(ByVal CommandBuffer As String, ByRef ReturnBuffer As String, ByVal SizeOfReturnBuffer As Integer) As ULong
        Dim returnval As ULong = 0
        Try
            '   ulGeneralAccess actually collects up to 127 characters
            '   Even for commands less than 127 bytes
            ReturnBuffer = Space(SizeOfReturnBuffer)
            ' ReturnBuffer is refilled with spaces before every call, so text from an earlier
            ' reply cannot leak into this one, and any part the library does not write stays as
            ' spaces.
            returnval = ulGeneralAccessStd(CommandBuffer, ReturnBuffer, SizeOfReturnBuffer)
            '   Keep the lower 32 bits
            returnval = returnval And &HFFFFFFFFL


        Catch ex As Exception
            ' Rethrowing keeps the message and inner exception but drops the original exception
            ' type and stack trace, so callers see a plain Exception.
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
        Return returnval

    End Function
    ' Running commands to initialize VRTT
    Public Function InitializeVRTT(ByVal targetedLoopNumber As Integer) As Integer
        ' rtnStr is reused for every command; each GeneralAccess call overwrites it, so after a
        ' failure it holds the reply to the last command that completed.
        Dim rtnStr As String = ""
        Dim cmd As String
        ' StartupPath carries no trailing separator, hence the explicit backslash before the file
        ' name.
        Dim srPRC As String = Windows.Forms.Application.StartupPath + "\GardeTo.log"
        ' Opened before the Try, so a failure to create GardeTo.log reaches the caller as an
        ' exception instead of -1. The file is rewritten on every call.
        Dim srLog As New System.IO.StreamWriter(srPRC)
        Dim retval As ULong
        Try
            'LogFile configuration (disabled or enabled)
            cmd = "0 Config LogFilePath " + Windows.Forms.Application.StartupPath + "\" + "IntelVRTT_GardeTo.log"
            ' The 127-character buffer matches the note in GeneralAccess that the library fills up
            ' to 127 characters even for short replies.
            retval = GeneralAccess(cmd, rtnStr, 127)
            ' A ULong used as a condition is True for any nonzero value, so for these steps only a
            ' status of exactly 0 counts as success and anything else throws to the Catch below.
            If retval Then
                Throw New Exception("frmMain_Load returned an error while executing '" & cmd & "' in Open. " + retval.ToString + " - " + rtnStr)
            Else
                srLog.WriteLine(cmd)
                srLog.WriteLine("Return Code: " & retval & ":::responseString: " + rtnStr & Environment.NewLine)
            End If
            cmd = "0 Config LogFileMode Overwrite"
            retval = GeneralAccess(cmd, rtnStr, 127)
            If retval Then
                Throw New Exception("frmMain_Load returned an error while executing '" & cmd & "' in Open. " + retval.ToString + " - " + rtnStr)
            Else
                srLog.WriteLine(cmd)
                srLog.WriteLine("Return Code: " & retval & ":::responseString: " + rtnStr & Environment.NewLine)
            End If
            cmd = "0 Config Logging On"
            retval = GeneralAccess(cmd, rtnStr, 127)
            If retval Then
                Throw New Exception("frmMain_Load returned an error while executing '" & cmd & "' in Open. " + retval.ToString + " - " + rtnStr)
            Else
                srLog.WriteLine(cmd)
                srLog.WriteLine("Return Code: " & retval & ":::responseString: " + rtnStr & Environment.NewLine)
            End If
            'Ping and initialize VRTT
            cmd = "0 Ping"
            retval = GeneralAccess(cmd, rtnStr, 127)
            If retval Then
                Throw New Exception("frmMain_Load returned an error while executing '" & cmd & "' in Open. " + retval.ToString + " - " + rtnStr)
            Else
                srLog.WriteLine(cmd)
                srLog.WriteLine("Return Code: " & retval & ":::responseString: " + rtnStr & Environment.NewLine)
            End If
            cmd = "0 Init Tool Default"
            retval = GeneralAccess(cmd, rtnStr, 127)
            ' This step alone succeeds on a status of exactly 50; any other value, 0 included, is
            ' treated as failure.
            If retval <> 50L Then
                Throw New Exception("frmMain_Load returned an error while executing '" & cmd & "' in Open. " + retval.ToString + " - " + rtnStr)
            Else
                srLog.WriteLine(cmd)
                srLog.WriteLine("Return Code: " & retval & ":::responseString: " + rtnStr & Environment.NewLine)
            End If
            'Read tool, comm drivers name, version, date, notes
            cmd = "0 Read ToolDrv Name"
            retval = GeneralAccess(cmd, rtnStr, 127)
            If retval Then
                Throw New Exception("frmMain_Load returned an error while executing '" & cmd & "' in Open. " + retval.ToString + " - " + rtnStr)
            Else
                srLog.WriteLine(cmd)
                srLog.WriteLine("Return Code: " & retval & ":::responseString: " + rtnStr & Environment.NewLine)
            End If
            cmd = "0 Read ToolDrv Version"
            retval = GeneralAccess(cmd, rtnStr, 127)
            If retval Then
                Throw New Exception("frmMain_Load returned an error while executing '" & cmd & "' in Open. " + retval.ToString + " - " + rtnStr)
            Else
                srLog.WriteLine(cmd)
                srLog.WriteLine("Return Code: " & retval & ":::responseString: " + rtnStr & Environment.NewLine)
            End If
            cmd = "0 Read ToolDrv Date"
            retval = GeneralAccess(cmd, rtnStr, 127)
            If retval Then
                Throw New Exception("frmMain_Load returned an error while executing '" & cmd & "' in Open. " + retval.ToString + " - " + rtnStr)
            Else
                srLog.WriteLine(cmd)
                srLog.WriteLine("Return Code: " & retval & ":::responseString: " + rtnStr & Environment.NewLine)
            End If
            cmd = "0 Read ToolDrv Notes"
            retval = GeneralAccess(cmd, rtnStr, 127)
            If retval Then
                Throw New Exception("frmMain_Load returned an error while executing '" & cmd & "' in Open. " + retval.ToString + " - " + rtnStr)
            Else
                srLog.WriteLine(cmd)
                srLog.WriteLine("Return Code: " & retval & ":::responseString: " + rtnStr & Environment.NewLine)
            End If

            cmd = "0 Read CommDrv Name"
            retval = GeneralAccess(cmd, rtnStr, 127)
            If retval Then
                Throw New Exception("frmMain_Load returned an error while executing '" & cmd & "' in Open. " + retval.ToString + " - " + rtnStr)
            Else
                srLog.WriteLine(cmd)
                srLog.WriteLine("Return Code: " & retval & ":::responseString: " + rtnStr & Environment.NewLine)
            End If
            cmd = "0 Read CommDrv Version"
            retval = GeneralAccess(cmd, rtnStr, 127)
            If retval Then
                Throw New Exception("frmMain_Load returned an error while executing '" & cmd & "' in Open. " + retval.ToString + " - " + rtnStr)
            Else
                srLog.WriteLine(cmd)
                srLog.WriteLine("Return Code: " & retval & ":::responseString: " + rtnStr & Environment.NewLine)
            End If

            'Read ToolInfo type
            cmd = "0 Read ToolInfo Type"
            retval = GeneralAccess(cmd, rtnStr, 127)
            If retval Then
                Throw New Exception("frmMain_Load returned an error while executing '" & cmd & "' in Open. " + retval.ToString + " - " + rtnStr)
            Else
                srLog.WriteLine(cmd)
                srLog.WriteLine("Return Code: " & retval & ":::responseString: " + rtnStr & Environment.NewLine)
            End If
            'Read ToolInfo CtrlBoard HWVersion
            cmd = "0 Read CtrlBoard HWVersion"
            retval = GeneralAccess(cmd, rtnStr, 127)
            If retval Then
                Throw New Exception("frmMain_Load returned an error while executing '" & cmd & "' in Open. " + retval.ToString + " - " + rtnStr)
            Else
                srLog.WriteLine(cmd)
                srLog.WriteLine("Return Code: " & retval & ":::responseString: " + rtnStr & Environment.NewLine)
            End If
            'Read ToolInfo CtrlBoard FPGACodeVersion
            cmd = "0 Read CtrlBoard FPGACodeVersion"
            retval = GeneralAccess(cmd, rtnStr, 127)
            If retval Then
                Throw New Exception("frmMain_Load returned an error while executing '" & cmd & "' in Open. " + retval.ToString + " - " + rtnStr)
            Else
                srLog.WriteLine(cmd)
                srLog.WriteLine("Return Code: " & retval & ":::responseString: " + rtnStr & Environment.NewLine)
            End If

            'Read USB vendor ID and Product ID
            cmd = "0 Read CommDev VendorID"
            retval = GeneralAccess(cmd, rtnStr, 127)
            If retval Then
                Throw New Exception("frmMain_Load returned an error while executing '" & cmd & "' in Open. " + retval.ToString + " - " + rtnStr)
            Else
                srLog.WriteLine(cmd)
                srLog.WriteLine("Return Code: " & retval & ":::responseString: " + rtnStr & Environment.NewLine)
            End If
            cmd = "0 Read CommDev ProductID"
            retval = GeneralAccess(cmd, rtnStr, 127)
            If retval Then
                Throw New Exception("frmMain_Load returned an error while executing '" & cmd & "' in Open. " + retval.ToString + " - " + rtnStr)
            Else
                srLog.WriteLine(cmd)
                srLog.WriteLine("Return Code: " & retval & ":::responseString: " + rtnStr & Environment.NewLine)
            End If
            cmd = "0 Read LoadBoard ID"
            retval = GeneralAccess(cmd, rtnStr, 127)
            If retval Then
                Throw New Exception("frmMain_Load returned an error while executing '" & cmd & "' in Open. " + retval.ToString + " - " + rtnStr)
            Else
                srLog.WriteLine(cmd)
                srLog.WriteLine("Return Code: " & retval & ":::responseString: " + rtnStr & Environment.NewLine)
            End If
            'Change Tracking Mode
            cmd = "0 Write TrackingMode On"
            retval = GeneralAccess(cmd, rtnStr, 127)
            If retval Then
                Throw New Exception("frmMain_Load returned an error while executing '" & cmd & "' in Open. " + retval.ToString + " - " + rtnStr)
            Else
                srLog.WriteLine(cmd)
                srLog.WriteLine("Return Code: " & retval & ":::responseString: " + rtnStr & Environment.NewLine)
            End If
            ' Returning from inside Try still runs Finally, so the log is closed on the success
            ' path as well.
            Return 0
        Catch ex As Exception
            ' The exception message is not written here, and the failing command is only in that
            ' message, so the log shows the last status and reply but not which command failed. If
            ' the exception came from the native call itself, retval still holds the previous
            ' command's status.
            srLog.WriteLine("Return Code: " & retval & ":::responseString: " + rtnStr & Environment.NewLine)

            ' A missing DLL beside the executable is a likely cause when the native call throws,
            ' so each file's presence is checked and reported separately.
            If Not System.IO.File.Exists(Windows.Forms.Application.StartupPath & "\cdalib.dll") Then
                srLog.WriteLine("cdalib.dll does not reside in the exe path. Copy the file into the directory and try again.")
            End If

            If Not System.IO.File.Exists(Windows.Forms.Application.StartupPath & "\VRTT.dll") Then
                srLog.WriteLine("VRTT.dll does not reside in the exe path. Copy the file into the directory and try again.")
            End If
            ' Every failure, whether a bad status or an exception, collapses to -1.
            Return -1
        Finally

            ' Closing here flushes the buffered log lines on both the success and the failure
            ' path.
            srLog.Close()
        End Try
    End Function 'InitializeVRTT


End Module
