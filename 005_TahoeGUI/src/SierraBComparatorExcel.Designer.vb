<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SierraBComparatorExcel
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
        Me.txtConfigPath2 = New System.Windows.Forms.TextBox()
        Me.txtConfigPath1 = New System.Windows.Forms.TextBox()
        Me.lblPMBusConfigFile2 = New System.Windows.Forms.Label()
        Me.btnReadRegisters2 = New System.Windows.Forms.Button()
        Me.btnReadRegisters1 = New System.Windows.Forms.Button()
        Me.btnLoadConfig2 = New System.Windows.Forms.Button()
        Me.btnLoadConfig1 = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtConfigPath2
        '
        Me.txtConfigPath2.BackColor = System.Drawing.SystemColors.Window
        Me.txtConfigPath2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtConfigPath2.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConfigPath2.Location = New System.Drawing.Point(146, 63)
        Me.txtConfigPath2.Name = "txtConfigPath2"
        Me.txtConfigPath2.ReadOnly = True
        Me.txtConfigPath2.Size = New System.Drawing.Size(536, 23)
        Me.txtConfigPath2.TabIndex = 893
        '
        'txtConfigPath1
        '
        Me.txtConfigPath1.BackColor = System.Drawing.SystemColors.Window
        Me.txtConfigPath1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtConfigPath1.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConfigPath1.Location = New System.Drawing.Point(146, 19)
        Me.txtConfigPath1.Name = "txtConfigPath1"
        Me.txtConfigPath1.ReadOnly = True
        Me.txtConfigPath1.Size = New System.Drawing.Size(536, 23)
        Me.txtConfigPath1.TabIndex = 892
        '
        'lblPMBusConfigFile2
        '
        Me.lblPMBusConfigFile2.AutoSize = True
        Me.lblPMBusConfigFile2.Location = New System.Drawing.Point(566, 4)
        Me.lblPMBusConfigFile2.Name = "lblPMBusConfigFile2"
        Me.lblPMBusConfigFile2.Size = New System.Drawing.Size(0, 13)
        Me.lblPMBusConfigFile2.TabIndex = 891
        '
        'btnReadRegisters2
        '
        Me.btnReadRegisters2.BackColor = System.Drawing.Color.White
        Me.btnReadRegisters2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReadRegisters2.Location = New System.Drawing.Point(72, 131)
        Me.btnReadRegisters2.Name = "btnReadRegisters2"
        Me.btnReadRegisters2.Size = New System.Drawing.Size(51, 36)
        Me.btnReadRegisters2.TabIndex = 890
        Me.btnReadRegisters2.Text = "Read from Device"
        Me.btnReadRegisters2.UseVisualStyleBackColor = False
        Me.btnReadRegisters2.Visible = False
        '
        'btnReadRegisters1
        '
        Me.btnReadRegisters1.BackColor = System.Drawing.Color.White
        Me.btnReadRegisters1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReadRegisters1.Location = New System.Drawing.Point(12, 131)
        Me.btnReadRegisters1.Name = "btnReadRegisters1"
        Me.btnReadRegisters1.Size = New System.Drawing.Size(54, 36)
        Me.btnReadRegisters1.TabIndex = 889
        Me.btnReadRegisters1.Text = "Read from Device"
        Me.btnReadRegisters1.UseVisualStyleBackColor = False
        Me.btnReadRegisters1.Visible = False
        '
        'btnLoadConfig2
        '
        Me.btnLoadConfig2.BackColor = System.Drawing.Color.White
        Me.btnLoadConfig2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadConfig2.Location = New System.Drawing.Point(12, 56)
        Me.btnLoadConfig2.Name = "btnLoadConfig2"
        Me.btnLoadConfig2.Size = New System.Drawing.Size(128, 36)
        Me.btnLoadConfig2.TabIndex = 888
        Me.btnLoadConfig2.Text = "Load Config File 2"
        Me.btnLoadConfig2.UseVisualStyleBackColor = False
        '
        'btnLoadConfig1
        '
        Me.btnLoadConfig1.BackColor = System.Drawing.Color.White
        Me.btnLoadConfig1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadConfig1.Location = New System.Drawing.Point(12, 12)
        Me.btnLoadConfig1.Name = "btnLoadConfig1"
        Me.btnLoadConfig1.Size = New System.Drawing.Size(128, 36)
        Me.btnLoadConfig1.TabIndex = 887
        Me.btnLoadConfig1.Text = "Load Config File 1"
        Me.btnLoadConfig1.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(371, 137)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(78, 24)
        Me.btnCancel.TabIndex = 895
        Me.btnCancel.Text = "Cancel"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(241, 137)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(78, 24)
        Me.btnOK.TabIndex = 894
        Me.btnOK.Text = "OK"
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 105)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(683, 16)
        Me.Label1.TabIndex = 896
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SierraBComparatorExcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(690, 179)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtConfigPath2)
        Me.Controls.Add(Me.txtConfigPath1)
        Me.Controls.Add(Me.lblPMBusConfigFile2)
        Me.Controls.Add(Me.btnReadRegisters2)
        Me.Controls.Add(Me.btnReadRegisters1)
        Me.Controls.Add(Me.btnLoadConfig2)
        Me.Controls.Add(Me.btnLoadConfig1)
        Me.Name = "SierraBComparatorExcel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sierra B/C Comparator"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtConfigPath2 As System.Windows.Forms.TextBox
    Friend WithEvents txtConfigPath1 As System.Windows.Forms.TextBox
    Friend WithEvents lblPMBusConfigFile2 As System.Windows.Forms.Label
    Friend WithEvents btnReadRegisters2 As System.Windows.Forms.Button
    Friend WithEvents btnReadRegisters1 As System.Windows.Forms.Button
    Friend WithEvents btnLoadConfig2 As System.Windows.Forms.Button
    Friend WithEvents btnLoadConfig1 As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
