<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FatrMinFrequency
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
        Me.cboMinFreq = New System.Windows.Forms.ComboBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboFreqRange = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cboMinFreq
        '
        Me.cboMinFreq.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMinFreq.FormattingEnabled = True
        Me.cboMinFreq.Location = New System.Drawing.Point(12, 76)
        Me.cboMinFreq.Name = "cboMinFreq"
        Me.cboMinFreq.Size = New System.Drawing.Size(114, 21)
        Me.cboMinFreq.TabIndex = 12
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(24, 9)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(92, 13)
        Me.Label101.TabIndex = 11
        Me.Label101.Text = "Frequency Range"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Min. Frequency"
        '
        'cboFreqRange
        '
        Me.cboFreqRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFreqRange.FormattingEnabled = True
        Me.cboFreqRange.Items.AddRange(New Object() {"3753.75~2002.00", "1876.88~1001.00", "938.44~500.50", "469.22~250.25", "234.61~125.13", "117.3~62.56", "58.65~31.28", "29.33~15.64", "14.66~7.82", "7.33~3.91", "3.67~1.96", "1.83~0.98", "0.92~0.49"})
        Me.cboFreqRange.Location = New System.Drawing.Point(12, 25)
        Me.cboFreqRange.Name = "cboFreqRange"
        Me.cboFreqRange.Size = New System.Drawing.Size(114, 21)
        Me.cboFreqRange.TabIndex = 14
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(128, 28)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(27, 13)
        Me.Label32.TabIndex = 15
        Me.Label32.Text = "KHz"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(128, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "KHz"
        '
        'FatrMinFrequency
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(159, 121)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.cboFreqRange)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboMinFreq)
        Me.Controls.Add(Me.Label101)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FatrMinFrequency"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "FatrMinFrequency"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboMinFreq As System.Windows.Forms.ComboBox
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboFreqRange As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
