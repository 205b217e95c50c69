<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VoutFaultResponseUC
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
        Me.Label26 = New System.Windows.Forms.Label
        Me.cboResponse = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboRetries = New System.Windows.Forms.ComboBox
        Me.cboDelay = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(15, 9)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(63, 15)
        Me.Label26.TabIndex = 27
        Me.Label26.Text = "Response"
        '
        'cboResponse
        '
        Me.cboResponse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboResponse.FormattingEnabled = True
        Me.cboResponse.Items.AddRange(New Object() {"Ignore", "Shutdown/Retry", "Restart when fault condition clears"})
        Me.cboResponse.Location = New System.Drawing.Point(17, 29)
        Me.cboResponse.Name = "cboResponse"
        Me.cboResponse.Size = New System.Drawing.Size(229, 21)
        Me.cboResponse.TabIndex = 26
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(18, 62)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(101, 14)
        Me.Label23.TabIndex = 79
        Me.Label23.Text = "Number of retries"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(15, 94)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 14)
        Me.Label1.TabIndex = 80
        Me.Label1.Text = "Delay between retries"
        '
        'cboRetries
        '
        Me.cboRetries.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRetries.FormattingEnabled = True
        Me.cboRetries.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "Retry forever"})
        Me.cboRetries.Location = New System.Drawing.Point(121, 59)
        Me.cboRetries.Name = "cboRetries"
        Me.cboRetries.Size = New System.Drawing.Size(125, 21)
        Me.cboRetries.TabIndex = 81
        '
        'cboDelay
        '
        Me.cboDelay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDelay.FormattingEnabled = True
        Me.cboDelay.Items.AddRange(New Object() {"1 ms", "2 ms", "3 ms", "4 ms", "5 ms", "6 ms", "7 ms", "8 ms"})
        Me.cboDelay.Location = New System.Drawing.Point(148, 91)
        Me.cboDelay.Name = "cboDelay"
        Me.cboDelay.Size = New System.Drawing.Size(98, 21)
        Me.cboDelay.TabIndex = 82
        '
        'VoutFaultResponseUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cboDelay)
        Me.Controls.Add(Me.cboRetries)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.cboResponse)
        Me.Name = "VoutFaultResponseUC"
        Me.Size = New System.Drawing.Size(262, 129)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cboResponse As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboRetries As System.Windows.Forms.ComboBox
    Friend WithEvents cboDelay As System.Windows.Forms.ComboBox

End Class
