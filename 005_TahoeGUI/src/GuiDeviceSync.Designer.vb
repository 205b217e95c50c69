<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GuiDeviceSync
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
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.btnRead = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.chkDoThisForAll = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'btnWrite
        '
        Me.btnWrite.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnWrite.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnWrite.Location = New System.Drawing.Point(58, 198)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(168, 23)
        Me.btnWrite.TabIndex = 898
        Me.btnWrite.Text = "Write to Device 0x00"
        '
        'btnRead
        '
        Me.btnRead.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnRead.Location = New System.Drawing.Point(58, 160)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(168, 23)
        Me.btnRead.TabIndex = 897
        Me.btnRead.Text = "Read from Device 0x00"
        Me.btnRead.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.Black
        Me.TextBox1.Location = New System.Drawing.Point(31, 21)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(228, 78)
        Me.TextBox1.TabIndex = 1013
        Me.TextBox1.Text = "GUI is trying to sync with the board devices. You can choose to read from board d" & _
            "evices or write GUI to board devices."
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkDoThisForAll
        '
        Me.chkDoThisForAll.AutoSize = True
        Me.chkDoThisForAll.Checked = True
        Me.chkDoThisForAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDoThisForAll.Location = New System.Drawing.Point(85, 125)
        Me.chkDoThisForAll.Name = "chkDoThisForAll"
        Me.chkDoThisForAll.Size = New System.Drawing.Size(127, 17)
        Me.chkDoThisForAll.TabIndex = 1014
        Me.chkDoThisForAll.Text = "Do this for all devices"
        Me.chkDoThisForAll.UseVisualStyleBackColor = True
        '
        'GuiDeviceSync
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 246)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkDoThisForAll)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.btnRead)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "GuiDeviceSync"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GuiDeviceSync"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents btnRead As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents chkDoThisForAll As System.Windows.Forms.CheckBox
End Class
