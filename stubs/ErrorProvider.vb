' Stand-in for System.Windows.Forms.ErrorProvider under Mono. Mono's own provider puts an icon
' window into the parent's Controls the first time any of its members is called for a control,
' so the pages' loops over a ControlCollection that call GetError or SetIconPadding for each
' control meet those windows and never end. This one keeps each control's error, padding and
' alignment itself and hands a control on to Mono's provider, to show its icon, only once an
' error is set for it. The type in this assembly takes the place of the framework's.

Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Drawing

Namespace Global.System.Windows.Forms

    Public Class ErrorProvider
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly MonoProvider As Object = Activator.CreateInstance(GetType(Control).Assembly.GetType("System.Windows.Forms.ErrorProvider"))
        Private ReadOnly Errors As New Dictionary(Of Control, String)
        Private ReadOnly Paddings As New Dictionary(Of Control, Integer)
        Private ReadOnly Alignments As New Dictionary(Of Control, ErrorIconAlignment)

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property ContainerControl As ContainerControl
            Get
                Return MonoProvider.ContainerControl
            End Get
            Set(value As ContainerControl)
                MonoProvider.ContainerControl = value
            End Set
        End Property

        Public Property Icon As Icon
            Get
                Return MonoProvider.Icon
            End Get
            Set(value As Icon)
                If value IsNot Nothing Then MonoProvider.Icon = value
            End Set
        End Property

        Public Property BlinkStyle As ErrorBlinkStyle
            Get
                Return MonoProvider.BlinkStyle
            End Get
            Set(value As ErrorBlinkStyle)
                MonoProvider.BlinkStyle = value
            End Set
        End Property

        Public Property BlinkRate As Integer
            Get
                Return MonoProvider.BlinkRate
            End Get
            Set(value As Integer)
                ' Mono's provider gives this rate to its blink timer as the interval, which must be
                ' above 0; a rate of 0 means no blinking, as in the framework.
                If value = 0 Then MonoProvider.BlinkStyle = ErrorBlinkStyle.NeverBlink Else MonoProvider.BlinkRate = value
            End Set
        End Property

        Public Function GetError(control As Control) As String
            Dim text As String = Nothing
            Return If(Errors.TryGetValue(control, text), text, String.Empty)
        End Function

        Public Sub SetError(control As Control, value As String)
            If String.IsNullOrEmpty(value) AndAlso Not Errors.ContainsKey(control) Then Return
            If Not Errors.ContainsKey(control) Then
                MonoProvider.SetIconPadding(control, GetIconPadding(control))
                MonoProvider.SetIconAlignment(control, GetIconAlignment(control))
            End If
            Errors(control) = If(value, String.Empty)
            MonoProvider.SetError(control, value)
        End Sub

        Public Function GetIconPadding(control As Control) As Integer
            Dim padding As Integer
            Paddings.TryGetValue(control, padding)
            Return padding
        End Function

        Public Sub SetIconPadding(control As Control, padding As Integer)
            Paddings(control) = padding
            If Errors.ContainsKey(control) Then MonoProvider.SetIconPadding(control, padding)
        End Sub

        Public Function GetIconAlignment(control As Control) As ErrorIconAlignment
            Dim alignment As ErrorIconAlignment = ErrorIconAlignment.MiddleRight
            Alignments.TryGetValue(control, alignment)
            Return alignment
        End Function

        Public Sub SetIconAlignment(control As Control, alignment As ErrorIconAlignment)
            Alignments(control) = alignment
            If Errors.ContainsKey(control) Then MonoProvider.SetIconAlignment(control, alignment)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then MonoProvider.Dispose()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
