<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SmbAlertMaskUC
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
        Me.txtCmlMask = New System.Windows.Forms.TextBox()
        Me.txtTemperatureMask = New System.Windows.Forms.TextBox()
        Me.txtInputMask = New System.Windows.Forms.TextBox()
        Me.txtIoutMask = New System.Windows.Forms.TextBox()
        Me.lblAlertResponseProtocol = New System.Windows.Forms.Label()
        Me.txtVoutMask = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtCmlMask
        '
        Me.txtCmlMask.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCmlMask.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCmlMask.Location = New System.Drawing.Point(197, 158)
        Me.txtCmlMask.MaxLength = 2
        Me.txtCmlMask.Name = "txtCmlMask"
        Me.txtCmlMask.Size = New System.Drawing.Size(35, 22)
        Me.txtCmlMask.TabIndex = 873
        Me.txtCmlMask.Text = "00"
        Me.txtCmlMask.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTemperatureMask
        '
        Me.txtTemperatureMask.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTemperatureMask.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTemperatureMask.Location = New System.Drawing.Point(196, 127)
        Me.txtTemperatureMask.MaxLength = 2
        Me.txtTemperatureMask.Name = "txtTemperatureMask"
        Me.txtTemperatureMask.Size = New System.Drawing.Size(35, 22)
        Me.txtTemperatureMask.TabIndex = 872
        Me.txtTemperatureMask.Text = "00"
        Me.txtTemperatureMask.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtInputMask
        '
        Me.txtInputMask.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInputMask.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInputMask.Location = New System.Drawing.Point(197, 96)
        Me.txtInputMask.MaxLength = 2
        Me.txtInputMask.Name = "txtInputMask"
        Me.txtInputMask.Size = New System.Drawing.Size(35, 22)
        Me.txtInputMask.TabIndex = 871
        Me.txtInputMask.Text = "00"
        Me.txtInputMask.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIoutMask
        '
        Me.txtIoutMask.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIoutMask.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIoutMask.Location = New System.Drawing.Point(198, 65)
        Me.txtIoutMask.MaxLength = 2
        Me.txtIoutMask.Name = "txtIoutMask"
        Me.txtIoutMask.Size = New System.Drawing.Size(35, 22)
        Me.txtIoutMask.TabIndex = 870
        Me.txtIoutMask.Text = "00"
        Me.txtIoutMask.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblAlertResponseProtocol
        '
        Me.lblAlertResponseProtocol.AutoSize = True
        Me.lblAlertResponseProtocol.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlertResponseProtocol.Location = New System.Drawing.Point(196, 13)
        Me.lblAlertResponseProtocol.Name = "lblAlertResponseProtocol"
        Me.lblAlertResponseProtocol.Size = New System.Drawing.Size(37, 15)
        Me.lblAlertResponseProtocol.TabIndex = 869
        Me.lblAlertResponseProtocol.Text = "Mask"
        '
        'txtVoutMask
        '
        Me.txtVoutMask.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtVoutMask.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVoutMask.Location = New System.Drawing.Point(197, 34)
        Me.txtVoutMask.MaxLength = 2
        Me.txtVoutMask.Name = "txtVoutMask"
        Me.txtVoutMask.Size = New System.Drawing.Size(35, 22)
        Me.txtVoutMask.TabIndex = 868
        Me.txtVoutMask.Text = "00"
        Me.txtVoutMask.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(98, 161)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 15)
        Me.Label3.TabIndex = 866
        Me.Label3.Text = "STATUS_CML"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(25, 130)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(169, 15)
        Me.Label8.TabIndex = 865
        Me.Label8.Text = "STATUS_TEMPERATURE"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(86, 99)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(108, 15)
        Me.Label6.TabIndex = 864
        Me.Label6.Text = "STATUS_INPUT"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(95, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 15)
        Me.Label4.TabIndex = 863
        Me.Label4.Text = "STATUS_IOUT"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(91, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 15)
        Me.Label1.TabIndex = 862
        Me.Label1.Text = "STATUS_VOUT"
        '
        'SmbAlertMaskUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.txtCmlMask)
        Me.Controls.Add(Me.txtTemperatureMask)
        Me.Controls.Add(Me.txtInputMask)
        Me.Controls.Add(Me.txtIoutMask)
        Me.Controls.Add(Me.lblAlertResponseProtocol)
        Me.Controls.Add(Me.txtVoutMask)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Name = "SmbAlertMaskUC"
        Me.Size = New System.Drawing.Size(261, 200)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCmlMask As System.Windows.Forms.TextBox
    Friend WithEvents txtTemperatureMask As System.Windows.Forms.TextBox
    Friend WithEvents txtInputMask As System.Windows.Forms.TextBox
    Friend WithEvents txtIoutMask As System.Windows.Forms.TextBox
    Friend WithEvents lblAlertResponseProtocol As System.Windows.Forms.Label
    Friend WithEvents txtVoutMask As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
