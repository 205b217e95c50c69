''' <summary>
''' The Sequoia output settings window, one top-level tab per loop.
''' </summary>
Public Class SequoiaOutputSettings

    Public Sub New(Optional ByVal LoopNumber As Int32 = 0)

        ' This call is required by the designer.
        InitializeComponent()
        SetTopLevelTab(LoopNumber)

    End Sub

    ''' <summary>
    ''' A LoopNumber of 0 opens loop A and 1 opens loop B.
    ''' </summary>
    Public Sub SetTopLevelTab(ByVal LoopNumber As Int32)
        tbcTopLevel.SelectedIndex = LoopNumber
    End Sub
End Class
