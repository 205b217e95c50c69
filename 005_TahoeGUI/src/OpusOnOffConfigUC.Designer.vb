<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OpusOnOffConfigUC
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
        Me.cboLoopAEnLogic = New System.Windows.Forms.ComboBox()
        Me.cboLoopAOnOffConfig = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboLoopBEnLogic = New System.Windows.Forms.ComboBox()
        Me.cboLoopBOnOffConfig = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboLoopCEnLogic = New System.Windows.Forms.ComboBox()
        Me.cboLoopCOnOffConfig = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 580
        Me.Label1.Text = "LoopA On/Off"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboLoopAEnLogic
        '
        Me.cboLoopAEnLogic.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAEnLogic.FormattingEnabled = True
        Me.cboLoopAEnLogic.Items.AddRange(New Object() {"Active Low", "Active High"})
        Me.cboLoopAEnLogic.Location = New System.Drawing.Point(92, 40)
        Me.cboLoopAEnLogic.Name = "cboLoopAEnLogic"
        Me.cboLoopAEnLogic.Size = New System.Drawing.Size(160, 21)
        Me.cboLoopAEnLogic.TabIndex = 579
        '
        'cboLoopAOnOffConfig
        '
        Me.cboLoopAOnOffConfig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAOnOffConfig.FormattingEnabled = True
        Me.cboLoopAOnOffConfig.Items.AddRange(New Object() {"Start when Power present", "Operation Cmd only", "Respond to EN pin only", "Operation Cmd and EN pin"})
        Me.cboLoopAOnOffConfig.Location = New System.Drawing.Point(92, 13)
        Me.cboLoopAOnOffConfig.Name = "cboLoopAOnOffConfig"
        Me.cboLoopAOnOffConfig.Size = New System.Drawing.Size(160, 21)
        Me.cboLoopAOnOffConfig.TabIndex = 578
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "LoopA EN logic"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 584
        Me.Label2.Text = "LoopB On/Off"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboLoopBEnLogic
        '
        Me.cboLoopBEnLogic.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBEnLogic.FormattingEnabled = True
        Me.cboLoopBEnLogic.Items.AddRange(New Object() {"Active Low", "Active High"})
        Me.cboLoopBEnLogic.Location = New System.Drawing.Point(92, 97)
        Me.cboLoopBEnLogic.Name = "cboLoopBEnLogic"
        Me.cboLoopBEnLogic.Size = New System.Drawing.Size(160, 21)
        Me.cboLoopBEnLogic.TabIndex = 583
        '
        'cboLoopBOnOffConfig
        '
        Me.cboLoopBOnOffConfig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBOnOffConfig.FormattingEnabled = True
        Me.cboLoopBOnOffConfig.Items.AddRange(New Object() {"Start when Power present", "Respond to Operation on/off only", "Respond to EN pin only", "Respond to Operation on/off AND EN pin"})
        Me.cboLoopBOnOffConfig.Location = New System.Drawing.Point(92, 70)
        Me.cboLoopBOnOffConfig.Name = "cboLoopBOnOffConfig"
        Me.cboLoopBOnOffConfig.Size = New System.Drawing.Size(160, 21)
        Me.cboLoopBOnOffConfig.TabIndex = 582
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 101)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 13)
        Me.Label4.TabIndex = 581
        Me.Label4.Text = "LoopB EN Logic"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 132)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 13)
        Me.Label5.TabIndex = 588
        Me.Label5.Text = "LoopC On/Off"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboLoopCEnLogic
        '
        Me.cboLoopCEnLogic.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopCEnLogic.FormattingEnabled = True
        Me.cboLoopCEnLogic.Items.AddRange(New Object() {"Active Low", "Active High"})
        Me.cboLoopCEnLogic.Location = New System.Drawing.Point(92, 154)
        Me.cboLoopCEnLogic.Name = "cboLoopCEnLogic"
        Me.cboLoopCEnLogic.Size = New System.Drawing.Size(160, 21)
        Me.cboLoopCEnLogic.TabIndex = 587
        '
        'cboLoopCOnOffConfig
        '
        Me.cboLoopCOnOffConfig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopCOnOffConfig.FormattingEnabled = True
        Me.cboLoopCOnOffConfig.Items.AddRange(New Object() {"Start when Power present", "Respond to Operation on/off only", "Respond to EN pin only", "Respond to Operation on/off AND EN pin"})
        Me.cboLoopCOnOffConfig.Location = New System.Drawing.Point(92, 127)
        Me.cboLoopCOnOffConfig.Name = "cboLoopCOnOffConfig"
        Me.cboLoopCOnOffConfig.Size = New System.Drawing.Size(160, 21)
        Me.cboLoopCOnOffConfig.TabIndex = 586
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(5, 158)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 13)
        Me.Label6.TabIndex = 585
        Me.Label6.Text = "LoopC EN Logic"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OpusOnOffConfigUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cboLoopCEnLogic)
        Me.Controls.Add(Me.cboLoopCOnOffConfig)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboLoopBEnLogic)
        Me.Controls.Add(Me.cboLoopBOnOffConfig)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboLoopAEnLogic)
        Me.Controls.Add(Me.cboLoopAOnOffConfig)
        Me.Controls.Add(Me.Label3)
        Me.Name = "OpusOnOffConfigUC"
        Me.Size = New System.Drawing.Size(263, 188)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboLoopAEnLogic As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoopAOnOffConfig As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboLoopBEnLogic As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoopBOnOffConfig As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboLoopCEnLogic As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoopCOnOffConfig As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label

End Class
