<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MalibuR2Programmer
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
        Me.dgvProgrammer = New System.Windows.Forms.DataGridView()
        Me.Section = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MtpLeft = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Program = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.btnProgram = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvProgrammer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvProgrammer
        '
        Me.dgvProgrammer.AllowUserToAddRows = False
        Me.dgvProgrammer.AllowUserToDeleteRows = False
        Me.dgvProgrammer.AllowUserToResizeColumns = False
        Me.dgvProgrammer.AllowUserToResizeRows = False
        Me.dgvProgrammer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProgrammer.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Section, Me.MtpLeft, Me.Program})
        Me.dgvProgrammer.Location = New System.Drawing.Point(2, 1)
        Me.dgvProgrammer.Name = "dgvProgrammer"
        Me.dgvProgrammer.RowHeadersVisible = False
        Me.dgvProgrammer.RowHeadersWidth = 50
        Me.dgvProgrammer.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvProgrammer.Size = New System.Drawing.Size(225, 97)
        Me.dgvProgrammer.TabIndex = 1011
        '
        'Section
        '
        Me.Section.HeaderText = "Section"
        Me.Section.MaxInputLength = 40
        Me.Section.Name = "Section"
        Me.Section.ReadOnly = True
        Me.Section.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Section.Width = 60
        '
        'MtpLeft
        '
        Me.MtpLeft.HeaderText = "MTP Left"
        Me.MtpLeft.Name = "MtpLeft"
        Me.MtpLeft.Width = 90
        '
        'Program
        '
        Me.Program.HeaderText = "Program"
        Me.Program.MinimumWidth = 2
        Me.Program.Name = "Program"
        Me.Program.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Program.Width = 70
        '
        'btnProgram
        '
        Me.btnProgram.Location = New System.Drawing.Point(30, 121)
        Me.btnProgram.Name = "btnProgram"
        Me.btnProgram.Size = New System.Drawing.Size(65, 28)
        Me.btnProgram.TabIndex = 1012
        Me.btnProgram.Text = "Program"
        Me.btnProgram.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(135, 121)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(65, 28)
        Me.btnCancel.TabIndex = 1013
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 166)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(232, 22)
        Me.StatusStrip1.TabIndex = 1014
        Me.StatusStrip1.Text = "`"
        '
        'tssMessage
        '
        Me.tssMessage.Name = "tssMessage"
        Me.tssMessage.Size = New System.Drawing.Size(0, 17)
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Section"
        Me.DataGridViewTextBoxColumn1.MaxInputLength = 40
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 60
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "MTP Left"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 80
        '
        'MalibuR2Programmer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(232, 188)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnProgram)
        Me.Controls.Add(Me.dgvProgrammer)
        Me.Name = "MalibuR2Programmer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MalibuR2Programmer"
        CType(Me.dgvProgrammer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvProgrammer As System.Windows.Forms.DataGridView
    Friend WithEvents btnProgram As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Section As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MtpLeft As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Program As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
