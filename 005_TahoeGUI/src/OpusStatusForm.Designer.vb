<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OpusStatusForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OpusStatusForm))
        Me.dgvGroupCommand = New System.Windows.Forms.DataGridView
        Me.colRegister = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPage = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAddress = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colValue = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.btnGroupCmdSave = New System.Windows.Forms.Button
        Me.btnGroupCmdMoveUp = New System.Windows.Forms.Button
        Me.btnGroupWrite = New System.Windows.Forms.Button
        Me.btnGroupCmdMoveDown = New System.Windows.Forms.Button
        Me.btnGroupCmdDeleteAll = New System.Windows.Forms.Button
        Me.btnGroupCmdDelete = New System.Windows.Forms.Button
        Me.lbxGroupCommand = New System.Windows.Forms.ListBox
        CType(Me.dgvGroupCommand, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvGroupCommand
        '
        Me.dgvGroupCommand.AllowUserToAddRows = False
        Me.dgvGroupCommand.AllowUserToDeleteRows = False
        Me.dgvGroupCommand.AllowUserToResizeColumns = False
        Me.dgvGroupCommand.AllowUserToResizeRows = False
        Me.dgvGroupCommand.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvGroupCommand.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGroupCommand.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colRegister, Me.colPage, Me.colAddress, Me.colValue})
        Me.dgvGroupCommand.Location = New System.Drawing.Point(0, 2)
        Me.dgvGroupCommand.Name = "dgvGroupCommand"
        Me.dgvGroupCommand.RowHeadersWidth = 50
        Me.dgvGroupCommand.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvGroupCommand.Size = New System.Drawing.Size(369, 287)
        Me.dgvGroupCommand.TabIndex = 982
        '
        'colRegister
        '
        Me.colRegister.HeaderText = "Register"
        Me.colRegister.MaxInputLength = 50
        Me.colRegister.Name = "colRegister"
        Me.colRegister.ReadOnly = True
        Me.colRegister.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRegister.Width = 150
        '
        'colPage
        '
        Me.colPage.HeaderText = "Page"
        Me.colPage.MaxInputLength = 2
        Me.colPage.MinimumWidth = 2
        Me.colPage.Name = "colPage"
        Me.colPage.ReadOnly = True
        Me.colPage.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPage.Width = 40
        '
        'colAddress
        '
        Me.colAddress.HeaderText = "Address"
        Me.colAddress.MaxInputLength = 2
        Me.colAddress.Name = "colAddress"
        Me.colAddress.ReadOnly = True
        Me.colAddress.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAddress.Width = 60
        '
        'colValue
        '
        Me.colValue.HeaderText = "Value"
        Me.colValue.MaxInputLength = 4
        Me.colValue.Name = "colValue"
        Me.colValue.ReadOnly = True
        Me.colValue.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colValue.Width = 40
        '
        'btnGroupCmdSave
        '
        Me.btnGroupCmdSave.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnGroupCmdSave.BackColor = System.Drawing.Color.White
        Me.btnGroupCmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnGroupCmdSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnGroupCmdSave.Location = New System.Drawing.Point(92, 366)
        Me.btnGroupCmdSave.Name = "btnGroupCmdSave"
        Me.btnGroupCmdSave.Size = New System.Drawing.Size(75, 25)
        Me.btnGroupCmdSave.TabIndex = 986
        Me.btnGroupCmdSave.Text = "Save Group"
        Me.btnGroupCmdSave.UseVisualStyleBackColor = False
        '
        'btnGroupCmdMoveUp
        '
        Me.btnGroupCmdMoveUp.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnGroupCmdMoveUp.BackColor = System.Drawing.Color.Transparent
        Me.btnGroupCmdMoveUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnGroupCmdMoveUp.Image = CType(resources.GetObject("btnGroupCmdMoveUp.Image"), System.Drawing.Image)
        Me.btnGroupCmdMoveUp.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnGroupCmdMoveUp.Location = New System.Drawing.Point(1, 295)
        Me.btnGroupCmdMoveUp.Name = "btnGroupCmdMoveUp"
        Me.btnGroupCmdMoveUp.Size = New System.Drawing.Size(33, 33)
        Me.btnGroupCmdMoveUp.TabIndex = 989
        Me.btnGroupCmdMoveUp.UseVisualStyleBackColor = False
        '
        'btnGroupWrite
        '
        Me.btnGroupWrite.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnGroupWrite.BackColor = System.Drawing.Color.White
        Me.btnGroupWrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnGroupWrite.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnGroupWrite.Location = New System.Drawing.Point(92, 304)
        Me.btnGroupWrite.Name = "btnGroupWrite"
        Me.btnGroupWrite.Size = New System.Drawing.Size(75, 25)
        Me.btnGroupWrite.TabIndex = 987
        Me.btnGroupWrite.Text = "Write Group"
        Me.btnGroupWrite.UseVisualStyleBackColor = False
        '
        'btnGroupCmdMoveDown
        '
        Me.btnGroupCmdMoveDown.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnGroupCmdMoveDown.BackColor = System.Drawing.Color.Transparent
        Me.btnGroupCmdMoveDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnGroupCmdMoveDown.Image = CType(resources.GetObject("btnGroupCmdMoveDown.Image"), System.Drawing.Image)
        Me.btnGroupCmdMoveDown.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnGroupCmdMoveDown.Location = New System.Drawing.Point(40, 296)
        Me.btnGroupCmdMoveDown.Name = "btnGroupCmdMoveDown"
        Me.btnGroupCmdMoveDown.Size = New System.Drawing.Size(33, 33)
        Me.btnGroupCmdMoveDown.TabIndex = 988
        Me.btnGroupCmdMoveDown.UseVisualStyleBackColor = False
        '
        'btnGroupCmdDeleteAll
        '
        Me.btnGroupCmdDeleteAll.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnGroupCmdDeleteAll.BackColor = System.Drawing.Color.White
        Me.btnGroupCmdDeleteAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnGroupCmdDeleteAll.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnGroupCmdDeleteAll.Location = New System.Drawing.Point(1, 366)
        Me.btnGroupCmdDeleteAll.Name = "btnGroupCmdDeleteAll"
        Me.btnGroupCmdDeleteAll.Size = New System.Drawing.Size(72, 25)
        Me.btnGroupCmdDeleteAll.TabIndex = 985
        Me.btnGroupCmdDeleteAll.Text = "Delete All"
        Me.btnGroupCmdDeleteAll.UseVisualStyleBackColor = False
        '
        'btnGroupCmdDelete
        '
        Me.btnGroupCmdDelete.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnGroupCmdDelete.BackColor = System.Drawing.Color.White
        Me.btnGroupCmdDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnGroupCmdDelete.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnGroupCmdDelete.Location = New System.Drawing.Point(1, 335)
        Me.btnGroupCmdDelete.Name = "btnGroupCmdDelete"
        Me.btnGroupCmdDelete.Size = New System.Drawing.Size(72, 25)
        Me.btnGroupCmdDelete.TabIndex = 984
        Me.btnGroupCmdDelete.Text = "Delete"
        Me.btnGroupCmdDelete.UseVisualStyleBackColor = False
        '
        'lbxGroupCommand
        '
        Me.lbxGroupCommand.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbxGroupCommand.FormattingEnabled = True
        Me.lbxGroupCommand.Location = New System.Drawing.Point(186, 296)
        Me.lbxGroupCommand.Name = "lbxGroupCommand"
        Me.lbxGroupCommand.Size = New System.Drawing.Size(183, 95)
        Me.lbxGroupCommand.Sorted = True
        Me.lbxGroupCommand.TabIndex = 991
        '
        'OpusStatusForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(373, 396)
        Me.Controls.Add(Me.lbxGroupCommand)
        Me.Controls.Add(Me.btnGroupCmdSave)
        Me.Controls.Add(Me.btnGroupCmdMoveUp)
        Me.Controls.Add(Me.btnGroupWrite)
        Me.Controls.Add(Me.btnGroupCmdMoveDown)
        Me.Controls.Add(Me.btnGroupCmdDeleteAll)
        Me.Controls.Add(Me.btnGroupCmdDelete)
        Me.Controls.Add(Me.dgvGroupCommand)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "OpusStatusForm"
        Me.Text = "OpusStatusForm"
        CType(Me.dgvGroupCommand, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvGroupCommand As System.Windows.Forms.DataGridView
    Friend WithEvents colRegister As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAddress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnGroupCmdSave As System.Windows.Forms.Button
    Friend WithEvents btnGroupCmdMoveUp As System.Windows.Forms.Button
    Friend WithEvents btnGroupWrite As System.Windows.Forms.Button
    Friend WithEvents btnGroupCmdMoveDown As System.Windows.Forms.Button
    Friend WithEvents btnGroupCmdDeleteAll As System.Windows.Forms.Button
    Friend WithEvents btnGroupCmdDelete As System.Windows.Forms.Button
    Friend WithEvents lbxGroupCommand As System.Windows.Forms.ListBox
End Class
