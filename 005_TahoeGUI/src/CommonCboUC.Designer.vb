<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CommonCboUC
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cboLoop = New System.Windows.Forms.ComboBox()
        Me.PanelcboLoop = New System.Windows.Forms.Panel()
        Me.PanelcboLoop.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboLoop
        '
        Me.cboLoop.BackColor = System.Drawing.Color.White
        Me.cboLoop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoop.FormattingEnabled = True
        Me.cboLoop.Items.AddRange(New Object() {"-8", "-9", "-10", "-11", "-12"})
        Me.cboLoop.Location = New System.Drawing.Point(0, 0)
        Me.cboLoop.Name = "cboLoop"
        Me.cboLoop.Size = New System.Drawing.Size(255, 21)
        Me.cboLoop.TabIndex = 13
        '
        'PanelcboLoop
        '
        Me.PanelcboLoop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoop.Controls.Add(Me.cboLoop)
        Me.PanelcboLoop.Location = New System.Drawing.Point(1, 23)
        Me.PanelcboLoop.Name = "PanelcboLoop"
        Me.PanelcboLoop.Size = New System.Drawing.Size(257, 23)
        Me.PanelcboLoop.TabIndex = 14
        '
        'CommonCboUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.PanelcboLoop)
        Me.Name = "CommonCboUC"
        Me.Size = New System.Drawing.Size(263, 74)
        Me.PanelcboLoop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboLoop As System.Windows.Forms.ComboBox
    Friend WithEvents PanelcboLoop As System.Windows.Forms.Panel

End Class
