<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TahoeMFRInfo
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
        Me.tbcTopLevel = New System.Windows.Forms.TabControl()
        Me.tabLoopA = New System.Windows.Forms.TabPage()
        Me.dgvLoopA = New System.Windows.Forms.DataGridView()
        Me.tabLoopB = New System.Windows.Forms.TabPage()
        Me.dgvLoopB = New System.Windows.Forms.DataGridView()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.tbcTopLevel.SuspendLayout()
        Me.tabLoopA.SuspendLayout()
        CType(Me.dgvLoopA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopB.SuspendLayout()
        CType(Me.dgvLoopB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbcTopLevel
        '
        Me.tbcTopLevel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcTopLevel.Controls.Add(Me.tabLoopA)
        Me.tbcTopLevel.Controls.Add(Me.tabLoopB)
        Me.tbcTopLevel.Location = New System.Drawing.Point(12, 12)
        Me.tbcTopLevel.Name = "tbcTopLevel"
        Me.tbcTopLevel.SelectedIndex = 0
        Me.tbcTopLevel.Size = New System.Drawing.Size(460, 400)
        Me.tbcTopLevel.TabIndex = 0
        '
        'tabLoopA
        '
        Me.tabLoopA.Controls.Add(Me.dgvLoopA)
        Me.tabLoopA.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopA.Name = "tabLoopA"
        Me.tabLoopA.Size = New System.Drawing.Size(452, 374)
        Me.tabLoopA.TabIndex = 0
        Me.tabLoopA.Text = "Loop A"
        Me.tabLoopA.UseVisualStyleBackColor = True
        '
        'dgvLoopA
        '
        Me.dgvLoopA.AllowUserToAddRows = False
        Me.dgvLoopA.AllowUserToDeleteRows = False
        Me.dgvLoopA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvLoopA.Name = "dgvLoopA"
        Me.dgvLoopA.TabIndex = 0
        '
        'tabLoopB
        '
        Me.tabLoopB.Controls.Add(Me.dgvLoopB)
        Me.tabLoopB.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopB.Name = "tabLoopB"
        Me.tabLoopB.Size = New System.Drawing.Size(452, 374)
        Me.tabLoopB.TabIndex = 1
        Me.tabLoopB.Text = "Loop B"
        Me.tabLoopB.UseVisualStyleBackColor = True
        '
        'dgvLoopB
        '
        Me.dgvLoopB.AllowUserToAddRows = False
        Me.dgvLoopB.AllowUserToDeleteRows = False
        Me.dgvLoopB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvLoopB.Name = "dgvLoopB"
        Me.dgvLoopB.TabIndex = 0
        '
        'btnWrite
        '
        Me.btnWrite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnWrite.Location = New System.Drawing.Point(276, 422)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(110, 23)
        Me.btnWrite.TabIndex = 1
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(392, 422)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'TahoeMFRInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 457)
        Me.Controls.Add(Me.tbcTopLevel)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.btnClose)
        Me.Name = "TahoeMFRInfo"
        Me.Text = "MFR Info"
        Me.tbcTopLevel.ResumeLayout(False)
        Me.tabLoopA.ResumeLayout(False)
        CType(Me.dgvLoopA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopB.ResumeLayout(False)
        CType(Me.dgvLoopB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbcTopLevel As System.Windows.Forms.TabControl
    Friend WithEvents tabLoopA As System.Windows.Forms.TabPage
    Friend WithEvents dgvLoopA As System.Windows.Forms.DataGridView
    Friend WithEvents tabLoopB As System.Windows.Forms.TabPage
    Friend WithEvents dgvLoopB As System.Windows.Forms.DataGridView
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
