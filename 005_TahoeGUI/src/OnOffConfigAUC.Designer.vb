<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OnOffConfigAUC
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboOnOffConfig = New System.Windows.Forms.ComboBox()
        Me.radEnActiveHigh = New System.Windows.Forms.RadioButton()
        Me.radEnActiveLow = New System.Windows.Forms.RadioButton()
        Me.PanelcboOnOffConfig = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.radImmediately = New System.Windows.Forms.RadioButton()
        Me.radProgrammed = New System.Windows.Forms.RadioButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PanelcboOnOffConfig.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 584
        Me.Label1.Text = "On/Off"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboOnOffConfig
        '
        Me.cboOnOffConfig.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboOnOffConfig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOnOffConfig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboOnOffConfig.FormattingEnabled = True
        Me.cboOnOffConfig.Items.AddRange(New Object() {"Start when Power present", "Respond to Operation on/off only", "Respond to EN pin only", "Respond to Operation on/off and EN pin"})
        Me.cboOnOffConfig.Location = New System.Drawing.Point(0, 0)
        Me.cboOnOffConfig.Name = "cboOnOffConfig"
        Me.cboOnOffConfig.Size = New System.Drawing.Size(208, 21)
        Me.cboOnOffConfig.TabIndex = 582
        '
        'radEnActiveHigh
        '
        Me.radEnActiveHigh.AutoSize = True
        Me.radEnActiveHigh.Checked = True
        Me.radEnActiveHigh.Location = New System.Drawing.Point(13, 5)
        Me.radEnActiveHigh.Name = "radEnActiveHigh"
        Me.radEnActiveHigh.Size = New System.Drawing.Size(98, 17)
        Me.radEnActiveHigh.TabIndex = 586
        Me.radEnActiveHigh.TabStop = True
        Me.radEnActiveHigh.Text = "EN Active High"
        Me.radEnActiveHigh.UseVisualStyleBackColor = True
        '
        'radEnActiveLow
        '
        Me.radEnActiveLow.AutoSize = True
        Me.radEnActiveLow.Location = New System.Drawing.Point(128, 5)
        Me.radEnActiveLow.Name = "radEnActiveLow"
        Me.radEnActiveLow.Size = New System.Drawing.Size(96, 17)
        Me.radEnActiveLow.TabIndex = 587
        Me.radEnActiveLow.Text = "EN Active Low"
        Me.radEnActiveLow.UseVisualStyleBackColor = True
        '
        'PanelcboOnOffConfig
        '
        Me.PanelcboOnOffConfig.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboOnOffConfig.Controls.Add(Me.cboOnOffConfig)
        Me.PanelcboOnOffConfig.Location = New System.Drawing.Point(41, 11)
        Me.PanelcboOnOffConfig.Name = "PanelcboOnOffConfig"
        Me.PanelcboOnOffConfig.Size = New System.Drawing.Size(210, 23)
        Me.PanelcboOnOffConfig.TabIndex = 588
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.radImmediately)
        Me.Panel1.Controls.Add(Me.radProgrammed)
        Me.Panel1.Location = New System.Drawing.Point(7, 78)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(238, 50)
        Me.Panel1.TabIndex = 589
        '
        'radImmediately
        '
        Me.radImmediately.AutoSize = True
        Me.radImmediately.Location = New System.Drawing.Point(3, 26)
        Me.radImmediately.Name = "radImmediately"
        Me.radImmediately.Size = New System.Drawing.Size(199, 17)
        Me.radImmediately.TabIndex = 589
        Me.radImmediately.Text = "Turn off the ouput as fast as possible"
        Me.radImmediately.UseVisualStyleBackColor = True
        '
        'radProgrammed
        '
        Me.radProgrammed.AutoSize = True
        Me.radProgrammed.Checked = True
        Me.radProgrammed.Location = New System.Drawing.Point(3, 3)
        Me.radProgrammed.Name = "radProgrammed"
        Me.radProgrammed.Size = New System.Drawing.Size(228, 17)
        Me.radProgrammed.TabIndex = 588
        Me.radProgrammed.TabStop = True
        Me.radProgrammed.Text = "Use programmed turn off delay and fall time"
        Me.radProgrammed.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.radEnActiveHigh)
        Me.Panel3.Controls.Add(Me.radEnActiveLow)
        Me.Panel3.Location = New System.Drawing.Point(7, 41)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(238, 31)
        Me.Panel3.TabIndex = 590
        '
        'OnOffConfigAUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PanelcboOnOffConfig)
        Me.Controls.Add(Me.Label1)
        Me.Name = "OnOffConfigAUC"
        Me.Size = New System.Drawing.Size(253, 140)
        Me.PanelcboOnOffConfig.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboOnOffConfig As System.Windows.Forms.ComboBox
    Friend WithEvents radEnActiveHigh As System.Windows.Forms.RadioButton
    Friend WithEvents radEnActiveLow As System.Windows.Forms.RadioButton
    Friend WithEvents PanelcboOnOffConfig As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents radImmediately As System.Windows.Forms.RadioButton
    Friend WithEvents radProgrammed As System.Windows.Forms.RadioButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel

End Class
