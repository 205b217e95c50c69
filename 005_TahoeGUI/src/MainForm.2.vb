' Holds the main form's startup, shutdown and persistence logic: loading checks the license, then
' restores the default system file, the saved options and the USB timer, while closing saves both
' back only when the license was valid. Settings live in plain files beside the executable.
' DefaultOptions.txt uses one "Key: value" line per setting, and the last loaded system lives in
' DefaultSystem.xsf. Several menu items are shown only for particular customer or user-level
' values. NotifyPropertyChanged re-reads the selected device's registers before raising
' PropertyChanged, so listeners see fresh values.
Option Explicit On

Imports System.ComponentModel
Imports System.IO
Imports System.Threading
Imports System.Math
Imports TahoeGUI.SierraRegisterModule
Imports TahoeGUI.SierraBRegisterModule
Imports TahoeGUI.TahoeRegisterModule
Imports TahoeGUI.PowerStageModule
Imports TahoeGUI.ManhattanSvidRegisterModule
Imports TahoeGUI.OpusRegisterModule
Imports TahoeGUI.MalibuRegisterModule
Imports TahoeGUI.MalibuR1RegisterModule
Imports TahoeGUI.MalibuR2RegisterModule
Imports TahoeGUI.MalibuUM1108Module
Imports TahoeGUI.MalibuR1UM1108Module
Imports TahoeGUI.MalibuR2UM1108Module
Imports TahoeGUI.CommandLineUsbModule
Imports TahoeGUI.UsbCommandModule
Imports TahoeGUI.GlobalVariables

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
    Implements INotifyPropertyChanged

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Re-reads the selected device before raising the event, choosing the reader from the device's
    ''' Family string. Families with no case are not read but still raise the event. The
    ''' ManhattanSVID reader gets False where the others get True, and the Malibu variants take no
    ''' flag.
    ''' </summary>
    Public Sub NotifyPropertyChanged(Optional ByVal propertyName As String = Nothing)
        'Need these code to read device if the device is changed on the top of main panel before reading register table
        If SelectedDeviceIndex <> -1 Then
            ' Only a device whose i2cOK equals 2 is read; any other value skips straight to
            ' raising the event.
            If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 Then
                Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                    Case "Tahoe"
                        ReadTahoe(SelectedGroupIndex, SelectedDeviceIndex, True)
                    Case "Sierra"
                        ReadSierra(SelectedGroupIndex, SelectedDeviceIndex, True)
                    Case "SierraB"
                        ReadSierraB(SelectedGroupIndex, SelectedDeviceIndex, True)
                    Case "Sequoia"
                        ReadSequoia(SelectedGroupIndex, SelectedDeviceIndex, True)
                    Case "Opus"
                        ReadOpus(SelectedGroupIndex, SelectedDeviceIndex, True)
                    Case "ManhattanSVID"
                        ReadManhattanSVID(SelectedGroupIndex, SelectedDeviceIndex, False)
                    Case "Malibu"
                        ReadMalibu(SelectedGroupIndex, SelectedDeviceIndex)
                    Case "MalibuR1"
                        ReadMalibuR1(SelectedGroupIndex, SelectedDeviceIndex)
                    Case "MalibuR2"
                        ReadMalibuR2(SelectedGroupIndex, SelectedDeviceIndex)
                End Select
            End If
        End If

        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub

    ''' <summary>
    ''' Form-level flags shared by the handlers of this form.
    ''' </summary>
    Private TotalStatusUC As Integer = 0
    Private DoNotUpdate As Boolean = False
    Private BoardPopulate As Boolean = False
    Private ReadAfterPopulate As Boolean = False
    Private DeviceChange As Boolean = False
    Private offlineWarning As Boolean = False
    Private TreeViewExpand As Boolean = True
    Private WithEvents m_MruList As MRUList
    Private Generator As System.Random = New System.Random()

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Scale factors compare the current form size to a 712 by 556 design size; a form 1068
        ' pixels wide gives an Xscale of 1.5.
        Xscale = Me.Size.Width / 712
        Yscale = Me.Size.Height / 556
        ' Adding the Win32 extended style WS_EX_COMPOSITED makes the window paint its children
        ' together with double buffering, which reduces flicker alongside the DoubleBuffer style.
        Dim GWL_EXSTYLE As Integer = -20
        Dim WS_EX_COMPOSITED As Integer = &H2000000
        Dim exstyle%
        SetStyle(ControlStyles.DoubleBuffer, True)
        exstyle = GetWindowLong(Me.Handle, GWL_EXSTYLE)
        exstyle = exstyle Or WS_EX_COMPOSITED
        SetWindowLong(Me.Handle, GWL_EXSTYLE, CType(exstyle, IntPtr))

        ' The timer stays off during load and is switched on in MainForm_Shown, whatever the
        ' license result.
        Timer1.Enabled = False ' for PWM auto current updating only

        InitializeDevMgr()
        ' The beta check must run before the title is built, because the title text depends on
        ' BetaVersion.
        CheckBetaVersion()

        If BetaVersion = True Then
            Me.Text = "#### Beta Still in Development #### PowerClient GUI" & " Build " & My.Application.Info.Version.Build
        Else
            Me.Text = "PowerClient GUI" & " Build " & My.Application.Info.Version.Build
        End If


        ' Starts at DESIGNER; LoadOptions may replace this with the level saved in the options
        ' file.
        Board.UserLevel = "DESIGNER"
        m_MruList = New MRUList("MruEdit", Me.tsmMruSystemFiles, 4)
    End Sub

    Private Sub MainForm_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' The license is checked before anything is loaded, so with no valid license no system
        ' file or options are read and no USB timer is started.
        If CheckLicense() Then
            Me.Enabled = True
            LoadDefaultSystem()
            LoadOptions()
            InitializeUsbTimer()
        Else
            MsgBox("Please contact your Pelrebex FAE for license file, then activate your license by selecting" & vbCrLf _
                   & "Help => Activate License")
            ' On failure every control is disabled except the Help menu, so the user can still
            ' reach license activation.
            DisableControls(Me.Controls)
        End If

        Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Walks only the direct children of the given collection. Disabling a container in WinForms
    ''' also disables what it holds, so no recursion is needed. The menu strip itself stays enabled
    ''' so that its Help item remains usable.
    ''' </summary>
    Private Sub DisableControls(ByRef containerControl As Control.ControlCollection)
        If containerControl.Count > 0 Then
            For Each c As Control In containerControl
                If c.Name <> Me.MenuStrip1.Name Then
                    c.Enabled = False
                Else
                    For Each tbMenu As ToolStripItem In MenuStrip1.Items
                        If tbMenu.Name <> mnuHelp.Name Then
                            tbMenu.Enabled = False
                        End If
                    Next
                End If
            Next
        End If

    End Sub

    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Saving only with a valid license means a session with disabled controls never overwrites
        ' the stored system or options files.
        If ValidLicense Then
            SaveDefaultSystem()
            SaveOptions()
        End If
    End Sub

    Private Sub CheckBetaVersion()
        Dim str As String
        Dim fullPath As String

        Dim appPath As String = Application.ExecutablePath
        ' Takes the executable's folder, keeping the trailing backslash, so that file names can be
        ' appended directly.
        Dim folderPath As String = appPath.Substring(0, appPath.LastIndexOf("\") + 1)

        fullPath = folderPath & "WebUpdate.ini"
        If File.Exists(fullPath) Then

            'read previous loaded file name
            Dim sr As New StreamReader(fullPath)
            Try
                ' The first line is skipped; only the second line is tested, case-insensitively,
                ' for "BETA".
                str = sr.ReadLine
                str = sr.ReadLine.ToUpper
                If str.Contains("BETA") Then
                    BetaVersion = True
                Else
                    BetaVersion = False
                End If
            Catch ex As Exception
                ' A read error, including a file with fewer than two lines, leaves BetaVersion
                ' False.
                BetaVersion = False
            Finally
                sr.Close()
            End Try

        End If


    End Sub

    Private Sub SaveDefaultSystem()
        Dim defFileName As String
        Dim appPath As String = Application.ExecutablePath
        Dim folderPath As String = appPath.Substring(0, appPath.LastIndexOf("\") + 1)


        defFileName = folderPath & "DefaultSystem.xsf"

        ' Writes the current system to DefaultSystem.xsf beside the executable, which
        ' LoadDefaultSystem reads at the next start.
        Call SaveSystemFile(defFileName)

    End Sub

    Private Sub LoadDefaultSystem()
        Dim defFileName As String
        Dim appPath As String = Application.ExecutablePath
        Dim folderPath As String = appPath.Substring(0, appPath.LastIndexOf("\") + 1)

        defFileName = folderPath & "DefaultSystem.xsf"

        If File.Exists(defFileName) Then
            Try
                ' The True argument is passed to LoadSystemFile; a load failure is reported but
                ' does not stop the menu checks below.
                Call LoadSystemFile(defFileName, True)
            Catch ex As Exception
                MsgBox("Load default system file failed", MsgBoxStyle.Critical)
            End Try


            ' Menu visibility depends on register values of group 0, device 0, so it is only
            ' checked when at least one device exists.
            If TotalDevices > 0 Then
                ' The conditions are tested in order. The Sony branch leaves the other customer
                ' items as they are, while the final branch hides them.
                If GetRegisterValue(0, 0, Sierra.BRIVERIA_MODE) = 1 And Board.Customer = "BRIVERIA" Then
                    tsmBriveria.Visible = True
                    tsmBriveriaRegisterTable.Visible = True
                ElseIf Board.Customer = "Sony" Then
                    tsmSonyRegisterTable.Visible = True
                Else
                    tsmBriveria.Visible = False
                    tsmBriveriaRegisterTable.Visible = False
                End If
                If GetRegisterValue(0, 0, Sierra.PMB_TORRITIX_EN) = 1 And Board.Customer = "Torritix" Then
                    tsmTorritix.Visible = True
                Else
                    tsmTorritix.Visible = False
                End If
            End If

        End If


    End Sub

    ''' <summary>
    ''' Reads DefaultOptions.txt, whose first line must contain "Options File". Each later line is
    ''' split at its first colon, and its value starts two characters after that colon. For example,
    ''' "Customer: Sony" has its colon at index 8, so the value is taken from index 10 as "Sony".
    ''' Reading stops at the end of the file or at the first blank line. Unknown keys are ignored.
    ''' </summary>
    Private Sub LoadOptions()
        Dim myCultureInfo As System.Globalization.CultureInfo
        Dim sr As StreamWriter
        Dim str As String
        Dim strWord As String
        Dim varName As String
        Dim varValue As String
        Dim fullPath As String

        Dim appPath As String = Application.ExecutablePath
        Dim folderPath As String = appPath.Substring(0, appPath.LastIndexOf("\") + 1)

        myCultureInfo = System.Globalization.CultureInfo.InvariantCulture
        fullPath = folderPath & "DefaultOptions.txt"

        If File.Exists(fullPath) Then
            Dim sr1 As StreamReader = File.OpenText(fullPath)
            str = sr1.ReadLine

            ' A file without the header is rejected before any setting is applied.
            If str.Contains("Options File") = False Then
                MsgBox("Incorrect options file.", MsgBoxStyle.Information)
                sr1.Close()
                Exit Sub
            End If

            str = sr1.ReadLine

            While str <> ""
                strWord = str.Substring(0, str.IndexOf(":"))
                Select Case strWord
                    Case "Customer"
                        varValue = str.Substring(str.IndexOf(":") + 2)
                        ' This branch and the User Level branch only ever make items visible,
                        ' never hide them, so anything LoadDefaultSystem already showed stays
                        ' shown.
                        Select Case varValue
                            Case "BRIVERIA"
                                tsmBriveria.Visible = True
                                tsmBriveriaRegisterTable.Visible = True
                            Case "NORRANO"
                                tsmNorrano.Visible = True
                            Case "Sony"
                                tsmSonyRegisterTable.Visible = True
                            Case "Torritix"
                                tsmTorritix.Visible = True
                        End Select
                        Board.Customer = varValue
                    Case "User Level"
                        varValue = str.Substring(str.IndexOf(":") + 2)
                        Board.UserLevel = varValue
                        ' The MOUNTAIN and POWERUSER levels reveal every customer, emulator and
                        ' engineering menu item at once.
                        If varValue = "MOUNTAIN" Or varValue = "POWERUSER" Then
                            tsmBriveria.Visible = True
                            tsmBriveriaRegisterTable.Visible = True
                            tsmNorrano.Visible = True
                            tsmSonyRegisterTable.Visible = True
                            tsmTorritix.Visible = True
                            tsmSvi2Emulator.Visible = True
                            tsmSvi3Emulator.Visible = True
                            tsmSvidEmulator.Visible = True
                            tsmPwmEmulator.Visible = True
                            mnuEngineering.Visible = True
                            mnuEngineering.Enabled = True
                            tsbRegisterTable.Visible = True
                            tsmOpus.Visible = True
                            tsmManhattanSVID.Visible = True
                            tsmSequoia.Visible = True
                        End If
                    Case "i2c Address"
                        varValue = str.Substring(str.IndexOf(":") + 2)
                        ' Any value other than exactly "8-bit" selects 7-bit addressing, and the
                        ' status-bar label is kept in step with the flag.
                        If str.Substring(str.IndexOf(":") + 2) = "8-bit" Then
                            tsmUse8BitAddress.Checked = True
                            Use8BitAddress = True
                            tss8BitAddress.Text = "8-Bit"
                        Else
                            tsmUse8BitAddress.Checked = False
                            Use8BitAddress = False
                            tss8BitAddress.Text = "7-Bit"
                        End If
                    Case "Append CRC"
                        ' Only the exact text "True" checks the item; anything else unchecks it.
                        If str.Substring(str.IndexOf(":") + 2) = "True" Then
                            tsmAppendCRC.Checked = True
                        Else
                            tsmAppendCRC.Checked = False
                        End If
                    Case "Auto Detect Address 0 - 127"
                        If str.Substring(str.IndexOf(":") + 2) = "True" Then
                            tsmAutoDetectFullRange.Checked = True
                        Else
                            tsmAutoDetectFullRange.Checked = False
                        End If
                End Select
                str = sr1.ReadLine
            End While
            sr1.Close()
        End If


    End Sub

    ''' <summary>
    ''' Rewrites DefaultOptions.txt completely in the layout LoadOptions expects: the header line
    ''' first, then one "Key: value" line per setting.
    ''' </summary>
    Private Sub SaveOptions()
        Dim myCultureInfo As System.Globalization.CultureInfo
        Dim sr As StreamWriter
        Dim str As String
        Dim fullPath As String

        myCultureInfo = System.Globalization.CultureInfo.CreateSpecificCulture("en-us")

        Dim appPath As String = Application.ExecutablePath
        Dim folderPath As String = appPath.Substring(0, appPath.LastIndexOf("\") + 1)

        fullPath = folderPath & "DefaultOptions.txt"

        sr = New StreamWriter(fullPath)
        sr.WriteLine("Options File", myCultureInfo)

        If Board.Customer = "BRIVERIA" Then
            sr.WriteLine("Customer: BRIVERIA", myCultureInfo)
        ElseIf Board.Customer = "NORRANO" Then
            sr.WriteLine("Customer: NORRANO", myCultureInfo)
        ElseIf Board.Customer = "Sony" Then
            sr.WriteLine("Customer: Sony", myCultureInfo)
        ElseIf Board.Customer = "Torritix" Then
            sr.WriteLine("Customer: Torritix", myCultureInfo)
        Else
            ' Any customer not listed is saved as "General", which LoadOptions stores as the
            ' customer but maps to no menu.
            sr.WriteLine("Customer: General", myCultureInfo)
        End If

        ' The MOUNTAIN and POWERUSER levels are written as GENERAL, so the elevated menus are not
        ' restored at the next start.
        If Board.UserLevel = "MOUNTAIN" Or Board.UserLevel = "POWERUSER" Then
            sr.WriteLine("User Level: GENERAL", myCultureInfo)
        Else
            sr.WriteLine("User Level: " & Board.UserLevel, myCultureInfo)
        End If

        If Use8BitAddress = True Then
            sr.WriteLine("i2c Address: 8-bit")
        Else
            sr.WriteLine("i2c Address: 7-bit")
        End If

        If tsmAppendCRC.Checked = True Then
            sr.WriteLine("Append CRC: True")
        Else
            sr.WriteLine("Append CRC: False")
        End If

        If tsmAutoDetectFullRange.Checked = True Then
            sr.WriteLine("Auto Detect Address 0 - 127: True")
        Else
            sr.WriteLine("Auto Detect Address 0 - 127: False")
        End If

        sr.Close()
    End Sub

    ''' <summary>
    ''' Parses the license file for its "License to" and "License SN" values, validates them with
    ''' LicenseKey.TestKey, and then compares the expiry day held in the key with today's day count.
    ''' The result sets ValidLicense and the status-bar day label. A missing file, a failed test or
    ''' an expired key all show "0 Day" on a tomato background and return False.
    ''' </summary>
    Private Function CheckLicense() As Boolean
        Dim lic As LicenseKey
        Dim sr As StreamReader = Nothing
        Dim str As String
        Dim strWord As String
        Dim varName As String
        Dim varValue As String
        Dim userName As String
        Dim serialNum As String
        Dim systemDay As Long
        Dim licenseDay As Long


        userName = ""
        serialNum = ""

        If File.Exists(LicenseKey.LicenseFullPath) Then
            lic = New LicenseKey
            Try
                sr = File.OpenText(LicenseKey.LicenseFullPath)
                ' Lines are read in blocks. The inner loop handles key lines until a blank line, a
                ' line starting with "//", or the end of the file, and the outer loop then resumes
                ' with the following line.
                Do While sr.Peek() <> -1
                    str = sr.ReadLine
                    Do While str <> "" AndAlso str.Substring(0, 2) <> "//"
                        strWord = str.Substring(0, str.IndexOf(":"))
                        Select Case strWord
                            Case "License to"
                                userName = str.Substring(str.IndexOf(":") + 2)
                            Case "License SN"
                                serialNum = str.Substring(str.IndexOf(":") + 2)
                        End Select
                        str = sr.ReadLine
                    Loop
                Loop
            Catch exp As Exception
                ' Any parse error, such as a key line without a colon, clears both values so that
                ' they are tested as empty.
                serialNum = ""
                userName = ""
            Finally
                If sr IsNot Nothing Then
                    sr.Close()
                End If
            End Try

            If lic.TestKey(serialNum, userName) = True Then
                Dim o(5) As String
                lic.SplitKey(serialNum, o)
                ' The current day is counted in whole days from a fixed base date.
                systemDay = DateDiff(DateInterval.Day, DateValue(#1/1/2000#), Now.Date)
                ' The second key field is parsed as hexadecimal through the "&H" prefix and
                ' treated as a day count. For example, a field of 2710 is 10000, and with today at
                ' day 9990 the license has 10 days left.
                licenseDay = CType("&H" & o(1), Long) - systemDay
                tssLicenseDay.Text = licenseDay.ToString & " Days"
                ' Zero or fewer days left counts as expired, and the label is forced to "0 Day"
                ' rather than showing a negative number.
                If licenseDay < 1 Then
                    tssLicenseDay.Text = "0 Day"
                    tssLicenseDay.BackColor = Color.Tomato
                    ValidLicense = False
                    Return False
                Else
                    ValidLicense = True
                    Return True
                End If
            Else
                tssLicenseDay.Text = "0 Day"
                tssLicenseDay.BackColor = Color.Tomato
                ValidLicense = False
                Return False
            End If

        Else
            tssLicenseDay.Text = "0 Day"
            tssLicenseDay.BackColor = Color.Tomato
            ValidLicense = False
            Return False
        End If


    End Function

End Class
