<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfigFileGeneratorForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.btnSaveConfigFile = New System.Windows.Forms.Button()
        Me.btnLoadConfigFile = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nudProgMax = New System.Windows.Forms.NumericUpDown()
        Me.Label21 = New System.Windows.Forms.Label()
        CType(Me.nudProgMax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnSaveConfigFile
        '
        Me.btnSaveConfigFile.BackColor = System.Drawing.Color.White
        Me.btnSaveConfigFile.Location = New System.Drawing.Point(244, 301)
        Me.btnSaveConfigFile.Name = "btnSaveConfigFile"
        Me.btnSaveConfigFile.Size = New System.Drawing.Size(110, 27)
        Me.btnSaveConfigFile.TabIndex = 603
        Me.btnSaveConfigFile.Text = "Save Config File"
        Me.btnSaveConfigFile.UseVisualStyleBackColor = False
        '
        'btnLoadConfigFile
        '
        Me.btnLoadConfigFile.BackColor = System.Drawing.Color.White
        Me.btnLoadConfigFile.Location = New System.Drawing.Point(83, 301)
        Me.btnLoadConfigFile.Name = "btnLoadConfigFile"
        Me.btnLoadConfigFile.Size = New System.Drawing.Size(110, 27)
        Me.btnLoadConfigFile.TabIndex = 602
        Me.btnLoadConfigFile.Text = "Load Config File"
        Me.btnLoadConfigFile.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(2, 56)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(433, 237)
        Me.Panel1.TabIndex = 601
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Location = New System.Drawing.Point(31, 35)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 18)
        Me.Label7.TabIndex = 600
        Me.Label7.Text = "Resistor"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Location = New System.Drawing.Point(81, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(331, 18)
        Me.Label4.TabIndex = 597
        Me.Label4.Text = "XSF Device File List"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Location = New System.Drawing.Point(4, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(25, 18)
        Me.Label5.TabIndex = 598
        Me.Label5.Text = "No"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudProgMax
        '
        Me.nudProgMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudProgMax.Location = New System.Drawing.Point(264, 8)
        Me.nudProgMax.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.nudProgMax.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudProgMax.Name = "nudProgMax"
        Me.nudProgMax.Size = New System.Drawing.Size(44, 21)
        Me.nudProgMax.TabIndex = 604
        Me.nudProgMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudProgMax.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(73, 10)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(185, 15)
        Me.Label21.TabIndex = 605
        Me.Label21.Text = "Number of Configuration Images"
        '
        'ConfigFileGeneratorForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(436, 336)
        Me.Controls.Add(Me.nudProgMax)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.btnSaveConfigFile)
        Me.Controls.Add(Me.btnLoadConfigFile)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Name = "ConfigFileGeneratorForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GenerateConfigFileForm"
        CType(Me.nudProgMax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSaveConfigFile As System.Windows.Forms.Button
    Friend WithEvents btnLoadConfigFile As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudProgMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label21 As System.Windows.Forms.Label
End Class
