<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegisterCRCForm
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
        Me.dgvRegisterCRC = New System.Windows.Forms.DataGridView()
        Me.colDevice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRegister = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOTP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvRegisterCRC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvRegisterCRC
        '
        Me.dgvRegisterCRC.AllowUserToAddRows = False
        Me.dgvRegisterCRC.AllowUserToDeleteRows = False
        Me.dgvRegisterCRC.AllowUserToResizeColumns = False
        Me.dgvRegisterCRC.AllowUserToResizeRows = False
        Me.dgvRegisterCRC.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvRegisterCRC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRegisterCRC.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDevice, Me.colRegister, Me.colOTP})
        Me.dgvRegisterCRC.Location = New System.Drawing.Point(3, 2)
        Me.dgvRegisterCRC.Name = "dgvRegisterCRC"
        Me.dgvRegisterCRC.RowHeadersWidth = 50
        Me.dgvRegisterCRC.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvRegisterCRC.Size = New System.Drawing.Size(304, 219)
        Me.dgvRegisterCRC.TabIndex = 982
        '
        'colDevice
        '
        Me.colDevice.HeaderText = "Device"
        Me.colDevice.MaxInputLength = 2
        Me.colDevice.MinimumWidth = 2
        Me.colDevice.Name = "colDevice"
        Me.colDevice.ReadOnly = True
        Me.colDevice.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDevice.Width = 70
        '
        'colRegister
        '
        Me.colRegister.HeaderText = "Register"
        Me.colRegister.MaxInputLength = 50
        Me.colRegister.Name = "colRegister"
        Me.colRegister.ReadOnly = True
        Me.colRegister.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRegister.Width = 90
        '
        'colOTP
        '
        Me.colOTP.HeaderText = "OTP"
        Me.colOTP.MaxInputLength = 2
        Me.colOTP.Name = "colOTP"
        Me.colOTP.ReadOnly = True
        Me.colOTP.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colOTP.Width = 90
        '
        'RegisterCRCForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(309, 225)
        Me.Controls.Add(Me.dgvRegisterCRC)
        Me.MaximizeBox = False
        Me.Name = "RegisterCRCForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RegisterCRCForm"
        CType(Me.dgvRegisterCRC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvRegisterCRC As System.Windows.Forms.DataGridView
    Friend WithEvents colDevice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRegister As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOTP As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
