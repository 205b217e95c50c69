' Part of a Windows Forms window that reports problems through two error providers and opens on a
' chosen loop's tab. The constructor builds the designer controls, then calls SetTopLevelTab.
' Error and warning helpers ignore a null control, and a shared recursive routine gathers every
' non-empty error message from a control tree.
Imports System.Math
Imports TahoeGUI.SVID
Imports Utility
Imports Utility.PEGAGUS_VR12
Imports Microsoft.VisualBasic.DateAndTime
Imports System.ComponentModel
Imports Utility.MISC

Partial Class SequoiaVR14
    Inherits System.Windows.Forms.Form

    Private bIsLoopAWriteFuncEnabledInSVIDEmulator As Boolean = False
    Private bIsLoopBWriteFuncEnabledInSVIDEmulator As Boolean = False
    Private vid10mvTableDictionary As New Dictionary(Of String, Integer)
    Private vid5mvTableDictionary As New Dictionary(Of String, Integer)
    Private vid10mvImvp9TableDictionary As New Dictionary(Of String, Integer)
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' WithEvents lets this class handle events raised by the main form it is bound to at
    ''' construction.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = MainModule.frmMain
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0


    ''' <summary>
    ''' Add all error strings for each control to the passed string list.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        ' Depth-first: each control's own message is added before those of its children.
        For Each ctrl As Control In controls
            Dim err As String = provider.GetError(ctrl)
            ' Controls with no error give an empty string and are skipped.
            If (err.Length > 0) Then
                errors.Add(err)
            End If
            ' Recurse to children controls
            ErrorProviderErrorsList(provider, ctrl.Controls, errors)
        Next
    End Sub

    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ' A Nothing sender makes this a no-op instead of passing it to the provider.
        If Not sender Is Nothing Then
            ErrorProvider1.SetError(sender, errorString)
        End If
    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        If Not sender Is Nothing Then
            WarningProvider.SetError(sender, warningString)
        End If
    End Sub

    Public Sub New(Optional ByVal LoopNumber As Integer = 0)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        SetTopLevelTab(LoopNumber)
    End Sub

    Public Sub SetTopLevelTab(ByVal LoopNumber As Integer)
        ' Values other than 0 or 1 change only this top-level tab, leaving both loop tab controls
        ' as they are.
        tbcTopLevel.SelectedIndex = LoopNumber
        If LoopNumber = 0 Then
            ' Index 1 opens the second page of the loop's own tab control.
            tbcLoopA.SelectedIndex = 1
        ElseIf LoopNumber = 1 Then
            tbcLoopB.SelectedIndex = 1
        End If
    End Sub


End Class
