''' <summary>
''' The Sierra Output Settings page: one tab per loop. MainForm opens it on a loop and selects the
''' loop's tab again when it is asked for an open window.
''' </summary>
Public Class SierraOutputSettings
    Inherits System.Windows.Forms.Form

    Friend WithEvents tbcTopLevel As System.Windows.Forms.TabControl
    Friend WithEvents tabLoopA As System.Windows.Forms.TabPage
    Friend WithEvents tabLoopB As System.Windows.Forms.TabPage

    Public Sub New(ByVal loopNumber As Integer)
        InitializeComponent()
        SetTopLevelTab(loopNumber)
    End Sub

    ''' <summary>
    ''' Selects the tab of loop 0 (A) or 1 (B); any other number leaves the selection as it is.
    ''' </summary>
    Public Sub SetTopLevelTab(ByVal loopNumber As Integer)
        If loopNumber >= 0 And loopNumber < tbcTopLevel.TabCount Then
            tbcTopLevel.SelectedIndex = loopNumber
        End If
    End Sub

    Private Sub InitializeComponent()
        Me.tbcTopLevel = New System.Windows.Forms.TabControl()
        Me.tabLoopA = New System.Windows.Forms.TabPage()
        Me.tabLoopB = New System.Windows.Forms.TabPage()
        Me.tbcTopLevel.SuspendLayout()
        Me.SuspendLayout()
        Me.tbcTopLevel.Controls.Add(Me.tabLoopA)
        Me.tbcTopLevel.Controls.Add(Me.tabLoopB)
        Me.tbcTopLevel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbcTopLevel.Name = "tbcTopLevel"
        Me.tabLoopA.Name = "tabLoopA"
        Me.tabLoopA.Text = "Loop A"
        Me.tabLoopB.Name = "tabLoopB"
        Me.tabLoopB.Text = "Loop B"
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Controls.Add(Me.tbcTopLevel)
        Me.Name = "SierraOutputSettings"
        Me.Text = "Output Settings"
        Me.tbcTopLevel.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

End Class
