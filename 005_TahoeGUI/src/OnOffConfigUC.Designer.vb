<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OnOffConfigUC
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.PanelcboLoopAEnLogic = New System.Windows.Forms.Panel()
        Me.cboLoopAEnLogic = New System.Windows.Forms.ComboBox()
        Me.PanelcboLoopAOnOffConfig = New System.Windows.Forms.Panel()
        Me.cboLoopAOnOffConfig = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.PanelcboLoopBEnLogic = New System.Windows.Forms.Panel()
        Me.cboLoopBEnLogic = New System.Windows.Forms.ComboBox()
        Me.PanelcboLoopBOnOffConfig = New System.Windows.Forms.Panel()
        Me.cboLoopBOnOffConfig = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.PanelcboLoopAEnLogic.SuspendLayout()
        Me.PanelcboLoopAOnOffConfig.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.PanelcboLoopBEnLogic.SuspendLayout()
        Me.PanelcboLoopBOnOffConfig.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(270, 106)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.PanelcboLoopAEnLogic)
        Me.TabPage1.Controls.Add(Me.PanelcboLoopAOnOffConfig)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(262, 80)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Loop A"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'PanelcboLoopAEnLogic
        '
        Me.PanelcboLoopAEnLogic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAEnLogic.Controls.Add(Me.cboLoopAEnLogic)
        Me.PanelcboLoopAEnLogic.Location = New System.Drawing.Point(38, 47)
        Me.PanelcboLoopAEnLogic.Name = "PanelcboLoopAEnLogic"
        Me.PanelcboLoopAEnLogic.Size = New System.Drawing.Size(223, 23)
        Me.PanelcboLoopAEnLogic.TabIndex = 582
        '
        'cboLoopAEnLogic
        '
        Me.cboLoopAEnLogic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAEnLogic.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAEnLogic.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAEnLogic.FormattingEnabled = True
        Me.cboLoopAEnLogic.Items.AddRange(New Object() {"Active Low", "Active High"})
        Me.cboLoopAEnLogic.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAEnLogic.Name = "cboLoopAEnLogic"
        Me.cboLoopAEnLogic.Size = New System.Drawing.Size(221, 21)
        Me.cboLoopAEnLogic.TabIndex = 579
        '
        'PanelcboLoopAOnOffConfig
        '
        Me.PanelcboLoopAOnOffConfig.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAOnOffConfig.Controls.Add(Me.cboLoopAOnOffConfig)
        Me.PanelcboLoopAOnOffConfig.Location = New System.Drawing.Point(38, 16)
        Me.PanelcboLoopAOnOffConfig.Name = "PanelcboLoopAOnOffConfig"
        Me.PanelcboLoopAOnOffConfig.Size = New System.Drawing.Size(223, 23)
        Me.PanelcboLoopAOnOffConfig.TabIndex = 581
        '
        'cboLoopAOnOffConfig
        '
        Me.cboLoopAOnOffConfig.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAOnOffConfig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAOnOffConfig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAOnOffConfig.FormattingEnabled = True
        Me.cboLoopAOnOffConfig.Items.AddRange(New Object() {"Start when Power present", "Respond to Operation on/off only", "Respond to EN pin only", "Respond to Operation on/off AND EN pin"})
        Me.cboLoopAOnOffConfig.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAOnOffConfig.Name = "cboLoopAOnOffConfig"
        Me.cboLoopAOnOffConfig.Size = New System.Drawing.Size(221, 21)
        Me.cboLoopAOnOffConfig.TabIndex = 578
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 580
        Me.Label1.Text = "On/Off"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 30)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "EN pin   logic"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.PanelcboLoopBEnLogic)
        Me.TabPage2.Controls.Add(Me.PanelcboLoopBOnOffConfig)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(269, 80)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "LoopB"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'PanelcboLoopBEnLogic
        '
        Me.PanelcboLoopBEnLogic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBEnLogic.Controls.Add(Me.cboLoopBEnLogic)
        Me.PanelcboLoopBEnLogic.Location = New System.Drawing.Point(70, 46)
        Me.PanelcboLoopBEnLogic.Name = "PanelcboLoopBEnLogic"
        Me.PanelcboLoopBEnLogic.Size = New System.Drawing.Size(180, 23)
        Me.PanelcboLoopBEnLogic.TabIndex = 586
        '
        'cboLoopBEnLogic
        '
        Me.cboLoopBEnLogic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBEnLogic.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBEnLogic.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBEnLogic.FormattingEnabled = True
        Me.cboLoopBEnLogic.Items.AddRange(New Object() {"Active Low", "Active High"})
        Me.cboLoopBEnLogic.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBEnLogic.Name = "cboLoopBEnLogic"
        Me.cboLoopBEnLogic.Size = New System.Drawing.Size(178, 21)
        Me.cboLoopBEnLogic.TabIndex = 583
        '
        'PanelcboLoopBOnOffConfig
        '
        Me.PanelcboLoopBOnOffConfig.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBOnOffConfig.Controls.Add(Me.cboLoopBOnOffConfig)
        Me.PanelcboLoopBOnOffConfig.Location = New System.Drawing.Point(70, 16)
        Me.PanelcboLoopBOnOffConfig.Name = "PanelcboLoopBOnOffConfig"
        Me.PanelcboLoopBOnOffConfig.Size = New System.Drawing.Size(180, 23)
        Me.PanelcboLoopBOnOffConfig.TabIndex = 585
        '
        'cboLoopBOnOffConfig
        '
        Me.cboLoopBOnOffConfig.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBOnOffConfig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBOnOffConfig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBOnOffConfig.FormattingEnabled = True
        Me.cboLoopBOnOffConfig.Items.AddRange(New Object() {"Start when Power present", "Respond to Operation on/off only", "Respond to EN pin only", "Respond to Operation on/off AND EN pin"})
        Me.cboLoopBOnOffConfig.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBOnOffConfig.Name = "cboLoopBOnOffConfig"
        Me.cboLoopBOnOffConfig.Size = New System.Drawing.Size(178, 21)
        Me.cboLoopBOnOffConfig.TabIndex = 582
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(28, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 584
        Me.Label2.Text = "On/Off"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 581
        Me.Label4.Text = "EN pin logic"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OnOffConfigUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "OnOffConfigUC"
        Me.Size = New System.Drawing.Size(271, 107)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.PanelcboLoopAEnLogic.ResumeLayout(False)
        Me.PanelcboLoopAOnOffConfig.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.PanelcboLoopBEnLogic.ResumeLayout(False)
        Me.PanelcboLoopBOnOffConfig.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboLoopAEnLogic As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoopAOnOffConfig As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboLoopBEnLogic As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoopBOnOffConfig As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PanelcboLoopAEnLogic As System.Windows.Forms.Panel
    Friend WithEvents PanelcboLoopAOnOffConfig As System.Windows.Forms.Panel
    Friend WithEvents PanelcboLoopBEnLogic As System.Windows.Forms.Panel
    Friend WithEvents PanelcboLoopBOnOffConfig As System.Windows.Forms.Panel

End Class
