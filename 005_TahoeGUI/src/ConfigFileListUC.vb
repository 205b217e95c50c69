Option Strict On
Option Explicit On

''' <summary>
''' One row of the config list: config number, a value label, and the chosen device file. Clicking
''' the file name loads that file's config data.
''' </summary>
Public Class ConfigFileListUC

    Private _configFile As String

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    ' Handles the click event of the label for config file
    ' The user is then prompted to select a device file
    Private Sub lblConfigFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblConfigFile.Click
        Dim tmpStr As String

        Dim fileOpenedDlg As New OpenFileDialog()
        Dim fileReader As System.IO.StreamReader = Nothing
        ' Holds the lines from just after the CRC32 line through "[End]", at indices 0 to 3000.
        Dim crcString(3000) As String
        Dim crcStringCounter As Integer = 0

        'Let's use the tag to identify which button was pressed
        Dim configNum As Integer
        ' The label's Tag picks the config slot the data goes into. A Tag that is not an integer
        ' means nothing happens on click.
        If Int32.TryParse(CType(sender, Label).Tag.ToString, configNum) Then
            fileOpenedDlg.DefaultExt = "xsf"
            fileOpenedDlg.Filter = "XDP System Files (*.xsf)|*.xsf|All files (*.*)|*.*"
            fileOpenedDlg.FilterIndex = 1
            fileOpenedDlg.Title = "Open File"
            fileOpenedDlg.CheckFileExists = False

            If (fileOpenedDlg.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                ' Only the file name is shown, e.g. "C:\cfg\a.xsf" shows as
                ' "a.xsf".
                lblConfigFile.Text = IO.Path.GetFileName(fileOpenedDlg.FileName)

                _configFile = fileOpenedDlg.FileName
                'Now that the file has been selected,if the file has the CRC32 code, read the file and checkCRC32
                Try
                    'Open the file
                    fileReader = New System.IO.StreamReader(fileOpenedDlg.FileName)
                    'Search for the crc32 tag
                    tmpStr = fileReader.ReadLine
                    While (Not tmpStr.Contains("CRC32 :"))
                        If fileReader.EndOfStream Then
                            MsgBox("No CRC32 found in this file.")
                            fileReader.Close()
                            Exit Sub
                        End If
                        tmpStr = fileReader.ReadLine
                    End While
                    'This line should hold the crc32, e.g. CRC32 : xxxxxx
                    Dim CRC32FromFile As String = tmpStr.Substring(10)
                    'Once the crc32 is found, then calculate the crc32 of the rest of the file.
                    crcStringCounter = 0
                    'Read in the file until you reach the end
                    tmpStr = fileReader.ReadLine
                    While tmpStr <> "[End]"
                        crcString(crcStringCounter) = tmpStr
                        crcStringCounter += 1
                        tmpStr = fileReader.ReadLine
                    End While
                    'Include the [End] statement in the crc calculation
                    crcString(crcStringCounter) = tmpStr
                    crcStringCounter += 1
                    'This is the CRC from all the lines after the "CRC32 : xxxxxx" tag
                    Dim calculatedCRC32 As String = Hex(CalculateCRC32(crcString, crcStringCounter)).PadLeft(8, "0"c)

                    ' Hex gives uppercase digits padded to eight, e.g. &H1A2B becomes "00001A2B",
                    ' so the file value must match that exactly. A stored "00000000" skips the
                    ' check.
                    If CRC32FromFile <> calculatedCRC32 And CRC32FromFile <> "00000000" Then
                        MsgBox("The system file is corrupted.", MsgBoxStyle.Critical)
                        Exit Sub
                    End If

                    'Reset the file pointer to the beginning and find out whether, the number of devices=1
                    fileReader.DiscardBufferedData()
                    ' Buffered data must be dropped before moving the stream back, or ReadLine
                    ' would return leftover text from the old position.
                    fileReader.BaseStream.Position = 0

                    tmpStr = fileReader.ReadLine()
                    While (Not tmpStr.Contains("Number of Devices"))
                        tmpStr = fileReader.ReadLine()
                    End While
                    'Here tmpStr should contain the string Number of Devices:1
                    If tmpStr.Substring(tmpStr.LastIndexOf(" ") + 1) <> "1" Then
                        ' Only the text after the last space is compared. Any value other than
                        ' exactly "1", "0" included, stops the load here.
                        MsgBox("There are more than one device in this file", MsgBoxStyle.Critical)
                        Exit Sub
                    End If

                    'Now collect the [Config Data]
                    tmpStr = fileReader.ReadLine()
                    While (Not tmpStr.Contains("[Config Data]"))
                        tmpStr = fileReader.ReadLine()
                    End While

                    ' The lines up to [End Config Data] are the config data in hex, put them in an array.
                    tmpStr = fileReader.ReadLine
                    Dim configDataCounter As Integer = 0
                    While (Not tmpStr.Contains("[End Config Data]"))
                        ' Lines go into row configNum in file order, starting at index 0. Entries
                        ' past the new line count are left as they were.
                        TahoeConfigData.ConfigData(configNum, configDataCounter) = tmpStr
                        configDataCounter += 1
                        tmpStr = fileReader.ReadLine
                    End While

                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                    Exit Sub
                Finally
                    ' Runs on every way out of the Try, including the Exit Sub paths, so the file
                    ' is always closed.
                    If fileReader IsNot Nothing Then
                        fileReader.Close()
                    End If
                End Try
                'Show the file name on the form
                lblConfigFile.ForeColor = Color.Black

                'Save file path for future use.  
                fileOpenedDlg.InitialDirectory = System.IO.Path.GetFullPath(fileOpenedDlg.FileName)

                fileOpenedDlg.Dispose()
                fileOpenedDlg = Nothing
            End If
        End If
    End Sub

    ' Get or set the name of the device file selected for this config
    Public Property FileName As String
        Get
            Return _configFile
        End Get
        Set(value As String)
            ' Unlike a pick from the dialog, the label shows the value in full, path included.
            _configFile = value
            lblConfigFile.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Returns True when the label still shows the prompt text, after telling the user to pick a
    ''' file.
    ''' </summary>
    Public Function checkConfigFile() As Object
        Dim fileNeeded As Boolean = False
        'Check if the config file is selected
        If lblConfigFile.Text = "Click to select a config file" Then
            MsgBox("Please select a config file.", MsgBoxStyle.Information)
            fileNeeded = True
        End If
        Return fileNeeded
    End Function

End Class
