Option Explicit On
Imports System.Threading
Module MainModule
    Public frmMain As New MainForm

    Sub Main()
        Dim PPs As System.Diagnostics.Process()

        ' Any running process named IR GardeTo, matched without its .exe extension, stops startup
        ' before the mutex is checked.
        PPs = System.Diagnostics.Process.GetProcessesByName("IR GardeTo")
        If Not PPs Is Nothing Then
            Dim PP As System.Diagnostics.Process
            For Each PP In PPs
                If PP.ProcessName = "IR GardeTo" Then
                    MessageBox.Show("IR GardeTo is already running. Please close it first.")
                    Exit Sub
                End If
            Next
        End If

        'only one instance of PowerCenter app should be run at a time
        Using m As New Mutex(False, "Tahoe GUI")
            Try
                ' A zero timeout makes this a non-blocking test. The mutex name has no Global\
                ' prefix, so it only excludes copies running in the same session.
                If Not m.WaitOne(0, False) Then  'can not aquire the mutex, so it's already running
                    MessageBox.Show("Another instance of PowerCenter is already running." & vbCrLf & "Only one instance of Tahoe GUI can be run at a time.", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Catch ex As Exception
            End Try
            ' If WaitOne throws, the exception is ignored and startup continues.
            Try
                Application.EnableVisualStyles()
                ' Exceptions leaving Application.Run are reported in a message box before the
                ' program ends.
                Application.Run(MainModule.frmMain)
            Catch ex As Exception
                MessageBox.Show(ex.ToString(), "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Using

    End Sub


End Module
