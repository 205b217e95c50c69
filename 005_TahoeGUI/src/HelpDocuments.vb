Imports System.IO

''' <summary>
''' Opens the help document of a topic. The topics come from the family enums
''' (TahoeHelpDocuments, SierraBHelpDocuments, ...); a document is Help\family\topic.pdf beside the
''' program, the family being the enum's name without "HelpDocuments".
''' </summary>
Public Module HelpDocuments
    Public Sub LaunchHelpFile(ByVal topic As [Enum])
        Dim family As String = topic.GetType().Name.Replace("HelpDocuments", "")
        Dim helpFile As String = Path.Combine(Application.StartupPath, "Help", family, topic.ToString & ".pdf")
        If File.Exists(helpFile) Then
            Process.Start(helpFile)
        Else
            MsgBox("The help file " & helpFile & " was not found.", MsgBoxStyle.Information)
        End If
    End Sub
End Module
